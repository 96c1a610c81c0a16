' pelnodexModComSpread: what the screens do on their FpSpread grids beyond the grid's own members:
' cells found by column tag (CellX), frames around blocks, saving to Excel, printing (SafePrint,
' clsSpreadPrint.EasyPrint), editors laid over header cells, a search by column, a tree of group
' rows with a button that folds them, and the keeping of column widths across a print.
Imports System.Runtime.CompilerServices
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports pelnodexModCommon.modCommon

Namespace pelnodexModComSpread

    Public Module modComSpread

        ''' <summary>Every FpSpread on the form (at any depth) shows the ordinary arrow over its cells.</summary>
        Public Sub SpreadSetCursor(owner As Control)
            For Each child As Control In owner.Controls
                If TypeOf child Is FpSpread Then child.Cursor = Cursors.Default
                SpreadSetCursor(child)
            Next
        End Sub

        ''' <summary>The index of the column whose Tag (else whose label) is key; -1 when none.</summary>
        Private Function ColumnOf(sheet As SheetView, key As String) As Integer
            For c = 0 To sheet.ColumnCount - 1
                If CStr(sheet.Columns(c).Tag & "") = key Then Return c
            Next
            For c = 0 To sheet.ColumnCount - 1
                If sheet.Columns(c).Label = key Then Return c
            Next
            Return -1
        End Function

        ''' <summary>The cell of the row in the column tagged columnKey.</summary>
        <Extension>
        Public Function CellX(sheet As SheetView, row As Integer, columnKey As String) As Cell
            Return sheet.Cells(row, ColumnOf(sheet, columnKey))
        End Function

        ''' <summary>The block of cells from (row, column tagged columnKey) to (row2, column tagged columnKey2).</summary>
        <Extension>
        Public Function CellX(sheet As SheetView, row As Integer, columnKey As String, row2 As Integer, columnKey2 As String) As Cell
            Return sheet.Cells(row, ColumnOf(sheet, columnKey), row2, ColumnOf(sheet, columnKey2))
        End Function

        ''' <summary>
        ''' Draws the chosen sides (left, top, right, bottom) of a frame around rows row1..row2 and
        ''' columns column1..column2 in lineColor (black when empty), keeping the other sides of the
        ''' cells' borders.
        ''' </summary>
        Public Sub BorderSet(sheet As SheetView, row1 As Integer, column1 As Integer, row2 As Integer, column2 As Integer, lineColor As Color,
                             left As Boolean, top As Boolean, right As Boolean, bottom As Boolean)
            Dim side As New ComplexBorderSide(ComplexBorderSideStyle.ThinLine, If(lineColor.IsEmpty, Color.Black, lineColor))
            For r = row1 To row2
                For c = column1 To column2
                    If Not (r = row1 OrElse r = row2 OrElse c = column1 OrElse c = column2) Then Continue For
                    Dim cell = sheet.Cells(r, c)
                    Dim old = TryCast(cell.Border, ComplexBorder)
                    cell.Border = New ComplexBorder(If(left AndAlso c = column1, side, old?.Left), If(top AndAlso r = row1, side, old?.Top),
                                                    If(right AndAlso c = column2, side, old?.Right), If(bottom AndAlso r = row2, side, old?.Bottom))
                Next
            Next
        End Sub

        ''' <summary>
        ''' Asks where to save (the title as file name) and writes the spread's sheets to that
        ''' workbook with their column headers; tells when there is nothing to save, and with
        ''' showMessage whether the save succeeded.
        ''' </summary>
        Public Sub SaveExcel(title As String, spread As FpSpread, Optional showMessage As Boolean = True)
            SaveExcelFile(title, spread, False, True, showMessage, False, "Excel (*.xlsx)|*.xlsx|Excel (*.xls)|*.xls|(*.csv)|*.csv")
        End Sub

        ''' <summary>
        ''' As SaveExcel into an .xlsx workbook, with the row and column headers as asked; with
        ''' openFile the workbook is opened once saved.
        ''' </summary>
        Public Sub SaveExcelXlsx(title As String, spread As FpSpread, rowHeaders As Boolean, columnHeaders As Boolean, showMessage As Boolean,
                                 keepProtection As Boolean, openFile As Boolean)
            SaveExcelFile(title, spread, rowHeaders, columnHeaders, showMessage, openFile, "Excel (*.xlsx)|*.xlsx", keepProtection)
        End Sub

        Private Sub SaveExcelFile(title As String, spread As FpSpread, rowHeaders As Boolean, columnHeaders As Boolean, showMessage As Boolean,
                                  openFile As Boolean, filter As String, Optional keepProtection As Boolean = True)
            If spread.ActiveSheet Is Nothing OrElse spread.ActiveSheet.GetLastNonEmptyRow(NonEmptyItemFlag.Data) < 0 Then
                Msg("엑셀 저장 할 자료가 없습니다. 조회 후 엑셀 저장하세요.!!!")
                Return
            End If
            Dim fileName As String
            Using dialog As New SaveFileDialog With {.FileName = title, .Title = title & " 저장", .Filter = filter, .RestoreDirectory = True}
                If dialog.ShowDialog() <> DialogResult.OK OrElse dialog.FileName = "" Then Return
                fileName = dialog.FileName
            End Using
            Dim flags = If(rowHeaders, FarPoint.Excel.ExcelSaveFlags.RowHeaders, FarPoint.Excel.ExcelSaveFlags.NoFlags) Or
                        If(columnHeaders, FarPoint.Excel.ExcelSaveFlags.ColumnHeaders, FarPoint.Excel.ExcelSaveFlags.NoFlags)
            Dim sheet = spread.ActiveSheet
            Dim wasProtected = sheet.Protect
            Try
                sheet.Protect = False
                spread.SaveExcel(fileName, flags)
                If showMessage Then Msg("저장되었습니다.")
                If openFile Then Process.Start(fileName)
            Catch ex As Exception
                If showMessage Then Msg("저장되지 않았습니다." & vbCrLf & ex.Message)
            Finally
                sheet.Protect = If(keepProtection, wasProtected, False)
            End Try
        End Sub

        ''' <summary>
        ''' Lays the control over the header cell of the column, in the given header row (the last
        ''' when -1) of the given sheet (the active one when -1), following the spread's scrolling.
        ''' </summary>
        Public Sub SprHeader_Ctrl(spread As FpSpread, column As Integer, editor As Control, Optional sheetIndex As Integer = -1, Optional headerRow As Integer = -1)
            Dim sheet = If(sheetIndex < 0, spread.ActiveSheet, spread.Sheets(sheetIndex))
            If sheet Is Nothing OrElse editor.Parent Is Nothing OrElse column < 0 OrElse column >= sheet.ColumnCount Then Return
            If headerRow < 0 Then headerRow = sheet.ColumnHeader.RowCount - 1
            Dim x As Single = 0
            If sheet.RowHeader.Visible Then
                For c = 0 To sheet.RowHeader.ColumnCount - 1
                    If sheet.RowHeader.Columns(c).Visible Then x += sheet.RowHeader.Columns(c).Width
                Next
            End If
            Dim leftColumn = ViewportLeftColumn(spread)
            For c = Math.Min(leftColumn, column) To Math.Max(leftColumn, column) - 1
                If sheet.Columns(c).Visible Then x += If(column >= leftColumn, 1, -1) * sheet.Columns(c).Width
            Next
            Dim y As Single = 0
            For r = 0 To headerRow - 1
                If sheet.ColumnHeader.Rows(r).Visible Then y += sheet.ColumnHeader.Rows(r).Height
            Next
            Dim place = editor.Parent.PointToClient(spread.PointToScreen(New Point(CInt(x), CInt(y))))
            editor.SetBounds(place.X, place.Y, CInt(sheet.Columns(column).Width), CInt(sheet.ColumnHeader.Rows(headerRow).Height))
            editor.BringToFront()
        End Sub

        ''' <summary>The first column the spread shows (its viewport's left column).</summary>
        Private Function ViewportLeftColumn(spread As FpSpread) As Integer
            Dim target As Object = spread
            Try
                Return CInt(target.GetViewportLeftColumn(0))
            Catch ex As MissingMemberException
                Return 0
            End Try
        End Function

        ''' <summary>
        ''' Asks for a text and moves the active cell to the next row (after the active one, going
        ''' round) whose cell in the column holds it.
        ''' </summary>
        Public Sub SprSearchShow(spread As FpSpread, sheetIndex As Integer, column As Integer, headerText As String)
            Dim sheet = spread.Sheets(sheetIndex)
            Dim find = Trim(InputBox(Trim(headerText) & " :", "찾기"))
            If find = "" OrElse sheet.RowCount = 0 Then Return
            For i = 1 To sheet.RowCount
                Dim r = (sheet.ActiveRowIndex + i) Mod sheet.RowCount
                If sheet.GetText(r, column).IndexOf(find, StringComparison.OrdinalIgnoreCase) >= 0 Then
                    sheet.SetActiveCell(r, column)
                    spread.ShowActiveCell(VerticalPosition.Center, HorizontalPosition.Nearest)
                    Return
                End If
            Next
            Msg("'" & find & "' 을(를) 찾을 수 없습니다.")
        End Sub

        ''' <summary>A blank in the sheet's last cell, so that a print covers every row of the sheet.</summary>
        Public Sub SetEmptyTextToLastCell(sheet As SheetView)
            If sheet.RowCount = 0 OrElse sheet.ColumnCount = 0 Then Return
            Dim last = sheet.Cells(sheet.RowCount - 1, sheet.ColumnCount - 1)
            If last.Text = "" Then last.Text = " "
        End Sub

        ''' <summary>True when more than one row is selected in the active column of the sheet.</summary>
        Public Function IsBlockedSpread(spread As FpSpread, sheetIndex As Integer) As Boolean
            Dim sheet = spread.Sheets(sheetIndex)
            Dim count = 0
            For r = 0 To sheet.RowCount - 1
                If sheet.IsSelected(r, sheet.ActiveColumnIndex) Then count += 1
                If count > 1 Then Return True
            Next
            Return False
        End Function

        Private ReadOnly ScreenWidths As New Dictionary(Of FpSpread, List(Of Single()))

        ''' <summary>
        ''' With forPrint the column widths of the spread's sheets are kept, so that the print may
        ''' change them; without, the kept widths are put back.
        ''' </summary>
        Public Sub set_PrtWidth(spread As FpSpread, forPrint As Boolean)
            If forPrint Then
                ScreenWidths(spread) = spread.Sheets.Cast(Of SheetView).Select(Function(s) Enumerable.Range(0, s.ColumnCount).Select(Function(c) s.Columns(c).Width).ToArray()).ToList()
            ElseIf ScreenWidths.ContainsKey(spread) Then
                Dim kept = ScreenWidths(spread)
                For i = 0 To Math.Min(kept.Count, spread.Sheets.Count) - 1
                    For c = 0 To Math.Min(kept(i).Length, spread.Sheets(i).ColumnCount) - 1
                        spread.Sheets(i).Columns(c).Width = kept(i)(c)
                    Next
                Next
                ScreenWidths.Remove(spread)
            End If
        End Sub

        ''' <summary>Prints the sheet of spread; a failure (no printer …) is told instead of thrown.</summary>
        <Extension>
        Public Sub SafePrint(owner As FpSpread, spread As FpSpread, sheetIndex As Integer)
            Try
                spread.PrintSheet(sheetIndex)
            Catch ex As Exception
                Msg("출력하지 못했습니다." & vbCrLf & ex.Message)
            End Try
        End Sub

        ''' <summary>The clicked cell becomes the active one (before a context menu opens on it).</summary>
        Public Sub SetActiveCell_RClick(spread As FpSpread, e As CellClickEventArgs)
            If e.Row < 0 OrElse e.Column < 0 Then Return
            spread.ActiveSheet.SetActiveCell(e.Row, e.Column)
        End Sub

#Region "Group rows"
        ''' <summary>The head of a group: its key, its text and whether its rows show.</summary>
        Private Class NodeHead
            Public Key As String
            Public Text As String
            Public Expanded As Boolean = True
            Public ExpandedImage, CollapsedImage As Image
        End Class

        ''' <summary>A row of a group.</summary>
        Private Class NodeMember
            Public Key As String
        End Class

        ''' <summary>
        ''' Makes the row the head of group key: its cell in nodeColumn becomes a button showing
        ''' text, which folds and unfolds the group's rows (see SprNode_ButtonClicked); the
        ''' pictures stand for the unfolded and folded states. rowBackColor, when a colour, paints
        ''' the row.
        ''' </summary>
        Public Sub Node_Create(sheet As SheetView, row As Integer, nodeColumn As Integer, key As String, text As String,
                               expandedImage As Image, collapsedImage As Image, rowBackColor As Object)
            Dim head As New NodeHead With {.Key = key, .Text = text, .ExpandedImage = expandedImage, .CollapsedImage = collapsedImage}
            Dim cell = sheet.Cells(row, nodeColumn)
            cell.Tag = head
            ShowNode(cell, head)
            If TypeOf rowBackColor Is Color Then sheet.Rows(row).BackColor = CType(rowBackColor, Color)
        End Sub

        Private Sub ShowNode(cell As Cell, head As NodeHead)
            Dim picture = If(head.Expanded, head.ExpandedImage, head.CollapsedImage)
            cell.CellType = New CellType.ButtonCellType With {
                .Text = If(head.Expanded, "⊟ ", "⊞ ") & head.Text,
                .BackgroundImage = If(picture Is Nothing, Nothing, New FarPoint.Win.Picture(picture, RenderStyle.Normal, Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Center))}
        End Sub

        ''' <summary>Makes the row one of group key, showing text in nodeColumn; hidden while collapsed.</summary>
        Public Sub SubNode_Add(sheet As SheetView, row As Integer, nodeColumn As Integer, key As String, text As String, collapsed As Boolean)
            Dim cell = sheet.Cells(row, nodeColumn)
            cell.Tag = New NodeMember With {.Key = key}
            cell.Text = text
            sheet.Rows(row).Visible = Not collapsed
        End Sub

        ''' <summary>A click on a group's head button folds or unfolds the rows of its group.</summary>
        Public Sub SprNode_ButtonClicked(sender As Object, e As EditorNotifyEventArgs)
            Dim sheet = e.View
            Dim cell = sheet.Cells(e.Row, e.Column)
            Dim head = TryCast(cell.Tag, NodeHead)
            If head Is Nothing Then Return
            head.Expanded = Not head.Expanded
            ShowNode(cell, head)
            For r = 0 To sheet.RowCount - 1
                Dim member = TryCast(sheet.Cells(r, e.Column).Tag, NodeMember)
                If member IsNot Nothing AndAlso member.Key = head.Key Then sheet.Rows(r).Visible = head.Expanded
            Next
        End Sub
#End Region

    End Module

    ''' <summary>Prints a sheet with a title and the usual headings in one call.</summary>
    Public Class clsSpreadPrint
        ''' <summary>
        ''' Prints sheet sheetIndex of the spread: the title in large bold type centred on the first
        ''' line of the header, leftText and rightText at the sides of the second; footer at the
        ''' foot of each page (with the print codes such as /p for the page number); the
        ''' orientation and the column and row headers as given; with preview on screen first, with
        ''' printDialog after the choice of printer.
        ''' </summary>
        Public Shared Sub EasyPrint(spread As FpSpread, sheetIndex As Integer, title As String, leftText As String, rightText As String, footer As String,
                                    orientation As PrintOrientation, columnHeader As PrintHeader, rowHeader As PrintHeader, preview As Boolean, printDialog As Boolean)
            Dim sheet = spread.Sheets(sheetIndex)
            With sheet.PrintInfo
                .Header = "/c/fz""16""/fb1" & Esc(title) & "/fb0/fz""10""/n/l" & Esc(leftText) & "/r" & Esc(rightText)
                .Footer = "/c" & footer
                .Orientation = orientation
                .ShowColumnHeader = columnHeader
                .ShowRowHeader = rowHeader
                .Preview = preview
                .ShowPrintDialog = printDialog
            End With
            spread.SafePrint(spread, sheetIndex)
        End Sub

        ''' <summary>Text as it prints in a header: its slashes doubled, so that none reads as a code.</summary>
        Private Shared Function Esc(text As String) As String
            Return Replace(If(text, ""), "/", "//")
        End Function
    End Class

End Namespace
