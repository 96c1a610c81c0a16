' Stand-in for the vendor's DevExpress.Utils.Layout namespace. StackPanel is a FlowLayoutPanel that
' lines its controls up, without wrapping, in one row or column in the direction its LayoutDirection names.
Namespace DevExpress.Utils.Layout

    Public Enum StackPanelLayoutDirection
        LeftToRight = FlowDirection.LeftToRight
        TopDown = FlowDirection.TopDown
        RightToLeft = FlowDirection.RightToLeft
        BottomUp = FlowDirection.BottomUp
    End Enum

    Public Class StackPanel
        Inherits FlowLayoutPanel
        Implements ISupportInitialize
        Public Sub New()
            WrapContents = False
        End Sub
        Public Property LayoutDirection As StackPanelLayoutDirection
            Get
                Return CType(FlowDirection, StackPanelLayoutDirection)
            End Get
            Set(value As StackPanelLayoutDirection)
                FlowDirection = CType(value, FlowDirection)
            End Set
        End Property
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
