' pelnodexControls: the maker's own controls that the screens place: ButtonXP (the house button),
' ComboCheckList (a box that drops down a list of check boxes, each item standing for codes) and
' userFontController (a bar that sets the font of the selection of a RichTextBox).
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports DevComponents.Editors

Namespace pelnodexControls

    ''' <summary>The house button: a ButtonX as the screens style it.</summary>
    Public Class ButtonXP
        Inherits ButtonX
    End Class

    ''' <summary>
    ''' A read-only box whose drop-down (a click on it or on its ▼ button) lists the items with check
    ''' boxes. Each item shows a text and stands for an array of values; SelectedArr reads the
    ''' values of the checked items and checks items by value; TextSet shows the checked texts.
    ''' </summary>
    Public Class ComboCheckList
        Inherits TextBoxX

        Public Enum Set_AutoTextValues
            ''' <summary>The box's text changes only through TextSet and when the drop-down closes.</summary>
            [Nothing]
        End Enum

        ''' <summary>An item: its text and the values it stands for.</summary>
        Public Class Item
            Public Property Text As String
            Public Property Values As Object()
            Public Property Checked As Boolean
            Public Overrides Function ToString() As String
                Return Text
            End Function
        End Class

        ''' <summary>The items of a ComboCheckList.</summary>
        Public Class ItemCollection
            Inherits List(Of Item)
            Public Overloads Sub Add(text As String, values As Object())
                Add(New Item With {.Text = text, .Values = If(values, New Object() {})})
            End Sub
        End Class

        Private WithEvents DropButton As Button
        Private WithEvents ListBox As New CheckedListBox With {.CheckOnClick = True, .BorderStyle = BorderStyle.None, .IntegralHeight = False}
        Private WithEvents Host As ToolStripDropDown

        Public ReadOnly Property Items As New ItemCollection
        Public ReadOnly Property BackgroundStyle As New ElementStyle
        Public ReadOnly Property ButtonDropDown As InputButtonSettings
        Public Property Style As eDotNetBarStyle
        Public Property Set_AutoText As Set_AutoTextValues

        Public Sub New()
            ButtonDropDown = New InputButtonSettings()
            DropButton = New Button With {.Text = "▼", .Dock = DockStyle.Right, .Width = 20, .TabStop = False, .Cursor = Cursors.Default}
            Controls.Add(DropButton)
            Host = New ToolStripDropDown With {.Padding = Padding.Empty}
            Host.Items.Add(New ToolStripControlHost(ListBox) With {.Margin = Padding.Empty, .Padding = Padding.Empty, .AutoSize = False})
        End Sub

        ''' <summary>
        ''' The values at index column of the checked items (their texts when byText) as String();
        ''' set True or False, it checks or unchecks the items whose value (text) is key, or every
        ''' item when key is empty.
        ''' </summary>
        Public Property SelectedArr(Optional column As Integer = 0, Optional byText As Boolean = False, Optional key As String = "") As Object
            Get
                Return Items.Where(Function(i) i.Checked).Select(Function(i) ItemKey(i, column, byText)).ToArray()
            End Get
            Set(value As Object)
                For Each i In Items
                    If key = "" OrElse ItemKey(i, column, byText) = key Then i.Checked = CBool(value)
                Next
            End Set
        End Property

        Private Shared Function ItemKey(i As Item, column As Integer, byText As Boolean) As String
            If byText Then Return i.Text
            Return If(column >= 0 AndAlso column < i.Values.Length, CStr(i.Values(column) & ""), "")
        End Function

        ''' <summary>Shows the texts of the checked items, joined by ", ".</summary>
        Public Sub TextSet()
            Text = String.Join(", ", Items.Where(Function(i) i.Checked).Select(Function(i) i.Text))
        End Sub

        Private Sub ShowList()
            If Not Enabled Then Return
            ListBox.Items.Clear()
            For Each i In Items
                ListBox.Items.Add(i, i.Checked)
            Next
            Dim host0 = CType(Host.Items(0), ToolStripControlHost)
            host0.Size = New Size(Math.Max(Width, 120), Math.Min(Math.Max(Items.Count, 1), 15) * ListBox.ItemHeight + 4)
            Host.Show(Me, New Point(0, Height))
        End Sub

        Private Sub ListBox_ItemCheck(sender As Object, e As ItemCheckEventArgs) Handles ListBox.ItemCheck
            CType(ListBox.Items(e.Index), Item).Checked = (e.NewValue = CheckState.Checked)
        End Sub

        Private Sub Host_Closed(sender As Object, e As ToolStripDropDownClosedEventArgs) Handles Host.Closed
            TextSet()
        End Sub

        Private Sub DropButton_Click(sender As Object, e As EventArgs) Handles DropButton.Click
            ShowList()
        End Sub

        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            ShowList()
        End Sub

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.KeyCode = Keys.F4 OrElse (e.Alt AndAlso e.KeyCode = Keys.Down) Then ShowList()
        End Sub
    End Class

    ''' <summary>
    ''' A bar of font settings for the RichTextBox given to SetRichTextBox: size, bold, italic,
    ''' underline and colour, each applied to the box's selection (or to what is typed next).
    ''' </summary>
    Public Class userFontController
        Inherits UserControl

        Private Target As RichTextBox
        Private WithEvents SizeBox As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 50}
        Private WithEvents BoldButton As New CheckBox With {.Text = "B", .Appearance = Appearance.Button, .Width = 26, .Font = New Font(SystemFonts.DefaultFont, FontStyle.Bold)}
        Private WithEvents ItalicButton As New CheckBox With {.Text = "I", .Appearance = Appearance.Button, .Width = 26, .Font = New Font(SystemFonts.DefaultFont, FontStyle.Italic)}
        Private WithEvents UnderlineButton As New CheckBox With {.Text = "U", .Appearance = Appearance.Button, .Width = 26, .Font = New Font(SystemFonts.DefaultFont, FontStyle.Underline)}
        Private WithEvents ColorButton As New Button With {.Text = "색", .Width = 40}
        Private Updating As Boolean

        Public Sub New()
            Dim bar As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .WrapContents = False, .Margin = Padding.Empty, .BackColor = Color.Transparent}
            For Each points In {8, 9, 10, 11, 12, 14, 16, 18, 20}
                SizeBox.Items.Add(points)
            Next
            For Each c As Control In New Control() {SizeBox, BoldButton, ItalicButton, UnderlineButton, ColorButton}
                c.Margin = New Padding(0, 0, 2, 0)
                bar.Controls.Add(c)
            Next
            Controls.Add(bar)
        End Sub

        ''' <summary>The box whose selection the bar sets; the bar shows the font at its caret.</summary>
        Public Sub SetRichTextBox(box As RichTextBox)
            If Target IsNot Nothing Then RemoveHandler Target.SelectionChanged, AddressOf ShowSelectionFont
            Target = box
            If Target IsNot Nothing Then AddHandler Target.SelectionChanged, AddressOf ShowSelectionFont
            ShowSelectionFont(Me, EventArgs.Empty)
        End Sub

        Private Sub ShowSelectionFont(sender As Object, e As EventArgs)
            Dim f = If(Target?.SelectionFont, Target?.Font)
            If f Is Nothing Then Return
            Updating = True
            SizeBox.SelectedItem = CInt(Math.Round(f.Size))
            BoldButton.Checked = f.Bold
            ItalicButton.Checked = f.Italic
            UnderlineButton.Checked = f.Underline
            Updating = False
        End Sub

        Private Sub ApplyFont(sender As Object, e As EventArgs) Handles SizeBox.SelectedIndexChanged, BoldButton.CheckedChanged, ItalicButton.CheckedChanged, UnderlineButton.CheckedChanged
            If Updating OrElse Target Is Nothing Then Return
            Dim baseFont = If(Target.SelectionFont, Target.Font)
            Dim style = If(BoldButton.Checked, FontStyle.Bold, FontStyle.Regular) Or If(ItalicButton.Checked, FontStyle.Italic, FontStyle.Regular) Or
                        If(UnderlineButton.Checked, FontStyle.Underline, FontStyle.Regular)
            Dim size = If(SizeBox.SelectedItem Is Nothing, baseFont.Size, CSng(SizeBox.SelectedItem))
            Target.SelectionFont = New Font(baseFont.FontFamily, size, style)
            Target.Focus()
        End Sub

        Private Sub ColorButton_Click(sender As Object, e As EventArgs) Handles ColorButton.Click
            If Target Is Nothing Then Return
            Using dialog As New ColorDialog With {.Color = Target.SelectionColor}
                If dialog.ShowDialog(Me) = DialogResult.OK Then Target.SelectionColor = dialog.Color
            End Using
            Target.Focus()
        End Sub
    End Class

End Namespace
