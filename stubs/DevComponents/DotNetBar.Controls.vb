' Stand-in for DevComponents DotNetBar.Controls: the input and display controls, each built on the
' nearest Windows Forms control. TextBoxX shows a "..." button for ButtonCustom (raising
' ButtonCustomClick) and can keep Enter from beeping; ComboBoxEx draws its items (ComboItem or any
' object, by their text) when owner-drawn; CheckBoxX reads CheckValue as "Y"/"N" and in the radio
' style unchecks the other radio-style CheckBoxX of its container; ProgressBarX keeps Value within
' its range; CircularProgress draws its value as an arc; GroupPanel draws a border and a title row;
' Flyout shows its content panel under its target control when that is clicked.
Namespace DevComponents.DotNetBar.Controls

    Public Enum eFlyoutDisplayMode
        Manual
        MouseClick
    End Enum

    Public Enum ePointerSide
        Top
    End Enum

    ''' <summary>A TextBox. A visible ButtonCustom shows as a small button at its right that raises
    ''' ButtonCustomClick; with PreventEnterBeep, Enter in a single-line box makes no sound.</summary>
    Public Class TextBoxX
        Inherits TextBox

        Private WithEvents _customButton As Button

        Public ReadOnly Property Border As New ElementStyle
        Public ReadOnly Property ButtonCustom As Editors.InputButtonSettings
        Public ReadOnly Property ButtonCustom2 As New Editors.InputButtonSettings
        Public Property DisabledBackColor As Color = Color.Empty
        Public Property PreventEnterBeep As Boolean
        Public Property WatermarkText As String = ""

        Public Event ButtonCustomClick As EventHandler

        Public Sub New()
            ButtonCustom = New Editors.InputButtonSettings(AddressOf UpdateCustomButton)
        End Sub

        Private Sub UpdateCustomButton()
            If ButtonCustom.Visible AndAlso _customButton Is Nothing Then
                _customButton = New Button With {.Dock = DockStyle.Right, .Width = 20, .TabStop = False, .FlatStyle = FlatStyle.Flat,
                                                 .Cursor = Cursors.Default, .BackColor = SystemColors.Control}
                _customButton.FlatAppearance.BorderSize = 0
                Controls.Add(_customButton)
            End If
            If _customButton IsNot Nothing Then _customButton.Visible = ButtonCustom.Visible
        End Sub

        Private Sub CustomButton_Paint(sender As Object, e As PaintEventArgs) Handles _customButton.Paint
            Using format As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
                e.Graphics.DrawString("...", _customButton.Font, SystemBrushes.ControlText, _customButton.ClientRectangle, format)
            End Using
        End Sub

        Private Sub CustomButton_Click(sender As Object, e As EventArgs) Handles _customButton.Click
            RaiseEvent ButtonCustomClick(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If PreventEnterBeep AndAlso Not Multiline AndAlso e.KeyChar = ChrW(Keys.Enter) Then e.Handled = True
        End Sub
    End Class

    ''' <summary>A ComboBox; its items (ComboItem or other objects) show by their text, also when the
    ''' designer makes it owner-drawn. With DropDownColumns (field names, comma-separated) the open list
    ''' shows those fields of each item side by side.</summary>
    Public Class ComboBoxEx
        Inherits ComboBox

        Public ReadOnly Property BackgroundStyle As New ElementStyle
        Public Property Style As eDotNetBarStyle
        Public Property WatermarkText As String = ""
        Public Property DropDownColumns As String = ""
        Public Property DropDownColumnsHeaders As String = ""

        Protected Overrides Sub OnDrawItem(e As DrawItemEventArgs)
            e.DrawBackground()
            If e.Index >= 0 AndAlso e.Index < Items.Count Then
                Dim textColor = If((e.State And DrawItemState.Selected) = DrawItemState.Selected, SystemColors.HighlightText, ForeColor)
                Dim flags = TextFormatFlags.Left Or TextFormatFlags.VerticalCenter Or TextFormatFlags.NoPrefix Or TextFormatFlags.EndEllipsis
                Dim columns = DropDownColumns.Split(","c).Select(Function(c) c.Trim()).Where(Function(c) c <> "").ToArray()
                If columns.Length = 0 OrElse (e.State And DrawItemState.ComboBoxEdit) = DrawItemState.ComboBoxEdit Then
                    TextRenderer.DrawText(e.Graphics, GetItemText(Items(e.Index)), e.Font, e.Bounds, textColor, flags)
                Else
                    Dim cellWidth = e.Bounds.Width \ columns.Length
                    For i = 0 To columns.Length - 1
                        Dim cell As New Rectangle(e.Bounds.X + i * cellWidth, e.Bounds.Y, cellWidth, e.Bounds.Height)
                        TextRenderer.DrawText(e.Graphics, Convert.ToString(FilterItemOnProperty(Items(e.Index), columns(i))), e.Font, cell, textColor, flags)
                    Next
                End If
            End If
            e.DrawFocusRectangle()
            MyBase.OnDrawItem(e)
        End Sub
    End Class

    ''' <summary>A CheckBox. CheckValue is "Y" when checked and "N" when not; in the RadioButton style a
    ''' click only checks, and checking unchecks the other radio-style CheckBoxX of the same container.</summary>
    Public Class CheckBoxX
        Inherits CheckBox

        Private _checkBoxStyle As eCheckBoxStyle = eCheckBoxStyle.CheckBox

        Public ReadOnly Property BackgroundStyle As New ElementStyle
        Public Property Style As eDotNetBarStyle

        Public Property TextColor As Color
            Get
                Return ForeColor
            End Get
            Set(value As Color)
                ForeColor = value
            End Set
        End Property

        Public Property CheckValue As Object
            Get
                Return If(Checked, "Y", "N")
            End Get
            Set(value As Object)
                Checked = CStr(value) = "Y"
            End Set
        End Property

        Public Property CheckBoxStyle As eCheckBoxStyle
            Get
                Return _checkBoxStyle
            End Get
            Set(value As eCheckBoxStyle)
                _checkBoxStyle = value
                AutoCheck = value <> eCheckBoxStyle.RadioButton
            End Set
        End Property

        Protected Overrides Sub OnClick(e As EventArgs)
            If _checkBoxStyle = eCheckBoxStyle.RadioButton AndAlso Not Checked Then Checked = True
            MyBase.OnClick(e)
        End Sub

        Protected Overrides Sub OnCheckedChanged(e As EventArgs)
            MyBase.OnCheckedChanged(e)
            If _checkBoxStyle <> eCheckBoxStyle.RadioButton OrElse Not Checked OrElse Parent Is Nothing Then Exit Sub
            For Each other In Parent.Controls.OfType(Of CheckBoxX)()
                If other IsNot Me AndAlso other.CheckBoxStyle = eCheckBoxStyle.RadioButton Then other.Checked = False
            Next
        End Sub
    End Class

    ''' <summary>A ProgressBar whose Value is kept between 0 and Maximum.</summary>
    Public Class ProgressBarX
        Inherits ProgressBar

        Public ReadOnly Property BackgroundStyle As New ElementStyle
        Public Property TextVisible As Boolean
        Public Shadows Property Style As eDotNetBarStyle

        Public Shadows Property Value As Integer
            Get
                Return MyBase.Value
            End Get
            Set(value As Integer)
                MyBase.Value = Math.Max(Minimum, Math.Min(Maximum, value))
            End Set
        End Property
    End Class

    ''' <summary>Draws Value out of Maximum as an arc, with the value as text when ProgressTextVisible.</summary>
    Public Class CircularProgress
        Inherits Control

        Private _value As Integer
        Private _maximum As Integer = 100

        Public ReadOnly Property BackgroundStyle As New ElementStyle
        Public Property FocusCuesEnabled As Boolean
        Public Property IsRunning As Boolean
        Public Property ProgressColor As Color = Color.SteelBlue
        Public Property ProgressTextFormat As String = "{0}%"
        Public Property ProgressTextVisible As Boolean
        Public Property Style As eDotNetBarStyle

        Public Sub New()
            SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint, True)
        End Sub

        Public Property Value As Integer
            Get
                Return _value
            End Get
            Set(value As Integer)
                _value = Math.Max(0, Math.Min(_maximum, value))
                Invalidate()
            End Set
        End Property

        Public Property Maximum As Integer
            Get
                Return _maximum
            End Get
            Set(value As Integer)
                _maximum = Math.Max(1, value)
                _value = Math.Min(_value, _maximum)
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim side = Math.Min(ClientSize.Width, ClientSize.Height) - 6
            If side <= 0 Then Exit Sub
            Dim circle As New Rectangle((ClientSize.Width - side) \ 2, (ClientSize.Height - side) \ 2, side, side)
            e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            Using track As New Pen(SystemColors.ControlLight, 4), progress As New Pen(ProgressColor, 4)
                e.Graphics.DrawEllipse(track, circle)
                e.Graphics.DrawArc(progress, circle, -90, 360.0F * _value / _maximum)
            End Using
            If ProgressTextVisible Then
                TextRenderer.DrawText(e.Graphics, String.Format(ProgressTextFormat, _value * 100 \ _maximum), Font, circle, ForeColor,
                                      TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
            End If
        End Sub
    End Class

    ''' <summary>A Panel with a border and, when it has Text, a title row along its top. The designer
    ''' places the children below the title, so when the panel is first shown each child moves down
    ''' by the title's height (as does a child added later). The style objects are kept as set.</summary>
    Public Class GroupPanel
        Inherits Panel

        Private _childrenPlaced As Boolean

        Public ReadOnly Property Style As New ElementStyle
        Public ReadOnly Property StyleMouseDown As New ElementStyle
        Public ReadOnly Property StyleMouseOver As New ElementStyle
        Public Property CanvasColor As Color = Color.Empty
        Public Property ColorSchemeStyle As eDotNetBarStyle
        Public Property DisabledBackColor As Color = Color.Empty

        Public Sub New()
            SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        End Sub

        Private ReadOnly Property TitleHeight As Integer
            Get
                Return If(String.IsNullOrEmpty(Text), 0, Font.Height + 6)
            End Get
        End Property

        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            If _childrenPlaced Then Exit Sub
            _childrenPlaced = True
            For Each child As Control In Controls
                If child.Dock = DockStyle.None Then child.Top += TitleHeight
            Next
        End Sub

        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            If _childrenPlaced AndAlso e.Control.Dock = DockStyle.None Then e.Control.Top += TitleHeight
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            e.Graphics.DrawRectangle(SystemPens.ControlDark, 0, 0, ClientSize.Width - 1, ClientSize.Height - 1)
            If TitleHeight = 0 Then Exit Sub
            Dim title As New Rectangle(1, 1, ClientSize.Width - 2, TitleHeight - 1)
            e.Graphics.FillRectangle(SystemBrushes.ControlLight, title)
            e.Graphics.DrawLine(SystemPens.ControlDark, 0, TitleHeight, ClientSize.Width, TitleHeight)
            title.Inflate(-4, 0)
            TextRenderer.DrawText(e.Graphics, Text, Font, title, ForeColor, TextFormatFlags.Left Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
        End Sub

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            Invalidate()
        End Sub
    End Class

    Public Class MaskedTextBoxAdv
        Inherits MaskedTextBox
    End Class

    Public Class RichTextBoxEx
        Inherits RichTextBox

        Public ReadOnly Property BackgroundStyle As New ElementStyle

        ' The RTF, with the 16-bit characters that Mono writes as \'XXXX written as \uN? so that they read back.
        Public Shadows Property Rtf As String
            Get
                Return System.Text.RegularExpressions.Regex.Replace(MyBase.Rtf, "\\'([0-9A-F]{4})", Function(m) "\u" & Convert.ToInt16(m.Groups(1).Value, 16) & "?")
            End Get
            Set(value As String)
                MyBase.Rtf = value
            End Set
        End Property
    End Class

    ''' <summary>Shows its Content control in a borderless window under TargetControl when that is
    ''' clicked (DisplayMode MouseClick), until the window loses focus or Close is called. Content
    ''' leaves its place on the form when it is given.</summary>
    Public Class Flyout
        Inherits Component

        Private _content As Control
        Private WithEvents _targetControl As Control
        Private _popup As Form

        Public Property DisplayMode As eFlyoutDisplayMode
        Public Property PointerSide As ePointerSide

        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Property Content As Control
            Get
                Return _content
            End Get
            Set(value As Control)
                _content = value
                If value IsNot Nothing AndAlso value.Parent IsNot Nothing Then value.Parent.Controls.Remove(value)
            End Set
        End Property

        Public Property TargetControl As Control
            Get
                Return _targetControl
            End Get
            Set(value As Control)
                _targetControl = value
            End Set
        End Property

        Private Sub TargetControl_Click(sender As Object, e As EventArgs) Handles _targetControl.Click
            If DisplayMode = eFlyoutDisplayMode.MouseClick Then Show()
        End Sub

        Private Sub Show()
            If _content Is Nothing OrElse _targetControl Is Nothing Then Exit Sub
            If _popup Is Nothing Then
                _popup = New Form With {.FormBorderStyle = FormBorderStyle.FixedSingle, .ControlBox = False, .Text = "",
                                        .ShowInTaskbar = False, .StartPosition = FormStartPosition.Manual}
                AddHandler _popup.Deactivate, Sub() Close()
            End If
            _content.Location = Point.Empty
            _content.Visible = True
            If _content.Parent IsNot _popup Then _popup.Controls.Add(_content)
            _popup.ClientSize = _content.Size
            _popup.Location = _targetControl.PointToScreen(New Point(0, _targetControl.Height))
            _popup.Show(_targetControl.FindForm())
        End Sub

        Public Sub Close()
            If _popup IsNot Nothing Then _popup.Hide()
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing AndAlso _popup IsNot Nothing Then _popup.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
