' Fills the form's result sheets with misu data read from MySQL. MsQuery_sunap joins misu lines to
' the receipt table for one year. It writes one header row per receipt with that receipt's payment
' breakdown and any bank deposit, puts each misu line on the rows below it, and calls MsSumDisplay
' for day, month and grand-total rows. MsSumDisplay prints the running sums the caller passes by
' reference and then clears them, so each subtotal starts again from zero. MisuTotal lists the
' remaining balance per chart on sheet 4. Both loops keep the UI responding, stop when
' SearchCancel is set and update the shared Bar progress control.
Imports System.Windows.Forms
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Excel
Imports GrapeCity.Win.PluginInputMan
Imports DevComponents.DotNetBar
Imports pelnodexModCommon.modCommon
Imports pelnodexModels
Imports pelnodexModels.Cs2002 ' DB 스키마 인입
Imports ConvenientLib.ModConvenient

Partial Public Class PaymentForm
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Adds a summary row below the last filled row of the chosen sheet. The interval code is
    ''' trimmed and upper-cased, so "d", "m" and "t" match; any other code leaves the label empty
    ''' and the row uncoloured. Sheet 2 takes its totals from the three ByRef Doubles, and every
    ''' other sheet takes them from SumR. Whichever inputs were printed are reset, so the caller's
    ''' accumulator is empty for the next period.
    ''' </summary>
    Private Sub MsSumDisplay(ByVal Intv As String, ByRef MisuKumak As Double, Optional ByVal SheetNo As Integer = 2, Optional ByRef SumR As SumRecord = Nothing, Optional ByRef misuSunapKumak As Double = 0, Optional ByRef NowMisuKuamk As Double = 0)
        Dim SumBow As String = ""

        With ResultSheet.Sheets(SheetNo)
            Dim Row As Integer = .GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1
            ' The sheet grows in blocks of 1000 rows so it is not resized on every append.
            If .RowCount <= Row Then .RowCount += 1000

            Select Case UCase(Trim(Intv))
                Case "D"
                    SumBow = "♠ 일합계"
                    .Cells(Row, 0, Row, .ColumnCount - 1).BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
                Case "M"
                    SumBow = "◈ 월합계"
                    .Cells(Row, 0, Row, .ColumnCount - 1).BackColor = System.Drawing.Color.FromArgb(207, 253, 206)
                Case "T"
                    SumBow = "♣ 총합계"
                    .Cells(Row, 0, Row, .ColumnCount - 1).BackColor = System.Drawing.Color.FromArgb(255, 192, 128)
            End Select
            If SheetNo = 2 Then
                .Cells(Row, 0).Value = SumBow
                ' Format with "#,###" shows a zero amount as an empty cell rather than "0".
                .Cells(Row, .Columns("미수금").Index).Value = Format(MisuKumak, "#,###")
                .Cells(Row, .Columns("미수수납금").Index).Value = Format(misuSunapKumak, "#,###")
                .Cells(Row, .Columns("현미수금").Index).Value = Format(NowMisuKuamk, "#,###")

                MisuKumak = 0
                misuSunapKumak = 0
                NowMisuKuamk = 0
            Else
                .Cells(Row, 0).Value = SumBow
                .Cells(Row, .Columns("총수납액").Index).Value = Format(SumR.ChongKumak, "#,###")
                .Cells(Row, .Columns("현금수납").Index).Value = Format(SumR.CashKumak, "#,###")
                .Cells(Row, .Columns("현금영수증").Index).Value = Format(SumR.CashYongKumak, "#,###")
                .Cells(Row, .Columns("카드수납").Index).Value = Format(SumR.CardKumak, "#,###")
                .Cells(Row, .Columns("할인금액").Index).Value = Format(SumR.DcKumak, "#,###")
                .Cells(Row, .Columns("통장입금액").Index).Value = Format(SumR.TongKumak, "#,###")
                .Cells(Row, .Columns("미수수납금").Index).Value = Format(SumR.MisuKumak, "#,###")

                ' Setting SumR to Nothing clears the caller's record, because it is passed ByRef.
                SumR = Nothing
            End If
        End With
    End Sub

    ''' <summary>
    ''' Lists misu collections for one year, grouped by receipt. Only Fymd, Lymd, sChart and
    ''' sYuhyung narrow the query. It returns before touching the sheet when nothing matches, so no
    ''' total row is written in that case.
    ''' </summary>
    Public Sub MsQuery_sunap(ByVal SuYear As String, ByVal Symd As String, ByVal Eymd As String, ByVal Fymd As String, ByVal Lymd As String,
                          ByVal SMagam As String, ByVal EMagam As String, ByVal sChart As String,
                          ByVal sYuhyung As String)

        Dim It As New ModSn.MisuRecord
        Dim snSum, snYearSum, TotalSum As SumRecord
        Dim SnTNo As System.Data.DataTable
        Dim Query, Prev_Jinchal As String

        Dim Prev_Daily As String
        Dim Row As Long
        Dim Cnt As Integer

        Dim tongR As Tongjang
        Dim cKumak As Double

        Prev_Daily = ""
        Prev_Jinchal = ""
        It = Nothing

        snSum = Nothing
        snYearSum = Nothing
        TotalSum = Nothing

        Query = " SELECT a.ms_saup, a.ms_ymd, a.ms_chart, a.ms_suname, a.ms_jinchal, a.ms_misukumak, a.ms_restkumak, a.ms_dckumak, a.ms_ymd, a.ms_gubun,
                       b.sn_auto, b.sn_ymd, b.sn_sunapgu, b.sn_cash, b.sn_card, b.sn_cashyongkumak, b.sn_dckumak, b.sn_username, b.sn_username, b.sn_yuhyung, b.sn_number "

        ' Each year has its own receipt table, so SuYear selects which table is joined.
        Query &= " FROM misu a, sn" & SuYear & " b "
        Query &= " WHERE a.ms_snauto= b.sn_auto "
        Query &= " AND a.ms_snymd = b.sn_ymd "

        If optSaup.Checked Then
            ' A zero, empty or non-numeric Criteria.Saup adds no business filter.
            If Val(Criteria.Saup) > 0 Then
                Query &= " AND b.sn_saup = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(Criteria.Saup, "")) & "' "
            End If
        Else
            Query &= " AND b.sn_jinchal IN ('" & Join(Criteria.JinArr, "','") & "') "
        End If

        Query &= " AND a.ms_weibgu = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(Criteria.Weibgu, "")) & "' "

        Query &= " AND b.sn_ymd >= '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(Fymd, "")) & "' "
        Query &= " AND b.sn_ymd <= '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(Lymd, "")) & "' "

        If Trim(sChart) <> "" Then
            Query &= " AND a.ms_chart = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(sChart, "")) & "'  "
        End If

        ' "00" is treated the same as blank, meaning every type is included.
        If Trim(sYuhyung) <> "" And Trim(sYuhyung) <> "00" Then
            Query &= " AND a.ms_Yuhyung = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(sYuhyung, "")) & "'  "
        End If

        ' Only receipts whose sn_sunapgu is "6" are read.
        Query &= " AND b.sn_sunapgu = '" & "6" & "'  "

        ' This order puts rows of the same day next to each other, which the look-ahead subtotal
        ' logic further down depends on.
        Query &= " ORDER BY b.sn_ymd, b.sn_chart, b.sn_number, a.ms_snymd, a.ms_ymd "

        SnTNo = My_SELECT(myCon, Query, WSREC.DBDir)

        If SnTNo.Rows.Count = 0 Then Exit Sub

        With ResultSheet.Sheets("미수수납일별")

            For i As Integer = 0 To SnTNo.Rows.Count - 1

                Application.DoEvents()
                ' Cancelling returns at once, so no total row is written and the padded row count
                ' stays as it is.
                If SearchCancel = True Then Exit Sub

                With SnTNo.Rows(i)

                    It.Saup = Trim(.Item("ms_saup") & "")
                    It.Ymd = Trim(.Item("ms_ymd") & "")

                    It.Chart = Trim(.Item("ms_chart") & "")
                    It.Suname = Trim(.Item("ms_suname") & "")
                    ' The name read from the row is overwritten by the SunameSeek lookup on the
                    ' chart number.
                    It.Suname = SunameSeek(It.Chart)

                    It.Jinchal = Trim(.Item("ms_jinchal") & "")
                    It.MisuKumak = .Item("ms_misukumak")
                    It.RestKumak = .Item("ms_restkumak")
                    It.DcKumak = .Item("ms_dckumak")

                    It.Ymd = Trim(.Item("ms_ymd") & "")
                    It.Gubun = Trim(.Item("ms_gubun") & "")

                    It.SnAuto = CInt(.Item("sn_auto"))

                    It.SnYmd = Trim(.Item("sn_ymd") & "")
                    It.snSunapgu = Trim(.Item("sn_sunapgu") & "")

                    It.snCash = .Item("sn_cash")
                    It.snCard = .Item("sn_card")
                    It.snCashYongKumak = .Item("sn_cashyongkumak")
                    It.snDcKumak = .Item("sn_dckumak")
                    It.snUserName = Trim(.Item("sn_username") & "")
                    It.Yuhyung = Trim(.Item("sn_yuhyung") & "")
                    It.snNumber = Trim(.Item("sn_number") & "")

                End With

                '미수수납금 = 미수금 - 잔여미수금

                Dim misu수납금 As Double = It.MisuKumak - It.RestKumak
                ' This gross figure includes the discount. For example, cash 10,000 + card 5,000 +
                ' receipt-cash 0 + discount 2,000 gives 17,000.
                Dim 총수납액 As Double = It.snCash + It.snCard + It.snCashYongKumak + It.snDcKumak

                ' Prev_Jinchal actually holds the previous sn_auto. A header row is started only
                ' when the receipt key changes, so several misu lines paid by one receipt share a
                ' single header.
                If Trim(Prev_Jinchal) <> Trim(It.SnAuto) Then

                    Prev_Jinchal = It.SnAuto.ToString
                    Row = .GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1
                    If .RowCount <= Row Then .RowCount += 1000

                    ' The collection date is written only on the first header of each day, so
                    ' later receipts on that day leave the date cell blank.
                    If Trim(Prev_Daily) <> Trim(It.SnYmd) Then
                        .Cells(Row, .Columns("미수수납일").Index).Value = Format(myVal(It.SnYmd), "0000-00-00")
                        Prev_Daily = Trim(It.SnYmd)
                    End If

                    .Cells(Row, 0).Tag = It

                    .Cells(Row, .Columns("차트번호").Index).Value = It.Chart
                    .Cells(Row, .Columns("수진자명").Index).Value = It.Suname
                    .Cells(Row, .Columns("유형").Index).Value = It.Yuhyung

                    .Cells(Row, .Columns("총수납액").Index).Value = Format(총수납액, "#,###")
                    .Cells(Row, .Columns("현금수납").Index).Value = Format(It.snCash, "#,###")
                    .Cells(Row, .Columns("현금영수증").Index).Value = Format(It.snCashYongKumak, "#,###")
                    .Cells(Row, .Columns("카드수납").Index).Value = Format(It.snCard, "#,###")
                    .Cells(Row, .Columns("할인금액").Index).Value = Format(It.snDcKumak, "#,###")

                    Query = " SELECT tj_inkumak, tj_bank, tj_account, tj_inname FROM tongjang "
                    Query &= " WHERE tj_snauto = @SnAuto "
                    Query &= " AND tj_ymd = @SnYmd "

                    ' Looks up the bank deposit with a parameterised query, binding @SnAuto and
                    ' @SnYmd from the anonymous object. Only the first matching record is used.
                    ' When there is none, the bank columns stay empty and zero is added to the
                    ' deposit total.
                    tongR = DpQueryFirst(Of Tongjang)(myCon, Query, New With {It.SnAuto, It.SnYmd}, "cs2002")

                    If tongR IsNot Nothing Then

                        cKumak = tongR.Inkumak

                        .Cells(Row, .Columns("통장입금액").Index).Value = Format(cKumak, "#,###")
                        .Cells(Row, .Columns("은행").Index).Value = Trim(tongR.Bank & "")
                        .Cells(Row, .Columns("계좌번호").Index).Value = Trim(tongR.Account & "")
                        .Cells(Row, .Columns("입금자명").Index).Value = Trim(tongR.Inname & "")

                    Else
                        cKumak = 0
                    End If

                    .Cells(Row, .Columns("영수증번호").Index).Value = It.snNumber
                    .Cells(Row, .Columns("수납자").Index).Value = It.snUserName
                    .Cells(Row, .Columns("사업").Index).Value = It.Saup

                    ' Runs once per receipt, not once per misu line.
                    Call snSum_(TotalSum, snYearSum, snSum)

                    ChongR.CashGaesan += It.snCash
                    ChongR.CardGaesan += It.snCard
                    ChongR.CashYongGaesan += It.snCashYongKumak
                    ChongR.TongJangGaesan += cKumak
                    ' This total leaves out the discount and the bank deposit, unlike the gross
                    ' figure in the row. Using the earlier example, it grows by 15,000, not
                    ' 17,000.
                    ChongR.KumakGaesan += It.snCash + It.snCard + It.snCashYongKumak

                Else
                    ' A further misu line of the same receipt goes on a new row that has only the
                    ' misu columns filled.
                    Row = .GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1
                End If

                If It.snSunapgu = "6" Then
                    ' The query already limits rows to code "6", so this counts every misu line
                    ' fetched, not every receipt.
                    ChongR.MsCount += 1
                End If

                If .RowCount <= Row Then .RowCount += 1000

                .Cells(Row, .Columns("미수발생일").Index).Value = sFormat(It.Ymd, "0000-00-00")
                .Cells(Row, .Columns("미수금").Index).Value = Format(It.MisuKumak, "#,###")
                ' The collected amount is misu minus the remaining balance, for example 50,000 -
                ' 20,000 = 30,000.
                .Cells(Row, .Columns("미수수납금").Index).Value = Format(misu수납금, "#,###")

                .Cells(Row, 0).Tag = It

                '소계추가 
                If sChart = "" Then
                    '소계 추가
                    If i = SnTNo.Rows.Count - 1 Then
                        ' On the last row both open periods are closed. Subtotals are skipped when
                        ' one chart is being queried.
                        MsSumDisplay("d", Nothing, 3, snSum)
                        MsSumDisplay("m", Nothing, 3, snYearSum)
                    Else
                        With SnTNo.Rows(i + 1)

                            Dim nextSnYmd As String = Trim(.Item("sn_ymd") & "")

                            If nextSnYmd <> It.SnYmd Then
                                MsSumDisplay("d", Nothing, 3, snSum)

                                ' The first six characters of the date identify the month. A month
                                ' row follows a day row only when the next receipt falls in
                                ' another month.
                                If Strings.Left(nextSnYmd, 6) <> Strings.Left(It.SnYmd, 6) Then
                                    MsSumDisplay("m", Nothing, 3, snYearSum)
                                End If
                            End If
                        End With
                    End If
                End If

                Bar.Visible = True
                Cnt += 1
                ' Int truncates, so Bar shows 100 only after the final row.
                Bar.Value = Int(Cnt / SnTNo.Rows.Count * 100)
                Bar.Text = SuYear & "년도 (수납일별) - " & Bar.Value & "%"
            Next

            SnTNo.Dispose()
            SnTNo = Nothing

            MsSumDisplay("t", Nothing, 3, TotalSum)

            ' Trims the row count back to the last filled row, dropping the padding added in
            ' 1000-row blocks.
            .RowCount = .GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1
        End With
    End Sub

    ''' <summary>
    ''' Rebuilds sheet 4 with one row per chart, giving the sum of the remaining misu balance. Rows
    ''' whose ms_end is '1' are excluded, and a null ms_end counts as '0'. The option buttons pick a
    ''' state: 0 for all, 1 for optJae, 2 for optTe.
    ''' </summary>
    Private Sub MisuTotal()
        Dim Row As Integer
        Dim Query As String
        Dim SnTNo As System.Data.DataTable

        Dim sMstate As String = "0"
        If optJae.Checked = True Then
            sMstate = "1"
        ElseIf optTe.Checked = True Then
            sMstate = "2"
        End If

        ' Clears the previous result first, so the sheet stays empty when nothing matches.
        ResultSheet.Sheets(4).RowCount = 0

        Query = " Select a.ms_chart, a.ms_weibgu, a.ms_yuhyung, a.ms_jinchal, a.ms_saup, a.ms_ymd, SUM(a.ms_restkumak) As Misu, b.wj_suname, "
        ' For each chart the subquery takes it_teymd from the it row with the latest it_ibymd that
        ' is not after today. It yields '' when no such row exists, and the HAVING filter below
        ' tests that value.
        Query &= " IFNULL(( Select it_teymd FROM it c WHERE c.it_chart = a.ms_chart And c.it_ibymd <= DATE_FORMAT(now(),'%Y%m%d') ORDER BY c.it_ibymd DESC LIMIT 1), '') ms_teymd "

        Query &= " FROM misu a , wj b "
        Query &= " WHERE ms_chart = wj_chart "
        Query &= " AND IFNULL(ms_end,'0') <> '1'  "

        If Trim(txtChart.Text) <> "" Then
            Query &= " AND a.ms_chart = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(txtChart.Text, "")) & "'  "
        End If

        Select Case Trim(sMstate)
            Case "1", "2"
                ' States 1 and 2 both keep only ms_weibgu '1'. They differ only in the HAVING
                ' test.
                Query &= " AND a.ms_weibgu = '" & "1" & "' "
        End Select

        Query &= " GROUP BY a.ms_chart"

        Select Case Trim(sMstate)
            Case "1"
                ' State 1 keeps charts whose latest it_teymd is empty. State 2 keeps charts where
                ' it is filled in.
                Query &= " HAVING ms_teymd = '' "
            Case "2"
                Query &= " HAVING ms_teymd <> '' "
        End Select

        SnTNo = My_SELECT(myCon, Query, WSREC.DBDir)

        If SnTNo.Rows.Count > 0 Then

            With ResultSheet.Sheets(4)

                ' The row count is set to the exact result size, so Row, which starts at 0,
                ' indexes each result line in order.
                .RowCount = SnTNo.Rows.Count

                For Each sRow As System.Data.DataRow In SnTNo.Rows

                    Application.DoEvents()
                    If SearchCancel = True Then Exit Sub
                    .Cells(Row, 0).Value = sRow.Item("ms_chart")
                    .Cells(Row, 1).Value = Set_Yuhyung(Trim(sRow.Item("ms_yuhyung") & ""))
                    .Cells(Row, 2).Value = sRow.Item("wj_suname")
                    ' DataRow lookup by name ignores case, so "misu" finds the Misu alias.
                    .Cells(Row, 3).Value = Format(sRow.Item("misu"), "#,###")
                    Row += 1

                    Bar.Visible = True
                    Bar.Value = Int(Row / SnTNo.Rows.Count * 100)
                    Bar.Text = Bar.Value & "%"
                Next
            End With
        End If

        ' Disposal also runs when no rows came back. A cancel returns before this point.
        SnTNo.Dispose()
        SnTNo = Nothing
    End Sub
End Class
