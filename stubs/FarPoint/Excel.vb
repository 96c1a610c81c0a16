' Stand-in for FarPoint Spread: saving to a spreadsheet file. SaveExcel writes every sheet of the
' spread to a real workbook through ClosedXML (a worksheet per sheet, named after it): the cells'
' values (numbers, dates and true/false as such, other cells as the text they show), merged spans,
' fill colours, bold fonts and column widths, with the column and row header texts when the flags ask.
' A file name ending in .csv gets the active sheet as comma-separated text instead.
Imports ClosedXML.Excel

Namespace FarPoint.Excel

    <Flags>
    Public Enum ExcelSaveFlags
        NoFlags = 0
        RowHeaders = 2
        ColumnHeaders = 4
    End Enum

End Namespace

Namespace FarPoint.Win.Spread

    Partial Public Class FpSpread

        Public Function SaveExcel(fileName As String) As Boolean
            Return SaveExcel(fileName, FarPoint.Excel.ExcelSaveFlags.NoFlags)
        End Function

        Public Function SaveExcel(fileName As String, flags As FarPoint.Excel.ExcelSaveFlags) As Boolean
            FinishEdit()
            ' A file name ending in .csv gets comma-separated text of the active sheet here,
            ' whereas Spread's SaveExcel writes an Excel workbook whatever the extension.
            If IO.Path.GetExtension(fileName).Equals(".csv", StringComparison.OrdinalIgnoreCase) Then
                IO.File.WriteAllText(fileName, CsvText(ActiveSheet, flags), System.Text.Encoding.UTF8)
                Return True
            End If
            ' This stub always writes the Open XML workbook that ClosedXML produces, while
            ' Spread's SaveExcel writes the older binary Excel format unless its flags ask for
            ' Open XML.
            Using book As New XLWorkbook()
                For Each sheet As SheetView In Sheets
                    WriteSheet(book, sheet, flags)
                Next
                If book.Worksheets.Count = 0 Then book.Worksheets.Add("Sheet1")
                Using stream As New IO.MemoryStream()
                    book.SaveAs(stream)
                    IO.File.WriteAllBytes(fileName, stream.ToArray())
                End Using
            End Using
            Return True
        End Function

        Private Shared Function SheetLabel(book As XLWorkbook, sheet As SheetView) As String
            Dim name As String = String.Concat(If(sheet.SheetName, "Sheet").Where(Function(ch) Not "[]:*?/\".Contains(ch)))
            If name = "" Then name = "Sheet"
            If name.Length > 31 Then name = name.Substring(0, 31)
            Dim unique As String = name, n As Integer = 1
            While book.Worksheets.Contains(unique)
                n += 1 : unique = name.Substring(0, Math.Min(28, name.Length)) & "(" & n & ")"
            End While
            Return unique
        End Function

        Private Shared Sub WriteSheet(book As XLWorkbook, sheet As SheetView, flags As FarPoint.Excel.ExcelSaveFlags)
            Dim ws As IXLWorksheet = book.Worksheets.Add(SheetLabel(book, sheet))
            Dim withColumnHeader As Boolean = (flags And FarPoint.Excel.ExcelSaveFlags.ColumnHeaders) <> 0
            Dim withRowHeader As Boolean = (flags And FarPoint.Excel.ExcelSaveFlags.RowHeaders) <> 0
            Dim rowOffset As Integer = If(withColumnHeader, sheet.ColumnHeaderGrid.RowList.Count, 0)
            Dim columnOffset As Integer = If(withRowHeader, sheet.RowHeaderGrid.ColumnList.Count, 0)
            Dim lastRow As Integer = sheet.GetLastNonEmptyRow(NonEmptyItemFlag.Data)
            If withColumnHeader Then WriteArea(ws, sheet, sheet.ColumnHeaderGrid, sheet.ColumnHeaderGrid.RowList.Count - 1, 0, columnOffset, True)
            If withRowHeader Then WriteArea(ws, sheet, sheet.RowHeaderGrid, lastRow, rowOffset, 0, True)
            WriteArea(ws, sheet, sheet.BodyGrid, lastRow, rowOffset, columnOffset, False)
            For c As Integer = 0 To sheet.ColumnCount - 1
                If Not sheet.ColumnList(c).Visible Then ws.Column(c + columnOffset + 1).Hide() Else ws.Column(c + columnOffset + 1).Width = sheet.BodyGrid.ColumnSize(c) / 7
            Next
        End Sub

        ''' <summary>Writes rows 0 to lastRow of an area, shifted by the given offsets.</summary>
        Private Shared Sub WriteArea(ws As IXLWorksheet, sheet As SheetView, grid As Grid, lastRow As Integer, rowOffset As Integer, columnOffset As Integer, header As Boolean)
            For r As Integer = 0 To Math.Min(lastRow, grid.RowList.Count - 1)
                For c As Integer = 0 To grid.ColumnList.Count - 1
                    Dim d As CellData = grid.GetCell(r, c, False)
                    Dim text As String = sheet.TextOf(grid, r, c)
                    If header AndAlso text = "" AndAlso grid Is sheet.ColumnHeaderGrid AndAlso r = grid.RowList.Count - 1 Then text = If(grid.ColumnList(c).Label, "")
                    If header AndAlso text = "" AndAlso grid Is sheet.RowHeaderGrid AndAlso c = grid.ColumnList.Count - 1 Then text = If(grid.RowList(r).Label, CStr(r + 1))
                    Dim cell As IXLCell = ws.Cell(r + rowOffset + 1, c + columnOffset + 1)
                    Dim value As Object = sheet.ValueOf(grid, r, c)
                    If TypeOf value Is Boolean Then
                        cell.SetValue(CBool(value))
                    ElseIf TypeOf value Is Date Then
                        cell.SetValue(CDate(value))
                    ElseIf value IsNot Nothing AndAlso Not TypeOf value Is String AndAlso IsNumeric(value) AndAlso Not header Then
                        cell.SetValue(CDbl(value))
                        If TypeOf grid.Resolve(r, c).CellType Is CellType.NumericCellType Then cell.Style.NumberFormat.Format = "#,##0.##"
                    ElseIf text <> "" Then
                        cell.SetValue(text)
                    End If
                    Dim style As ItemData = grid.Resolve(r, c)
                    If Not style.BackColor.IsEmpty AndAlso style.BackColor <> Color.White Then cell.Style.Fill.BackgroundColor = XLColor.FromColor(style.BackColor)
                    If style.Font IsNot Nothing AndAlso style.Font.Bold Then cell.Style.Font.Bold = True
                    If d IsNot Nothing AndAlso (d.RowSpan > 1 OrElse d.ColumnSpan > 1) Then
                        ws.Range(r + rowOffset + 1, c + columnOffset + 1, r + rowOffset + d.RowSpan, c + columnOffset + d.ColumnSpan).Merge()
                    End If
                Next
            Next
        End Sub

        Private Shared Function CsvText(sheet As SheetView, flags As FarPoint.Excel.ExcelSaveFlags) As String
            Dim lines As New List(Of String)
            Dim quote As Func(Of String, String) = Function(s) If(s.IndexOfAny({","c, """"c, ControlChars.Cr, ControlChars.Lf}) >= 0, """" & s.Replace("""", """""") & """", s)
            If (flags And FarPoint.Excel.ExcelSaveFlags.ColumnHeaders) <> 0 Then
                lines.Add(String.Join(",", Enumerable.Range(0, sheet.ColumnCount).Select(Function(c) quote(sheet.Columns(c).Label))))
            End If
            For r As Integer = 0 To sheet.GetLastNonEmptyRow(NonEmptyItemFlag.Data)
                Dim row As Integer = r
                lines.Add(String.Join(",", Enumerable.Range(0, sheet.ColumnCount).Select(Function(c) quote(sheet.GetText(row, c)))))
            Next
            Return String.Join(vbCrLf, lines)
        End Function

    End Class

End Namespace
