' Builds one receipt query over the year's sn table, left-joined to tongjang deposit rows, narrows
' it with the arguments and the form's filter controls, and appends one line per drawn record to
' the first sheet of ResultSheet. Records with a nonblank Num1 and Etc6 "1" are not drawn unless
' the full list is on or a user is chosen; their amounts stay in the running totals and land on
' the next drawn line. YmdGaesan is called on each day and month break and once at the end for the
' year, and counters in ChongR are raised along the way.
Option Explicit On
Imports System.Drawing.Printing
Imports pelnodexDrawPrint.clsDrawPrint
Imports pelnodexModCommon.modCommon
Imports pelnodexModComSpread.modComSpread
Imports pelnodexModCommon.clsCalcModule
Imports FarPoint.Win.Spread
Imports DevComponents.AdvTree
Imports MySql.Data.MySqlClient


Partial Public Class PaymentForm
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' 수납조회
    ''' </summary>
    ''' <param name="SuYear"></param>
    ''' <param name="StartYmd"></param>
    ''' <param name="EndYmd"></param>
    ''' <param name="seYuhyung"></param>
    ''' <param name="SMagam"></param>
    ''' <param name="EMagam"></param>
    ''' <param name="Yuhyung"></param>
    ''' <param name="tsntR"></param>
    Public Sub SnQuery(SuYear As String, StartYmd As String, EndYmd As String,
                       SMagam As String, EMagam As String, Yuhyung As String,
                       Optional seYuhyung As String = "0", Optional ByRef tsntR As snTotalRecord = Nothing)
        ' Kept as a local only; nothing below reads it.
        Dim stName As String = String.Format("st{0}", SuYear)
        Dim Sql As String
        Dim Dt As DataTable
        Dim i As Integer
        ' Last drawn record's ymd; the date cell is written only when a record's ymd differs from
        ' it.
        Dim PreYmd As String = ""
        Dim MyYMD As String
        Dim Row As Integer
        Dim FillDrRowCount As Integer
        ' cash through cashyongkumak add up across hidden records and are zeroed only after a
        ' drawn line, so a drawn line shows its own amounts plus those of the hidden records just
        ' before it.
        Dim cash As Double
        Dim card As Double
        Dim misusang As Double
        Dim hbkumak As Double
        Dim dckumak As Double
        Dim cashyongkumak As Double
        Dim ChkSayu As String
        Dim ChkSayu2 As String
        Dim ilsu As String
        Dim DcSayuDt As DataTable
        Dim MisuSayuDt As DataTable
        Dim Yongwhang As ModSn.SnRecord
        ' Last drawn group value, which is the business code or the clinic room depending on the
        ' chosen grouping; it is blanked on each day change so the first line of a day shows its
        ' group again.
        Dim PreSaup As String = ""
        Dim AllList As Boolean = False
        ' Running deposit total; unlike the other accumulators it is zeroed only once a line has
        ' shown a positive deposit.
        Dim SnTongjang As Double = 0
        ' One record object is reused for every row; each field is overwritten per row, and
        ' boBonKumak is computed as BoninKumak minus BigupKumak.
        Yongwhang = New ModSn.SnRecord
        Dim MyUser As String
        Dim valTongjangInKumak As Decimal
        Dim SnSheet As SheetView

        ' The user filter is the combo text from its 51st character on; shorter text gives an
        ' empty string and then no user clause is added.
        MyUser = Mid(cmbUser.Text, 51)
        AllList = chkAllList.Checked

        ''수납테이블 
        Sql = String.Format(" " & vbCrLf &
        "        SELECT sn_auto, sn_ymd, sn_saup, sn_chart, sn_yuhyung, sn_jinchal, sn_sunapgu, " & vbCrLf &
        "               sn_memoment, sn_drugmargin, sn_schong, sn_chongkumak, sn_chungkumak, sn_boninkumak, sn_bigupkumak, sn_all100," & vbCrLf &
        "               sn_jangkumak, sn_bchung, sn_sanghankumak, sn_daebulkumak, sn_dckumak, sn_kidc, sn_number, " & vbCrLf &
        "               sn_misukumak, sn_kimisu, sn_hbkumak, sn_kihb, sn_cash, sn_kicash, sn_cashyongkumak, " & vbCrLf &
        "               sn_kicashyong, sn_fymd, sn_lymd, sn_chamgo, sn_hbymd, sn_dcsayu, sn_misusayu, " & vbCrLf &
        "               sn_card, sn_kicard, sn_num1, sn_num2, sn_etc1, sn_etc2, sn_etc4, " & vbCrLf &
        "               sn_etc5, sn_etc6, sn_etc7, sn_username, sn_etc11, tj_inkumak, tj_account, tj_bank, tj_accname" & vbCrLf &
        "        FROM  sn{0}" & vbCrLf &
        "        LEFT JOIN tongjang" & vbCrLf &
        "        ON sn_auto = tj_snauto AND sn_ymd = tj_ymd" & vbCrLf &
        "        WHERE 1=1 ", SuYear)
        ' Criteria.Saup "00" adds no business clause, and the clinic-room list is used only when
        ' business grouping is not in effect.
        If optSaup.Checked AndAlso Criteria.Saup <> "00" Then
            Sql = Sql & " AND sn_saup = '" & MySqlHelper.EscapeString(Criteria.Saup) & "' "
        Else
            If optJinchal.Checked Then
                ''진찰실
                Sql = Sql & " AND sn_jinchal IN ('" & Join(Array.ConvertAll(Criteria.JinArr, Function(s) MySqlHelper.EscapeString(CStr(s))), "','") & "') "
            End If
        End If
        If Criteria.Weibgu <> "" Then
            Sql = Sql & " AND sn_weibgu = '" & MySqlHelper.EscapeString(Criteria.Weibgu) & "'  "
        End If
        ' sn_memoment holds the ymd followed by a closing code, so the bounds are StartYmd &
        ' SMagam through EndYmd & EMagam; the same condition decides whether the 마감 column is
        ' filled further down.
        If UCase(WSREC.Local) = "M" Or UCase(WSREC.Setup173) = "Y" Then
            Sql = Sql & " AND sn_memoment >= '" & MySqlHelper.EscapeString(StartYmd & SMagam) & "'   "
            Sql = Sql & " AND sn_memoment <= '" & MySqlHelper.EscapeString(EndYmd & EMagam) & "'   "
        End If
        Sql = Sql & "  AND sn_ymd >= '" & MySqlHelper.EscapeString(StartYmd) & "'   AND  sn_ymd <= '" & MySqlHelper.EscapeString(EndYmd) & "' "
        If SnChart <> "" Then
            ''수진자
            Sql = Sql & " AND sn_chart = '" & MySqlHelper.EscapeString(SnChart) & "'  "
        End If
        ' An empty Yuhyung or "00" means every type; seYuhyung then has no effect. Otherwise "1"
        ' keeps only rows with a zero claim amount, "2" only rows with a positive one, and
        ' anything else adds nothing.
        If Yuhyung <> "" And Yuhyung <> "00" Then
            Sql = Sql & " AND  sn_yuhyung = '" & MySqlHelper.EscapeString(Yuhyung) & "' "
            Select Case Trim(seYuhyung)
                Case "1"
                    Sql = Sql & " AND sn_chungkumak = 0 "
                Case "2"
                    Sql = Sql & " AND sn_chungkumak > 0 "
            End Select

        End If
        ' Index 0 adds no sn_etc3 clause.
        Select Case cmbDuty.SelectedIndex
            Case 1
                Sql = Sql & " AND sn_etc3 ='1' "
            Case 2
                Sql = Sql & " AND sn_etc3 ='0' "
        End Select
        If MyUser <> "" Then
            Sql = Sql & " AND sn_username = '" & MySqlHelper.EscapeString(MyUser) & "' "
        End If

        ' The sn_etc7 clauses depend on the selected text of cmbIbWesnGu; any other selection adds
        ' nothing.
        If WSREC.Kiosk And optWe.Checked And WSREC.KioskGubun = "2" Then
            Select Case cmbIbWesnGu.SelectedItem
                Case "원무과수납"
                    Sql = Sql & "AND sn_etc7 <> '20' AND sn_etc7 <> '33' "
                Case "키오스크수납"
                    Sql = Sql & "AND sn_etc7 = '20' AND sn_etc7 <> '33' "
            End Select
        End If
        If WSREC.Kiosk And optIb.Checked Then
            Select Case cmbIbWesnGu.SelectedItem
                Case "원무과수납"
                    Sql = Sql & "AND sn_etc7 <> '22' AND sn_etc7 <> '33' "
                Case "키오스크수납"
                    Sql = Sql & "AND sn_etc7 = '22' AND sn_etc7 <> '33' "
                Case "메디홈중간수납"
                    Sql = Sql & "AND sn_etc7 <> '22' AND sn_etc7 = '33' "
            End Select
        End If

        ' When this block and the one above both apply, the same sn_etc7 clauses are appended
        ' twice, which returns the same rows.
        If BaseListR.실손보험청구.CIcorpName <> "" And WSREC.Setup199 = "Y" And BaseListR.실손보험청구.CIUse = "1" And optIb.Checked Then
            Select Case cmbIbWesnGu.SelectedItem
                Case "원무과수납"
                    Sql = Sql & "AND sn_etc7 <> '22' AND sn_etc7 <> '33' "
                Case "키오스크수납"
                    Sql = Sql & "AND sn_etc7 = '22' AND sn_etc7 <> '33' "
                Case "메디홈중간수납"
                    Sql = Sql & "AND sn_etc7 <> '22' AND sn_etc7 = '33' "
            End Select
        End If
        ''정렬 
        If cmbAlign.Visible Then
            ' Without the sort combo, or with an index outside 0 to 6, no ORDER BY is added. The
            ' day and month breaks below compare each row's ymd with the next row's, so they
            ' follow whatever order this clause yields.
            Select Case cmbAlign.SelectedIndex
                Case 0
                    Sql = Sql & " ORDER BY sn_ymd asc, sn_num1 asc, sn_number asc"
                Case 1
                    Sql = Sql & " ORDER BY sn_cash DESC, sn_num1, sn_number  "
                Case 2
                    Sql = Sql & " ORDER BY sn_cashyongkumak DESC, sn_num1, sn_number  "
                Case 3
                    Sql = Sql & " ORDER BY sn_card DESC, sn_num1, sn_number "
                Case 4
                    Sql = Sql & " ORDER BY sn_bigupkumak  DESC, sn_num1, sn_number "
                Case 5
                    Sql = Sql & " ORDER BY sn_dckumak DESC, sn_num1, sn_number "
                Case 6
                    Sql = Sql & " ORDER BY sn_misukumak DESC, sn_num1, sn_number "
            End Select
        End If
        Dt = My_SELECT(myCon, Sql, WSREC.DBDir)
        ' An empty result writes nothing, including no year subtotal.
        If Dt.Rows.Count > 0 Then

            SnSheet = ResultSheet.Sheets(0)
            With SnSheet

                For i = 0 To Dt.Rows.Count - 1

                    ' Cancelling leaves the rows drawn so far and the enlarged RowCount in place
                    ' and skips the year subtotal.
                    If SearchCancel Then
                        Dt.Dispose()
                        Dt = Nothing
                        Exit Sub

                    End If

                    With Dt.Rows(i)

                        Yongwhang.Num1 = Trim(.Item("sn_num1") & "")
                        Yongwhang.Etc6 = Trim(.Item("sn_etc6") & "")
                        Yongwhang.Auto = CInt(.Item("sn_auto"))
                        Yongwhang.Ymd = Trim(.Item("sn_ymd") & "")
                        Yongwhang.Saup = Trim(.Item("sn_saup") & "")
                        Yongwhang.Num2 = Trim(.Item("sn_num2") & "")
                        Yongwhang.Etc1 = Trim(.Item("sn_etc1") & "")
                        Yongwhang.Etc2 = Trim(.Item("sn_etc2") & "")
                        Yongwhang.Etc4 = Trim(.Item("sn_etc4") & "")
                        Yongwhang.Etc5 = Trim(.Item("sn_etc5") & "")
                        Yongwhang.Jinchal = Trim(.Item("sn_jinchal") & "")
                        Yongwhang.Chart = Trim(.Item("sn_chart") & "")
                        Yongwhang.Yuhyung = Trim(.Item("sn_yuhyung") & "")
                        Yongwhang.SunapGu = Trim(.Item("sn_sunapgu") & "")
                        ' The closing code is the 9th character of sn_memoment, the one after the
                        ' eight ymd digits.
                        Yongwhang.MagamGu = Mid(Trim(.Item("sn_memoment") & ""), 9, 1)
                        Yongwhang.DrugMargin = CDbl(.Item("sn_drugmargin"))
                        Yongwhang.SChong = CDbl(.Item("sn_schong"))
                        Yongwhang.ChongKumak = CDbl(.Item("sn_chongkumak"))
                        Yongwhang.ChungKumak = CDbl(.Item("sn_chungkumak"))
                        Yongwhang.BoninKumak = CDbl(.Item("sn_boninkumak"))
                        Yongwhang.BigupKumak = CDbl(.Item("sn_bigupkumak"))
                        Yongwhang.All100 = CDbl(.Item("sn_all100"))
                        Yongwhang.boBonKumak = Yongwhang.BoninKumak - Yongwhang.BigupKumak
                        Yongwhang.JangKumak = CDbl(.Item("sn_jangkumak"))
                        Yongwhang.BcHung = CDbl(.Item("sn_bchung"))
                        Yongwhang.SangHanKumak = CDbl(.Item("sn_sanghankumak"))
                        Yongwhang.DaeBulKumak = CDbl(.Item("sn_daebulkumak"))
                        Yongwhang.DcKumak = CDbl(.Item("sn_dckumak"))
                        Yongwhang.KiDC = CDbl(.Item("sn_kidc"))
                        Yongwhang.Number = CDbl(.Item("sn_number"))
                        Yongwhang.Misukumak = CDbl(.Item("sn_misukumak"))
                        Yongwhang.KiMisu = CDbl(.Item("sn_kimisu"))
                        Yongwhang.HbKumak = CDbl(.Item("sn_hbkumak"))
                        Yongwhang.KiHb = CDbl(.Item("sn_kihb"))
                        Yongwhang.Cash = CDbl(.Item("sn_cash"))
                        Yongwhang.KiCash = CDbl(.Item("sn_kicash"))
                        Yongwhang.CashYongKumak = CDbl(.Item("sn_cashyongkumak"))
                        Yongwhang.KicashYong = CDbl(.Item("sn_kicashyong"))
                        Yongwhang.Fymd = .Item("sn_fymd")
                        Yongwhang.Lymd = .Item("sn_lymd")
                        Yongwhang.Chamgo = Trim(.Item("sn_chamgo") & "")
                        Yongwhang.HbYmd = Trim(.Item("sn_hbymd") & "")
                        Yongwhang.Dcsayu = Trim(.Item("sn_dcsayu") & "")
                        Yongwhang.Misusayu = Trim(.Item("sn_misusayu") & "")
                        Yongwhang.Card = CDbl(.Item("sn_card"))
                        Yongwhang.KiCard = CDbl(.Item("sn_kicard"))
                        ' With no matching tongjang row the left join yields NULL, which counts as
                        ' a zero deposit.
                        valTongjangInKumak = CDec(IIf(IsDBNull(.Item("tj_inkumak")), 0, .Item("tj_inkumak")))
                        ilsu = Trim(.Item("sn_etc11") & "")
                        ' A day count of "0" is shown as blank.
                        If ilsu = "0" Then
                            ilsu = ""
                        End If
                    End With

                    ' Each line goes just below the last row holding data, so lines stack after
                    ' anything already on the sheet; when that row reaches RowCount, the sheet
                    ' grows by 1000 rows and is trimmed again at the end.
                    Row = .GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1
                    If .RowCount <= Row Then .RowCount += 1000

                    ' Both counts include hidden records.
                    If Yongwhang.CashYongKumak <> 0 Then
                        ChongR.CashYongCnt += 1
                    End If
                    If Yongwhang.Card <> 0 Then
                        ChongR.CardCnt += 1
                    End If

                    ' Hidden record. Its amounts are added but nothing is written, so a hidden
                    ' cash 5000 followed by a drawn cash 3000 shows 8,000 on the drawn line.
                    If Trim(Yongwhang.Num1) <> "" And Yongwhang.Etc6 = "1" And AllList = False And Trim(MyUser) = "" Then
                        ''할인.미수.공제는 계산 및 출력만
                        dckumak += Yongwhang.DcKumak
                        misusang += Yongwhang.Misukumak
                        hbkumak += Yongwhang.HbKumak
                        cash += Yongwhang.Cash
                        cashyongkumak += Yongwhang.CashYongKumak
                        card += Yongwhang.Card
                        ' This adds, so the deposits of several hidden rows in a row all carry
                        ' into the next drawn row.
                        SnTongjang += CDbl(valTongjangInKumak)
                        ' If the result ends on a hidden record, no drawn line reaches the closing
                        ' break below, so the day and month subtotals are issued here.
                        If chkExTotal.Checked = False AndAlso SnChart = "" AndAlso i = Dt.Rows.Count - 1 Then
                            YmdGaesan(Yongwhang.Ymd, Yuhyung, MyUser, "d", seYuhyung)
                            YmdGaesan(Yongwhang.Ymd, Yuhyung, MyUser, "m", seYuhyung)
                        End If
                    Else
                        dckumak += Yongwhang.DcKumak
                        misusang += Yongwhang.Misukumak
                        hbkumak += Yongwhang.HbKumak
                        cash += Yongwhang.Cash
                        cashyongkumak += Yongwhang.CashYongKumak
                        card += Yongwhang.Card
                        If (현금통장수납분리 = True) Then
                            If (valTongjangInKumak > 0) Then
                                ' The deposit amount is handed to cashAcctSplit together with the
                                ' running cash and cash-receipt totals, and only when the split
                                ' option is on and the deposit is positive.
                                cashAcctSplit(CDbl(valTongjangInKumak), cash, cashyongkumak)
                            End If
                        End If

                        If optSaup.Checked Then
                            ' The group cell is left blank while the value repeats, unless
                            ' chkDuplicate asks for every line to be labelled.
                            If PreSaup <> Yongwhang.Saup Or chkDuplicate.Checked = True Then
                                CellX(SnSheet, Row, "진").Value = Yongwhang.Saup
                            End If
                        Else
                            If optJinchal.Checked Then
                                If PreSaup <> Yongwhang.Jinchal Or chkDuplicate.Checked = True Then
                                    CellX(SnSheet, Row, "진").Value = Yongwhang.Jinchal
                                End If
                            End If
                        End If

                        If Yongwhang.Ymd <> PreYmd Or chkDuplicate.Checked = True Then
                            ' The four month-day digits are turned into a number and given the
                            ' 00-00 mask, which puts back a leading zero the number dropped.
                            CellX(SnSheet, Row, "날짜").Value = Format(myVal(Mid(Yongwhang.Ymd, 5, 4)), "00-00")
                        End If
                        CellX(SnSheet, Row, "NO").Value = Val(Yongwhang.Number)
                        CellX(SnSheet, Row, "차트번호").Value = Yongwhang.Chart & "-" & Yongwhang.Yuhyung
                        CellX(SnSheet, Row, "수진자").Value = SunameSeek(Yongwhang.Chart)
                        ' Payment types 5 and 6 are also shown in dark red; codes other than 1 to
                        ' 6 leave the cell empty.
                        Select Case Yongwhang.SunapGu
                            Case "1"
                                CellX(SnSheet, Row, "구").Value = "외래"
                            Case "2"
                                CellX(SnSheet, Row, "구").Value = "퇴원"
                            Case "3"
                                CellX(SnSheet, Row, "구").Value = "중간"
                            Case "4"
                                CellX(SnSheet, Row, "구").Value = "보증금"
                            Case "5"
                                CellX(SnSheet, Row, "구").Value = "환불"
                                CellX(SnSheet, Row, "구").ForeColor = Color.FromArgb(&HC0, 0, 0)
                            Case "6"
                                CellX(SnSheet, Row, "구").Value = "미수"
                                CellX(SnSheet, Row, "구").ForeColor = Color.FromArgb(&HC0, 0, 0)
                        End Select
                        If UCase(WSREC.Local) = "M" Or UCase(WSREC.Setup173) = "Y" Then
                            CellX(SnSheet, Row, "마감").Value = Set_MagamGu(Yongwhang.MagamGu)
                        End If

                        ' And binds tighter than Or, so detail amounts are skipped when the type
                        ' sorts at "3" or above as text with chkJunggan off, or whenever Etc6 is
                        ' "1"; otherwise SebuKumakSet runs, with blank Etc1 and Etc2 set to "0"
                        ' first.
                        If Yongwhang.SunapGu >= "3" And chkJunggan.Checked = False Or Yongwhang.Etc6 = "1" Then
                            ''수납구 퇴원 환불 아니면 분리 구간 색출
                        Else
                            If Yongwhang.Etc1 = "" Then
                                Yongwhang.Etc1 = "0"
                            End If
                            If Yongwhang.Etc2 = "" Then
                                Yongwhang.Etc2 = "0"
                            End If
                            Call SebuKumakSet(Yongwhang, Trim(Yongwhang.Auto), SuYear,
                                              Row)
                        End If
                        If cash <> 0 Then
                            ' "#,###" turns zero into an empty string, so a zero amount leaves a
                            ' blank cell; the cash count goes up only for lines that show cash.
                            CellX(SnSheet, Row, "현금수납").Value = Format(cash, "#,###")
                            ChongR.CashCnt += 1
                        End If
                        ' The bank name, account and holder come from the current row, so a
                        ' deposit carried from a hidden record is shown with this row's bank
                        ' fields, which are blank when this row has no tongjang match.
                        SnTongjang += CDbl(valTongjangInKumak)
                        If SnTongjang > 0 Then
                            CellX(SnSheet, Row, "통장입금").Value = Format(SnTongjang, "#,###")
                            CellX(SnSheet, Row, "통장은행명").Value = Trim(Dt.Rows(i).Item("tj_bank") & "")
                            CellX(SnSheet, Row, "통장번호").Value = Trim(Dt.Rows(i).Item("tj_account") & "")
                            CellX(SnSheet, Row, "통장예금주").Value = Trim(Dt.Rows(i).Item("tj_accname") & "")
                            ChongR.TongJangCnt += 1
                            SnTongjang = 0

                        End If
                        If cashyongkumak <> 0 Then
                            CellX(SnSheet, Row, "현금영수증").Value = Format(cashyongkumak, "#,###")
                        End If

                        If card <> 0 Then
                            CellX(SnSheet, Row, "카드수납").Value = Format(card, "#,###")
                        End If
                        CellX(SnSheet, Row, "할인금액").Value = Format(dckumak, "#,###")
                        CellX(SnSheet, Row, "미수발생").Value = Format(misusang, "#,###")
                        ' For refunds the cash cell is written again even when cash is zero, which
                        ' leaves it blank, and the note holds the period Fymd ~ Lymd, or only Fymd
                        ' when Lymd is empty.
                        If Yongwhang.SunapGu = "5" Then
                            CellX(SnSheet, Row, "현금수납").Value = Format(cash, "#,###")
                            If Yongwhang.Lymd <> "" Then
                                CellX(SnSheet, Row, "비고(환불기간)").Value = Yongwhang.Fymd & " ~ " & Yongwhang.Lymd
                            Else
                                CellX(SnSheet, Row, "비고(환불기간)").Value = Yongwhang.Fymd
                            End If
                        Else
                            If Yongwhang.SunapGu = "6" Then
                                CellX(SnSheet, Row, "비고(환불기간)").Value = Yongwhang.Chamgo
                                ' For type 6 the cells on this line from 약제상한차액 through 보훈청구액 are
                                ' cleared.
                                CellX(SnSheet, CInt(Row), "약제상한차액", CInt(Row), "보훈청구액").Value = ""
                            End If
                            If AllList = False Then
                                If Val(Yongwhang.Num2) > 1 Then
                                    ' A merged line, with Num2 above 1, replaces the running
                                    ' refund with its own refund plus KiHb; for example 2000 and
                                    ' 3000 give 5,000, and refunds carried from hidden records are
                                    ' dropped.
                                    hbkumak = Yongwhang.HbKumak + Yongwhang.KiHb
                                End If
                            End If

                            ' The refund note overwrites any type 6 note written above.
                            If hbkumak <> 0 Then
                                CellX(SnSheet, Row, "환불금액").Value = Format(hbkumak, "#,###")
                                CellX(SnSheet, Row, "비고(환불기간)").Value = "☞" & Format(hbkumak, "#,###") & "환불"
                                CellX(SnSheet, Row, "비고(환불기간)").ForeColor = Color.FromArgb(&HC0, 0, 0)
                            End If
                            ChkSayu = ""
                            ' Discount reason codes are looked up in kt under codes starting with
                            ' "23", with the reason in characters 3 and 4; when nothing matches,
                            ' the raw code is shown. Each drawn line with a reason runs one query.
                            If Trim(Yongwhang.Dcsayu) <> "" Then
                                Sql = " SELECT kt_myung FROM kt "
                                Sql = Sql & " WHERE LEFT(kt_code, 2) = '23' "
                                Sql = Sql & " AND MID(kt_code, 3, 2) = '" & MySqlHelper.EscapeString(Yongwhang.Dcsayu) & "'  "
                                DcSayuDt = My_SELECT(myCon, Sql, WSREC.DBDir)
                                If DcSayuDt.Rows.Count = 0 Then
                                    ChkSayu = Trim(Yongwhang.Dcsayu)
                                Else
                                    ChkSayu = Trim(DcSayuDt.Rows(0).Item("kt_myung") & "")
                                End If
                                DcSayuDt = Nothing
                            End If
                            CellX(SnSheet, Row, "할인사유").Value = ChkSayu
                            ChkSayu2 = ""
                            ' Unpaid reasons use the same lookup with the "24" prefix.
                            If Trim(Yongwhang.Misusayu) <> "" Then
                                Sql = " SELECT kt_myung FROM kt "
                                Sql = Sql & " WHERE LEFT(kt_code, 2) = '24' "
                                Sql = Sql & " AND MID(kt_code, 3, 2) = '" & MySqlHelper.EscapeString(Yongwhang.Misusayu) & "'  "
                                MisuSayuDt = My_SELECT(myCon, Sql, WSREC.DBDir)
                                If MisuSayuDt.Rows.Count = 0 Then
                                    ChkSayu2 = Yongwhang.Misusayu
                                Else
                                    ChkSayu2 = Trim(MisuSayuDt.Rows(0).Item("kt_myung") & "")
                                End If
                                MisuSayuDt = Nothing
                            End If
                            CellX(SnSheet, Row, "미수사유").Value = ChkSayu2
                        End If

                        ''공급가/부가세 출력
                        CellX(SnSheet, Row, "공급가액").Value = Format(myVal(Yongwhang.Etc4), "#,###")
                        CellX(SnSheet, Row, "부가세").Value = Format(myVal(Yongwhang.Etc5), "#,###")

                        CellX(SnSheet, Row, "담당자").Value = Trim(Dt.Rows(i).Item("sn_username") & "")
                        CellX(SnSheet, Row, "시작일자").Value = Format(myVal(Yongwhang.Fymd), "####-##-##")
                        CellX(SnSheet, Row, "종료일자").Value = Format(myVal(Yongwhang.Lymd), "####-##-##")
                        CellX(SnSheet, Row, "진료일수").Value = ilsu
                        CellX(SnSheet, Row, "NUM1").Value = Yongwhang.Num1
                        ' A count above 1 outside the full list also colours the chart number
                        ' teal, marking a merged line; 0 or less leaves the count blank.
                        If Val(Yongwhang.Num2) > 0 Then
                            CellX(SnSheet, Row, "건수").Value = Val(Yongwhang.Num2)
                            If AllList = False Then
                                If Val(Yongwhang.Num2) > 1 Then
                                    CellX(SnSheet, Row, "차트번호").ForeColor = Color.Teal
                                End If
                            End If
                        Else
                            CellX(SnSheet, Row, "건수").Value = ""
                        End If

                        CellX(SnSheet, Row, "수납일자").Value = Yongwhang.Ymd
                        CellX(SnSheet, Row, "사업").Value = Yongwhang.Saup
                        CellX(SnSheet, Row, "진료실").Value = Yongwhang.Jinchal
                        CellX(SnSheet, Row, "진료").Value = Yongwhang.Jinchal

                        ' Only drawn lines update PreYmd and PreSaup, so hidden records never
                        ' affect when a label is repeated.
                        PreYmd = Yongwhang.Ymd
                        If optSaup.Checked Then
                            PreSaup = Yongwhang.Saup
                        Else
                            PreSaup = Yongwhang.Jinchal
                        End If

                        ' SuGaesan counts drawn lines only.
                        ChongR.SuGaesan += 1

                        '' 전체 보기 
                        If chkExTotal.Checked = False AndAlso SnChart = "" Then
                            ' Day and month subtotals are emitted here from drawn rows. If the
                            ' last rows of the result are hidden, the closing day and month
                            ' subtotals are written from the last hidden row instead.
                            If i = Dt.Rows.Count - 1 Then
                                YmdGaesan(PreYmd, Yuhyung, MyUser, "d", seYuhyung)
                                YmdGaesan(Yongwhang.Ymd, Yuhyung, MyUser, "m", seYuhyung)
                            Else
                                ' The next row is looked at whether it will be drawn or hidden: a
                                ' different ymd closes the day, and a different yyyymm prefix also
                                ' closes the month.
                                With Dt.Rows(i + 1)
                                    MyYMD = Trim(.Item("sn_ymd") & "")
                                    If MyYMD <> Yongwhang.Ymd Then
                                        YmdGaesan(PreYmd, Yuhyung, MyUser, "d", seYuhyung)
                                        PreSaup = ""
                                        If Strings.Left(MyYMD, 6) <> Strings.Left(Yongwhang.Ymd, 6) Then
                                            YmdGaesan(Yongwhang.Ymd, Yuhyung, MyUser, "m", seYuhyung)
                                        End If
                                    End If
                                End With
                            End If
                        End If
                        ' Pending window messages run between drawn lines, so the progress bar
                        ' repaints and any handler that sets SearchCancel can run before the next
                        ' row checks it.
                        System.Windows.Forms.Application.DoEvents()
                        ' The amount totals are reset only after a drawn line; SnTongjang is reset
                        ' only where a deposit is shown.
                        dckumak = 0 : misusang = 0 : hbkumak = 0 : cash = 0 : card = 0
                        cashyongkumak = 0
                    End If
                    Bar.Visible = True

                    FillDrRowCount = FillDrRowCount + 1
                    ' Progress is truncated to a whole percent; for example 3 of 8 rows gives
                    ' 37.5, shown as 37.
                    Bar.Value = Int(FillDrRowCount / Dt.Rows.Count * 100)
                    Bar.Text = String.Format("{0}년도 ({1}%)", SuYear, Bar.Value)
                Next
                Dt.Dispose()
                Dt = Nothing
                ' The year subtotal is written whenever the sheet holds any data, and tsntR is
                ' passed on by reference so the caller receives its totals.
                If (.GetLastNonEmptyRow(NonEmptyItemFlag.Data) > -1) Then
                    YmdGaesan(Yongwhang.Ymd, Yuhyung, MyUser, "y", seYuhyung, tsntR)
                End If
                ' This trims the spare rows added in 1000-row steps, leaving the sheet one row
                ' past its last data row.
                .RowCount = .GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1
            End With
            SnSheet = Nothing

        End If

    End Sub


End Class
