Imports pelnodexModCommon.modCommon

''' <summary>
''' The settings of DayRangeToColor: the day ranges (both bounds inclusive) and their colours, kept
''' through DayColorRepository in My.Settings.Renratia_DayColor. The list order is the order in
''' which GetColorByDay tries the ranges.
''' </summary>
Public Class FrmDayRangeToColorSetting

    ''' <summary>
    ''' Loading fills the grid from the stored ranges. Nothing is written back until btnSave
    ''' succeeds, so closing the form another way keeps the stored settings.
    ''' </summary>
    Private Sub FrmDayRangeToColorSetting_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        RowsLoad(DayColorRepository.GetModels())
    End Sub

    Private Sub RowsLoad(dcs As List(Of DayColorModel))
        ' Clearing first makes a reload after btnDefault replace the rows instead of appending to
        ' them.
        grdRange.Rows.Clear()
        For Each dc In dcs
            RowAdd(dc.OrMore, dc.OrLess, dc.Color)
        Next
    End Sub

    Private Sub RowAdd(orMore As Integer, orLess As Integer, rowColor As Color)
        ' The colour column gets empty text. The colour lives only in the cell's style BackColor,
        ' which GetModels and the double-click handler read back. Rows.Add returns the new row's
        ' index.
        Dim i As Integer = grdRange.Rows.Add(orMore, orLess, "")
        grdRange.Rows(i).Cells(colColor.Index).Style.BackColor = rowColor
    End Sub

    ''' <summary>The ranges as entered; Nothing (after a message) when a bound is no whole number of days or a range runs backwards.</summary>
    Friend Function GetModels() As List(Of DayColorModel)
        Dim dcs As New List(Of DayColorModel)
        For Each row As DataGridViewRow In grdRange.Rows
            ' Appending "" turns a Nothing cell value into an empty string, so a blank new cell
            ' fails the check below instead of throwing.
            Dim orMore As String = Trim(row.Cells(colOrMore.Index).Value & "")
            Dim orLess As String = Trim(row.Cells(colOrLess.Index).Value & "")
            ' The Like pattern rejects any non-digit character, so signs, decimal points and inner
            ' spaces fail. Bounds "10" and "5" fail because 10 > 5, while "5" and "5" pass as a
            ' one-day range.
            If orMore = "" OrElse orMore Like "*[!0-9]*" OrElse orLess = "" OrElse orLess Like "*[!0-9]*" OrElse Val(orMore) > Val(orLess) Then
                Msg(String.Format("{0}번째 줄의 일수를 확인하세요.!!", row.Index + 1))
                ' Moving the current cell to the offending row lets the user correct it straight
                ' away. The loop stops at the first bad row.
                grdRange.CurrentCell = row.Cells(colOrMore.Index)
                Return Nothing
            End If
            ' Rows are added in grid order, which keeps the try order of the ranges.
            dcs.Add(New DayColorModel With {.OrMore = CInt(orMore), .OrLess = CInt(orLess), .Color = row.Cells(colColor.Index).Style.BackColor})
        Next
        Return dcs
    End Function

    Private Sub grdRange_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles grdRange.CellDoubleClick
        ' Clicks on the header row (index -1) and on the bound columns are ignored.
        If e.RowIndex < 0 OrElse e.ColumnIndex <> colColor.Index Then Exit Sub
        Dim cell = grdRange.Rows(e.RowIndex).Cells(e.ColumnIndex)
        ' The dialog starts at the cell's colour, so Cancel leaves the cell unchanged.
        cdlgColor.Color = cell.Style.BackColor
        If cdlgColor.ShowDialog(Me) = DialogResult.OK Then cell.Style.BackColor = cdlgColor.Color
    End Sub

    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        RowAdd(0, 0, Color.White)
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        If grdRange.CurrentRow IsNot Nothing Then grdRange.Rows.Remove(grdRange.CurrentRow)
    End Sub

    Private Sub btnDefault_Click(sender As Object, e As EventArgs) Handles btnDefault.Click
        If Msg("기본 색상으로 되돌리시겠습니까?", MessageBoxButtons.YesNo) = DialogResult.No Then Exit Sub
        ' The stored ranges are deleted at once, before any save, and the grid is rebuilt from
        ' whatever GetModels returns afterwards.
        DayColorRepository.Delete()
        RowsLoad(DayColorRepository.GetModels())
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Dim dcs = GetModels()
        ' Nothing means GetModels has already shown its message, so the form stays open for
        ' correction.
        If dcs Is Nothing Then Exit Sub
        DayColorRepository.Save(dcs)
        ' OK tells the opening code that new ranges were saved.
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        ' Closing here sets no DialogResult and discards unsaved edits.
        Me.Close()
    End Sub
End Class
