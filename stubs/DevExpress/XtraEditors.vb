' Stand-in for the vendor's DevExpress.XtraEditors namespace: forms, panels and editors, each a plain
' Windows Forms control (XtraForm a Form, PanelControl a Panel, TextEdit a TextBox, ComboBoxEdit a
' ComboBox, CheckEdit a CheckBox, SimpleButton a Button ...) so that it shows, takes input and raises
' the control's own events. EditValue reads and writes the control's value (a ComboBoxEdit raises
' EditValueChanged when it changes); Appearance sets the control's font and colours, ImageOptions a button's
' image; look-and-feel settings are kept only. CheckedComboBoxEdit shows its checked items and drops
' down a checked list to change them; DropDownButton drops its popup menu down from its arrow.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors

    Public Class XtraForm
        Inherits Form
        Public ReadOnly Property LookAndFeel As New LookAndFeelSettings
    End Class

    Public Class XtraUserControl
        Inherits UserControl
        Public Sub New()
            Appearance = New AppearanceObject(Me)
        End Sub
        Public ReadOnly Property Appearance As AppearanceObject
        Public ReadOnly Property LookAndFeel As New LookAndFeelSettings
    End Class

    ''' <summary>A Panel with a thin border unless BorderStyle is NoBorder.</summary>
    Public Class PanelControl
        Inherits Panel
        Implements ISupportInitialize
        Public Sub New()
            MyBase.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        End Sub
        Public ReadOnly Property LookAndFeel As New LookAndFeelSettings
        Public Shadows Property BorderStyle As BorderStyles
            Get
                Return If(MyBase.BorderStyle = System.Windows.Forms.BorderStyle.None, BorderStyles.NoBorder, BorderStyles.Default)
            End Get
            Set(value As BorderStyles)
                MyBase.BorderStyle = If(value = BorderStyles.NoBorder, System.Windows.Forms.BorderStyle.None, System.Windows.Forms.BorderStyle.FixedSingle)
            End Set
        End Property
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A GroupBox: its Text is the caption.</summary>
    Public Class GroupControl
        Inherits GroupBox
        Implements ISupportInitialize
        Public ReadOnly Property LookAndFeel As New LookAndFeelSettings
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A Label that sizes itself to its text.</summary>
    Public Class LabelControl
        Inherits Label
        Public Sub New()
            AutoSize = True
            Appearance = New AppearanceObject(Me)
        End Sub
        Public ReadOnly Property Appearance As AppearanceObject
    End Class

    ''' <summary>A button's image: set as the Button's Image, before its text.</summary>
    Public Class ImageOptions
        Private ReadOnly owner As ButtonBase
        Public Sub New(owner As ButtonBase)
            Me.owner = owner
        End Sub
        Public Property Image As Image
            Get
                Return owner.Image
            End Get
            Set(value As Image)
                owner.Image = value
                owner.TextImageRelation = TextImageRelation.ImageBeforeText
            End Set
        End Property
    End Class

    Public Class SimpleButton
        Inherits Button
        Public Sub New()
            Appearance = New AppearanceObject(Me)
            ImageOptions = New ImageOptions(Me)
        End Sub
        Public ReadOnly Property Appearance As AppearanceObject
        Public ReadOnly Property ImageOptions As ImageOptions
    End Class

    ''' <summary>A button with an arrow at its right end: a click on the arrow shows DropDownControl below the button, a click elsewhere is a Click.</summary>
    Public Class DropDownButton
        Inherits SimpleButton
        Private Const ArrowWidth As Integer = 16
        Private arrowPressed As Boolean
        Public Property DropDownControl As DevExpress.XtraBars.PopupMenu
        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            arrowPressed = DropDownControl IsNot Nothing AndAlso e.X >= Width - ArrowWidth
            MyBase.OnMouseDown(e)
        End Sub
        Protected Overrides Sub OnClick(e As EventArgs)
            If arrowPressed Then
                arrowPressed = False
                DropDownControl.ShowPopup(PointToScreen(New Point(0, Height)))
            Else
                MyBase.OnClick(e)
            End If
        End Sub
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim x = Width - ArrowWidth
            e.Graphics.DrawLine(SystemPens.ControlDark, x, 4, x, Height - 5)
            Dim middle = x + ArrowWidth \ 2, top = Height \ 2 - 2
            e.Graphics.FillPolygon(SystemBrushes.ControlText, {New Point(middle - 4, top), New Point(middle + 4, top), New Point(middle, top + 4)})
        End Sub
    End Class

    ''' <summary>A TextBox whose EditValue is its text.</summary>
    Public Class TextEdit
        Inherits TextBox
        Public Sub New()
            Properties = New RepositoryItemTextEdit(Me)
        End Sub
        Public ReadOnly Property Properties As RepositoryItemTextEdit
        Public Property EditValue As Object
            Get
                Return Text
            End Get
            Set(value As Object)
                Text = If(value Is Nothing, "", value.ToString())
            End Set
        End Property
    End Class

    ''' <summary>A multi-line TextEdit with a vertical scroll bar.</summary>
    Public Class MemoEdit
        Inherits TextEdit
        Public Sub New()
            Multiline = True
            ScrollBars = ScrollBars.Vertical
        End Sub
    End Class

    ''' <summary>A ComboBox: Properties.Items is its item list; EditValue is the selected item (or the typed text when the text can be edited).</summary>
    Public Class ComboBoxEdit
        Inherits ComboBox
        Public Event EditValueChanged As EventHandler
        Private lastValue As Object
        Public Sub New()
            Properties = New RepositoryItemComboBox(Me)
        End Sub
        Public ReadOnly Property Properties As RepositoryItemComboBox
        ''' <summary>An index outside the items selects none and empties the box instead of throwing.</summary>
        Public Overrides Property SelectedIndex As Integer
            Get
                Return MyBase.SelectedIndex
            End Get
            Set(value As Integer)
                If value >= 0 AndAlso value < Items.Count Then
                    MyBase.SelectedIndex = value
                Else
                    MyBase.SelectedIndex = -1
                    Text = ""
                End If
            End Set
        End Property
        Public Property EditValue As Object
            Get
                If SelectedIndex >= 0 Then Return SelectedItem
                Return If(DropDownStyle = ComboBoxStyle.DropDownList OrElse Text = "", Nothing, Text)
            End Get
            Set(value As Object)
                Dim index = If(value Is Nothing, -1, Items.IndexOf(value))
                If index < 0 AndAlso value IsNot Nothing Then index = FindStringExact(value.ToString())
                SelectedIndex = index
                If index < 0 AndAlso DropDownStyle = ComboBoxStyle.DropDown Then Text = If(value Is Nothing, "", value.ToString())
            End Set
        End Property
        Private Sub CheckEditValue()
            Dim value = EditValue
            If Object.Equals(value, lastValue) Then Return
            lastValue = value
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub
        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            CheckEditValue()
        End Sub
        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            CheckEditValue()
        End Sub
    End Class

    ''' <summary>
    ''' A read-only box showing the checked items of Properties.Items joined by ", " (also its EditValue);
    ''' a click, F4 or Alt+Down drops down the items as a checked list, headed by a select-all row when
    ''' Properties.SelectAllItemCaption is given. SuperTip's text is its tool tip.
    ''' </summary>
    Public Class CheckedComboBoxEdit
        Inherits TextBox
        Private ReadOnly tip As New ToolTip
        Private _superTip As SuperToolTip
        Public Sub New()
            Properties = New RepositoryItemCheckedComboBoxEdit(Me)
            [ReadOnly] = True
            BackColor = SystemColors.Window
            AddHandler Properties.Items.CheckStateChanged, Sub() Text = CheckedText()
        End Sub
        Public ReadOnly Property Properties As RepositoryItemCheckedComboBoxEdit
        Public Property ToolTipAnchor As ToolTipAnchor
        Public Property ToolTipIconType As ToolTipIconType
        Public Property SuperTip As SuperToolTip
            Get
                Return _superTip
            End Get
            Set(value As SuperToolTip)
                _superTip = value
                tip.SetToolTip(Me, If(value Is Nothing, "", value.ToString()))
            End Set
        End Property
        Public Property EditValue As Object
            Get
                Return CheckedText()
            End Get
            Set(value As Object)
                Dim values = If(value Is Nothing, "", value.ToString()).Split(","c).Select(Function(v) v.Trim()).ToList()
                For Each item In Properties.Items
                    item.CheckState = If(values.Contains(item.ToString()), CheckState.Checked, CheckState.Unchecked)
                Next
                Text = CheckedText()
            End Set
        End Property
        Private Function CheckedText() As String
            Return String.Join(", ", Properties.Items.Where(Function(item) item.CheckState = CheckState.Checked).Select(Function(item) item.ToString()))
        End Function
        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            ShowPopup()
        End Sub
        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.KeyCode = Keys.F4 OrElse (e.Alt AndAlso e.KeyCode = Keys.Down) Then ShowPopup()
        End Sub
        Private Sub ShowPopup()
            Dim items = Properties.Items
            Dim list As New CheckedListBox With {.CheckOnClick = True, .IntegralHeight = False, .BorderStyle = BorderStyle.None, .Font = Font}
            Dim first = If(Properties.SelectAllItemCaption = "", 0, 1)
            If first = 1 Then list.Items.Add(Properties.SelectAllItemCaption, items.Count > 0 AndAlso items.All(Function(item) item.CheckState = CheckState.Checked))
            For Each item In items
                list.Items.Add(item, item.CheckState = CheckState.Checked)
            Next
            Dim busy = False
            AddHandler list.ItemCheck,
                Sub(sender As Object, e As ItemCheckEventArgs)
                    If busy Then Return
                    busy = True
                    If e.Index < first Then
                        For i = 0 To items.Count - 1
                            items(i).CheckState = e.NewValue
                            list.SetItemCheckState(i + first, e.NewValue)
                        Next
                    Else
                        items(e.Index - first).CheckState = e.NewValue
                        If first = 1 Then list.SetItemChecked(0, items.All(Function(item) item.CheckState = CheckState.Checked))
                    End If
                    busy = False
                End Sub
            list.Size = New Size(Math.Max(Width, 120), Math.Max(1, Math.Min(list.Items.Count, Properties.DropDownRows)) * list.ItemHeight + 4)
            Dim host As New ToolStripControlHost(list) With {.Margin = Padding.Empty, .Padding = Padding.Empty, .AutoSize = False, .Size = list.Size}
            Dim drop As New ToolStripDropDown With {.Padding = Padding.Empty}
            drop.Items.Add(host)
            drop.Show(Me, New Point(0, Height))
            list.Focus()
        End Sub
    End Class

    ''' <summary>A CheckBox whose EditValue is its Checked; boxes sharing a Properties.RadioGroupIndex (0 or more) in one container act as radio buttons.</summary>
    Public Class CheckEdit
        Inherits CheckBox
        Public Sub New()
            Properties = New RepositoryItemCheckEdit(Me)
        End Sub
        Public ReadOnly Property Properties As RepositoryItemCheckEdit
        Public Property EditValue As Object
            Get
                Return Checked
            End Get
            Set(value As Object)
                Checked = value IsNot Nothing AndAlso Not IsDBNull(value) AndAlso CBool(value)
            End Set
        End Property
        Protected Overrides Sub OnClick(e As EventArgs)
            ' A checked radio box stays checked when clicked again.
            If Properties.RadioGroupIndex >= 0 AndAlso Checked Then AutoCheck = False
            MyBase.OnClick(e)
            AutoCheck = True
        End Sub
        Protected Overrides Sub OnCheckedChanged(e As EventArgs)
            If Checked AndAlso Properties.RadioGroupIndex >= 0 AndAlso Parent IsNot Nothing Then
                For Each other In Parent.Controls.OfType(Of CheckEdit)()
                    If other IsNot Me AndAlso other.Properties.RadioGroupIndex = Properties.RadioGroupIndex Then other.Checked = False
                Next
            End If
            MyBase.OnCheckedChanged(e)
        End Sub
    End Class

    Public Class SplitterControl
        Inherits Splitter
    End Class

    ''' <summary>A ProgressBar whose EditValue is its Value (kept between Minimum and Maximum).</summary>
    Public Class ProgressBarControl
        Inherits ProgressBar
        Public Sub New()
            Properties = New RepositoryItemProgressBar(Me)
        End Sub
        Public ReadOnly Property Properties As RepositoryItemProgressBar
        Public Property EditValue As Object
            Get
                Return Value
            End Get
            Set(value As Object)
                Me.Value = Math.Max(Minimum, Math.Min(Maximum, CInt(value)))
            End Set
        End Property
    End Class

End Namespace
