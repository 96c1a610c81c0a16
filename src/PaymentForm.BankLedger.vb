' Lists bank-deposit (tongjang) payments for one year's sn table on sheet 6 of ResultSheet, and
' fills one sheet-0 row with the amounts of a single record. TongQuery builds a filtered join
' query and writes one sheet row per deposit. It adds to three running TongRecord totals and calls
' TongSumDisplay to insert day, month and grand total rows. New rows always go after the sheet's
' last non-empty row, so repeated calls for different years append to the same sheet.
' JoinEscapedSqlValues builds the quoted IN list used by the query.
Imports pelnodexModCommon
Imports pelnodexModComSpread

Partial Public Class PaymentForm
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Fills sheet 6 with the deposits whose sn row falls in StartYmd..EndYmd for the year SuYear.
    ''' Day and month subtotals are written only when no chart number is entered; the grand total is
    ''' written whenever at least one row was found.
    ''' </summary>
    Sub TongQuery(SuYear As String, StartYmd As String, EndYmd As String, SMagam As String, EMagam As String, Yuhyung As String)
        Dim RowsNo As Integer = 0
        Dim Chart As String = Trim(txtChart.Text)

        ' The query joins each sn row to its deposits by auto key and chart number, so one sn row
        ' with several deposits yields several sheet rows.
        Dim Sql As String = " SELECT a.sn_ymd, a.sn_chart, a.sn_yuhyung, a.sn_number, "
        Dim MonthArrYmd As String = ""
        Dim DataArrYmd As String
        Dim t4 As DataTable
        Dim Row As Integer
        Dim DataKumak As Double
        Dim Dr As DataRow
        Dim TongRD As New TongRecord
        Dim TongRM As New TongRecord
        Dim TongRT As New TongRecord
        Sql = Sql & " b.tj_ymd, b.tj_inkumak, b.tj_inname, b.tj_bank, b.tj_account, b.tj_accname "
        ' The sn table name is built from SuYear, so each year is queried from its own table.
        Sql = Sql & " FROM  " & "sn" & SuYear & " a, tongjang b "
        Sql = Sql & " WHERE a.sn_auto = b.tj_snauto AND a.sn_chart = b.tj_chart "
        '위원구
        If Not (Criteria.Weibgu = "") Then

            Sql = Sql & " AND a.sn_weibgu = '" & EscapeSqlValue(Criteria.Weibgu) & "' "
        End If
        '주 보험조회
        If optSaup.Checked = True Then
            Sql = Sql & " AND a.sn_saup = '" & EscapeSqlValue(Criteria.Saup) & "'  "
        End If
        If optJinchal.Checked = True Then
            ' JoinEscapedSqlValues returns the values joined by "','", and the quotes added here
            ' complete the list, e.g. A and B become IN ('A','B').
            Sql = Sql & " AND a.sn_jinchal IN ('" & JoinEscapedSqlValues(Criteria.JinArr) & "') "
        End If
        '입력일시 반영            
        If UCase(WSREC.Local) = "M" Or UCase(WSREC.Setup173) = "Y" Then
            ' The start and end values are the date concatenated with the SMagam or EMagam suffix,
            ' compared as strings against sn_memoment.
            Sql = Sql & " AND a.sn_memoment >= '" & EscapeSqlValue(StartYmd & SMagam) & "' "
            Sql = Sql & " AND a.sn_memoment <= '" & EscapeSqlValue(EndYmd & EMagam) & "' "

        End If

        Sql = Sql & " AND a.sn_ymd >= '" & EscapeSqlValue(StartYmd) & "' AND a.sn_ymd <= '" & EscapeSqlValue(EndYmd) & "'   "
        '차트번호 조건있으면      
        If Not (Chart = "") Then
            Sql = Sql & " AND a.sn_chart = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Chart) & "'  "
        End If
        '유형 조건 있으면            
        If Not (Yuhyung = "") And Not (Yuhyung = "00") Then
            ' Yuhyung "00" is treated like an empty type and adds no filter.
            Sql = Sql & " AND a.sn_yuhyung = '" & EscapeSqlValue(Yuhyung) & "'  "
        End If
        Sql = Sql & " AND a.sn_tongyn = 'Y' "

        ' Subtotal detection below depends on this order, because it compares each row's sn_ymd
        ' with the next row's.
        Sql = Sql & " ORDER BY a.sn_ymd asc,a.sn_number asc"

        t4 = My_SELECT(myCon, Sql, WSREC.DBDir)
        With ResultSheet.Sheets(6)

            ' The sheet is cleared only when it holds no data, so rows from an earlier call are
            ' kept and appended to.
            If .GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) = -1 Then
                .RowCount = 0
            End If

            If t4.Rows.Count > 0 Then
                For i As Integer = 0 To t4.Rows.Count - 1
                    Application.DoEvents()

                    ' A cancel jumps past the grand total and the final RowCount trim, leaving a
                    ' partial list with up to 1000 spare empty rows.
                    If SearchCancel = True Then
                        GoTo G00
                    End If

                    Dr = t4.Rows(i)
                    DataKumak = Dr("tj_inkumak")

                    ' The next free row is found from the sheet's data, so subtotal rows written
                    ' by TongSumDisplay also move it forward.
                    Row = .GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) + 1
                    ' Rows are added in blocks of 1000 and trimmed to the used count after the
                    ' loop.
                    If .RowCount <= Row Then .RowCount += 1000

                    .Cells(Row, 0).Value = Format(myVal(Dr("tj_ymd")), "0000-00-00")
                    .Cells(Row, 1).Value = Format(myVal(Dr("sn_ymd")), "0000-00-00")
                    .Cells(Row, 2).Value = Dr("sn_chart") & "-" & Dr("sn_yuhyung")
                    .Cells(Row, 3).Value = SunameSeek(Dr("sn_chart") & "")
                    .Cells(Row, 4).Value = Format(DataKumak, "#,##0")
                    .Cells(Row, 5).Value = Dr("tj_inname") & ""
                    .Cells(Row, 6).Value = Dr("tj_bank") & ""
                    .Cells(Row, 7).Value = Dr("tj_account") & ""
                    .Cells(Row, 8).Value = Dr("tj_accname") & ""
                    .Cells(Row, 9).Value = Dr("sn_number") & ""

                    ' The same amount feeds the day, month and grand totals; TongSumDisplay clears
                    ' each one after printing it.
                    TongRD.Kumak += DataKumak : TongRD.Cnt += 1

                    TongRM.Kumak += DataKumak : TongRM.Cnt += 1

                    TongRT.Kumak += DataKumak : TongRT.Cnt += 1

                    DataArrYmd = Trim(Dr("sn_ymd") & "") ' 배열용 날짜
                    If Chart = "" Then
                        If i = t4.Rows.Count - 1 Then
                            TongSumDisplay("d", TongRD)
                            TongSumDisplay("m", TongRM)
                        Else
                            ' Dr is reused to read the next row; the current row's values were
                            ' already written above.
                            Dr = t4.Rows(i + 1)
                            MonthArrYmd = Trim(Dr("sn_ymd") & "") ' 배열용 날짜

                            If Not (MonthArrYmd = DataArrYmd) Then
                                TongSumDisplay("d", TongRD)
                                ' The first six characters are the year and month of a YYYYMMDD
                                ' value, so a month total is printed only when the day changes
                                ' into another month. A day total is always printed first.
                                If Not (Strings.Left(MonthArrYmd, 6) = Strings.Left(DataArrYmd, 6)) Then
                                    TongSumDisplay("m", TongRM)

                                End If
                            End If
                        End If
                    End If
                    Bar.Visible = True
                    RowsNo += 1
                    ' Percent of rows handled, truncated; e.g. 3 of 8 rows gives 37.
                    Bar.Value = Int((RowsNo / t4.Rows.Count * 100))
                    Bar.Text = SuYear & "년도 - " & Bar.Value & "%"
                Next
                TongSumDisplay("t", TongRT)

                ' Cuts the spare rows added in blocks of 1000, including those left after the
                ' subtotal rows.
                .RowCount = .GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) + 1

            End If
        End With
G00:
    End Sub

    ''' <summary>
    ''' Writes one subtotal row after the last data row: "D" for day, "M" for month, "T" for total
    ''' (case-insensitive), each with its own label and row color.
    ''' </summary>
    Private Sub TongSumDisplay(ByVal Intv As String, ByRef TongR As TongRecord)
        Dim TS As String = ""
        Dim Row As Integer
        With ResultSheet.Sheets(6)
            Row = .GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) + 1
            If .RowCount <= Row Then .RowCount += 1000
            ' Any other Intv value leaves the label empty and the row uncolored, but the count and
            ' sum are still written.
            Select Case UCase(Trim(Intv + ""))
                Case "D"
                    TS = "♠ 일합계"
                    .Cells(Row, 0, Row, .ColumnCount - 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
                Case "M"
                    TS = "◈ 월합계"
                    .Cells(Row, 0, Row, .ColumnCount - 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(207, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(206, Byte), Integer))
                Case "T"
                    TS = "♣ 총합계"
                    .Cells(Row, 0, Row, .ColumnCount - 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
            End Select
            .Cells(Row, 0).Value = Trim(TS + "")
            ' With the "#,###" format a value of 0 shows as an empty string; e.g. 12 gives "12 건".
            .Cells(Row, 3).Value = Format(TongR.Cnt, "#,###") & " 건"
            .Cells(Row, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
            .Cells(Row, 4).Value = Format(TongR.Kumak, "#,###")
            ' Because TongR is ByRef, this clears the caller's variable after the group's figures
            ' are printed.
            TongR = Nothing
        End With
    End Sub


    ''' <summary>
    ''' Writes the money fields of SnR into row Row of sheet 0, finding each column by its header
    ''' text through CellX.
    ''' </summary>
    Private Sub SebuKumakSet(ByVal SnR As ModSn.SnRecord, Auto As String, snTbl As String, ByVal Row As Integer)
        Dim Sql As String
        Dim TaDs As DataTable
        With ResultSheet.Sheets(0)

            CellX(ResultSheet.Sheets(0), Row, "약제상한차액").Value = Format(SnR.DrugMargin, "#,###")

            CellX(ResultSheet.Sheets(0), Row, "수진자총액").Value = Format(SnR.SChong, "#,###")
            CellX(ResultSheet.Sheets(0), Row, "요양비용총액").Value = Format(SnR.ChongKumak, "#,###")
            CellX(ResultSheet.Sheets(0), Row, "청구액").Value = Format(SnR.ChungKumak, "#,###")
            CellX(ResultSheet.Sheets(0), Row, "보험본인부담").Value = Format(SnR.boBonKumak, "#,###")
            CellX(ResultSheet.Sheets(0), Row, "본인부담").Value = Format(SnR.BoninKumak, "#,###")
            CellX(ResultSheet.Sheets(0), Row, "비급여").Value = Format(SnR.BigupKumak, "#,###")
            CellX(ResultSheet.Sheets(0), Row, "100/100").Value = Format(SnR.All100, "#,###")
            CellX(ResultSheet.Sheets(0), Row, "장애인기금/생활유지비청구액").Value = Format(SnR.JangKumak, "#,###")
            CellX(ResultSheet.Sheets(0), Row, "지원금").Value = Format(CDbl(SnR.Etc1), "#,###")
            CellX(ResultSheet.Sheets(0), Row, "산전지원금").Value = Format(CDbl(SnR.Etc2), "#,###")
            CellX(ResultSheet.Sheets(0), Row, "보훈청구액").Value = Format(SnR.BcHung, "#,###")
            ' (구간 조회 코드는 아래에 유지)
            Select Case Trim(SnR.Yuhyung)
                Case "04"
                    ' The capped-excess amount is read from the st table only when the record has
                    ' no positive value. Only the first matching row is used; with no match the
                    ' record's own value is shown.
                    If SnR.SangHanKumak <= 0 Then
                        Sql = " SELECT st_sanghan FROM st" & snTbl
                        Sql = Sql & " WHERE st_snauto = '" & EscapeSqlValue(Auto) & "' "
                        TaDs = My_SELECT(myCon, Sql, WSREC.DBDir)
                        If TaDs.Rows.Count > 0 Then
                            SnR.SangHanKumak = TaDs.Rows(0)("st_sanghan")
                        End If
                    End If
                    CellX(ResultSheet.Sheets(0), Row, "상한초과액").Value = Format(SnR.SangHanKumak, "#,###")
                Case "05"
                    If SnR.DaeBulKumak <= 0 Then
                        Sql = " SELECT st_daebul FROM st" & snTbl
                        Sql = Sql & " WHERE st_snauto = '" & EscapeSqlValue(Auto) & "' "
                        TaDs = My_SELECT(myCon, Sql, WSREC.DBDir)
                        If TaDs.Rows.Count > 0 Then
                            SnR.DaeBulKumak = TaDs.Rows(0)("st_daebul")
                        End If
                    End If
                    CellX(ResultSheet.Sheets(0), Row, "상한초과액").Value = Format(SnR.DaeBulKumak, "#,###")
            End Select
        End With
    End Sub


    ''' <summary>
    ''' Escapes each value and joins them with "','" for use inside an IN ('...') clause. A Nothing
    ''' or empty input gives an empty string, so the clause becomes IN ('').
    ''' </summary>
    Private Function JoinEscapedSqlValues(ByVal Values As System.Collections.IEnumerable) As String
        Dim Parts As New System.Collections.Generic.List(Of String)
        If Values IsNot Nothing Then
            For Each V As Object In Values
                Parts.Add(EscapeSqlValue(V))
            Next
        End If
        Return String.Join("','", Parts)
    End Function


End Class
