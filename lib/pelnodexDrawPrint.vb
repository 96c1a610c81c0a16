' pelnodexDrawPrint: drawing a printed form on a grid. Set_Position lays a grid of columns and rows
' over the page of a PrintPage event; boxes, lines, texts and pictures are then placed by grid
' column and row, so that a form is written as it is laid out on squared paper.
Imports System.Drawing.Printing

Namespace pelnodexDrawPrint

    Public Class clsDrawPrint
        Private Graphics As Graphics
        Private Origin As PointF
        Private CellWidth, CellHeight As Single
        Private CurrentFont As Font = New Font("돋움", 10)

        ''' <summary>
        ''' Draws on the page of e, split into columns × rows equal cells; offsetX and offsetY (in
        ''' millimetres) move the whole form right and down.
        ''' </summary>
        Public Sub Set_Position(e As PrintPageEventArgs, columns As Integer, rows As Integer, offsetX As Single, offsetY As Single)
            Graphics = e.Graphics
            Dim page = e.PageBounds
            CellWidth = CSng(page.Width / Math.Max(columns, 1))
            CellHeight = CSng(page.Height / Math.Max(rows, 1))
            ' Page units are hundredths of an inch: 1 mm = 100 / 25.4.
            Origin = New PointF(offsetX * 100 / 25.4F, offsetY * 100 / 25.4F)
        End Sub

        ''' <summary>The font of the texts drawn from now on (as New Font takes it).</summary>
        Public Sub Font(familyName As String, emSize As Single, Optional style As FontStyle = FontStyle.Regular,
                        Optional unit As GraphicsUnit = GraphicsUnit.Point, Optional gdiCharSet As Byte = 1, Optional gdiVerticalFont As Boolean = False)
            CurrentFont = New Font(familyName, emSize, style, unit, gdiCharSet, gdiVerticalFont)
        End Sub

        ''' <summary>The area from grid point (column1, row1) to (column2, row2).</summary>
        Private Function Area(column1 As Single, row1 As Single, column2 As Single, row2 As Single) As RectangleF
            Dim left = Origin.X + Math.Min(column1, column2) * CellWidth
            Dim top = Origin.Y + Math.Min(row1, row2) * CellHeight
            Return New RectangleF(left, top, Math.Abs(column2 - column1) * CellWidth, Math.Abs(row2 - row1) * CellHeight)
        End Function

        ''' <summary>
        ''' A box from grid point (column1, row1) to (column2, row2); when both points share a column
        ''' or a row, the line between them.
        ''' </summary>
        Public Sub myDrawBox(column1 As Single, row1 As Single, column2 As Single, row2 As Single)
            Dim r = Area(column1, row1, column2, row2)
            If r.Width = 0 OrElse r.Height = 0 Then
                Graphics.DrawLine(Pens.Black, r.Left, r.Top, r.Right, r.Bottom)
            Else
                Graphics.DrawRectangle(Pens.Black, r.X, r.Y, r.Width, r.Height)
            End If
        End Sub

        ''' <summary>
        ''' Text in the cell of rows row1..row2 and columns column1..column2, aligned "L", "C" or "R"
        ''' and centred in height, in the current font. indentX and indentY (page units) keep it off
        ''' the cell's side and move it down; textColor Nothing is black. fitMode 0 shrinks the font
        ''' until the text fits the cell's width (-1 keeps it). With condense the text is narrowed to
        ''' condenseRatio of its width, for a long line that has to stay on one line.
        ''' </summary>
        Public Sub myCelText_ForVB(text As String, row1 As Single, row2 As Single, column1 As Single, column2 As Single, align As String,
                                   Optional indentX As Single = 0, Optional indentY As Single = 0, Optional textColor As Object = Nothing,
                                   Optional fitMode As Integer = -1, Optional condense As Boolean = False, Optional condenseRatio As Single = 0.45F)
            text = If(text, "")
            Dim cell = Area(column1, row1, column2, row2)
            cell = New RectangleF(cell.X + indentX, cell.Y + indentY, Math.Max(cell.Width - 2 * indentX, 1), cell.Height)
            Dim scaleX As Single = If(condense AndAlso condenseRatio > 0, condenseRatio, 1.0F)
            Dim layout As New StringFormat With {
                .LineAlignment = StringAlignment.Center,
                .FormatFlags = StringFormatFlags.NoWrap,
                .Alignment = If(UCase(align) = "C", StringAlignment.Center, If(UCase(align) = "R", StringAlignment.Far, StringAlignment.Near))}
            Dim ink As Color = If(TypeOf textColor Is Color AndAlso Not CType(textColor, Color).IsEmpty, CType(textColor, Color), Color.Black)
            ' The text goes on a 300-dpi bitmap of the cell and the bitmap on the page: Mono's printer
            ' graphics draw text too big and misplaced, and clip text drawn in a rectangle.
            Using picture As New Bitmap(Math.Max(CInt(cell.Width * 3), 1), Math.Max(CInt(cell.Height * 3), 1))
                Using g = System.Drawing.Graphics.FromImage(picture), brush As New SolidBrush(ink)
                    ' Bitmap graphics count 96 dpi: the font goes in page units (1/100 inch) and is scaled with them.
                    g.ScaleTransform(3, 3)
                    Dim drawFont As New Font(CurrentFont.FontFamily, CurrentFont.SizeInPoints * 100 / 72, CurrentFont.Style, GraphicsUnit.World)
                    If fitMode = 0 Then
                        Do While drawFont.Size > 4 AndAlso g.MeasureString(text, drawFont).Width * scaleX > cell.Width
                            drawFont = New Font(drawFont.FontFamily, drawFont.Size - 0.5F, drawFont.Style, drawFont.Unit)
                        Loop
                    End If
                    g.ScaleTransform(scaleX, 1)
                    g.DrawString(text, drawFont, brush, New RectangleF(0, 0, cell.Width / scaleX, cell.Height), layout)
                End Using
                Graphics.DrawImage(picture, cell)
            End Using
        End Sub

        ''' <summary>
        ''' The picture stretched over grid point (column1, row1) to (column2, row2), less the insets
        ''' (page units) on its left, top, right and bottom.
        ''' </summary>
        Public Sub myDrawPic(picture As Image, column1 As Single, row1 As Single, column2 As Single, row2 As Single,
                             insetLeft As Single, insetTop As Single, insetRight As Single, insetBottom As Single)
            If picture Is Nothing Then Return
            Dim r = Area(column1, row1, column2, row2)
            Graphics.DrawImage(picture, r.X + insetLeft, r.Y + insetTop, r.Width - insetLeft - insetRight, r.Height - insetTop - insetBottom)
        End Sub
    End Class

End Namespace
