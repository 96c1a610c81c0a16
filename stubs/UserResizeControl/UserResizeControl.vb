' Stand-in for the UserResizeControl library, written from how the forms set it up. Placed on a form
' (hidden) with Parent_Form set to it and TopLevelSize to the client size the form was laid out at,
' it follows the form's resizing: with UseCtrlResize on, every control of the form (and of its panels,
' group boxes, tab and split containers) gets its designed place and size stretched by the ratio of
' the form's client size to TopLevelSize; with _Combobox_DropDownWidth on, each ComboBox's drop-down
' width is stretched along with it. _Spread_DropDownWidth, _SelectAllOption and _MaxLength_Replace_ToByte
' are kept only: every form sets them False.
Namespace UserResizeControl

    Public Class UserResizeControl
        Inherits Control
        Private _parentForm As Form
        ' Each control's place and size, and each combo's drop-down width, as laid out at TopLevelSize.
        Private ReadOnly designBounds As New Dictionary(Of Control, RectangleF)
        Private ReadOnly designDropDownWidths As New Dictionary(Of ComboBox, Single)
        ' The ratios last applied, so that a control first met later is measured back to TopLevelSize.
        Private appliedX As Single = 1, appliedY As Single = 1

        Public Sub New()
            Visible = False
        End Sub

        Public Property TopLevelSize As Size
        Public Property UseCtrlResize As Boolean
        Public Property _Combobox_DropDownWidth As Boolean
        Public Property _Spread_DropDownWidth As Boolean
        Public Property _SelectAllOption As Boolean
        Public Property _MaxLength_Replace_ToByte As Boolean

        Public Property Parent_Form As Form
            Get
                Return _parentForm
            End Get
            Set(value As Form)
                If _parentForm IsNot Nothing Then RemoveHandler _parentForm.Resize, AddressOf FormResized
                _parentForm = value
                If _parentForm IsNot Nothing Then AddHandler _parentForm.Resize, AddressOf FormResized
            End Set
        End Property

        Private Sub FormResized(sender As Object, e As EventArgs)
            Dim client = _parentForm.ClientSize
            If Not UseCtrlResize OrElse TopLevelSize.Width <= 0 OrElse TopLevelSize.Height <= 0 OrElse client.Width <= 0 OrElse client.Height <= 0 Then Return
            Dim scaleX = CSng(client.Width / TopLevelSize.Width), scaleY = CSng(client.Height / TopLevelSize.Height)
            _parentForm.SuspendLayout()
            For Each control In ControlsOf(_parentForm)
                If Not designBounds.ContainsKey(control) Then
                    Dim b = control.Bounds
                    designBounds(control) = New RectangleF(b.X / appliedX, b.Y / appliedY, b.Width / appliedX, b.Height / appliedY)
                    If TypeOf control Is ComboBox Then designDropDownWidths(control) = DirectCast(control, ComboBox).DropDownWidth / appliedX
                End If
                ' A container that places its controls itself keeps placing them.
                Dim parent = control.Parent
                If Not (TypeOf parent Is TabControl OrElse TypeOf parent Is SplitContainer OrElse TypeOf parent Is TableLayoutPanel OrElse TypeOf parent Is FlowLayoutPanel) Then
                    Dim d = designBounds(control)
                    control.Bounds = Rectangle.Round(New RectangleF(d.X * scaleX, d.Y * scaleY, d.Width * scaleX, d.Height * scaleY))
                End If
                If _Combobox_DropDownWidth AndAlso TypeOf control Is ComboBox Then
                    DirectCast(control, ComboBox).DropDownWidth = Math.Max(1, CInt(designDropDownWidths(control) * scaleX))
                End If
            Next
            appliedX = scaleX
            appliedY = scaleY
            _parentForm.ResumeLayout()
        End Sub

        ''' <summary>The controls of a container, outer first, going into panels, group boxes, tab and split containers.</summary>
        Private Iterator Function ControlsOf(container As Control) As IEnumerable(Of Control)
            For Each control As Control In container.Controls
                If control Is Me Then Continue For
                Yield control
                If TypeOf control Is Panel OrElse TypeOf control Is GroupBox OrElse TypeOf control Is TabControl OrElse TypeOf control Is SplitContainer Then
                    For Each inner In ControlsOf(control)
                        Yield inner
                    Next
                End If
            Next
        End Function

    End Class

End Namespace
