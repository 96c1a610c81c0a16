' Saves added-payment rows from two grids into the payadded table. sprPaySubmit lists many charts
' for one date, and sprPayYmd lists many dates for one chart. PayAddSave reads business codes from
' fixed positions of cmbSaup's text and passes them to SaveSunap or SaveChart, chosen by index.
' Each save first rejects duplicate visible rows. Then, row by row, it deletes, updates or inserts
' a record, depending on the row's visibility, its stored pa_no and whether its two amounts sum to
' zero. ChartSeek fills a row from the wj and bh tables, including the ○/blank/△ mark that the
' save routines turn into pa_jiyeok 1/0/2.
Imports pelnodexModCommon

Partial Public Class frmPaySubmit
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Calls InjukSearch2 on clsSeek, loaded by reflection from cspSeek.dll, for the given chart,
    ''' even when the chart is blank. Its outcome is not used: the result is True only when the
    ''' chart is non-blank and ChartSeek1 accepts its first eight characters.
    ''' </summary>
    Private Function WjSeek(ByVal Chart As String) As Boolean
        Dim S As Object

        S = DllReflection("cspSeek.dll", "clsSeek")
        S.InjukSearch2(WSREC, myCon, "", Chart)
        WjSeek = False
        If Trim(Chart) <> "" Then
            If ChartSeek1(Microsoft.VisualBasic.Left(Chart, 8)) = True Then
                WjSeek = True
            End If
        End If
    End Function

    ''' <summary>
    ''' Index 0 saves sprPaySubmit for the picker date, and Index 1 saves sprPayYmd for the chart in
    ''' lblChart. ClearPA("1") runs only after a successful save that leaves rows in the grid. A
    ''' failed save, a blank chart or an empty grid skips both the completion message and the clear.
    ''' </summary>
    Private Sub PayAddSave(ByVal Index As Integer)
        Dim Saup As String
        Dim Yy As String
        Dim Ymd As String
        Dim Chart As String
        Dim Suname As String
        Dim Jumin As String
        Dim SaupNO As String
        Dim Yoyangkiho As String

        ' cmbSaup's text is read by fixed character positions: characters 27-28 give the business
        ' code, the first 12 the business number and characters 16-23 the Yoyangkiho. Changing the
        ' combo's display layout requires changing these offsets too.
        Saup = Mid(cmbSaup.Text, 27, 2)
        ' A non-numeric code stops the save before any database work. For example, a text shorter
        ' than 27 characters yields a blank code.
        If IsNumeric(Saup) = False Then
            Msg("사업자 선택이 잘못 되었습니다.!!", MessageBoxButtons.OK, 1, "")
            cmbSaup.Focus()
            Exit Sub
        End If

        SaupNO = NumericConcat(Microsoft.VisualBasic.Left(cmbSaup.Text, 12))
        Yoyangkiho = NumericConcat(Mid(cmbSaup.Text, 16, 8))
        Yy = YearSelector.Text

        Select Case Index
            Case 0
                Ymd = Format(dtpYmd.Value, "yyyyMMdd")
                ' On a duplicate, SaveSunap has already shown its message, so control jumps past
                ' ClearPA and the grid keeps the user's input for correction.
                If SaveSunap(Saup, Yy, Ymd, SaupNO, Yoyangkiho) = False Then GoTo EndPart
                ' An empty grid ends silently, because nothing was written and nothing needs
                ' clearing.
                If sprPaySubmit.Sheets(0).RowCount = 0 Then Exit Sub
                Msg("저장이 완료되었습니다.", MessageBoxButtons.OK, 1, "")
            Case 1
                Chart = Trim(lblChart.Text)
                If Trim(Chart) = "" Then GoTo EndPart
                Suname = Trim(txtSuname.Text)
                ' The jumin is passed without dashes, so SaveChart's 13-character test counts
                ' digits only.
                Jumin = Replace(Trim(txtJumin.Text), "-", "")
                If SaveChart(Saup, Yy, Chart, Suname, Jumin, SaupNO, Yoyangkiho) = False Then GoTo EndPart
                If sprPayYmd.Sheets(0).RowCount = 0 Then Exit Sub
                Msg("저장이 완료되었습니다.", MessageBoxButtons.OK, 1, "")

        End Select

        ClearPA("1")
EndPart:


    End Sub

    ''' <summary>
    ''' Writes every row of sprPaySubmit under the one date Ymd. Grid columns are 0 chart, 1 name, 3
    ''' mark, 4 sunap, 5 bigup, 6 note, 7 pa_no of an already saved record, and 8 jumin. Returns
    ''' False with nothing written when two visible rows share a chart; otherwise it returns True
    ''' after all rows are processed.
    ''' </summary>
    Private Function SaveSunap(ByVal Saup As String, ByVal Yy As String, ByVal Ymd As String, ByVal SaupNO As String, ByVal Yoyangkiho As String) As Boolean
        Dim AR_Chart As String
        Dim AR_Ymd As String
        Dim AR_Suname As String
        Dim AR_Jumin As String
        Dim AR_Enctype As String
        Dim AR_Cash As Double
        Dim AR_Card As Double
        Dim AR_Cashyong As Double
        Dim AR_Sunap As Double
        Dim AR_Bigup As Double
        Dim Ar_Aid As String
        Dim AR_No As Double
        Dim AR_Etc As String
        Dim AR_gubun As String
        Dim Ar_Etc4 As String

        Dim Chart As String
        Dim SpdROW As Integer
        Dim SQL As String

        Dim hSheet As FarPoint.Win.Spread.SheetView
        hSheet = sprPaySubmit.Sheets(0)

        If hSheet.RowCount > 0 Then
            For SpdROW = 0 To hSheet.RowCount - 1
                Chart = hSheet.Cells(SpdROW, 0).Value
                If Chart = "" Then GoTo virginNext01
                If hSheet.Rows(SpdROW).Visible = False Then GoTo virginNext01

                ' Each visible row with a chart is compared with every earlier visible row, and
                ' the first match aborts the whole save. Example: rows at indexes 1 and 4 with the
                ' same chart report "2 줄과 5 줄" (1-based) and put the cursor on index 1. Hidden
                ' rows are ignored, so a row hidden for deletion never counts as a duplicate.
                For I As Integer = SpdROW - 1 To 0 Step -1
                    If hSheet.Cells(I, 0).Value = Chart AndAlso hSheet.Rows(I).Visible = True Then '중복일 때
                        Msg(I + 1 & " 줄과 " & SpdROW + 1 & " 줄의 차트번호가 같습니다. 두 줄의 합계금액을 입력하시기 바랍니다.", MessageBoxButtons.OK, 1, "")
                        hSheet.SetActiveCell(I, 0)
                        SaveSunap = False
                        GoTo EndPart
                    End If
                Next
virginNext01:
            Next
        End If


        ' Second pass: a row with a blank chart is skipped entirely, even when it is hidden.
        For SpdROW = 0 To hSheet.RowCount - 1
            AR_Chart = MySql.Data.MySqlClient.MySqlHelper.EscapeString(Trim(hSheet.Cells(SpdROW, 0).Value))
            If Trim(AR_Chart) = "" Then GoTo vbCancelNext
            AR_Suname = MySql.Data.MySqlClient.MySqlHelper.EscapeString(Trim(hSheet.Cells(SpdROW, 1).Value))
            AR_Jumin = Replace(Trim(hSheet.Cells(SpdROW, 8).Value), "-", "")
            If AR_Jumin = "" And Not Len(AR_Jumin) = 13 Then
                Ar_Aid = "1"
            End If
            ' Ar_Aid is reset here, so its final value comes only from IsJuminNum: "1" when that
            ' check fails, empty otherwise. It is stored in pa_etc4.
            Ar_Aid = ""
            If IsJuminNum(AR_Jumin) = False Then
                Ar_Aid = "1"
            End If

            ' Maps the mark written by ChartSeek back to pa_jiyeok: "○" gives 1, blank gives 0,
            ' and any other text (ChartSeek writes "△") gives 2.
            If Trim(hSheet.Cells(SpdROW, 3).Value) = "○" Then
                AR_gubun = "1"
            ElseIf Trim(hSheet.Cells(SpdROW, 3).Value) = "" Then
                AR_gubun = "0"
            Else
                AR_gubun = "2"
            End If

            ' A non-numeric or empty amount cell counts as 0.
            AR_Sunap = 0
            If IsNumeric(hSheet.Cells(SpdROW, 4).Value) Then AR_Sunap = hSheet.Cells(SpdROW, 4).Value

            AR_Bigup = 0
            If IsNumeric(hSheet.Cells(SpdROW, 5).Value) Then AR_Bigup = hSheet.Cells(SpdROW, 5).Value
            AR_Etc = MySql.Data.MySqlClient.MySqlHelper.EscapeString(Trim(hSheet.Cells(SpdROW, 6).Value))
            AR_No = 0
            ' pa_no stays 0 for a row that was never saved, and that value selects the insert
            ' branch below.
            If IsNumeric(hSheet.Cells(SpdROW, 7).Value) Then AR_No = CLng(hSheet.Cells(SpdROW, 7).Value)

            ' A hidden row is deleted by its pa_no whatever its amounts are.
            If hSheet.Rows(SpdROW).Visible = False Then
                SQL = " DELETE FROM payadded "
                SQL = SQL & " WHERE pa_no = " & AR_No & " "
                My_EXECUTE(myCon, SQL, WSREC.DBDir)
            ElseIf AR_No > 0 Then
                ' A saved row whose amounts cancel out is deleted rather than updated; e.g. sunap
                ' 5000 with bigup -5000 sums to 0 and removes the record.
                If AR_Sunap + AR_Bigup = 0 Then
                    SQL = " DELETE FROM payadded "
                    SQL = SQL & " WHERE pa_no = " & AR_No & " "
                    My_EXECUTE(myCon, SQL, WSREC.DBDir)
                Else
                    ' The update matches both pa_no and pa_chart, so a pa_no paired with another
                    ' chart changes nothing. Date, business fields and pa_etc1 are not rewritten,
                    ' so the note column is stored only on insert.
                    SQL = " UPDATE payadded SET "
                    SQL = SQL & " pa_suname = '" & AR_Suname & "', "
                    ' The jumin is escaped and then wrapped by Encryptsql, and pa_enctype records
                    ' WSREC.Setup237 alongside it.
                    SQL = SQL & " pa_jumin = " & Encryptsql(MySql.Data.MySqlClient.MySqlHelper.EscapeString(AR_Jumin & "")) & ", "
                    SQL = SQL & " pa_enctype = '" & WSREC.Setup237 & "', "
                    SQL = SQL & " pa_jiyeok = '" & AR_gubun & "', "
                    SQL = SQL & " pa_sunap = " & AR_Sunap & ", "
                    SQL = SQL & " pa_bigup = " & AR_Bigup & ", "
                    SQL = SQL & " pa_etc4 = '" & Ar_Aid & "' "
                    SQL = SQL & " WHERE pa_no = " & AR_No & " "
                    SQL = SQL & " AND pa_chart = '" & AR_Chart & "' "
                    My_EXECUTE(myCon, SQL, WSREC.DBDir)
                End If
            Else
                ' A new row with a zero total is not inserted. pa_no is passed as NULL, pa_cash,
                ' pa_card and pa_cashyong are stored as 0, and pa_etc1 to pa_etc3 carry the note,
                ' SaupNO and Yoyangkiho.
                If AR_Sunap + AR_Bigup <> 0 Then

                    SQL = " REPLACE INTO payadded "
                    SQL = SQL & " ( pa_no, pa_saup, pa_ymd, pa_chart, pa_suname, pa_jumin, pa_jiyeok, pa_cash, pa_card, pa_cashyong, pa_sunap, pa_bigup, pa_status, "
                    SQL = SQL & " pa_etc1, pa_etc2, pa_etc3, pa_etc4, pa_etc5, pa_enctype ) "
                    SQL = SQL & " VALUE ( "
                    SQL = SQL & " NULL, '" & Saup & "', '" & Ymd & "', '" & AR_Chart & "', '" & AR_Suname & "', " & Encryptsql(MySql.Data.MySqlClient.MySqlHelper.EscapeString(AR_Jumin & "")) & ", '" & AR_gubun & "', 0, 0, 0, "
                    SQL = SQL & " " & AR_Sunap & ", " & AR_Bigup & ", '', "
                    SQL = SQL & " '" & AR_Etc & "', '" & SaupNO & "' , '" & Yoyangkiho & "', '" & Ar_Aid & "', '', '" & WSREC.Setup237 & "' ) "
                    My_EXECUTE(myCon, SQL, WSREC.DBDir)
                End If
            End If
vbCancelNext:
        Next

        hSheet = Nothing
        SaveSunap = True
EndPart:
    End Function

    ''' <summary>
    ''' Writes every row of sprPayYmd for one chart, one record per date. Name and jumin come from
    ''' the parameters, so every row gets the same values. Grid columns are 0 date, 1 mark, 2 sunap,
    ''' 3 bigup, 4 note and 5 pa_no. Same return contract and delete/update/insert rules as
    ''' SaveSunap.
    ''' </summary>
    Private Function SaveChart(ByVal Saup As String, ByVal Yy As String, ByVal Chart As String, ByVal Suname As String, ByVal Jumin As String, ByVal SaupNO As String, ByVal Yoyangkiho As String) As Boolean
        Dim AR_Chart As String
        Dim AR_Ymd As String
        Dim AR_Suname As String
        Dim AR_Jumin As String
        Dim AR_Enctype As String
        Dim AR_Cash As Double
        Dim AR_Card As Double
        Dim AR_Cashyong As Double
        Dim AR_Sunap As Double
        Dim AR_Bigup As Double
        Dim Ar_Aid As String
        Dim AR_No As Integer
        Dim AR_Etc As String
        Dim AR_gubun As String
        Dim Ar_Etc4 As String
        Dim Ymd As String
        Dim SpdROW As Integer
        Dim SQL As String

        Dim hSheet As FarPoint.Win.Spread.SheetView

        Chart = MySql.Data.MySqlClient.MySqlHelper.EscapeString(Chart & "")
        Suname = MySql.Data.MySqlClient.MySqlHelper.EscapeString(Suname & "")

        ' Ar_Aid becomes "1" when the jumin is blank, not 13 characters long, or rejected by
        ' IsJuminNum; e.g. a 9-digit entry gives "1" from the length test alone. It is computed
        ' once and applied to every row.
        Ar_Aid = ""
        If Jumin = "" Or Not Len(Jumin) = 13 Then
            Ar_Aid = "1"
        End If
        If IsJuminNum(Jumin) = False Then
            Ar_Aid = "1"
        End If

        hSheet = sprPayYmd.Sheets(0)
        If hSheet.RowCount > 0 Then
            For SpdROW = 0 To hSheet.RowCount - 1
                ' Dates are compared with dashes removed, so the same day typed with and without
                ' dashes counts as a duplicate.
                Ymd = Replace(hSheet.Cells(SpdROW, 0).Value, "-", "")
                If Ymd = "" Then GoTo virginNext01
                If hSheet.Rows(SpdROW).Visible = False Then GoTo virginNext01

                For I As Integer = SpdROW - 1 To 0 Step -1
                    If Replace(hSheet.Cells(I, 0).Value, "-", "") = Ymd AndAlso hSheet.Rows(I).Visible = True Then '중복일 때
                        Msg((I + 1) & " 줄과 " & SpdROW + 1 & " 줄의 수납일자가 같습니다. 두 줄의 합계금액을 입력하시기 바랍니다.", MessageBoxButtons.OK, 1, "")
                        hSheet.SetActiveCell(I, 0)
                        SaveChart = False
                        GoTo EndPart
                    End If
                Next
virginNext01:
            Next
        End If

        ' Unlike the duplicate check, this pass does not skip rows with a blank date; such rows go
        ' through the same delete/update/insert choice.
        For SpdROW = 0 To hSheet.RowCount - 1
            AR_Ymd = MySql.Data.MySqlClient.MySqlHelper.EscapeString(Replace(Trim(hSheet.Cells(SpdROW, 0).Value), "-", "") & "")
            If Trim(hSheet.Cells(SpdROW, 1).Value) = "○" Then
                AR_gubun = "1"
            ElseIf Trim(hSheet.Cells(SpdROW, 1).Value) = "" Then
                AR_gubun = "0"
            Else
                AR_gubun = "2"
            End If

            AR_Sunap = 0
            If IsNumeric(hSheet.Cells(SpdROW, 2).Value) Then AR_Sunap = hSheet.Cells(SpdROW, 2).Value
            AR_Bigup = 0
            If IsNumeric(hSheet.Cells(SpdROW, 3).Value) Then AR_Bigup = hSheet.Cells(SpdROW, 3).Value
            AR_Etc = MySql.Data.MySqlClient.MySqlHelper.EscapeString(Trim(hSheet.Cells(SpdROW, 4).Value))

            AR_No = 0
            If IsNumeric(hSheet.Cells(SpdROW, 5).Value) Then AR_No = hSheet.Cells(SpdROW, 5).Value

            ' A hidden row is deleted by pa_no. A saved row with a zero total is deleted,
            ' otherwise updated where pa_no and chart both match. An unsaved row is inserted only
            ' when its total is non-zero.
            If hSheet.Rows(SpdROW).Visible = False Then
                SQL = " DELETE FROM payadded "
                SQL = SQL & " WHERE pa_no = " & AR_No & " "
                My_EXECUTE(myCon, SQL, WSREC.DBDir)
            ElseIf AR_No > 0 Then
                If AR_Sunap + AR_Bigup = 0 Then
                    SQL = " DELETE FROM payadded "
                    SQL = SQL & " WHERE pa_no = " & AR_No & " "
                    My_EXECUTE(myCon, SQL, WSREC.DBDir)
                Else
                    SQL = " UPDATE payadded SET "
                    SQL = SQL & " pa_suname = '" & Suname & "', "
                    SQL = SQL & " pa_jumin = " & Encryptsql(MySql.Data.MySqlClient.MySqlHelper.EscapeString(Jumin & "")) & ", "
                    SQL = SQL & " pa_enctype = '" & WSREC.Setup237 & "', "
                    SQL = SQL & " pa_jiyeok = '" & AR_gubun & "', "
                    SQL = SQL & " pa_sunap = " & AR_Sunap & ", "
                    SQL = SQL & " pa_bigup = " & AR_Bigup & ", "
                    SQL = SQL & " pa_etc4 = '" & Ar_Aid & "' "
                    SQL = SQL & " WHERE pa_no = " & AR_No & " "
                    SQL = SQL & " AND pa_chart = '" & Chart & "' "
                    My_EXECUTE(myCon, SQL, WSREC.DBDir)
                End If
            Else
                If AR_Sunap + AR_Bigup <> 0 Then

                    SQL = " REPLACE INTO payadded "
                    SQL = SQL & " ( pa_no, pa_saup, pa_ymd, pa_chart, pa_suname, pa_jumin, pa_jiyeok, pa_cash, pa_card, pa_cashyong, pa_sunap, "
                    SQL = SQL & " pa_bigup, pa_status, pa_etc1, pa_etc2, pa_etc3, pa_etc4, pa_etc5, pa_enctype ) "
                    SQL = SQL & " VALUES ( "
                    SQL = SQL & " NULL, '" & Saup & "', '" & AR_Ymd & "', '" & Chart & "', '" & Suname & "', " & Encryptsql(MySql.Data.MySqlClient.MySqlHelper.EscapeString(Jumin & "")) & ", '" & AR_gubun & "', "
                    SQL = SQL & " 0, 0, 0, " & AR_Sunap & ", " & AR_Bigup & ", '', "
                    SQL = SQL & " '" & AR_Etc & "', '" & SaupNO & "' , '" & Yoyangkiho & "', '" & Ar_Aid & "', '', '" & WSREC.Setup237 & "' ) "
                    My_EXECUTE(myCon, SQL, WSREC.DBDir)
                End If
            End If

        Next

        hSheet = Nothing
        SaveChart = True
EndPart:
    End Function

    ''' <summary>
    ''' Looks up the patient for a chart and fills the given row of the grid on the selected tab.
    ''' Returns False and leaves the grid untouched when the chart has no bh record dated on or
    ''' before the working date.
    ''' </summary>
    Private Function ChartSeek(ByVal Row As Integer, ByVal Chart As String) As Boolean
        Dim ar_Ymd As String
        Dim ar_Suname As String
        Dim ar_Jumin As String
        Dim ar_Yuhyung As String
        Dim AR_JungNo As String
        Dim Ar_Aid As String
        Dim SQL As String


        Dim DtTemp As DataTable

        ' Tab 0 uses the picker date. Tab 1 uses the row's own date cell, its dashes stripped.
        If TabPayAdd.SelectedTabIndex = 0 Then
            ar_Ymd = Format(dtpYmd.Value, "yyyyMMdd")
        Else
            ar_Ymd = Replace(sprPayYmd.ActiveSheet.Cells(Row, 0).Value, "-", "")
        End If

        ' Keeps bh records dated on or before ar_Ymd, newest first, and only the first row is
        ' used, i.e. the latest record as of that date. yyyyMMdd text compares in date order.
        ' wj_jumin goes through Decryptsql in the query and then through DecryptValue with the
        ' row's wj_enctype.
        SQL = " SELECT wj_suname, " & Decryptsql("wj_jumin", "wj_jumin") & ", bh_jungno, bh_chymd, bh_yuhyung, wj_enctype FROM wj,bh "
        SQL = SQL & " WHERE wj_chart = bh_chart "
        SQL = SQL & " AND wj_chart  = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Chart & "") & "' "
        SQL = SQL & " AND bh_chymd <= '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(ar_Ymd & "") & "' "
        SQL = SQL & " ORDER bY bh_chymd DESC "
        DtTemp = My_SELECT(myCon, SQL, WSREC.DBDir)

        If DtTemp.Rows.Count = 0 Then
            DtTemp.Dispose()
            DtTemp = Nothing

            ChartSeek = False

            Exit Function
        End If

        ar_Suname = Trim(DtTemp.Rows(0).Item("wj_suname") & "")
        ar_Jumin = DecryptValue(Trim(DtTemp.Rows(0).Item("wj_jumin") & ""), Trim(DtTemp.Rows(0).Item("wj_enctype") & ""))
        ar_Yuhyung = Trim(DtTemp.Rows(0).Item("bh_yuhyung") & "")
        AR_JungNo = Trim(DtTemp.Rows(0).Item("bh_jungno") & "")

        ' Mark rule: type "04" gives "1" (○) when bh_jungno starts with a character from "1" to
        ' "4", and "0" otherwise; "05" gives "0" (blank); any other type gives "2" (△). Example:
        ' "04" with jungno starting "3" gives ○, and with "7" gives blank. The comparison is on
        ' text, so a blank jungno sorts below "1" and gives "0".
        Select Case Trim(ar_Yuhyung)
            Case "04"
                If Microsoft.VisualBasic.Left(AR_JungNo, 1) < "1" Or Microsoft.VisualBasic.Left(AR_JungNo, 1) > "4" Then
                    Ar_Aid = "0"
                Else
                    Ar_Aid = "1"
                End If
            Case "05"
                Ar_Aid = "0"
            Case Else
                Ar_Aid = "2"
        End Select

        DtTemp.Dispose()
        DtTemp = Nothing
        ChartSeek = True

        If TabPayAdd.SelectedTabIndex = 0 Then '본인부담금
            With sprPaySubmit.Sheets(0)
                .Cells(Row, 1).Value = ar_Suname
                ' The 7th jumin character sets the suffix: odd digits give 남, even digits give 여,
                ' and any other character leaves column 2 unchanged.
                Select Case Mid(ar_Jumin, 7, 1)
                    Case "1", "3", "5", "7", "9"
                        .Cells(Row, 2).Value = Microsoft.VisualBasic.Left(ar_Jumin, 6) & "/남"
                    Case "2", "4", "6", "8", "0"
                        .Cells(Row, 2).Value = Microsoft.VisualBasic.Left(ar_Jumin, 6) & "/여"
                End Select
                If Ar_Aid = "1" Then
                    .Cells(Row, 3).Value = "○"
                ElseIf Ar_Aid = "0" Then
                    .Cells(Row, 3).Value = ""
                Else
                    .Cells(Row, 3).Value = "△"
                End If
                ' Val turns the digits into a number, and the format restores leading zeros and
                ' the dash as six digits, a dash, then seven digits. SaveSunap reads this column
                ' back and strips the dash.
                .Cells(Row, 8).Value = Format(Val(ar_Jumin), "000000-0000000")
            End With
        Else '납부자관리
            ' On the per-chart tab only the mark column is filled; name and jumin come from the
            ' form's own fields.
            With sprPayYmd.Sheets(0)
                If Ar_Aid = "1" Then
                    .Cells(Row, 1).Value = "○"
                ElseIf Ar_Aid = "0" Then
                    .Cells(Row, 1).Value = ""
                Else
                    .Cells(Row, 1).Value = "△"
                End If
            End With

        End If

    End Function

    ''' <summary>
    ''' Appends an empty row to sprPaySubmit and puts the cursor in its chart column so a chart can
    ''' be typed straight away.
    ''' </summary>
    Private Sub AddData0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddData0.Click
        With sprPaySubmit.Sheets(0)
            .RowCount += 1
            sprPaySubmit.Focus()
            With sprPaySubmit.ActiveSheet
                .SetActiveCell(.RowCount - 1, 0)
            End With
        End With
    End Sub

    ''' <summary>
    ''' Appends an empty row to sprPayYmd and puts the cursor in its date column for the next
    ''' payment date.
    ''' </summary>
    Private Sub AddData1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddData1.Click
        With sprPayYmd.Sheets(0)
            .RowCount += 1
            sprPayYmd.Focus()
            With sprPayYmd.ActiveSheet
                .SetActiveCell(.RowCount - 1, 0)
            End With
        End With
    End Sub


End Class
