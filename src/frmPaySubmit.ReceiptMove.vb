' Copies receipt rows from the per-year sn tables into the payadded table and maintains the
' payadded views on this form. payMove clears the target period, reads each year table in date,
' chart and sequence order, and merges consecutive rows with the same date, chart and Num1 into
' one record. payAddedTableInsert then writes each merged record, either as a new row or added
' onto a row already stored for the same day and patient. The delete, reload and date-stepping
' routines work against the same payadded table through the shared myCon connection. The grids are
' reloaded from the business code and year picked on the form.
Option Strict Off
Option Explicit On

Imports FarPoint.Win.Spread.CellType
Imports GrapeCity.Win.PluginInputMan
Imports DevComponents.DotNetBar
Imports pelnodexModCommon.modCommon
Imports pelnodexModels


Partial Public Class frmPaySubmit
    Inherits DevComponents.DotNetBar.OfficeForm

    Private Sub payMove()
        Dim dt As DataTable = Nothing
        Dim strSQL As String
        Dim delSQL As String
        Dim payR As New payAddedRecord

        Dim strSaupNO As String
        Dim Symd As String
        Dim Eymd As String

        Dim Chart As String

        Dim TotalCheck As Boolean = False
        Dim R As New payAddedRecord

        Dim TotalCNT As Double
        Dim Proc1 As Double

        Dim Oldkey As String = ""
        Dim Newkey As String = ""


        ' The business combo text starts with a two-digit code, and "00" means all businesses. Any
        ' other non-numeric prefix stops the move.
        strSaupNO = Strings.Left(cmbSaup1.Text, 2)
        If Not IsNumeric(strSaupNO) Then
            Msg("사업자 선택이 잘 못되었습니다.!!", MessageBoxButtons.OK, 1, "") : cmbSaup1.Focus() : Exit Sub
        End If
        Symd = Convert.ToDateTime(dtpSymd.Value).ToString("yyyyMMdd") : Eymd = Convert.ToDateTime(dtpEymd.Value).ToString("yyyyMMdd")

        ' Both dates are fixed-width yyyyMMdd strings, so comparing them as text gives the same
        ' order as comparing the dates.
        If Trim(Symd) > Trim(Eymd) Then Msg("시작일자가 종료일자 보다 더 큽니다.!!", MessageBoxButtons.OK, 1, "") : dtpEymd.Focus() : Exit Sub

        ' Movecheck returns True when the period has no payadded rows, so OrElse skips the prompt.
        ' The move then goes ahead only if the user does not answer No.
        If Movecheck(Symd, Eymd) OrElse Msg("해당기간( " & Format(Val(Symd), "0000-00-00") & "~" & Format(Val(Eymd), "0000-00-00") & " )동안 이미 이동 된 수납자료가 존재합니다.!" & vbCrLf &
                                                 "그래도 이동하시겠습니까?" & vbCrLf & vbCrLf &
                                                 "(다시 이동을하게 되면 이동되어있던 자료는 모두 초기화 됩니다.)", MessageBoxButtons.YesNo, 1, "") <> DialogResult.No Then
            Chart = ""
            If optGain.Checked Then
                Chart = Trim(txtChart.Text)
                If Trim(Chart) = "" Then Msg("환자를 선택하세요.!!", MessageBoxButtons.OK, 1, "") : txtChart.Focus() : Exit Sub
            End If

            ' Old payadded rows for the same period are removed first, so a repeated move replaces
            ' them instead of adding to them. The filter is narrowed by business numbers and by
            ' chart when those are selected.
            delSQL = " DELETE FROM payadded "
            If Trim(strSaupNO) <> "00" Then
                delSQL += " WHERE pa_etc2 = '" & NumericConcat(WKSREC(strSaupNO).SaupNo) & "' "
                delSQL += " AND pa_etc3 = '" & NumericConcat(WKSREC(strSaupNO).Yoyangno) & "' "
                delSQL += " AND pa_ymd >= '" & Symd & "' "
            Else
                delSQL += " WHERE pa_ymd >= '" & Symd & "' "
            End If

            delSQL += " AND pa_ymd <= '" & Eymd & "' "

            If Trim(Chart) <> "" Then delSQL += " AND pa_chart = '" & SqlSafe(Chart) & "' "
            My_EXECUTE(myCon, delSQL, WSREC.DBDir)

            Oldkey = ""
            Newkey = ""

            TotalCheck = False

            ' One sn table exists per year, and the loop covers every year the range touches. For
            ' example, 20231215–20240110 reads sn2023 and then sn2024, each filtered by the full
            ' date bounds. Years with no table are skipped.
            For Yy As Integer = Strings.Left(Symd, 4) To Strings.Left(Eymd, 4)
                Dim snName As String = "sn" & Format(Yy, "0000")
                If TableExist(myCon, "", WSREC.DBDir, snName, False) Then
                    TotalCNT = 0 : Proc1 = 0
                    Bar.Visible = True
                    Bar.Value = 0

                    ' Only receipt types 04 through 09 are taken, and each row is joined to its
                    ' patient record. The resident number is read through Decryptsql.
                    strSQL = $" 
        SELECT sn_saup, sn_weibgu, sn_ymd, sn_chart, sn_yuhyung, sn_sunapgu, wj_csuname, {Decryptsql("wj_jumin", "wj_jumin")}, wj_etc3, sn_fymd, sn_cash AS cash, 
               sn_kicash AS kicash, sn_card AS card, sn_kicard AS kicard, sn_cashyongkumak AS cashyong, sn_kicashyong AS kicashyong, sn_kidc AS kidc, sn_kimisu AS kimisu, 
               sn_bigupkumak AS bigup, wj_enctype, sn_kumak1, sn_wonsunapkumak AS wonsunapkumak, sn_boninkumak As bonkumak, sn_etc7, sn_etc6, sn_num1, sn_num2
        FROM {snName}
        INNER JOIN wj ON ( wj_chart = sn_chart )
        WHERE sn_yuhyung in ('04','05','06','07','08','09') "

                    If Trim(strSaupNO) <> "00" Then
                        strSQL += $" 
        AND sn_saup = '{strSaupNO}' "
                    End If
                    If Trim(Chart) <> "" Then
                        strSQL += $" 
        AND  sn_chart = '{SqlSafe(Chart)}' "
                    End If
                    strSQL += $" 
        AND sn_ymd >= '{Symd}'
        AND sn_ymd <= '{Eymd}' "

                    ' When chkDuty is checked, rows whose sn_etc3 is '1' are left out.
                    If chkDuty.Checked Then
                        strSQL += $" 
        AND sn_etc3 <> '1' "
                    End If
                    ' The sort order keeps all rows of one date, chart and Num1 next to each
                    ' other, which the grouping below depends on.
                    strSQL += $" 
        ORDER BY sn_ymd ASC, sn_chart ASC, sn_num1 ASC, sn_num2 ASC "

                    dt = My_SELECT(myCon, strSQL, WSREC.DBDir)

                    ' Oldkey is reset for each year table, so groups never span two tables.
                    Oldkey = ""
                    If dt.Rows.Count <> 0 Then
                        TotalCNT = dt.Rows.Count
                        For Each row As DataRow In dt.Rows
                            System.Windows.Forms.Application.DoEvents()

                            Proc1 += 1
                            R = paRecordSetting(row)
                            ' Rows are grouped by date + chart + Num1. The first row of a group
                            ' becomes payR, and later rows only add their cash, cash-receipt, card
                            ' and aSunap amounts to it.
                            Newkey = R.Ymd & R.Chart & R.Num1

                            If Trim(Newkey) <> Trim(Oldkey) Then
                                ' A key change writes the group that has just ended. Nothing is
                                ' written on the very first row, because Oldkey is still empty
                                ' then.
                                If Trim(Oldkey) <> "" Then payAddedTableInsert(payR)

                                payR.Initialize()
                                payR = R : Oldkey = Trim(Newkey)
                            Else
                                payR.Cash += R.Cash : payR.CashYong += R.CashYong : payR.Card += R.Card : payR.aSunap += R.aSunap
                            End If

                            lblInfo.Text = "수납자료이동(" & Proc1 & "/" & TotalCNT & ") ===>" & payR.Suname & "(" & payR.Chart & ")님의 " & Format(Val(payR.Ymd), "0000년 00월 00일") & " 수납이동중..."
                            ' When the group's Gubun is "0", the most recent row's Bigup, SnKumak1
                            ' and kiSunp values replace the group's values instead of being
                            ' summed.
                            If Trim(payR.Gubun) = "0" Then payR.Bigup = R.Bigup : payR.SnKumak1 = R.SnKumak1 : payR.kiSunp = R.kiSunp

                            ' The last row of the table flushes the final group. If its key was
                            ' new, it is a one-row group that was set up just above.
                            If TotalCNT = Proc1 Then payAddedTableInsert(payR)
                            TotalCheck = True
                            ' Progress is a percentage of rows processed. For example, 3 of 8
                            ' gives 37.5, which CInt rounds to 38.
                            Bar.Value = CInt(Proc1 / TotalCNT * 100)
                        Next
                    End If
                    dt.Dispose()
                    dt = Nothing
                    Bar.Visible = False
                End If
            Next
            If TotalCheck Then
                Msg(" 수납자료 이동이 완료되었습니다.!!", MessageBoxButtons.OK, 1, "")
                lblInfo.Text = " "
            Else
                Msg(" 이동할 수납자료가 없습니다.!!", MessageBoxButtons.OK, 1, "")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Turns a merged receipt into payable and Bigup amounts and stores them. It returns False
    ''' without writing anything when the net received amount is zero, and True after an insert or
    ''' update.
    ''' </summary>
    Private Function payAddedTableInsert(ByVal opaR As payAddedRecord) As Boolean
        Dim Rtn As Boolean
        Dim strSQL As String
        Dim insSQL As String
        Dim dt As DataTable
        Dim bigup As Double = opaR.Bigup
        Dim RepSql As String


        ' For Sunapgu "6", the amount in kiSunp is taken off Bigup, with a floor of 0. For
        ' example, Bigup 20000 and kiSunp 5000 leave 15000.
        If Trim(opaR.Sunapgu) = "6" Then
            Dim V As Double = bigup - opaR.kiSunp
            If V > 0 Then
                bigup = V
            Else
                bigup = 0
            End If
        End If

        ' Bigup can never exceed the amount actually received. This cap is applied before the sign
        ' change for Sunapgu "5".
        If opaR.aSunap < bigup Then bigup = opaR.aSunap

        ' Sunapgu "5" rows are stored with a negated amount.
        If Trim(opaR.Sunapgu) = "5" Then
            opaR.aSunap = -opaR.aSunap
        End If

        If opaR.aSunap = 0 Then Return False

        opaR.Bigup = bigup
        ' Sunap is the received amount minus Bigup. For example, 50000 received with Bigup 15000
        ' gives 35000.
        opaR.Sunap = opaR.aSunap - opaR.Bigup

        ' SnKumak1 is subtracted after Sunap has been computed, so it lowers only the stored
        ' Bigup. Continuing the example, 15000 - 3000 leaves 12000, with a floor of 0.
        If opaR.SnKumak1 > 0 Then
            opaR.Bigup = opaR.Bigup - opaR.SnKumak1
            If opaR.Bigup < 0 Then opaR.Bigup = 0
        End If

        ' A day's row is identified by date, chart and both business numbers. This lets records
        ' from separate groups on the same day be combined into one row.
        strSQL = $" 
        SELECT pa_no, pa_sunap, pa_bigup FROM payadded
        WHERE pa_ymd = '{SqlSafe(opaR.Ymd)}' 
        AND pa_chart = '{SqlSafe(opaR.Chart)}'
        AND pa_etc2 = '{SqlSafe(opaR.Etc2)}'
        AND pa_etc3 = '{SqlSafe(opaR.Etc3)}' "

        dt = My_SELECT(myCon, strSQL, WSREC.DBDir)

        If dt.Rows.Count = 0 Then
            ' The cash, card and cash-receipt columns are always written as 0, and only pa_sunap
            ' and pa_bigup carry amounts. pa_no is passed as NULL.
            insSQL = $" 
          REPLACE INTO payadded
          ( pa_no, pa_saup, pa_ymd, pa_chart, pa_suname, pa_jumin, pa_jiyeok, pa_cash, pa_card, pa_cashyong, pa_sunap, pa_bigup, pa_status, pa_etc1, pa_etc2, pa_etc3,
            pa_etc4, pa_etc5, pa_enctype )
          VALUES 
          ( NULL, '{SqlSafe(opaR.Saup)}', '{SqlSafe(opaR.Ymd)}', '{SqlSafe(opaR.Chart)}', '{SqlSafe(opaR.Suname)}', {Encryptsql(opaR.Jumin)}, '{SqlSafe(opaR.Jiyeok)}', 0, 0, 0, {opaR.Sunap}, {opaR.Bigup}, '{SqlSafe(opaR.Status)}', '{SqlSafe(opaR.Etc1)}', '{SqlSafe(opaR.Etc2)}', 
            '{SqlSafe(opaR.Etc3)}', '{SqlSafe(opaR.Etc4)}', '{SqlSafe(opaR.Etc5)}', '{SqlSafe(opaR.encType)}' ) "

            My_EXECUTE(myCon, insSQL, WSREC.DBDir)
        Else
            ' For an existing row, the stored sunap and Bigup are added to the new amounts, and
            ' the row is updated by its pa_no.
            opaR.No = CDbl(dt.Rows(0)("pa_no")) : opaR.Sunap += dt.Rows(0)("pa_sunap") : opaR.Bigup += dt.Rows(0)("pa_bigup")
            RepSql = " UPDATE payadded SET "
            RepSql += " pa_sunap = '" & opaR.Sunap & "', "
            RepSql += " pa_bigup = '" & opaR.Bigup & "' "
            RepSql += " WHERE pa_no = '" & opaR.No & "' "
            My_EXECUTE(myCon, RepSql, WSREC.DBDir)
        End If
        dt = Nothing
        Rtn = True

        Return Rtn
    End Function

    ''' <summary>
    ''' Returns True when the period has no payadded rows at all. It does not filter by business or
    ''' chart, so any row in the range causes the overwrite prompt.
    ''' </summary>
    Private Function Movecheck(ByVal Symd As String, ByVal Eymd As String) As Boolean
        Dim Rtn As Boolean
        Dim strSQL As String
        Dim dt As DataTable

        strSQL = " SELECT * FROM payadded "
        strSQL += " WHERE pa_ymd >= '" & Symd & "' "
        strSQL += " AND pa_ymd <= '" & Eymd & "' "

        dt = My_SELECT(myCon, strSQL, WSREC.DBDir)
        If dt.Rows.Count = 0 Then
            Rtn = True
        Else
            Rtn = False
        End If
        dt.Dispose()

        Return Rtn
    End Function

    ''' <summary>
    ''' Uses the latest bh entry for the chart and type whose change date is on or before Ymd. It
    ''' returns "1" when that entry's bh_jungno starts with a character from "1" to "4", and "0"
    ''' otherwise or when there is no entry.
    ''' </summary>
    Private Function jiyeokSeek(ByVal Chart As String, ByVal Yuhyung As String, ByVal Ymd As String) As String
        Dim Rtn As String
        Dim strSQL As String
        Dim dt As DataTable

        strSQL = " SELECT bh_saupkiho, bh_jungno FROM bh "
        strSQL += " WHERE bh_chart = '" & SqlSafe(Chart) & "' "
        strSQL += " AND bh_yuhyung = '" & SqlSafe(Yuhyung) & "' "
        strSQL += " AND bh_chymd <= '" & SqlSafe(Ymd) & "' "
        strSQL += " ORDER BY bh_chymd DESC "
        dt = My_SELECT(myCon, strSQL, WSREC.DBDir)
        If dt.Rows.Count = 0 Then
            Rtn = "0"
        Else
            Dim strSaupkiho As String = Trim(dt.Rows(0)("bh_saupkiho") & "")
            Dim Junno As String = Trim(dt.Rows(0)("bh_jungno") & "")
            ' The check is a string comparison on the first character. An empty bh_jungno
            ' therefore compares below "1" and yields "0".
            If Strings.Left(Junno, 1) < "1" Or Strings.Left(Junno, 1) > "4" Then
                Rtn = "0"
            Else
                Rtn = "1"
            End If
        End If
        dt.Dispose()
        dt = Nothing

        Return Rtn
    End Function

    ''' <summary>
    ''' Asks for confirmation, then removes the active row from sprPaySList. After that it deletes
    ''' that date's payadded rows for the given business and care numbers.
    ''' </summary>
    Private Sub DeleteSunap(ByVal Saup As String, ByVal YY As String, ByVal Ymd As String, ByVal SaupNO As String, ByVal Yoyangkiho As String)
        Dim strSQL As String
        Dim Mcmd As String

        Mcmd = CStr(Msg(Format(Val(Ymd), "0000년 00월 00일") & "자료를 삭제하시겠습니까?", MessageBoxButtons.YesNo, 1, ""))
        If Mcmd = vbNo Then Exit Sub
        With sprPaySList.ActiveSheet
            If .RowCount <> 0 Then
                ' An empty grid stops the method before any database delete is run.
                .RemoveRows(.ActiveRowIndex, 1)
            Else
                Msg("삭제할 자료가 없습니다.", MessageBoxButtons.OK, 1, "")
                Exit Sub
            End If
        End With

        strSQL = " DELETE FROM payadded "
        strSQL += " WHERE pa_etc2 = '" & SqlSafe(SaupNO) & "' "
        strSQL += " AND pa_etc3 = '" & SqlSafe(Yoyangkiho) & "' "
        strSQL += " AND pa_ymd = '" & SqlSafe(Ymd) & "' "

        My_EXECUTE(myCon, strSQL, WSREC.DBDir)


    End Sub

    ''' <summary>
    ''' Deletes every payadded row for the chart within year YY, matched on the first four
    ''' characters of pa_ymd. The active row of sprChartList is removed first.
    ''' </summary>
    Private Sub DeleteChart(ByVal Saup As String, ByVal YY As String, ByVal Chart As String, ByVal SaupNO As String, ByVal Yoyangkiho As String)
        Dim strSQL As String
        Dim Mcmd As String

        Mcmd = CStr(Msg("차트번호: " & Chart & "번 자료를 삭제하시겠습니까?", MessageBoxButtons.YesNo, 1, ""))
        If Mcmd = vbNo Then Exit Sub

        With sprChartList.ActiveSheet
            .RemoveRows(.ActiveRowIndex, 1)
        End With

        strSQL = " DELETE FROM payadded "
        strSQL += " WHERE pa_etc2 = '" & SqlSafe(SaupNO) & "' "
        strSQL += " AND pa_etc3 = '" & SqlSafe(Yoyangkiho) & "' "
        strSQL += " AND LEFT(pa_ymd, 4) = '" & SqlSafe(YY) & "' "
        strSQL += " AND pa_chart = '" & SqlSafe(Chart) & "' "

        My_EXECUTE(myCon, strSQL, WSREC.DBDir)


    End Sub

    ''' <summary>
    ''' A non-empty Chk clears the grids only: it keeps dtpYmd as it is and skips the reload.
    ''' </summary>
    Private Sub ClearPA(Optional Chk As String = "")
        Dim strDate As String

        If TabPayAdd.SelectedTabIndex = 0 Then
            sprPaySubmit.Sheets(0).RowCount = 0
            If Chk = "" Then
                ' On the date tab, the day picker is reset to January 1 of the selected year.
                strDate = YearSelector.Text & "-01-01"
                dtpYmd.Value = strDate
            End If
        Else
            sprPayYmd.Sheets(0).RowCount = 0
            lblChart.Text = "" : txtSuname.Text = "" : txtJumin.Text = ""

        End If

        If Chk = "" Then DataLoad()
    End Sub

    Private Sub DataLoad()
        Dim R As New payAddpage

        With R
            ' The business combo text has a fixed layout. The first 12 characters are the business
            ' number with hyphens, which are removed here. Characters 16–23 are the care number,
            ' and characters 27–28 are the two-digit business code.
            .SaupNO = Trim(Strings.Left(Me.cmbSaup.Text, 12))
            .SaupNO = Replace(.SaupNO, "-", "")
            .YoyangNO = Mid(Me.cmbSaup.Text, 16, 8)
            .Saup = Mid(Me.cmbSaup.Text, 27, 2)
            If Not IsNumeric(.Saup) Then
                Msg("사업자 선택이 잘못되었습니다.", MessageBoxButtons.OK, 1, "")
                cmbSaup.Focus() : Exit Sub
            End If
            .Yy = YearSelector.Text
        End With

        ' The selected tab decides whether the list is loaded by date or by chart.
        If TabPayAdd.SelectedTabIndex = 0 Then
            Call PayYmdListLoad(R.Saup, R.Yy, R.SaupNO, R.YoyangNO)
        Else
            Call PayChartListLoad(R.Saup, R.Yy, R.SaupNO, R.YoyangNO)

        End If
    End Sub

    Private Sub nextTest_Click(sender As Object, e As EventArgs) Handles nextTest.Click
        Dim strDate As String

        ' The picker is moved back one day and the day's data is reloaded. nextNext below does the
        ' same one day forward.
        strDate = Format(dtpYmd.Value, "yyyy-MM-dd")
        strDate = DateAdd("d", -1, strDate)
        dtpYmd.Value = strDate

        DataRead()
    End Sub

    Private Sub nextNext_click(sender As Object, e As EventArgs) Handles nextNext.Click
        Dim strDate As String

        strDate = Format(dtpYmd.Value, "yyyy-MM-dd")
        strDate = DateAdd("d", 1, strDate)
        dtpYmd.Value = strDate

        DataRead()
    End Sub

    Private Sub DataRead()
        Dim strSaupNO As String
        Dim strYy As String
        Dim strYmd As String
        Dim strChart As String

        ' Both grids are emptied before loading. The range clear and the colour reset below run
        ' against the sheet after its row count has already been set to zero.
        sprPaySubmit.Sheets(0).RowCount = 0
        sprPayYmd.Sheets(0).RowCount = 0
        Dim vW As FarPoint.Win.Spread.SheetView = sprPaySubmit.Sheets(0)

        vW.ClearRange(0, 0, vW.RowCount - 1, vW.ColumnCount, True)
        For i As Int32 = 0 To vW.RowCount - 1
            For j As Int32 = 0 To vW.ColumnCount - 1
                vW.Cells(i, j).BackColor = Color.White
            Next
        Next
        vW = Nothing

        ' The business code is read from characters 27–28 of the combo text, the same positions
        ' DataLoad uses.
        strSaupNO = Mid(Me.cmbSaup.Text, 27, 2)
        If Not IsNumeric(strSaupNO) Then
            Msg("사업자 선택이 잘못되었습니다.", MessageBoxButtons.OK, 1, "")
            Me.cmbSaup.Focus() : Exit Sub
        End If
        strYy = YearSelector.Text

        If TabPayAdd.SelectedTabIndex = 0 Then
            strYmd = Format(dtpYmd.Value, "yyyyMMdd")
            Call PaySubmitLoad0(strSaupNO, strYy, strYmd)
        Else
            ' The chart tab loads only when a chart has been picked into lblChart.
            strChart = Trim(lblChart.Text)
            If Trim(strChart) <> "" Then Call PayYmdLoad(strSaupNO, strYy, strChart)
        End If

    End Sub

    ''' <summary>
    ''' Escapes a value for use inside a quoted MySQL string literal, and turns Nothing into an
    ''' empty string. Dates and the numeric business code in this class are built into SQL without
    ''' passing through it.
    ''' </summary>
    Private Function SqlSafe(ByVal Value As String) As String
        If Value Is Nothing Then Return ""
        Return Global.MySql.Data.MySqlClient.MySqlHelper.EscapeString(Value)
    End Function


End Class
