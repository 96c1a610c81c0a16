' Lists payment records with a nonzero uncollected (misu) or discount amount on the sixth sheet of
' ResultSheet, grouped by date and reason code, with day, month, year and grand total rows.
' SunapSayuList reads one yearly table per year in the range and writes each record below the last
' filled row. It passes each record to SayuSUM for four running totals and calls SayuSumDisplay
' whenever the date, month or year changes. SayuSumDisplay writes one colored total row and then
' clears the record it was given, so the next period starts at zero. JoinEscaped builds the
' escaped IN list, and SayuMyungSeek looks up reason names in table kt. Rows are added after the
' last filled row, so anything already on the sheet stays above the new output.
Option Strict Off
Option Explicit On
Imports pelnodexModCommon
Imports MySql.Data.MySqlClient

Partial Public Class PaymentForm
    Inherits DevComponents.DotNetBar.OfficeForm

#Region "  전산 조회  "
    ''' <summary>
    ''' Symd and Eymd are date strings whose first four characters are the year. A sYuhyung of "00"
    ''' turns off the type filter. The reason filter comes from ReasonCombo, and optMisuSayu chooses
    ''' between misu mode and discount mode. If SearchCancel becomes True the sub returns at once,
    ''' leaving the sheet partly filled, with no totals and without the final row trim.
    ''' </summary>
    Private Sub SunapSayuList(Symd As String, Eymd As String, sYuhyung As String)
        Dim I As String
        Dim k As Integer
        Dim FirstDispRow As Long
        Dim Symd1 As String = ""
        Dim Eymd1 As String = ""
        Dim Buf As String
        Dim Ymd As String
        Dim TableName As String
        Dim SayuCode As String
        Dim PreYmd As String
        Dim PreSayuCode As String = ""
        Dim B As ModSn.SnRecord
        ' TR is never reset inside the year loop, so it becomes the grand total. YR, MR and DR
        ' hold the year, month and day totals.
        Dim TR As SumRecord = Nothing
        Dim YR As SumRecord = Nothing
        Dim MR As SumRecord = Nothing
        Dim DR As SumRecord = Nothing
        Dim NextYmd As String
        Dim JymdS As String = ""
        Dim JymdE As String = ""
        Dim SayuS As String

        ' The first two characters of the combo text are the reason code. A blank selection
        ' becomes "00", which later turns off the reason filter.
        SayuS = Strings.Left(ReasonCombo.Text, 2)
        If Trim(SayuS) = "" Then
            SayuS = "00"
        End If

        I = Strings.Left(Symd, 4)
        Do While Trim(I) <= Strings.Left(Eymd, 4)
            ' Set_FLymd fills Symd1, Eymd1, JymdS and JymdE for year I. These values bound this
            ' year's query below.
            Call Set_FLymd(Symd1, Eymd1, JymdS, JymdE, Symd, Eymd, Trim(I))
            ' Each year has its own table, so year 2024 is read from sn2024. A year whose table is
            ' missing is skipped and gets no year total.
            TableName = "sn" + I
            If TableExist(myCon, "sunap", WSREC.DBDir, TableName, False) Then
                ' The day, month and year totals and the change-detection keys restart for each
                ' yearly table, while TR keeps adding up.
                YR = Nothing
                MR = Nothing
                DR = Nothing
                PreYmd = ""
                PreSayuCode = ""
                k = 0
                Buf = " SELECT sn_ymd, sn_misusayu, sn_dcsayu, sn_number, sn_chart, sn_yuhyung, sn_sunapgu, sn_magamgu, sn_chongkumak, "
                Buf += " sn_boninkumak, sn_chungkumak, sn_bigupkumak, sn_misukumak, sn_dckumak, sn_cash, sn_card, sn_cashyongkumak, sn_username, "
                Buf += " sn_drugmargin, sn_schong, sn_jangkumak, sn_etc1, sn_etc2, sn_bchung, sn_daebulkumak, sn_sanghankumak "

                Buf += " FROM " & TableName & " "
                ' Each value put into the SQL passes through MySqlHelper.EscapeString. The
                ' trailing & "" first turns Nothing into an empty string.
                Buf = Buf & " WHERE sn_weibgu = '" & MySqlHelper.EscapeString(Criteria.Weibgu & "") & "' "
                ' The query filters either by business code or by the jinchal code list. An empty
                ' list produces IN (''), which matches only empty codes.
                If optSaup.Checked Then
                    Buf = Buf & " AND sn_saup = '" & MySqlHelper.EscapeString(Criteria.Saup & "") & "' "
                Else
                    Buf = Buf & " AND sn_jinchal IN ('" & JoinEscaped(Criteria.JinArr, "','") & "') "
                End If

                ' Under these settings the range is also checked on sn_memoment. Its bounds are
                ' the date joined with JymdS or JymdE.
                If UCase(WSREC.Local) = "M" Or UCase(WSREC.Setup173) = "Y" Then
                    Buf = Buf & " AND sn_memoment >= '" & MySqlHelper.EscapeString(Symd1 & JymdS & "") & "' "
                    Buf = Buf & " AND sn_memoment <= '" & MySqlHelper.EscapeString(Eymd1 & JymdE & "") & "' "
                End If
                Buf = Buf & " AND sn_ymd >= '" & MySqlHelper.EscapeString(Symd1 & "") & "' "
                Buf = Buf & " AND sn_ymd <= '" & MySqlHelper.EscapeString(Eymd1 & "") & "' "
                If Trim(SnChart) <> "" Then
                    Buf = Buf & " AND sn_chart = '" & MySqlHelper.EscapeString(CStr(SnChart)) & "' "
                End If
                If Trim(sYuhyung) <> "00" Then
                    Buf = Buf & " AND sn_yuhyung = '" & MySqlHelper.EscapeString(sYuhyung & "") & "' "
                End If

                ' Only records with a positive amount of the chosen kind are listed. The grouping
                ' below depends on the order by date, then reason, then number: date and reason
                ' names are printed only when they change, and subtotals are written when the next
                ' row's date differs.
                If optMisuSayu.Checked Then
                    Buf = Buf & " AND sn_misukumak > 0 "
                    If Trim(SayuS) <> "00" Then
                        Buf = Buf & " AND sn_misusayu = '" & MySqlHelper.EscapeString(SayuS & "") & "' "
                    End If
                    Buf = Buf & " ORDER BY sn_ymd ASC, sn_misusayu ASC, sn_number ASC "
                Else
                    Buf = Buf & " AND sn_dckumak > 0 "
                    If Trim(SayuS) <> "00" Then
                        Buf = Buf & " AND sn_dcsayu = '" & MySqlHelper.EscapeString(SayuS & "") & "' "
                    End If
                    Buf = Buf & " ORDER BY sn_ymd ASC, sn_dcsayu ASC, sn_number ASC "
                End If

                Dim dt As DataTable = My_SELECT(myCon, Buf, WSREC.DBDir)
                If dt.Rows.Count > 0 Then
                    With ResultSheet.Sheets(5)
                        For j As Integer = 0 To dt.Rows.Count - 1
                            ' DoEvents keeps the form responsive and lets a cancel click set
                            ' SearchCancel between rows.
                            System.Windows.Forms.Application.DoEvents()
                            If SearchCancel = True Then
                                Exit Sub
                            End If
                            Dim Row As DataRow = dt.Rows(j)
                            B = Nothing

                            Ymd = Trim(Row.Item("sn_ymd") & "")
                            ' The kt_code for SayuMyungSeek is "24" (misu) or "23" (discount)
                            ' followed by the row's reason. For example, misu reason "03" becomes
                            ' "2403".
                            If optMisuSayu.Checked Then
                                SayuCode = "24" & Trim(Row.Item("sn_misusayu") & "")
                            Else
                                SayuCode = "23" & Trim(Row.Item("sn_dcsayu") & "")
                            End If

                            B.Number = Row.Item("sn_number")
                            B.Chart = Trim(Row.Item("sn_chart") & "")
                            B.Yuhyung = Trim(Row.Item("sn_yuhyung") & "")
                            B.SunapGu = Trim(Row.Item("sn_sunapgu") & "")
                            B.MagamGu = Trim(Row.Item("sn_magamgu") & "")
                            B.ChongKumak = Row.Item("sn_chongkumak")
                            B.BoninKumak = Row.Item("sn_boninkumak")
                            B.ChungKumak = Row.Item("sn_chungkumak")
                            B.BigupKumak = Row.Item("sn_bigupkumak")
                            B.Misukumak = Row.Item("sn_misukumak")
                            B.DcKumak = Row.Item("sn_dckumak")
                            B.Cash = Row.Item("sn_cash")
                            B.Card = Row.Item("sn_card")
                            ' Only the cash-receipt amount is checked for DBNull; a null becomes
                            ' 0.
                            If IsDBNull(Row.Item("sn_cashyongkumak")) Then
                                B.CashYongKumak = 0
                            Else
                                B.CashYongKumak = Row.Item("sn_cashyongkumak")
                            End If
                            B.UserName = Trim(Row.Item("sn_username") & "")
                            B.DrugMargin = Trim(Row.Item("sn_drugmargin") & "")
                            B.SChong = Trim(Row.Item("sn_schong") & "")
                            B.JangKumak = Trim(Row.Item("sn_jangkumak") & "")
                            B.Etc1 = Trim(Row.Item("sn_etc1") & "")
                            B.Etc2 = Trim(Row.Item("sn_etc2") & "")
                            B.BcHung = Trim(Row.Item("sn_bchung") & "")
                            B.DaeBulKumak = Row.Item("sn_daebulkumak")
                            B.SangHanKumak = Row.Item("sn_sanghankumak")

                            ' Each record goes to the first row after the last row that holds
                            ' data. The sheet grows in blocks of 1000 rows, and the surplus is
                            ' trimmed after all years are done.
                            FirstDispRow = .GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) + 1
                            If .RowCount <= FirstDispRow Then
                                .RowCount += 1000
                            End If

                            ' The date and reason name columns stay blank while their values
                            ' repeat, so each one appears once at the top of its group.
                            If PreYmd <> Ymd Then
                                .Cells(FirstDispRow, 0).Value = Format(myVal(Ymd), "0000-00-00")
                                PreYmd = Ymd
                            End If

                            If PreSayuCode <> SayuCode Then
                                .Cells(FirstDispRow, 1).Value = SayuMyungSeek(SayuCode)
                                PreSayuCode = SayuCode
                            End If

                            ' For example, number 12345678901 is displayed as 123456-78901.
                            .Cells(FirstDispRow, 2).Value = Format(B.Number, "000000-00000")
                            .Cells(FirstDispRow, 3).Value = B.Chart
                            .Cells(FirstDispRow, 4).Value = Set_Yuhyung(B.Yuhyung)
                            .Cells(FirstDispRow, 5).Value = SunameSeek(B.Chart)
                            .Cells(FirstDispRow, 6).Value = Set_SunapGu(B.SunapGu)
                            .Cells(FirstDispRow, 7).Value = Set_MagamGu(B.MagamGu)
                            .Cells(FirstDispRow, 8).Value = Format(B.DcKumak, "#,###")
                            .Cells(FirstDispRow, 9).Value = Format(B.Misukumak, "#,###")
                            .Cells(FirstDispRow, 10).Value = Format(B.Cash, "#,###")
                            .Cells(FirstDispRow, 11).Value = Format(B.CashYongKumak, "#,###")
                            .Cells(FirstDispRow, 12).Value = Format(B.Card, "#,###")
                            .Cells(FirstDispRow, 13).Value = Format(B.DrugMargin, "#,###")
                            .Cells(FirstDispRow, 14).Value = Format(B.SChong, "#,###")
                            .Cells(FirstDispRow, 15).Value = Format(B.ChongKumak, "#,###")
                            .Cells(FirstDispRow, 16).Value = Format(B.ChungKumak, "#,###")
                            .Cells(FirstDispRow, 17).Value = Format(B.BoninKumak, "#,###")
                            .Cells(FirstDispRow, 18).Value = Format(B.BigupKumak, "#,###")
                            .Cells(FirstDispRow, 19).Value = Format(B.JangKumak, "#,###")
                            .Cells(FirstDispRow, 20).Value = Format(CDbl(B.Etc1), "#,###")
                            .Cells(FirstDispRow, 21).Value = Format(CDbl(B.Etc2), "#,###")
                            .Cells(FirstDispRow, 22).Value = Format(B.BcHung, "#,###")
                            ' This column shows the two amounts added together, not either one
                            ' alone.
                            .Cells(FirstDispRow, 23).Value = Format(B.DaeBulKumak + B.SangHanKumak, "#,###")
                            .Cells(FirstDispRow, 24).Value = B.UserName
                            ' SayuSUM adds B to all four running records: total, year, month and
                            ' day.
                            Call SayuSUM(TR, YR, MR, DR, B)
                            ' On the year's last row, both the day and month totals are written.
                            ' On any other row, a new date on the next row writes the day total,
                            ' and a change in its first six characters also writes the month
                            ' total. For example, 20240131 followed by 20240201 gives a day total
                            ' and then a month total. Clearing PreSayuCode makes the reason name
                            ' appear again on the new day.
                            If j = dt.Rows.Count - 1 Then
                                Call SayuSumDisplay(DR, "d")
                                Call SayuSumDisplay(MR, "m")
                            Else
                                With dt.Rows(j + 1)
                                    NextYmd = Trim(.Item("sn_ymd") & "")
                                    If NextYmd <> Ymd Then
                                        If NextYmd <> "" Then
                                            Call SayuSumDisplay(DR, "d")
                                        End If
                                        If Strings.Left(NextYmd, 6) <> Strings.Left(Ymd, 6) Then
                                            If Strings.Left(NextYmd, 6) <> "" Then
                                                Call SayuSumDisplay(MR, "m")
                                            End If
                                        End If
                                        PreSayuCode = ""
                                    End If
                                End With
                            End If
                            Bar.Visible = True

                            k = k + 1
                            ' Progress is the share of this year's rows done. For example, 25 of
                            ' 50 rows gives 50 and the text "2024년도 - 50%".
                            Bar.Value = Int((k / dt.Rows.Count) * 100)
                            Bar.Text = I & "년도 - " & Bar.Value & "%"
                        Next
                        ' The year total row appears only when the year's ChongKumak is positive.
                        ' SayuSumDisplay then clears YR.
                        If YR.ChongKumak > 0 Then
                            Call SayuSumDisplay(YR, "y")
                        End If
                    End With
                End If
            End If
            I = I + 1
        Loop

        With ResultSheet.Sheets(5)
            ' The grand total row is written once, after every year, and only when its ChongKumak
            ' is positive.
            If TR.ChongKumak > 0 Then
                SayuSumDisplay(TR, "t")
            End If
            ' Cuts the 1000-row padding back to the rows actually written.
            .RowCount = .GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) + 1
        End With
    End Sub

    ''' <summary>
    ''' Writes one total row after the last filled row. Intv is matched without regard to case or
    ''' surrounding spaces: D is day, M month, Y year and T grand total. Any other value writes a
    ''' row with an empty label and the default colors.
    ''' </summary>
    Private Sub SayuSumDisplay(ByRef SumR As SumRecord, Intv As String)
        Dim SumGbn As String = ""
        Dim i As Integer
        With ResultSheet.Sheets(5)
            i = .GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) + 1
            If .RowCount <= i Then
                .RowCount += 1000
            End If

            Select Case UCase(Trim(Intv))
                Case "D"
                    SumGbn = "♠ 일합계"
                    .Cells(i, 0, i, .ColumnCount - 1).BackColor = Color.FromArgb(230, 254, 222)
                    .Cells(i, 0, i, .ColumnCount - 1).ForeColor = Color.Green
                Case "M"
                    SumGbn = "◈ 월합계"
                    .Cells(i, 0, i, .ColumnCount - 1).BackColor = Color.FromArgb(218, 253, 254)
                    .Cells(i, 0, i, .ColumnCount - 1).ForeColor = Color.FromArgb(0, 128, 128)
                Case "Y"
                    SumGbn = "⊙ 년합계"
                    .Cells(i, 0, i, .ColumnCount - 1).BackColor = Color.FromArgb(228, 228, 254)
                    .Cells(i, 0, i, .ColumnCount - 1).ForeColor = Color.FromArgb(0, 0, 192)
                Case "T"
                    SumGbn = "♣ 총합계"
                    .Cells(i, 0, i, .ColumnCount - 1).BackColor = Color.FromArgb(0, 0, 64)
                    .Cells(i, 0, i, .ColumnCount - 1).ForeColor = Color.White
            End Select

            ' The label goes in column 3 and the amounts in columns 8 to 23, lining up with the
            ' detail rows above.
            .Cells(i, 3).Value = SumGbn
            .Cells(i, 8).Value = Format(SumR.DcKumak, "#,###")
            .Cells(i, 9).Value = Format(SumR.MisuKumak, "#,###")                    '미수발생액
            .Cells(i, 10).Value = Format(SumR.CashKumak, "#,###")                    '현금수납액
            .Cells(i, 11).Value = Format(SumR.CashYongKumak, "#,###")               '현금영수증
            .Cells(i, 12).Value = Format(SumR.CardKumak, "#,###")                    '카드수납액
            .Cells(i, 13).Value = Format(SumR.DrugMargin, "#,###")                  '약마진액

            .Cells(i, 14).Value = Format(SumR.SchongKumak, "#,###")                 'CT 총액
            .Cells(i, 15).Value = Format(SumR.ChongKumak, "#,###")                  '총진료비
            .Cells(i, 16).Value = Format(SumR.ChungKumak, "#,###")                  '청구액
            .Cells(i, 17).Value = Format(SumR.BoninKumak, "#,###")                  '본인부담액
            .Cells(i, 18).Value = Format(SumR.BigupKumak, "#,###")                  '일반수납액

            .Cells(i, 19).Value = Format(SumR.JangKumak, "#,###")                   '장기 수납액
            .Cells(i, 20).Value = Format(SumR.JiwonKumak, "#,###")                         '지원금수납액
            .Cells(i, 21).Value = Format(SumR.PregKumak, "#,###")                         '임신풀케어수납액
            .Cells(i, 22).Value = Format(SumR.BChungKumak, "#,###")                        '비급여금액
            .Cells(i, 23).Value = Format(SumR.DaebulKumak, "#,###")                        '조합대불금액

        End With
        ' SumR is ByRef, so this resets the caller's DR, MR, YR or TR, and the next day, month or
        ' year starts from zero.
        SumR = Nothing

    End Sub

    ''' <summary>
    ''' Escapes each item and joins the results with the delimiter. A Nothing collection or an empty
    ''' one gives an empty string, and Nothing items become empty strings.
    ''' </summary>
    Private Shared Function JoinEscaped(values As System.Collections.IEnumerable, delimiter As String) As String
        Dim parts As New System.Collections.Generic.List(Of String)
        If values IsNot Nothing Then
            Dim v As Object
            For Each v In values
                parts.Add(MySqlHelper.EscapeString(v & ""))
            Next
        End If
        Return String.Join(delimiter, parts)
    End Function

    ''' <summary>
    ''' Returns "미등록" when kt has no row for the code; otherwise it returns the trimmed name from
    ''' the first matching row. It runs one query each time the reason group changes.
    ''' </summary>
    Private Function SayuMyungSeek(Sayu As String) As String
        Dim SQL As String
        Dim DtABLE As DataTable

        SayuMyungSeek = "미등록"
        SQL = " SELECT kt_myung FROM kt "

        SQL = SQL & " WHERE kt_code = '" & MySqlHelper.EscapeString(Sayu & "") & "' "
        DtABLE = My_SELECT(myCon, SQL, WSREC.DBDir)
        If DtABLE.Rows.Count > 0 Then
            SayuMyungSeek = Trim(DtABLE.Rows(0)("kt_myung") & "")
        End If
    End Function

#End Region

End Class
