' Stand-in for DevComponents DotNetBar: the items (BaseItem, ButtonItem) and the controls that
' show them (ContextMenuBar, ItemPanel). A ButtonItem's sub items open as a context menu (through
' ContextMenuBar.SetContextMenuEx, or from a ButtonX's drop-down arrow); an ItemPanel draws its
' items as a list of buttons. Clicking an item raises its Click event (and the panel's ItemClick).
Imports System.Collections.ObjectModel

Namespace DevComponents.DotNetBar

    ''' <summary>An entry of a menu, an item panel or a tab strip.</summary>
    Public Class BaseItem
        Inherits Component

        Private _text As String = ""
        Private _visible As Boolean = True

        ''' <summary>Called when a shown property changes, so that the control showing the item redraws.</summary>
        Friend Changed As Action

        Public Property Name As String = ""
        Public Property Tag As Object
        Public Property GlobalItem As Boolean = True
        Public ReadOnly Property SubItems As SubItemsCollection

        Public Event Click As EventHandler

        Public Sub New()
            SubItems = New SubItemsCollection(Nothing)
        End Sub

        Public Sub New(container As IContainer)
            Me.New()
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = If(value, "")
                NotifyChanged()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                NotifyChanged()
            End Set
        End Property

        Protected Sub NotifyChanged()
            If Changed IsNot Nothing Then Changed.Invoke()
        End Sub

        Friend Sub RaiseClick()
            RaiseEvent Click(Me, EventArgs.Empty)
        End Sub

        ''' <summary>A menu entry for this item, its visible sub items beneath it; choosing it raises Click.</summary>
        Friend Function CreateMenuItem() As ToolStripMenuItem
            Dim menuItem As New ToolStripMenuItem(Text)
            Dim button = TryCast(Me, ButtonItem)
            If button IsNot Nothing Then menuItem.Checked = button.Checked
            AddMenuItems(menuItem.DropDownItems, SubItems)
            If menuItem.DropDownItems.Count = 0 Then AddHandler menuItem.Click, Sub() RaiseClick()
            Return menuItem
        End Function

        Friend Shared Sub AddMenuItems(target As ToolStripItemCollection, items As IEnumerable(Of BaseItem))
            For Each item In items
                If item.Visible Then target.Add(item.CreateMenuItem())
            Next
        End Sub

        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

    ''' <summary>The items of an item, a bar, a panel or a tab strip. Adding or removing an item
    ''' tells the owner, which redraws.</summary>
    Public Class SubItemsCollection
        Inherits Collection(Of BaseItem)

        Private ReadOnly _ownerChanged As Action

        Friend Sub New(ownerChanged As Action)
            _ownerChanged = ownerChanged
        End Sub

        Public Sub AddRange(items As BaseItem())
            For Each newItem In items
                Add(newItem)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As BaseItem)
            MyBase.InsertItem(index, item)
            item.Changed = _ownerChanged
            OnOwnerChanged()
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As BaseItem)
            MyBase.SetItem(index, item)
            item.Changed = _ownerChanged
            OnOwnerChanged()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            OnOwnerChanged()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            OnOwnerChanged()
        End Sub

        Private Sub OnOwnerChanged()
            If _ownerChanged IsNot Nothing Then _ownerChanged.Invoke()
        End Sub
    End Class

    ''' <summary>A button entry: in a menu, a menu item; in an ItemPanel, a button that can stay checked.</summary>
    Public Class ButtonItem
        Inherits BaseItem

        Private _checked As Boolean

        Public Property ForeColor As Color = Color.Empty
        Public Property FontBold As Boolean
        Public Property ColorTable As eButtonColor
        Public Property ImagePaddingVertical As Integer
        Public Property ItemAlignment As eItemAlignment
        Public Property AutoExpandOnClick As Boolean

        Public Sub New()
        End Sub

        Public Property Checked As Boolean
            Get
                Return _checked
            End Get
            Set(value As Boolean)
                _checked = value
                NotifyChanged()
            End Set
        End Property
    End Class

    ''' <summary>Holds the items that serve as context menus; hidden itself. SetContextMenuEx gives a
    ''' control the sub items of an item as its context menu, built afresh each time it opens.</summary>
    Public Class ContextMenuBar
        Inherits Control
        Implements ISupportInitialize

        Private ReadOnly _menus As New Dictionary(Of Control, ContextMenuStrip)

        Public ReadOnly Property Items As New SubItemsCollection(Nothing)
        Public Property AntiAlias As Boolean
        Public Property DockSide As eDockSide
        Public Property IsMaximized As Boolean
        Public Property Stretch As Boolean
        Public Property Style As eDotNetBarStyle

        Public Sub New()
            Visible = False
        End Sub

        Public Sub SetContextMenuEx(target As Control, item As BaseItem)
            Dim previous As ContextMenuStrip = Nothing
            If _menus.TryGetValue(target, previous) Then
                If target.ContextMenuStrip Is previous Then target.ContextMenuStrip = Nothing
                previous.Dispose()
                _menus.Remove(target)
            End If
            If item Is Nothing Then Exit Sub
            Dim menu As New ContextMenuStrip()
            BaseItem.AddMenuItems(menu.Items, item.SubItems)
            AddHandler menu.Opening,
                Sub(sender As Object, e As CancelEventArgs)
                    menu.Items.Clear()
                    BaseItem.AddMenuItems(menu.Items, item.SubItems)
                    e.Cancel = menu.Items.Count = 0
                End Sub
            _menus(target) = menu
            target.ContextMenuStrip = menu
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>Draws its items as a column (or row) of buttons; a checked ButtonItem is shown
    ''' highlighted. Clicking an item raises the item's Click and then ItemClick with the item as sender.</summary>
    Public Class ItemPanel
        Inherits Control

        Public ReadOnly Property Items As SubItemsCollection
        Public ReadOnly Property BackgroundStyle As New ElementStyle
        Public Property LayoutOrientation As eOrientation = eOrientation.Horizontal
        Public Property DragDropSupport As Boolean
        Public Property ContainerControlProcessDialogKey As Boolean
        Public Property LicenseKey As String = ""

        Public Event ItemClick As EventHandler

        Public Sub New()
            Items = New SubItemsCollection(AddressOf Invalidate)
            SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        End Sub

        Private Function ItemBounds() As List(Of KeyValuePair(Of BaseItem, Rectangle))
            Dim result As New List(Of KeyValuePair(Of BaseItem, Rectangle))
            Dim offset As Integer = 0
            For Each item In Items.Where(Function(i) i.Visible)
                Dim bounds As Rectangle
                If LayoutOrientation = eOrientation.Vertical Then
                    bounds = New Rectangle(0, offset, ClientSize.Width, Font.Height + 10)
                    offset += bounds.Height
                Else
                    bounds = New Rectangle(offset, 0, TextRenderer.MeasureText(item.Text, Font).Width + 16, ClientSize.Height)
                    offset += bounds.Width
                End If
                result.Add(New KeyValuePair(Of BaseItem, Rectangle)(item, bounds))
            Next
            Return result
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            For Each entry In ItemBounds()
                Dim button = TryCast(entry.Key, ButtonItem)
                Dim isChecked = button IsNot Nothing AndAlso button.Checked
                Dim itemFont = If(button IsNot Nothing AndAlso button.FontBold, New Font(Font, FontStyle.Bold), Font)
                Dim textColor = If(button IsNot Nothing AndAlso Not button.ForeColor.IsEmpty, button.ForeColor, ForeColor)
                e.Graphics.FillRectangle(If(isChecked, SystemBrushes.Highlight, SystemBrushes.Control), entry.Value)
                e.Graphics.DrawRectangle(SystemPens.ControlDark, entry.Value.X, entry.Value.Y, entry.Value.Width - 1, entry.Value.Height - 1)
                TextRenderer.DrawText(e.Graphics, entry.Key.Text, itemFont, entry.Value,
                                      If(isChecked, SystemColors.HighlightText, textColor),
                                      TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
                If itemFont IsNot Font Then itemFont.Dispose()
            Next
        End Sub

        Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            For Each entry In ItemBounds()
                If entry.Value.Contains(e.Location) Then
                    entry.Key.RaiseClick()
                    RaiseEvent ItemClick(entry.Key, EventArgs.Empty)
                    Exit For
                End If
            Next
        End Sub
    End Class

End Namespace
