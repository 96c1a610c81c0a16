' Stand-in for the vendor's DevExpress.XtraBars namespace, for the popup menu a form shows: PopupMenu is
' a ContextMenuStrip that, as it opens, shows one menu item per linked bar item (its Caption); choosing
' one raises that bar item's ItemClick. BarManager keeps the items and dock controls the designer gives
' it; BarDockControl is an empty control docked at a form edge.
Namespace DevExpress.XtraBars

    Public Class ItemClickEventArgs
        Inherits EventArgs
        Public Sub New(item As BarItem)
            Me.Item = item
        End Sub
        Public ReadOnly Property Item As BarItem
    End Class

    Public Delegate Sub ItemClickEventHandler(sender As Object, e As ItemClickEventArgs)

    Public Class BarItem
        Inherits Component
        Public Event ItemClick As ItemClickEventHandler
        Public Property Caption As String = ""
        Public Property Id As Integer
        Public Property Name As String = ""
        Public Sub PerformClick()
            RaiseEvent ItemClick(Me, New ItemClickEventArgs(Me))
        End Sub
    End Class

    Public Class BarButtonItem
        Inherits BarItem
    End Class

    Public Class LinkPersistInfo
        Public Sub New(item As BarItem)
            Me.Item = item
        End Sub
        Public ReadOnly Property Item As BarItem
    End Class

    Public Class BarManager
        Inherits Component
        Implements ISupportInitialize
        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub
        Public ReadOnly Property DockControls As New List(Of BarDockControl)
        Public ReadOnly Property Items As New List(Of BarItem)
        Public Property Form As Control
        Public Property MaxItemId As Integer
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class BarDockControl
        Inherits Control
        Public Property Manager As BarManager
    End Class

    Public Class PopupMenu
        Inherits ContextMenuStrip
        Implements ISupportInitialize
        Public Sub New(container As IContainer)
            MyBase.New(container)
        End Sub
        Public ReadOnly Property LinksPersistInfo As New List(Of LinkPersistInfo)
        Public Property Manager As BarManager
        ''' <summary>Shows the menu with its top left corner at the given screen point.</summary>
        Public Sub ShowPopup(screenPoint As Point)
            Show(screenPoint)
        End Sub
        Protected Overrides Sub OnOpening(e As CancelEventArgs)
            Items.Clear()
            For Each link In LinksPersistInfo
                Dim item = link.Item
                Items.Add(item.Caption, Nothing, Sub() item.PerformClick())
            Next
            MyBase.OnOpening(e)
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
