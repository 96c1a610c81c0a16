' Implements keyboard and mouse handling for the inpatient claim form. Pressing Enter in the
' claim-line grid sprChung moves the cursor across its columns, checking each cell before it moves
' on: type code, start and end dates, discharge flag and time, subject, provider and resident
' type. Helper routines fill a row's start date from the admission date or from the day after the
' previous row's end date, remove empty rows, and total the payment amounts in sprSunap into
' txtSunap. Other handlers call ibwonLoad when a row is double-clicked in sprIb or ItemSheet, or
' when a chart number is entered. Text-box handlers move focus between header fields.
Imports FarPoint.Win.Spread
Imports pelnodexModCommon.modCommon

Partial Public Class frmChungit
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Enter does nothing while txtChart is blank. Every column case first reads the two-character
    ''' type code from column 0. If Val of that code is outside 4 to 9, the cursor returns to column
    ''' 0; column 0 itself shows a message instead. Val("05") is 5 and passes, while "10" is 10 and
    ''' fails.
    ''' </summary>
    Private Sub sprChung_DialogKey(sender As Object, e As DialogKeyEventArgs) Handles sprChung.DialogKey
        Dim chI, chJ As Integer
        Dim ibGBN As String
        Dim JuminGBN As String
        Dim TmpTime As String

        ' chI and chJ hold the cell that was active when the key was pressed. Every later move is
        ' relative to them.
        With sprChung.ActiveSheet
            chI = .ActiveRowIndex
            chJ = .ActiveColumnIndex
            Select Case e.KeyCode
                Case Keys.Enter
                    If Trim(txtChart.Text) = "" Then Exit Sub
                    Select Case chJ
                        Case 0
                            ibGBN = Strings.Left(.Cells(chI, 0).Value, 2)
                            If Val(ibGBN) < 4 Or Val(ibGBN) > 9 Then
                                Msg("유형을 잘 못 입력하였습니다.!!", MessageBoxButtons.OK, 1, "")
                                Exit Sub
                            End If
                            TmpTime = Trim(.Cells(chI, 1).Value)
                            ' An empty start date is filled automatically. Row 0 takes
                            ' CurrentInpatient.Ibymd, and later rows take the result of
                            ' newStartSeek. The cursor then stops on column 1 so the filled date
                            ' can be checked before moving on.
                            If Trim(TmpTime) = "" Then
                                If chI = 0 Then
                                    .Cells(chI, 1).Value = CurrentInpatient.Ibymd
                                Else
                                    TmpTime = newStartSeek(chI)
                                    .Cells(chI, 1).Value = TmpTime
                                End If
                                .SetActiveCell(chI, 1)
                                sprChung.Focus()
                            Else
                                .SetActiveCell(chI, 2)
                                sprChung.Focus()
                            End If
                        Case 1 '(시작날)
                            ibGBN = Strings.Left(.Cells(chI, 0).Value, 2)
                            If Val(ibGBN) < 4 Or Val(ibGBN) > 9 Then
                                .SetActiveCell(chI, 0)
                                sprChung.Focus()
                                Exit Sub
                            End If
                            ' Dashes are stripped so that a yyyy-MM-dd or yyyyMMdd entry becomes
                            ' eight digits. Format with "0000-00-00" puts the dashes back before
                            ' IsDate checks it. For example, 12345678 becomes 1234-56-78, which is
                            ' rejected because 56 is not a month.
                            TmpTime = Replace(.Cells(chI, 1).Value, "-", "")
                            If Trim(TmpTime) = "" Then
                                Exit Sub
                            Else
                                ' A blank start date leaves the cursor where it is; only a date
                                ' that fails the check shows a message.
                                If IsDate(Format(Val(TmpTime), "0000-00-00")) = False Then
                                    Msg("시작일자를 확인하세요.!!", MessageBoxButtons.OK, 1, "")
                                    Exit Sub
                                Else
                                    .SetActiveCell(chI, 2)
                                    sprChung.Focus()
                                End If
                            End If
                        Case 2
                            ibGBN = Strings.Left(.Cells(chI, 0).Value, 2)
                            If Val(ibGBN) < 4 Or Val(ibGBN) > 9 Then
                                .SetActiveCell(chI, 0)
                                sprChung.Focus()
                                Exit Sub
                            End If
                            TmpTime = Replace(.Cells(chI, 2).Value, "-", "")
                            ' A blank end date marks the line as continuing. Column 3 is set to
                            ' "0. 계속" and column 4 is cleared, so the cursor skips straight to
                            ' column 5.
                            If Trim(TmpTime) = "" Then
                                .Cells(chI, 3).Value = "0. 계속"
                                .Cells(chI, 4).Value = ""
                                .SetActiveCell(chI, 5)
                                sprChung.Focus()
                            Else
                                If IsDate(Format(Val(TmpTime), "0000-00-00")) = False Then
                                    Msg("시작일자를 확인하세요.!!", MessageBoxButtons.OK, 1, "")
                                    Exit Sub
                                Else
                                    .SetActiveCell(chI, 3)
                                    sprChung.Focus()
                                End If
                            End If
                        Case 3
                            ibGBN = Strings.Left(.Cells(chI, 0).Value, 2)
                            If Val(ibGBN) < 4 Or Val(ibGBN) > 9 Then
                                .SetActiveCell(chI, 0)
                                sprChung.Focus()
                                Exit Sub
                            End If

                            ' Only a discharge flag whose first character is "2" sends the cursor
                            ' to column 4, the discharge time. Any other flag skips that column.
                            Select Case Trim(Strings.Left(.Cells(chI, 3).Value, 1))
                                Case "2"
                                    .SetActiveCell(chI, 4)
                                    sprChung.Focus()
                                Case Else
                                    .SetActiveCell(chI, 5)
                                    sprChung.Focus()
                            End Select
                        Case 4
                            ibGBN = Strings.Left(.Cells(chI, 0).Value, 2)
                            If Val(ibGBN) < 4 Or Val(ibGBN) > 9 Then
                                .SetActiveCell(chI, 0)
                                sprChung.Focus()
                                Exit Sub
                            End If
                            Dim JohwanSW As String
                            ' Both checks below only show a message: discharge with no time, or a
                            ' time without discharge. The cursor moves to column 5 in either case.
                            JohwanSW = Strings.Left(.Cells(chI, 3).Value, 1) '(입퇴원여부)

                            TmpTime = Trim(.Cells(chI, 4).Value)
                            Select Case Trim(JohwanSW)
                                Case "2"
                                    If Trim(TmpTime) = "" Then
                                        Msg("퇴원시에는 퇴원시간을 입력해야 합니다.!!", MessageBoxButtons.OK, 1, "")
                                    End If
                                Case Else
                                    If Trim(TmpTime) <> "" Then
                                        Msg("퇴원시에만 퇴원시간을 입력합니다.!!", MessageBoxButtons.OK, 1, "")
                                    End If
                            End Select

                            .SetActiveCell(chI, 5)
                            sprChung.Focus()
                        Case 5
                            ibGBN = Strings.Left(.Cells(chI, 0).Value, 2)
                            If Val(ibGBN) < 4 Or Val(ibGBN) > 9 Then
                                .SetActiveCell(chI, 0)
                                sprChung.Focus()
                                Exit Sub
                            End If
                            .SetActiveCell(chI, 6)
                            sprChung.Focus()
                        Case 6 '(과목명)
                            ibGBN = Strings.Left(.Cells(chI, 0).Value, 2)
                            If Val(ibGBN) < 4 Or Val(ibGBN) > 9 Then
                                .SetActiveCell(chI, 0)
                                sprChung.Focus()
                                Exit Sub
                            End If
                            Dim Kwamok As String
                            ' The first two characters of column 6 are treated as a subject code
                            ' and looked up through KwamokNameSeek on myCon. An empty result keeps
                            ' the cursor on this column.
                            Kwamok = Strings.Left(.Cells(chI, 6).Value, 2)
                            If KwamokNameSeek(myCon, Kwamok) = "" Then
                                Msg("과목입력이 잘 못 되었습니다.!!", MessageBoxButtons.OK, 1, "")
                                Exit Sub
                            Else
                                .SetActiveCell(chI, 7)
                                sprChung.Focus()
                            End If
                        Case 7
                            ibGBN = Strings.Left(.Cells(chI, 0).Value, 2)
                            If Val(ibGBN) < 4 Or Val(ibGBN) > 9 Then
                                .SetActiveCell(chI, 0)
                                sprChung.Focus()
                                Exit Sub
                            Else
                                ' The provider code in the first two characters of column 7 must
                                ' be at least 1. Type "05" then goes on to column 8; every other
                                ' type ends the line and moves to column 0 of the next row.
                                If Val(Strings.Left(.Cells(chI, 7).Value, 2)) < 1 Then
                                    Msg("사업자를 선택하세요.!!", MessageBoxButtons.OK, 1, "")
                                    Exit Sub
                                End If
                                Select Case Trim(ibGBN)
                                    Case "05" '  입원
                                        .SetActiveCell(chI, 8)
                                        sprChung.Focus()
                                    Case Else
                                        .SetActiveCell(chI + 1, 0)
                                        sprChung.Focus()
                                End Select
                            End If
                        Case 8
                            ibGBN = Strings.Left(.Cells(chI, 0).Value, 2)
                            If Val(ibGBN) < 4 Or Val(ibGBN) > 9 Then
                                .SetActiveCell(chI, 0)
                                sprChung.Focus()
                                Exit Sub
                            Else
                                ' The resident-type check applies only to type "05", where the
                                ' first character must be 1, 2, 4, 7 or 9. Other types move to the
                                ' next row without a check.
                                JuminGBN = Strings.Left(.Cells(chI, 8).Value, 1) '(주민종별)
                                Select Case Trim(ibGBN)
                                    Case "05" '  입원
                                        Select Case Trim(JuminGBN)
                                            Case "1", "2", "4", "7", "9"
                                            Case Else
                                                Msg("종별을 잘 못 입력하였습니다.!!", MessageBoxButtons.OK, 1, "")
                                                Exit Sub
                                        End Select
                                End Select
                            End If
                            .SetActiveCell(chI + 1, 0)
                            sprChung.Focus()
                    End Select
                Case Keys.Insert
                    ' Insert adds one blank row at the active index, which pushes the current row
                    ' down.
                    .AddRows(chI, 1)
                Case Keys.Delete
                    ' Delete works only in column 0. The row is hidden rather than removed, so its
                    ' cell values stay in the sheet.
                    If chJ > 0 Then Exit Sub
                    If chJ = 0 Then
                        .Rows(chI).Visible = False
                        .SetActiveCell(chI + 1, 0)
                    End If

            End Select

        End With
    End Sub

    ''' <summary>
    ''' Clears every column of each row, up to the last row with data, whose type cell in column 0
    ''' is empty. If the active row then has no start date, chungYmd fills column 1 for that row.
    ''' </summary>
    Private Sub ChungYmdQuery()
        Dim chI, chLastRow As Integer

        With sprChung.ActiveSheet
            chLastRow = .GetLastNonEmptyRow(NonEmptyItemFlag.Data)

            For chI = 0 To chLastRow
                If .Cells(chI, 0).Value = "" Then .ClearRange(chI, 0, 1, .ColumnCount, True)
            Next chI

            If Trim(.Cells(.ActiveRowIndex, 1).Value) = "" Then
                chungYmd(1, .ActiveRowIndex)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Walks from the last data row up to row 0 so that RemoveRows does not shift rows that have
    ''' not been checked yet. A row is removed only when both its type and its start date are blank.
    ''' Rows hidden by Delete keep their values and are therefore not removed.
    ''' </summary>
    Private Sub sprChung_LostFocus(sender As Object, e As EventArgs) Handles sprChung.LostFocus
        Dim chI As Integer

        With sprChung.ActiveSheet
            Dim chLastRow As Integer = .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
            For chI = chLastRow To 0 Step -1
                If Trim(.Cells(chI, 0).Value) = "" Then
                    If Trim(.Cells(chI, 1).Value) = "" Then
                        .RemoveRows(chI, 1)
                    End If
                End If
            Next chI
        End With
    End Sub

    ''' <summary>
    ''' Splits a four-character HHmm string into hour and minute boxes; for example, "0930" gives
    ''' "09" and "30". An empty string leaves both boxes as they are.
    ''' </summary>
    Private Sub IbTime(IbTime As String)
        If IbTime = "" Then Exit Sub
        txtTime1.Text = Strings.Left(IbTime, 2)
        txtTime2.Text = Strings.Right(IbTime, 2)
    End Sub
    Private Sub IbTimeLoad(IbTime As String)
        IbTime = txtTime1.Text & txtTime2.Text
    End Sub
    Private Sub IbYmdLoad(Ymd As String)
        Ymd = Format(dtpIbYmd.Value, "yyyyMMdd")
    End Sub

    ''' <summary>
    ''' Sums column 6 of sprSunap over every row up to the last data row. Rows with an empty item in
    ''' column 0 have columns 3 to 6 cleared first, so they add nothing to the total. txtSunap is
    ''' rewritten after each row with thousands separators; for example, amounts 1500 and 2000 show
    ''' "3,500". With no data rows the box shows 0.
    ''' </summary>
    Private Sub ChongSunap()
        Dim sunapI As Integer, dblSunap As Double, Sunap As Double
        With sprSunap.ActiveSheet
            If .GetLastNonEmptyRow(NonEmptyItemFlag.Data) < 0 Then
                txtSunap.Text = 0
            End If
            For sunapI = 0 To .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
                If Trim(.Cells(sunapI, 0).Value) = "" Then
                    .Cells(sunapI, 3).Value = ""
                    .Cells(sunapI, 4).Value = ""
                    .Cells(sunapI, 5).Value = ""
                    .Cells(sunapI, 6).Value = ""
                End If
                ' An empty amount counts as 0 so that the assignment to the Double does not fail
                ' on an empty string.
                If .Cells(sunapI, 6).Value = "" Then
                    Sunap = 0
                Else
                    Sunap = .Cells(sunapI, 6).Value
                End If
                dblSunap = dblSunap + Sunap

                txtSunap.Text = Format(Val(dblSunap), "###,###,###,###")
            Next sunapI
        End With
    End Sub
    ''' <summary>
    ''' Puts today's date as yyyyMMdd into an empty sprSunap cell and leaves a filled cell alone.
    ''' Row -1 is the header and is ignored.
    ''' </summary>
    Private Sub SunapYmd(Col As Integer, Row As Integer)
        If Row <> -1 Then
            With sprSunap.ActiveSheet
                If .Cells(Row, Col).Value = "" Then
                    .Cells(Row, Col).Value = Format(Now, "yyyyMMdd")
                End If
            End With
        End If

    End Sub

    ''' <summary>
    ''' Fills the start date in column 1. Row 0 takes the admission date from dtpIbYmd. A later row
    ''' takes the previous row's end date from column 2 plus one day, computed by DayGaesan. If the
    ''' previous end date is blank, nothing is written.
    ''' </summary>
    Private Sub chungYmd(Col As Integer, Row As Integer)
        Dim ibymd, preYmd As String

        ibymd = Format(dtpIbYmd.Value, "yyyyMMdd")
        With sprChung.ActiveSheet
            If Row = 0 Then
                .Cells(Row, 1).Value = ibymd
            Else
                If Row > 0 Then
                    preYmd = Replace(Trim(.GetText(Row - 1, 2)), "-", "")
                    If preYmd = "" Then
                        Exit Sub
                    Else
                        DayGaesan(preYmd)
                        .Cells(Row, 1).Value = preYmd
                    End If
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' Advances a yyyyMMdd string by one day. The string is added to 1 as a number, and the day
    ''' part is then compared with the count NalsuGaesan2 returns for that year and month. For
    ''' example, yyyy1231 becomes yyyy1232; day 32 exceeds 31, so the month becomes 13, which rolls
    ''' to month 1 of the next year with day 1.
    ''' </summary>
    Public Sub DayGaesan(ByRef Ymd As String)
        Dim jaeNal As Integer
        Dim YY, MM, DD As Integer
        Dim strYY, strMM, strDD As String

        Ymd = Ymd + 1

        DD = Mid(Ymd, 7, 2)
        MM = Mid(Ymd, 5, 2)
        YY = Strings.Left(Ymd, 4)
        jaeNal = NalsuGaesan2(Strings.Left(Ymd, 4), Mid(Ymd, 5, 2))
        If DD > jaeNal Then
            MM = MM + 1
            DD = 1
            If MM > 12 Then
                YY = YY + 1
                MM = 1
            End If
        End If

        ' Converting to Integer drops leading zeros, so month and day are padded back to two
        ' digits. This keeps the result at eight characters.
        strYY = YY

        strMM = MM
        strMM = Format(Val(strMM), "00")

        strDD = DD
        strDD = Format(Val(strDD), "00")
        Ymd = strYY & strMM & strDD
    End Sub

    ''' <summary>
    ''' Ignores header clicks and does nothing when no patient is loaded. Otherwise it reloads the
    ''' current chart using the admission date in column 1, with dashes removed.
    ''' </summary>
    Private Sub sprIb_CellDoubleClick(sender As Object, e As CellClickEventArgs) Handles sprIb.CellDoubleClick
        Dim ibornew As String
        Dim ibDate As String
        If e.Row = -1 Then Exit Sub
        If Trim(CurrentInpatient.Chart) = "" Then Exit Sub

        With sprIb.ActiveSheet
            ibornew = Replace(.GetText(e.Row, 0), "-", "")

            ibDate = Replace(.GetText(e.Row, 1), "-", "")
            ibwonLoad(CurrentInpatient.Chart, ibDate)
        End With
    End Sub
    ''' <summary>
    ''' Changing sheets refreshes the list through Listgo with the new sheet index and selects the
    ''' top-left cell. Inwon runs only for sheets after the first.
    ''' </summary>
    Private Sub sprIt_ActiveSheetChanged(sender As Object, e As EventArgs) Handles ItemSheet.ActiveSheetChanged
        Dim shtNo As Integer
        shtNo = ItemSheet.ActiveSheetIndex
        Listgo("", "", shtNo, "")
        ItemSheet.ActiveSheet.SetActiveCell(0, 0)

        If ItemSheet.ActiveSheetIndex = 0 Then Exit Sub
        Inwon(ItemSheet.ActiveSheetIndex)
    End Sub

    ''' <summary>
    ''' A left double-click on a data row loads that admission, using the chart in column 0 and the
    ''' admission date in column 3 with dashes removed. A row with an empty chart is ignored.
    ''' </summary>
    Private Sub sprIt_CellDoubleClick(sender As Object, e As CellClickEventArgs) Handles ItemSheet.CellDoubleClick
        Dim Ibymd, Tempnkey As String
        If e.ColumnHeader = True Then Exit Sub

        With ItemSheet.ActiveSheet
            If e.Button = MouseButtons.Left Then
                Tempnkey = Trim(.GetText(e.Row, 0))
                Ibymd = Replace(Trim(.GetText(e.Row, 3)), "-", "")

                If Trim(Tempnkey) <> "" Then ibwonLoad(Tempnkey, Ibymd)
            Else
                If e.ColumnHeader = True Then
                    If e.Column = 0 Then
                        txtSchart.Visible = True
                        txtSchart.Text = ""
                        txtSchart.Focus()
                    ElseIf e.Column = 2 Then
                        txtSname.Visible = True
                        txtSname.Text = ""
                        txtSname.Focus()
                    ElseIf e.Column = 3 Then
                        txtSibymd.Visible = True
                        txtSibymd.Text = ""
                        txtSibymd.Focus()
                    ElseIf e.Column = 5 Then
                        txtSteymd.Visible = True
                        txtSteymd.Text = ""
                        txtSteymd.Focus()
                    End If
                End If
            End If
        End With

    End Sub

    Private Sub sprIt_SheetChanged(OldSheet As Integer, NewSheet As Integer)
    End Sub

    ''' <summary>
    ''' Only a right click shows the 수납 context menu. It also needs a chart number, a two-character
    ''' item code from column 1, an item type from column 2 and a name from column 0.
    ''' </summary>
    Private Sub SprSunap_CellClick(sender As Object, e As CellClickEventArgs) Handles sprSunap.CellClick
        If e.Button <> MouseButtons.Right Then Exit Sub
        Dim ChartNo, ItemCode, ItemGbn, ItemName, PatientName As String
        ChartNo = Trim(txtChart.Text)
        If ChartNo = "" Then
            Msg("차트번호를 확인하세요.!!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        Else
            ItemCode = Strings.Left(sprSunap.ActiveSheet.GetText(e.Row, 1), 2)
            ItemName = sprSunap.ActiveSheet.GetText(e.Row, 0)
            ItemGbn = Strings.Left(Trim(sprSunap.ActiveSheet.GetText(e.Row, 2)), 1)
            PatientName = txtName.Text
            If ChartNo = "" Or ItemCode = "" Or ItemGbn = "" Then
            ElseIf ItemName = "" Then
            Else
                MenuBar.SetContextMenuEx(sprSunap, 수납)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Opens frmChSeparation modally, passing CurrentUser, and disposes it once the dialog closes.
    ''' </summary>
    Private Sub BunriGo()
        Dim newForm As New frmChSeparation
        newForm.sepUsr = CurrentUser
        newForm.ShowDialog()
        newForm.Dispose()
    End Sub

    ''' <summary>
    ''' Selecting the whole text on focus or mouse down lets new typing replace the old value.
    ''' </summary>
    Private Sub txtCha_GotFocus(sender As Object, e As EventArgs) Handles txtCha.GotFocus, txtCha.MouseDown
        txtCha.SelectionStart = 0
        txtCha.SelectionLength = Len(txtCha.Text)
    End Sub

    Private Sub txtCha_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCha.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                txtSik.Focus()
            Case Keys.Down
                txtSik.Focus()
            Case Keys.Up
                cmbIbYuhyung.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Forces the text to upper case when focus leaves the box.
    ''' </summary>
    Private Sub txtCha_LostFocus(sender As Object, e As EventArgs) Handles txtCha.LostFocus
        txtCha.Text = UCase(txtCha.Text)
    End Sub

    Private Sub TxtChamgo_GotFocus(sender As Object, e As EventArgs) Handles txtChamgo.GotFocus, txtChamgo.MouseDown
        txtChamgo.SelectionStart = 0
        txtChamgo.SelectionLength = Len(txtChamgo.Text)
    End Sub

    Private Sub TxtChamgo_KeyDown(sender As Object, e As KeyEventArgs) Handles txtChamgo.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                txtLBs.Focus()
            Case Keys.Down
                txtLBs.Focus()
            Case Keys.Up
                txtJuso.Focus()
        End Select
    End Sub

    Private Sub TxtChart_GotFocus(sender As Object, e As EventArgs) Handles txtChart.GotFocus, txtChart.MouseDown
        txtChart.SelectionStart = 0
        txtChart.SelectionLength = Len(txtChart.Text)
    End Sub

    ''' <summary>
    ''' A numeric chart number is padded to eight digits, so "123" becomes "00000123". Other text is
    ''' passed on as typed, and no admission date is given.
    ''' </summary>
    Private Sub TxtChart_KeyDown(sender As Object, e As KeyEventArgs) Handles txtChart.KeyDown
        Dim TmpChartNo As String
        Select Case e.KeyCode
            Case Keys.Enter
                TmpChartNo = Trim(txtChart.Text)
                If IsNumeric(TmpChartNo) Then
                    TmpChartNo = Format(Val(TmpChartNo), "00000000")
                End If
                ibwonLoad(TmpChartNo, "")
        End Select
    End Sub
    ''' <summary>
    ''' Key code 13 is Enter, which moves focus to the admission-date picker.
    ''' </summary>
    Private Sub TxtDD_KeyPress(KeyAscii As Integer)
        If KeyAscii = 13 Then
            dtpIbYmd.Focus()
            KeyAscii = 0
        End If

    End Sub

    ''' <summary>
    ''' Shows a DRG hint in lblInfo while the box has focus. txtDrg_LostFocus clears it again.
    ''' </summary>
    Private Sub txtDrg_GotFocus(sender As Object, e As EventArgs) Handles txtDrg.GotFocus
        txtDrg.SelectionStart = 0
        txtDrg.SelectionLength = Len(txtDrg.Text)
        lblInfo.Text = "☞ DRG청구시만 해당 DRG코드를 입력하세요.(<주의>DRG코드가 있는경우 DRG로 청구됨.)"
    End Sub

    Private Sub txtDrg_KeyDown(sender As Object, e As KeyEventArgs) Handles txtDrg.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ' On Enter the code is reformatted with NumFormat before focus moves to
                ' cmbGongsang.
                txtDrg.Text = NumFormat(txtDrg.Text)
                cmbGongsang.Focus()
            Case Keys.Down
                cmbGongsang.Focus()
            Case Keys.Up
                txtSik.Focus()
        End Select
    End Sub

    Private Sub cmbGongsang_KeyDown(sender As Object, e As KeyEventArgs) Handles cmbGongsang.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                txtItChamgo.Focus()
            Case Keys.Down
                txtItChamgo.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Upper-cases the DRG code and clears the hint that was set when the box gained focus.
    ''' </summary>
    Private Sub txtDrg_LostFocus(sender As Object, e As EventArgs) Handles txtDrg.LostFocus
        txtDrg.Text = UCase(txtDrg.Text)
        lblInfo.Text = ""
    End Sub
End Class
