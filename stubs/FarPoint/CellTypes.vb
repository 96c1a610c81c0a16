' Stand-in for FarPoint Spread, namespace FarPoint.Win.Spread.CellType: the cell types. Each one turns
' a cell's value into the text it shows (Format) and typed text back into a value (Parse), paints the
' cell and gives the editor used to change it: text, general, currency, number, percent and mask cells
' edit in a TextBox, rich-text cells in a RichTextBox, combo cells in an FpCombo; check-box and button
' cells act on a click. The header renderers only carry the colours the designers give them.

Namespace FarPoint.Win.Spread.CellType

    Public Enum CharacterSet
        Ascii
        AlphaNumeric
        Alpha
        Numeric
    End Enum

    Public Class BaseCellType
        Public Property [ReadOnly] As Boolean
        Public Property BackgroundImage As FarPoint.Win.Picture

        ''' <summary>The text shown for a value.</summary>
        Friend Overridable Function Format(value As Object) As String
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return ""
            If TypeOf value Is Date Then
                Dim d As Date = CDate(value)
                Return If(d.TimeOfDay = TimeSpan.Zero, d.ToString("yyyy-MM-dd"), d.ToString("yyyy-MM-dd HH:mm:ss"))
            End If
            Return CStr(value)
        End Function

        ''' <summary>The value stored for typed text.</summary>
        Friend Overridable Function Parse(text As String) As Object
            Return text
        End Function

        Friend Overridable Function Alignment(value As Object) As CellHorizontalAlignment
            Return If(TypeOf value Is String OrElse value Is Nothing OrElse Not IsNumeric(value), CellHorizontalAlignment.Left, CellHorizontalAlignment.Right)
        End Function

        Friend Overridable ReadOnly Property WrapsText As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>True for cells that act on a click (check box, button) instead of opening an editor.</summary>
        Friend Overridable ReadOnly Property ActsOnClick As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>What a click on such a cell makes of its value.</summary>
        Friend Overridable Function ClickValue(value As Object) As Object
            Return value
        End Function

        Friend Overridable Function CreateEditor() As Control
            Return New TextBox With {.BorderStyle = BorderStyle.None, .Multiline = WrapsText}
        End Function

        Friend Overridable Sub Paint(g As Graphics, r As Rectangle, value As Object, text As String, font As Font, foreColor As Color,
                                     horizontal As CellHorizontalAlignment, vertical As CellVerticalAlignment)
            If BackgroundImage IsNot Nothing Then BackgroundImage.Paint(g, r)
            DrawText(g, text, font, foreColor, r, If(horizontal = CellHorizontalAlignment.General, Alignment(value), horizontal), vertical, WrapsText)
        End Sub

        Friend Shared Sub DrawText(g As Graphics, text As String, font As Font, color As Color, r As Rectangle,
                                   horizontal As CellHorizontalAlignment, vertical As CellVerticalAlignment, wrap As Boolean)
            If String.IsNullOrEmpty(text) Then Return
            Using format As New StringFormat()
                format.Alignment = If(horizontal = CellHorizontalAlignment.Right, StringAlignment.Far, If(horizontal = CellHorizontalAlignment.Center, StringAlignment.Center, StringAlignment.Near))
                format.LineAlignment = If(vertical = CellVerticalAlignment.Top, StringAlignment.Near, If(vertical = CellVerticalAlignment.Bottom, StringAlignment.Far, StringAlignment.Center))
                If Not wrap AndAlso Not text.Contains(vbLf) Then format.FormatFlags = StringFormatFlags.NoWrap
                ' DrawText always draws with StringTrimming.None and reads no StringTrim setting.
                ' So the StringTrim of TextCellType and of the number types does not change how
                ' overflowing text is cut here, while in Spread StringTrim chooses that trimming
                ' (an ellipsis, for instance).
                format.Trimming = StringTrimming.None
                Using brush As New SolidBrush(If(color.IsEmpty, Drawing.Color.Black, color))
                    g.DrawString(text, font, brush, New RectangleF(r.X + 2, r.Y + 1, r.Width - 4, r.Height - 2), format)
                End Using
            End Using
        End Sub
    End Class

    Public Class GeneralCellType
        Inherits BaseCellType
    End Class

    Public Class TextCellType
        Inherits BaseCellType
        Public Property WordWrap As Boolean
        Public Property Multiline As Boolean
        Public Property MaxLength As Integer = 255
        Public Property CharacterSet As CharacterSet
        Public Property StringTrim As StringTrimming

        Friend Overrides Function Alignment(value As Object) As CellHorizontalAlignment
            Return CellHorizontalAlignment.Left
        End Function

        Friend Overrides ReadOnly Property WrapsText As Boolean
            Get
                Return WordWrap OrElse Multiline
            End Get
        End Property

        ''' <summary>
        ''' The TextBox made here carries only MaxLength and, from the base type, Multiline.
        ''' CharacterSet is not given to it, although in Spread that setting limits which characters
        ''' may be typed.
        ''' </summary>
        Friend Overrides Function CreateEditor() As Control
            Dim box As TextBox = CType(MyBase.CreateEditor(), TextBox)
            box.MaxLength = If(MaxLength > 0, MaxLength, 32767)
            Return box
        End Function
    End Class

    ''' <summary>Shared by the number-like types: the value is a number, shown with separators and a fixed count of decimals.</summary>
    Public MustInherit Class NumericCellType
        Inherits BaseCellType
        Public Property DecimalPlaces As Integer
        Public Property ShowSeparator As Boolean
        Public Property Separator As String = ","
        Public Property MaximumValue As Decimal = 99999999999999D
        Public Property MinimumValue As Decimal = -99999999999999D
        Public Property FixedPoint As Boolean = True
        Public Property StringTrim As StringTrimming

        Friend Overridable ReadOnly Property Symbol As String
            Get
                Return ""
            End Get
        End Property

        Friend Overrides Function Format(value As Object) As String
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return ""
            If TypeOf value Is String AndAlso Not IsNumeric(value) Then Return CStr(value)
            If Not IsNumeric(value) Then Return MyBase.Format(value)
            Dim pattern As String = If(ShowSeparator, "#,##0", "0") & If(DecimalPlaces > 0, "." & New String(If(FixedPoint, "0"c, "#"c), DecimalPlaces), "")
            Dim text As String = CDec(value).ToString(pattern, Globalization.CultureInfo.InvariantCulture)
            If Separator <> "," Then text = text.Replace(",", Separator)
            Return Symbol & text
        End Function

        Friend Overrides Function Parse(text As String) As Object
            If text Is Nothing Then Return Nothing
            Dim plain As String = text.Trim()
            If Symbol <> "" Then plain = plain.Replace(Symbol, "")
            If Separator <> "" Then plain = plain.Replace(Separator, "")
            plain = plain.Replace("%", "")
            If plain = "" Then Return Nothing
            If Not IsNumeric(plain) Then Return text
            Return Math.Min(MaximumValue, Math.Max(MinimumValue, CDec(plain)))
        End Function

        Friend Overrides Function Alignment(value As Object) As CellHorizontalAlignment
            Return CellHorizontalAlignment.Right
        End Function
    End Class

    Public Class CurrencyCellType
        Inherits NumericCellType
        Public Property ShowCurrencySymbol As Boolean
        ''' <summary>
        ''' The default symbol is a fixed sign, whatever the machine's culture. Spread instead takes
        ''' its default currency symbol from the current culture's settings.
        ''' </summary>
        Public Property CurrencySymbol As String = "₩"

        Friend Overrides ReadOnly Property Symbol As String
            Get
                Return If(ShowCurrencySymbol, CurrencySymbol, "")
            End Get
        End Property
    End Class

    Public Class NumberCellType
        Inherits NumericCellType
    End Class

    ''' <summary>The value is a fraction (0.25); the text shows it as a percentage (25%).</summary>
    Public Class PercentCellType
        Inherits NumericCellType

        Friend Overrides Function Format(value As Object) As String
            If value Is Nothing OrElse TypeOf value Is DBNull OrElse Not IsNumeric(value) OrElse TypeOf value Is String Then Return MyBase.Format(value)
            Return MyBase.Format(CDec(value) * 100D) & "%"
        End Function

        Friend Overrides Function Parse(text As String) As Object
            Dim v As Object = MyBase.Parse(text)
            Return If(TypeOf v Is Decimal, CDec(v) / 100D, v)
        End Function
    End Class

    Public Class MaskCellType
        Inherits BaseCellType
        Public Property Mask As String = ""

        Friend Overrides Function CreateEditor() As Control
            Return New MaskedTextBox(Mask) With {.BorderStyle = BorderStyle.None}
        End Function
    End Class

    ''' <summary>The value holds rich text; the cell shows (and Text gives) its plain text.</summary>
    Public Class RichTextCellType
        Inherits BaseCellType
        Public Property MaxLength As Integer
        Public Property Multiline As Boolean
        Public Property WordWrap As Boolean

        Friend Overrides Function Format(value As Object) As String
            Dim text As String = MyBase.Format(value)
            If Not text.StartsWith("{\rtf") Then Return text
            Using box As New RichTextEditor()
                box.Value = text
                Return box.Text
            End Using
        End Function

        Friend Overrides ReadOnly Property WrapsText As Boolean
            Get
                Return WordWrap OrElse Multiline
            End Get
        End Property

        Friend Overrides Function CreateEditor() As Control
            Return New RichTextEditor With {.BorderStyle = BorderStyle.None, .Multiline = True, .WordWrap = WrapsText}
        End Function
    End Class

    ''' <summary>The rich-text cell's editor; Value is its RTF. Mono reads every \par, the last one too, as a line
    ''' break, and writes the 16-bit characters as \'XXXX, which it cannot read back: the line breaks so left at the
    ''' end are dropped, and those characters are written as \uN?.</summary>
    Friend Class RichTextEditor
        Inherits RichTextBox

        Friend Property Value As String
            Get
                Return System.Text.RegularExpressions.Regex.Replace(Rtf, "\\'([0-9A-F]{4})", Function(m) "\u" & Convert.ToInt16(m.Groups(1).Value, 16) & "?")
            End Get
            Set(v As String)
                Rtf = v
                While Text.EndsWith(vbLf)
                    [Select](TextLength - 1, 1) : SelectedText = ""
                End While
            End Set
        End Property
    End Class

    ''' <summary>The images a check box shows in its states.</summary>
    Public Class CheckBoxPicture
        Public Property [True] As Image
        Public Property [False] As Image
        Public Property TrueDisabled As Image
        Public Property FalseDisabled As Image
        Public Property TruePressed As Image
        Public Property FalsePressed As Image
    End Class

    ''' <summary>The value is True or False; a click turns it over.</summary>
    Public Class CheckBoxCellType
        Inherits BaseCellType
        Public Property Picture As New CheckBoxPicture()

        Friend Shared Function IsChecked(value As Object) As Boolean
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return False
            If TypeOf value Is Boolean Then Return CBool(value)
            Dim text As String = CStr(value).Trim()
            Return text = "1" OrElse String.Equals(text, "True", StringComparison.OrdinalIgnoreCase)
        End Function

        Friend Overrides Function Format(value As Object) As String
            Return If(IsChecked(value), "True", "False")
        End Function

        Friend Overrides Function Parse(text As String) As Object
            Return IsChecked(text)
        End Function

        Friend Overrides ReadOnly Property ActsOnClick As Boolean
            Get
                Return True
            End Get
        End Property

        Friend Overrides Function ClickValue(value As Object) As Object
            Return Not IsChecked(value)
        End Function

        Friend Overrides Sub Paint(g As Graphics, r As Rectangle, value As Object, text As String, font As Font, foreColor As Color,
                                   horizontal As CellHorizontalAlignment, vertical As CellVerticalAlignment)
            Dim box As New Rectangle(r.X + (r.Width - 13) \ 2, r.Y + (r.Height - 13) \ 2, 13, 13)
            If horizontal = CellHorizontalAlignment.Left Then box.X = r.X + 3
            ' Only the True and False pictures are looked at. TrueDisabled, FalseDisabled,
            ' TruePressed and FalsePressed are never drawn here, while Spread shows them for a
            ' disabled or pressed check box.
            Dim image As Image = If(IsChecked(value), Picture.True, Picture.False)
            If image IsNot Nothing AndAlso image.Width > 1 Then g.DrawImage(image, box) : Return
            ControlPaint.DrawCheckBox(g, box, If(IsChecked(value), ButtonState.Checked, ButtonState.Normal) Or ButtonState.Flat)
        End Sub
    End Class

    ''' <summary>What a combo-box cell keeps as its value: the entry's position, its text, or its ItemData.</summary>
    Public Enum EditorValue
        Index
        [String]
        ItemData
    End Enum

    ''' <summary>A drop-down list; the value is the chosen entry's text (or its position or ItemData, as EditorValue says).</summary>
    Public Class ComboBoxCellType
        Inherits BaseCellType
        Public Property Items As String() = New String() {}
        Public Property ItemData As String()
        Public Property EditorValue As EditorValue = EditorValue.String

        Friend Overrides Function Format(value As Object) As String
            If value Is Nothing OrElse TypeOf value Is DBNull OrElse Items Is Nothing Then Return MyBase.Format(value)
            Dim i As Integer = -1
            If EditorValue = EditorValue.Index AndAlso IsNumeric(value) Then i = CInt(value)
            If EditorValue = EditorValue.ItemData AndAlso ItemData IsNot Nothing Then i = Array.IndexOf(ItemData, CStr(value))
            Return If(i >= 0 AndAlso i < Items.Length, Items(i), MyBase.Format(value))
        End Function

        Friend Overrides Function Parse(text As String) As Object
            Dim i As Integer = If(Items Is Nothing, -1, Array.IndexOf(Items, text))
            If EditorValue = EditorValue.Index AndAlso i >= 0 Then Return i
            If EditorValue = EditorValue.ItemData AndAlso i >= 0 AndAlso ItemData IsNot Nothing AndAlso i < ItemData.Length Then Return ItemData(i)
            Return text
        End Function

        Public Property Editable As Boolean
        Public Property ButtonAlign As FarPoint.Win.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        Public Property AllowEditorVerticalAlign As Boolean
        Public Property ListWidth As Integer
        Public Property MaxDrop As Integer = 8
        Public Property AutoSearch As FarPoint.Win.AutoSearch

        Friend Overrides Function Alignment(value As Object) As CellHorizontalAlignment
            Return CellHorizontalAlignment.Left
        End Function

        ''' <summary>
        ''' The drop-down made here takes only its style (from Editable), list height, items and
        ''' list width. ButtonAlign and AutoSearch are not applied to it, though in Spread they set
        ''' which side the drop-down button sits on and how typing searches the list.
        ''' </summary>
        Friend Overrides Function CreateEditor() As Control
            Dim combo As New FarPoint.Win.FpCombo With {.DropDownStyle = If(Editable, ComboBoxStyle.DropDown, ComboBoxStyle.DropDownList), .MaxDropDownItems = Math.Max(1, MaxDrop)}
            If Items IsNot Nothing Then combo.Items.AddRange(Items)
            If ListWidth > 0 Then combo.DropDownWidth = ListWidth
            Return combo
        End Function
    End Class

    ''' <summary>A push button showing Text; a click raises the spread's ButtonClicked.</summary>
    Public Class ButtonCellType
        Inherits BaseCellType
        Public Property Text As String = ""
        Public Property ButtonColor As Color = SystemColors.Control
        Public Property ButtonColor2 As Color

        Friend Overrides ReadOnly Property ActsOnClick As Boolean
            Get
                Return True
            End Get
        End Property

        Friend Overrides Sub Paint(g As Graphics, r As Rectangle, value As Object, text As String, font As Font, foreColor As Color,
                                   horizontal As CellHorizontalAlignment, vertical As CellVerticalAlignment)
            Dim face As Rectangle = Rectangle.Inflate(r, -1, -1)
            Using brush As New SolidBrush(ButtonColor)
                g.FillRectangle(brush, face)
            End Using
            ControlPaint.DrawBorder3D(g, face, Border3DStyle.Raised)
            DrawText(g, Me.Text, font, foreColor, face, CellHorizontalAlignment.Center, CellVerticalAlignment.Center, False)
        End Sub
    End Class

    ''' <summary>The value is an Image, drawn in the cell.</summary>
    Public Class ImageCellType
        Inherits BaseCellType
        Public Property Style As FarPoint.Win.RenderStyle
        Public Property TransparencyColor As Color
        Public Property TransparencyTolerance As Integer

        Friend Overrides Function Format(value As Object) As String
            Return If(TypeOf value Is Image, "", MyBase.Format(value))
        End Function

        Friend Overrides Sub Paint(g As Graphics, r As Rectangle, value As Object, text As String, font As Font, foreColor As Color,
                                   horizontal As CellHorizontalAlignment, vertical As CellVerticalAlignment)
            Dim image As Image = TryCast(value, Image)
            If image Is Nothing Then Return
            ' Stretch is the only RenderStyle handled. Every other style draws the image once at
            ' its own size: centred when it fits, otherwise from the top-left corner.
            ' TransparencyColor and TransparencyTolerance are never applied, whereas in Spread
            ' they make pixels near that colour transparent.
            If Style = FarPoint.Win.RenderStyle.Stretch Then g.DrawImage(image, r) : Return
            g.DrawImage(image, r.X + Math.Max(0, (r.Width - image.Width) \ 2), r.Y + Math.Max(0, (r.Height - image.Height) \ 2), image.Width, image.Height)
        End Sub
    End Class

    Public Class FilterBarCellType
        Inherits BaseCellType
        Public Property FormatString As String = ""
    End Class

    ''' <summary>Header renderers: the colours and font a header area is drawn with (plain settings).</summary>
    Public Class HeaderRendererBase
        Public Property Name As String = ""
        Public Property BackColor As Color
        Public Property BackColor2 As Color
        Public Property ForeColor As Color
        Public Property DarkColor As Color
        Public Property LightColor As Color
        Public Property Font As Font
        Public Property HorizontalAlignment As CellHorizontalAlignment
        Public Property VerticalAlignment As CellVerticalAlignment
        Public Property TextRotationAngle As Double
        Public Property ActiveBackgroundColor As Color
        Public Property NormalGridLineColor As Color
        Public Property SelectedActiveBackgroundColor As Color
        Public Property SelectedBackgroundColor As Color
        Public Property SelectedGridLineColor As Color
        Public Property ActiveForeColor As Color
        Public Property ActiveMouseOverForeColor As Color
        Public Property GridLineColor As Color
        Public Property NormalTriangleColor As Color
    End Class

    Public Class EnhancedColumnHeaderRenderer
        Inherits HeaderRendererBase
    End Class

    Public Class EnhancedRowHeaderRenderer
        Inherits HeaderRendererBase
    End Class

    Public Class EnhancedCornerRenderer
        Inherits HeaderRendererBase
    End Class

    Public Class FlatColumnHeaderRenderer
        Inherits HeaderRendererBase
    End Class

    Public Class FlatCornerHeaderRenderer
        Inherits HeaderRendererBase
    End Class

    Public Class FlatCornerFooterRenderer
        Inherits HeaderRendererBase
    End Class

    Public Class FlatFilterBarHeaderRenderer
        Inherits HeaderRendererBase
    End Class

End Namespace
