' Builds two reports on this form: a per-day count table on sprList4 with total and average rows,
' and a patient placement list on sprList1 with per-type counter labels. wDateInCount walks a date
' range one day at a time, gets each day's record from wDateCount, accumulates it, and writes rows
' through wSpreadInsert. ZoomQuery builds its SQL from the filter arguments, then drops more rows
' in code by ward, by the black-list check and by admission time on the range's first and last
' day. Query and Excel buttons check the permission record that DischargedCheck selects, and the
' checkbox handlers keep the admission-date and non-duplicate options from both being on.
Imports pelnodexModCommon
Imports pelnodexModCommon.modCommon
Imports pelnodexModComSpread.modComSpread
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports MySql.Data.MySqlClient

Partial Public Class FrmRenraTia
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Clears sprList4, then appends one row per day from Symd to Eymd, then a 합계 row of summed
    ''' counts, then a 평균 row of those sums divided by the number of days. Symd must not be after
    ''' Eymd, and both must be yyyyMMdd strings.
    ''' </summary>
    Private Sub wDateInCount(sSaup As String, Symd As String, Eymd As String)
        Dim yE As New DateCountRecord
        Dim yI As New DateCountRecord
        Dim yR As New DateCountRecord
        Dim workYmd As String
        Dim dateDateDiff As Long
        Dim curCount As Long
        Dim j As Integer

        With sprList4.ActiveSheet
            If .RowCount > 0 Then
                .RemoveRows(0, .RowCount)
            End If
        End With
        ' The +1 counts both ends of the range, so a one-day range gives 1 and a three-day range
        ' gives 3. This is the divisor for the average row.
        dateDateDiff = DateDiff("d", Dtrim(Symd), Dtrim(Eymd)) + 1
        curCount = 0
        Bar.Maximum = dateDateDiff
        yE.Clear()
        workYmd = Symd
        Do While Trim(workYmd) <= Trim(Eymd)
            curCount += 1
            yI.Clear()
            ' The returned record replaces yI, so the Clear call just above only affects the
            ' instance that is about to be discarded.
            yI = wDateCount(sSaup, workYmd)
            ' Slots 4 to 9 are summed, including slot 6, which wSpreadInsert gives no columns.
            ' TotalCount is summed separately, not derived from the slots.
            For j = 4 To 9
                yE.YuhyungCounts(j).prevCount += yI.YuhyungCounts(j).prevCount
                yE.YuhyungCounts(j).ibCount += yI.YuhyungCounts(j).ibCount
                yE.YuhyungCounts(j).teCount += yI.YuhyungCounts(j).teCount
                yE.YuhyungCounts(j).curCount += yI.YuhyungCounts(j).curCount
            Next
            yE.TotalCount.prevCount += yI.TotalCount.prevCount
            yE.TotalCount.ibCount += yI.TotalCount.ibCount
            yE.TotalCount.teCount += yI.TotalCount.teCount
            yE.TotalCount.curCount += yI.TotalCount.curCount
            wSpreadInsert(Dtrim(workYmd), yI, False)
            Bar.Value = curCount
            workYmd = Format(DateAdd("d", 1, Dtrim(workYmd)), "yyyyMMdd")
        Loop
        wSpreadInsert("합계", yE, False)

        yR.Clear()

        ' Each average is the range sum over the day count, rounded to 2 places. For example,
        ' curCount totalling 10 over 3 days gives 3.33.
        For j = 4 To 9
            yR.YuhyungCounts(j).prevCount = RoundD(yE.YuhyungCounts(j).prevCount / dateDateDiff, 2)
            yR.YuhyungCounts(j).ibCount = RoundD(yE.YuhyungCounts(j).ibCount / dateDateDiff, 2)
            yR.YuhyungCounts(j).teCount = RoundD(yE.YuhyungCounts(j).teCount / dateDateDiff, 2)
            yR.YuhyungCounts(j).curCount = RoundD(yE.YuhyungCounts(j).curCount / dateDateDiff, 2)
        Next
        yR.TotalCount.prevCount = RoundD(yE.TotalCount.prevCount / dateDateDiff, 2)
        yR.TotalCount.ibCount = RoundD(yE.TotalCount.ibCount / dateDateDiff, 2)
        yR.TotalCount.teCount = RoundD(yE.TotalCount.teCount / dateDateDiff, 2)
        yR.TotalCount.curCount = RoundD(yE.TotalCount.curCount / dateDateDiff, 2)
        ' Aver = True switches the row to two-decimal formatting so fractional averages are not
        ' rounded away.
        wSpreadInsert("평균", yR, True)

    End Sub
    ''' <summary>
    ''' Returns it_fymd for the chart and admission date among rows whose it_etc2 is '1'. Only the
    ''' first matching row is read. It returns an empty string when nothing matches or when the
    ''' query throws, after logging the SQL.
    ''' </summary>
    Private Function wFIbymdSeek(Chart As String, Ibymd As String) As String
        Dim sql As String = ""
        Dim DR As DataTable
        Try
            sql = " SELECT it_fymd FROM it "
            sql += " WHERE it_chart = '" & MySqlHelper.EscapeString(Chart & "") & "' "
            sql += " AND it_ibymd = '" & MySqlHelper.EscapeString(Ibymd & "") & "' "
            sql += " AND it_etc2 = '1' "
            DR = My_SELECT(myCon, sql, WSREC.DBDir)
        Catch ex As Exception
            Call ErrLog2(sql, True)
            Return ""
        End Try
        If DR.Rows.Count = 0 Then
            wFIbymdSeek = ""
        Else
            wFIbymdSeek = Trim(DR.Rows(0)("it_fymd") & "")
        End If
        DR.Dispose()
        DR = Nothing
    End Function
    ''' <summary>
    ''' Appends one row below the last row holding data. Column 0 is the label, columns 1 to 20 hold
    ''' five groups of four, and columns 21 to 24 hold the totals. Within each group the order is
    ''' prev, te, ib, cur, not the field order of the record.
    ''' </summary>
    Private Sub wSpreadInsert(Col1 As String, dcR As DateCountRecord, Optional Aver As Boolean = False)
        Dim rRow As Integer
        Dim lCol As Integer
        Dim j As Integer
        Dim k As Integer
        Dim fm As String
        ' The "#,###" format has no zero placeholder, so a zero count shows as an empty cell on
        ' day and total rows. The average row's "#,##0.00" shows 0.00.
        If Aver Then
            fm = "#,##0.00"
        Else
            fm = "#,###"
        End If

        With sprList4.ActiveSheet
            ' Rows are only ever appended after the last data row, so wDateInCount's clearing of
            ' the sheet makes its rows appear in call order.
            rRow = .GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1
            .RowCount = rRow + 1
            .Cells(rRow, 0).Value = Col1
            k = 0
            For j = 4 To 9
                ' Slot 6 gets no columns and does not advance k.
                If j = 6 Then
                Else
                    k += 1
                    ' k runs 1 to 5 for slots 4, 5, 7, 8 and 9, giving start columns 1, 5, 9, 13
                    ' and 17. Slot 9 ends at column 20, just before the total columns at 21.
                    lCol = (k - 1) * 4 + 1
                    .Cells(rRow, lCol).Value = Format(myVal(dcR.YuhyungCounts(j).prevCount), fm)
                    .Cells(rRow, lCol + 1).Value = Format(myVal(dcR.YuhyungCounts(j).teCount), fm)
                    .Cells(rRow, lCol + 2).Value = Format(myVal(dcR.YuhyungCounts(j).ibCount), fm)
                    .Cells(rRow, lCol + 3).Value = Format(myVal(dcR.YuhyungCounts(j).curCount), fm)
                End If
            Next
            .Cells(rRow, 21).Value = Format(myVal(dcR.TotalCount.prevCount), fm)
            .Cells(rRow, 22).Value = Format(myVal(dcR.TotalCount.teCount), fm)
            .Cells(rRow, 23).Value = Format(myVal(dcR.TotalCount.ibCount), fm)
            .Cells(rRow, 24).Value = Format(myVal(dcR.TotalCount.curCount), fm)
        End With


    End Sub
    ''' <summary>
    ''' Writes slots 4 to 9 of the array to the type labels and their sum to lblNum, so the array
    ''' needs at least 10 elements.
    ''' </summary>
    Private Sub YuhyungCountDisplay(yuCount() As Long)
        lblBohum.Text = yuCount(4)
        lblBoho.Text = yuCount(5)
        lblIlban.Text = yuCount(6)
        lblJabo.Text = yuCount(7)
        lblSanjae.Text = yuCount(8)
        Percent100Label.Text = yuCount(9)
        lblNum.Text = yuCount(4) + yuCount(5) + yuCount(6) + yuCount(7) + yuCount(8) + yuCount(9)
    End Sub
    ''' <summary>
    ''' Fills sprList1 with one row per admission that passes both the SQL filters and the in-code
    ''' filters. It returns False when the query fails or finds nothing, and True otherwise, even if
    ''' every row is later filtered out.
    ''' </summary>
    Private Function ZoomQuery(sSaup As String, sJinchal As String, Symd As String, Eymd As String, STime As String, ETime As String _
                               , sSex As String, sYuhyung As String, sGongsang As String, listWard As List(Of String)) As Boolean
        Dim DR As DataTable
        Dim sQuery As String = ""
        Dim j As Integer
        Dim IbwonCnt As Integer = 0, bonCnt As Integer = 0, ilbanCnt As Integer = 0, jaboCnt As Integer = 0, sanjaeCnt As Integer = 0, e100Cnt As Integer = 0
        Dim sChart As String, sIbymd As String, sYuhyungS As String, sGubun As String, sIbtime As String, sTeymd As String, sGongsangCode As String
        Dim sJongbl As String, sJongblName As String, sJuso As String, sBirth As String, sAge As String, sGender As String
        Dim blackFlag As Boolean
        Dim IbwonJinchalCode As String
        Dim bWard As String = ""
        blackFlag = chkBlack.CheckState


        With sprList1.ActiveSheet
            If .RowCount > 0 Then
                .RemoveRows(0, .RowCount)
            End If
        End With

        Try
            ' Joins ich, it and wj on chart number, and ich with it also on admission date.
            ' DISTINCT removes duplicate rows that the join can produce.
            sQuery = " SELECT DISTINCT ch_chart, ch_yuhyung, ch_ibymd, ch_saup, it_jinchal, it_ibtime, it_teymd, ch_etc2, it_enctype, it_birthday, it_sex, it_gongsang, it_suname, it_bscode, wj_juso "
            sQuery += " FROM ich, it, wj "
            sQuery += " WHERE it_chart = ch_chart "
            sQuery += " AND it_ibymd = ch_ibymd "
            sQuery += " AND ch_chart = wj_chart "
            If Trim(sSex) <> "" Then
                ' Only "1" (M) and "2" (F) add a sex condition. Any other non-blank value adds
                ' none.
                If Trim(sSex) < 3 Then
                    If Trim(sSex) = "2" Then
                        sQuery += " AND it_sex = 'F' "
                    ElseIf Trim(sSex) = "1" Then
                        sQuery += " AND it_sex = 'M' "
                    End If
                End If
            End If
            ' Admission-date mode selects admissions whose date falls in the range. Otherwise rows
            ' are chosen by ch_gubun: '0' needs only a start on or before Eymd, while '1' and '2'
            ' need a start/end period overlapping Symd..Eymd.
            If AdmissionDateCheck.Checked = True Then
                sQuery &= " AND it_ibymd >= '" & MySqlHelper.EscapeString(Symd & "") & "' AND it_ibymd <= '" & MySqlHelper.EscapeString(Eymd & "") & "' "
            Else
                sQuery &= " AND (( ch_gubun = '0' AND ch_startymd <= '" & MySqlHelper.EscapeString(Eymd & "") & "' ) "
                sQuery &= " OR (ch_gubun = '1' AND ch_startymd <= '" & MySqlHelper.EscapeString(Eymd & "") & "' AND ch_endymd >= '" & MySqlHelper.EscapeString(Symd & "") & "' )"
                sQuery &= " OR (ch_gubun = '2' AND ch_startymd <= '" & MySqlHelper.EscapeString(Eymd & "") & "' AND ch_endymd >= '" & MySqlHelper.EscapeString(Symd & "") & "' )) "
            End If
            ' "00" for type, jinchal or saup, and a blank gongsang, mean that condition is not
            ' applied.
            If Trim(sYuhyung) <> "00" Then sQuery &= " AND ch_yuhyung = '" & MySqlHelper.EscapeString(sYuhyung & "") & "' "
            If Trim(sJinchal) <> "00" Then sQuery &= " AND it_jinchal = '" & MySqlHelper.EscapeString(sJinchal & "") & "' "
            If Trim(sSaup) <> "00" Then sQuery &= " AND ch_saup = '" & MySqlHelper.EscapeString(sSaup & "") & "' "
            If Trim(sGongsang) <> "" Then sQuery &= " AND it_gongsang = '" & MySqlHelper.EscapeString(sGongsang & "") & "' "
            sQuery += " ORDER BY it_bscode, it_chart, ch_ibymd, ch_yuhyung "
            DR = My_SELECT(myCon, sQuery, WSREC.DBDir)
        Catch ex As Exception
            Call ErrLog2(sQuery, True)
            Return False
        End Try
        ' With no rows, the user is told, the counters are reset through CountClear, and False is
        ' returned.
        If DR.Rows.Count = 0 Then
            Msg("해당하는 기간에 입원환자가 없습니다.!!!")
            DR.Dispose()
            DR = Nothing
            CountClear()
            Return False
        End If
        ZoomQuery = True
        j = 0
        Bar.Maximum = DR.Rows.Count
        Bar.Value = 0
        sprList1.ActiveSheet.RowCount = DR.Rows.Count
        With sprList1.ActiveSheet
            For Each DW As DataRow In DR.Rows
                ' bWard is reset for each row because it is only filled through the IbwonJinchal
                ' call below. Without the reset, a row could keep the previous row's ward.
                bWard = ""
                ' DoEvents lets the progress bar repaint during a long loop.
                System.Windows.Forms.Application.DoEvents()
                Bar.Value += 1
                sChart = Trim(DW("ch_chart") & "")
                sIbymd = Trim(DW("ch_ibymd") & "")
                ' 해당기간에 이원 명부에 해당하는 사례
                Dim iwonYmd = Trim(DW("it_teymd") & "")
                ' The discharge date is used as the end point when present. Otherwise the report
                ' end date is used.
                If iwonYmd <> "" Then   ' 테이블내 퇴원YMD가 있으면
                    IbwonJinchalCode = IbwonJinchal(sChart, sIbymd, iwonYmd, bWard)
                Else
                    IbwonJinchalCode = IbwonJinchal(sChart, sIbymd, Eymd, bWard)
                End If
                ' A non-empty ward list keeps only rows whose ward starts with one of the listed
                ' three-character codes. An empty list keeps every ward.
                If listWard.Count > 0 Then
                    If listWard.Contains(Strings.Left(bWard, 3)) = False Then Continue For
                End If
                If blackFlag Then
                    If Not blackSeek(Trim(DW("ch_chart") & "")) Then Continue For
                End If
                sYuhyungS = Trim(DW("ch_yuhyung") & "") ' 이원구분
                sGongsangCode = Trim(DW("it_gongsang") & "") ' 공상
                sIbtime = Trim(DW("it_ibtime") & "") ' 입원시간
                sBirth = Trim(DW("it_birthday") & "") ' 생일
                sGender = Trim(DW("it_sex") & "") ' 성별
                ' Age is computed as of Eymd, taking the first three characters of AgeCalculate's
                ' result and passing them through Val.
                sAge = Val(Strings.Left(AgeCalculate(Eymd, sBirth), 3))

                ' 환자명부 기간내 해당하는 사례 조건(시작일 - 시작일초과   / 종료일 - 종료일 미만)
                If Trim(sIbtime) = "" Then sIbtime = "0000"
                If sIbymd = Symd Then
                    If sIbtime < STime Then Continue For
                End If
                If sIbymd = Eymd Then
                    If sIbtime > ETime Then Continue For
                End If

                ' Type "05" rows need a ch_etc2 category for column 3. A blank one raises a
                ' message, but the row is still kept.
                If Trim(sYuhyungS) = "05" Then   '<<---- 상병시 종별 조건
                    sGubun = Trim(DW("ch_etc2") & "")
                    If Trim(sGubun) = "" Then
                        Msg("차트번호 " & sChart & " 님의 종별이 없습니다. 확인하세요.!!!")
                    End If
                    sJongbl = JongblNameSeek(sGubun)
                    If Trim(sJongbl) <> "" Then
                        .Cells(j, 3).Value = Trim(sJongbl)
                    End If
                End If
                .Cells(j, 2).Value = YuhyungNameSeek(sYuhyungS)
                ' A gongsang code of "0" is shown as an empty cell.
                If sGongsangCode <> "0" Then .Cells(j, 4).Value = sGongsangCode Else .Cells(j, 4).Value = ""
                .Cells(j, 8).Value = IbwonJinchalCode & " " & jinchalMyungSeek(IbwonJinchalCode, Symd)
                .Cells(j, 0).Value = Trim(DW("ch_chart") & "")  '차트번호
                .Cells(j, 1).Value = Trim(DW("it_suname") & "") '성명
                .Cells(j, 5).Value = sAge & " 세" '나이
                If bWard <> "" Then
                    .Cells(j, 6).Value = Format(myVal(bWard), "000/0000/00") '병실 및 그호실
                Else
                    .Cells(j, 6).Value = ""
                End If
                .Cells(j, 7).Value = Dtrim(Trim(DW("ch_ibymd") & "")) '입원일자
                sIbymd = Trim(DW("ch_ibymd") & "")
                .Cells(j, 9).Value = Trim(DW("wj_juso") & "") '주소
                sYuhyungS = Trim(DW("ch_yuhyung") & "")
                ' "01" and "04" both add to the lblBohum counter. Types without a case here count
                ' only toward lblNum.
                Select Case sYuhyungS
                    Case "01", "04"
                        IbwonCnt += 1
                        lblBohum.Text = IbwonCnt
                    Case "05"
                        bonCnt += 1
                        lblBoho.Text = bonCnt
                    Case "06"
                        ilbanCnt += 1
                        lblIlban.Text = ilbanCnt
                    Case "07"
                        jaboCnt += 1
                        lblJabo.Text = jaboCnt
                    Case "08"
                        sanjaeCnt += 1
                        lblSanjae.Text = sanjaeCnt
                End Select
                ' j counts only rows actually written, so lblNum shows the number of kept rows,
                ' not fetched rows.
                lblNum.Text = j + 1
                j += 1
            Next
            .RowCount = .GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1
        End With
        DR.Dispose()
        DR = Nothing
    End Function
    ''' <summary>
    ''' Checking admission-date mode turns off non-duplicate mode. chkYuhyungChange is enabled only
    ''' in admission-date mode and, when DischargedCheck is unchecked, is disabled and cleared when
    ''' that mode is turned off.
    ''' </summary>
    Private Sub chkIb_CheckedChanged(sender As Object, e As EventArgs) Handles AdmissionDateCheck.CheckedChanged
        If AdmissionDateCheck.Checked Then
            chkNotDuplicate.Checked = False
            If DischargedCheck.Checked = False Then
                chkYuhyungChange.Enabled = True
            End If
        Else
            If DischargedCheck.Checked = False Then
                chkYuhyungChange.Enabled = False
                chkYuhyungChange.Checked = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Non-duplicate mode shows the day-range control and turns off admission-date mode. The two
    ''' handlers keep both options from being checked at once.
    ''' </summary>
    Private Sub chkNotDuplicate_CheckedChanged(sender As Object, e As EventArgs) Handles chkNotDuplicate.CheckedChanged
        dayRangeCtrl.Visible = chkNotDuplicate.Checked
        If chkNotDuplicate.Checked Then
            AdmissionDateCheck.Checked = False
        End If
    End Sub
    Private Sub cmbGubun_KeyDown(sender As Object, e As KeyEventArgs) Handles cmbGubun.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                Call StartDateInput.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Writes a program log only when chkJumin is checked and the selected user's Part is "9". In
    ''' every other case it returns True without logging, so callers only stop when an actual log
    ''' write fails.
    ''' </summary>
    Private Function programLogInsert(logGubun As String) As Boolean
        Dim uR As New pelnodexVarSetup.clsVarSetup.userRecord
        If DischargedCheck.Checked Then
            uR = DischargeUser
        Else
            uR = ResidentUser
        End If
        If chkJumin.Checked = True Then
            If Trim(uR.Part) <> "9" Then
                programLogInsert = True
            Else
                programLogInsert = programLoadProcedure.programLogInsert(logGubun, "재원환자명부", "", uR)
            End If
        Else
            programLogInsert = True
        End If
    End Function
    Private Sub cmdExcel_Click(sender As Object, e As EventArgs) Handles cmdExcel.Click
        Dim FileName As String = ""
        If DischargedCheck.Checked Then
            ' Export needs aPrint = "1" on the user record that DischargedCheck selects, the same
            ' choice made in cmdStart and programLogInsert.
            If Trim(DischargeUser.aPrint) <> "1" Then
                Msg(DischargeUser.Name & "님은 `인쇄`권한이 없습니다.!!" & vbCrLf & vbCrLf & "권한관리자에게 문의하세요.!!")
                Exit Sub
            End If
        Else
            If Trim(ResidentUser.aPrint) <> "1" Then
                Msg(ResidentUser.Name & "님은 `인쇄`권한이 없습니다.!!" & vbCrLf & vbCrLf & "권한관리자에게 문의하세요.!!")
                Exit Sub
            End If
        End If
        Dim tabNo As Integer = TabList.SelectedTabIndex
        If Msg("엑셀파일로 저장하시겠습니까?", MessageBoxButtons.YesNo) = DialogResult.No Then Exit Sub
        ' The tab index picks the grid to export. Only tab 0 writes a program log first and aborts
        ' if logging fails.
        Select Case tabNo
            Case 0
                If Not programLogInsert("EXCEL") Then Return
                ' Admission-date mode takes precedence over discharged mode when naming the file.
                If AdmissionDateCheck.Checked Then
                    FileName = "입원환자명부"
                ElseIf DischargedCheck.Checked Then
                    FileName = "퇴원환자명부"
                Else
                    FileName = "재원환자명부"
                End If
                SaveExcel(FileName, sprList, True)
            Case 1 ' 환자배치 List를 위한 Excel생성
                FileName = "재원환자배치명부"
                SaveExcel(FileName, sprList1, True)
            Case 2
                FileName = "재원환자집계표"
                SaveExcel(FileName, sprList2, True)
            Case 3
                FileName = "요양병원일자별건수"
                SaveExcel(FileName, sprList3, True)
            Case 4
                FileName = "완화의료일자별건수"
                SaveExcel(FileName, sprList4, True)
            Case 5
                Dim selR As Integer
                Dim ExcelSprList As FpSpread = Nothing
                ' Tab 5 exports grids that belong to FrmBDList, chosen through a three-button
                ' prompt whose third button cancels.
                selR = MyMsg("다운로드 할 내역을 선택해주세요.", "재원일수", "보험별유형수", "취소")
                Select Case selR
                    Case = 3    '취소
                        Exit Sub
                    Case = 1    '재원일수
                        FileName = "재원환자일수(일자별)"
                        ExcelSprList = FrmBDList.sprList1
                    Case = 2    '보험별유형수
                        FileName = "보험별유형수"
                        ExcelSprList = FrmBDList.sprList0
                End Select

                Call SaveExcel(FileName, ExcelSprList, True)
        End Select
    End Sub
    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' The button is disabled while listLoad runs so a second click cannot start another load. It
    ''' is re-enabled on both the failure and success paths.
    ''' </summary>
    Private Sub cmdStart_Click_1(sender As Object, e As EventArgs) Handles cmdStart.Click
        If DischargedCheck.Checked Then
            If Trim(DischargeUser.aSelect) <> "1" Then
                Msg(DischargeUser.Name & "님은 `조회`권한이 없습니다.!!" & vbCrLf & vbCrLf & "권한관리자에게 문의하세요.!!")
                Exit Sub
            End If
        Else
            If Trim(ResidentUser.aSelect) <> "1" Then
                Msg(ResidentUser.Name & "님은 `조회`권한이 없습니다.!!" & vbCrLf & vbCrLf & "권한관리자에게 문의하세요.!!")
                Exit Sub
            End If
        End If
        cmdStart.Enabled = False
        If Not listLoad() Then
            cmdStart.Enabled = True
            Exit Sub
        End If
        cmdStart.Enabled = True
    End Sub

End Class
