' Computes the payment totals for one day, month or year from the year's sn table and turns them
' into an snTotalRecord. YmdGaesan first works out a date range and a sn_memoment range. It then
' runs up to five aggregate queries in a fixed order, all built from the same form filters: normal
' payments, converted payments, bank-deposit amounts, interim payments and refunds. Converted
' payments are added to the totals and refund amounts are taken off the cash, card and
' cash-receipt figures. Interim amounts are subtracted at the end unless chkJunggan is checked,
' and the record is then shown in the result sheet, merged into a caller's year total, or both.
' EscapeSqlValue and JinchalSqlList prepare the values that are spliced into the SQL text.
Option Explicit On

Imports System.Windows.Forms
Imports DevComponents.DotNetBar.Controls
Imports FarPoint.Win.Spread.CellType
Imports pelnodexCalculateStructure.clsCalcStructure
Imports pelnodexRefInterface.interfaceWonmu.Part.selections.NewTae
Imports pelnodexModels
Imports pelnodexCalculateStructure.clsStartPrgConstants
Imports pelnodexModCommon.modCommon

Partial Public Class PaymentForm
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Ymd is read as a yyyymmdd-style string: its first four characters pick the table and its
    ''' first six pick the month. YmdGubun chooses the period, and the period Select lowercases it
    ''' first. An empty Yuhyung or "00" turns off the type filter, and an empty User covers all
    ''' users. seYuhyung only matters when a type filter is set. tsntR is read only in year mode.
    ''' </summary>
    Private Sub YmdGaesan(Ymd As String, Yuhyung As String, User As String, YmdGubun As String, Optional seYuhyung As String = "0", Optional ByRef tsntR As snTotalRecord = Nothing)

        Dim DangyiAmt As Double
        Dim isMisuAmt As Double
        Dim isCashAmt As Double   '현금
        Dim isCardAmt As Double   '카드
        Dim isCashYongAmt As Double   '현금영수증
        Dim isSunapAmt As Double
        Dim isGAmt As Long   '총건수
        Dim SungSlipAmt As Double
        ' The slots of kiGubunAmt are filled from these columns: 0 sn_boninkumak, 1 sn_chongkumak,
        ' 2 sn_chungkumak, 3 sn_bigupkumak, 4 sn_all100, 5 sn_daebulkumak plus sn_sanghankumak, 6
        ' sn_etc4 and 7 sn_etc5. The interim subtraction and recordSetting both depend on this
        ' mapping.
        Dim kiGubunAmt(7) As Double
        Dim drugMarginAmt As Double
        Dim sChongAmt As Double
        Dim jangAmt As Double
        Dim etc1Amt As Double
        Dim etc2Amt As Double
        Dim bChungAmt As Double
        Dim hbAmt As Double
        Dim hbCount As Long
        Dim isTongjangAmt As Double
        Dim snCount As Long

        Dim juBonAmt As Double
        Dim juChongAmt As Double
        Dim juChungAmt As Double
        Dim juBigupAmt As Double
        Dim juAllhan As Double
        Dim juSlipAmt As Double
        Dim juDrugMarginAmt As Double
        Dim juSChongAmt As Double
        Dim juJangAmt As Double
        Dim juEtc1Amt As Double
        Dim juEtc2Amt As Double
        Dim juBChungAmt As Double
        Dim juDaebulAmt As Double
        Dim juEtc4Amt As Double
        Dim juEtc5Amt As Double

        ' The dm values bound sn_ymd. The ls values bound sn_memoment and are the dm date with one
        ' extra trailing character appended.
        Dim dmStartYmd As String = ""
        Dim dmEndYmd As String = ""

        Dim ls_FrYmd As String = ""
        Dim ls_ToYmd As String = ""
        Dim ls_seleYmd As String = ""
        Dim ls_eleYmd As String = ""

        Dim ryStartYmd As String
        Dim ryEndYmd As String

        Dim strSql As String
        Dim varGubun As String
        Dim DtTable As DataTable
        Dim DtRow As DataRow

        ' For Ymd "20240315", ryStartYmd is "2024", which also names the table sn2024, and
        ' ryEndYmd is "202403".
        ryStartYmd = Strings.Left(Ymd, 4)
        ryEndYmd = Strings.Left(Ymd, 6)
        varGubun = LCase(YmdGubun)
        Select Case varGubun
            Case "y"
                ' Year mode takes all four bounds from Set_FLymd, which is given the criteria
                ' dates and the year. The memoment bounds are then each date followed by its
                ' suffix.
                Call Set_FLymd(dmStartYmd, dmEndYmd, ls_seleYmd, ls_eleYmd, Criteria.StartYmd, Criteria.EndYmd, ryStartYmd)
                ls_FrYmd = dmStartYmd & ls_seleYmd
                ls_ToYmd = dmEndYmd & ls_eleYmd
            Case "m"
                ' Month mode: if the criteria start falls in this month, the range starts on the
                ' criteria day with the first character of cmbSMagam as the suffix. Otherwise it
                ' starts on day 01 with suffix "1". For example, Ymd "20240315" with a start date
                ' in February gives dmStartYmd "20240301" and ls_FrYmd "202403011".
                If Strings.Left(Criteria.StartYmd, 6) = ryEndYmd Then
                    dmStartYmd = ryEndYmd & Format(myVal(Strings.Right(Criteria.StartYmd, 2)), "00")
                    ls_FrYmd = dmStartYmd & Strings.Left(cmbSMagam.Text, 1)
                Else
                    dmStartYmd = ryEndYmd & "01"
                    ls_FrYmd = dmStartYmd & "1"
                End If
                If Strings.Left(Criteria.EndYmd, 6) = ryEndYmd Then
                    dmEndYmd = ryEndYmd & Format(myVal(Strings.Right(Criteria.EndYmd, 2)), "00")
                    ls_ToYmd = dmEndYmd & Strings.Left(cmbEMagam.Text, 1)
                Else
                    ' Day "31" is used for every month because the bounds are compared as strings.
                    ' "20240231" still sorts after every real February date and before any March
                    ' date.
                    dmEndYmd = ryEndYmd & "31"
                    ls_ToYmd = dmEndYmd & "3"
                End If
            ' Day mode uses Ymd for both ends. Only a day equal to the criteria start or end takes
            ' its suffix from cmbSMagam or cmbEMagam; other days use "1" and "3". For example, a
            ' middle day "20240312" becomes "202403121" to "202403123".
            Case "d"
                dmStartYmd = Ymd
                dmEndYmd = Ymd

                If Ymd = Criteria.StartYmd Then
                    ls_FrYmd = dmStartYmd & Strings.Left(cmbSMagam.Text, 1)
                Else
                    ls_FrYmd = dmStartYmd & "1"
                End If
                If Ymd = Criteria.EndYmd Then
                    ls_ToYmd = dmEndYmd & Strings.Left(cmbEMagam.Text, 1)
                Else
                    ls_ToYmd = dmEndYmd & "3"
                End If
        End Select

        'D. 정상수납건
        strSql = " SELECT IFNULL(SUM(sn_boninkumak), 0)   , IFNULL(SUM(sn_dckumak), 0)   , IFNULL(SUM(sn_misukumak), 0)  , IFNULL(SUM(sn_cash), 0)        , IFNULL(SUM(sn_card), 0),"
        strSql &= "       COUNT(sn_number)                , IFNULL(SUM(sn_chongkumak), 0), IFNULL(SUM(sn_chungkumak), 0) , IFNULL(SUM(sn_bigupkumak), 0)  , IFNULL(SUM(sn_hbkumak), 0), "
        strSql &= "       IFNULL(SUM(sn_cashyongkumak), 0), IFNULL(SUM(sn_drugmargin), 0), IFNULL(SUM(sn_schong),0)      , IFNULL(SUM(sn_jangkumak), 0)   , IFNULL(SUM(sn_etc1), 0), "
        strSql &= "       IFNULL(SUM(sn_etc2), 0)         , IFNULL(SUM(sn_bchung), 0)    , IFNULL(SUM(sn_daebulkumak), 0), IFNULL(SUM(sn_sanghankumak), 0), IFNULL(SUM(sn_etc4), 0) , "
        strSql &= "       IFNULL(SUM(sn_etc5), 0)         , sn_etc6                      , IFNULL(SUM(sn_all100), 0) AS all100  "
        ' One table holds each year, so a range is only searched within the year of Ymd.
        strSql = strSql & " FROM sn" & ryStartYmd & " WHERE 1=1 "

        ' The business-unit filter applies only when optSaup is checked and the unit is not "00".
        ' Otherwise, with optJinchal checked, the rows are limited to the list built by
        ' JinchalSqlList.
        If optSaup.Checked = True AndAlso Criteria.Saup <> "00" Then
            strSql = strSql & " AND sn_saup = '" & EscapeSqlValue(Criteria.Saup) & "' "
        ElseIf optJinchal.Checked Then
            strSql = strSql & " AND sn_jinchal IN ('" & JinchalSqlList() & "') "
        End If

        If Criteria.Weibgu <> "" Then
            strSql = strSql & " AND sn_weibgu = '" & EscapeSqlValue(Criteria.Weibgu) & "' "
        End If

        ' The sn_memoment bounds are added only for a Local setting of "M" or when Setup173 is
        ' "Y". In every other case only sn_ymd limits the dates.
        If UCase(WSREC.Local) = "M" Or UCase(WSREC.Setup173) = "Y" Then
            strSql = strSql & " AND sn_memoment >= '" & EscapeSqlValue(ls_FrYmd) & "'   "
            strSql = strSql & " AND sn_memoment <= '" & EscapeSqlValue(ls_ToYmd) & "'   "
        End If

        ' sn_ymd is compared as text, so both bounds must stay zero-padded and the same length as
        ' the stored values.
        strSql = strSql & " AND sn_ymd >= '" & EscapeSqlValue(dmStartYmd) & "'   and  sn_ymd <= '" & EscapeSqlValue(dmEndYmd) & "'   "
        strSql &= " AND sn_sunapgu not in ('5', '6') " '환수 제거
        If SnChart <> "" Then
            strSql = strSql & " AND sn_chart = '" & EscapeSqlValue(SnChart) & "'  "
        End If

        ' Yuhyung values of "" and "00" both mean every type, and no clause is added for them.
        If Yuhyung <> "" And Yuhyung <> "00" Then
            strSql = strSql & " AND sn_yuhyung = '" & EscapeSqlValue(Yuhyung) & "'  "
            ' The claim split is applied to this query and the interim query, not to the
            ' converted, bank or refund queries.
            Select Case Trim(seYuhyung)
                Case "1"
                    strSql &= " AND sn_chungkumak = 0 "
                Case "2"
                    strSql &= " AND sn_chungkumak > 0 "
            End Select
        End If

        If User <> "" Then
            strSql = strSql & " AND sn_username = '" & EscapeSqlValue(User) & "' "
        End If

        ' These clauses depend on the text of the selected combo item. If the selection is not one
        ' of the listed items, nothing is appended and every sn_etc7 value passes.
        If WSREC.Kiosk And optWe.Checked And WSREC.KioskGubun = "2" Then
            Select Case cmbIbWesnGu.SelectedItem
                Case "원무과수납"
                    strSql &= "AND sn_etc7 <> '20' AND sn_etc7 <> '33' "
                Case "키오스크수납"
                    strSql &= "AND sn_etc7 = '20' AND sn_etc7 <> '33' "
            End Select
        End If

        If WSREC.Kiosk And optIb.Checked Then
            Select Case cmbIbWesnGu.SelectedItem
                Case "원무과수납"
                    strSql &= "AND sn_etc7 <> '22' AND sn_etc7 <> '33' "
                Case "키오스크수납"
                    strSql &= "AND sn_etc7 = '22' AND sn_etc7 <> '33' "
                Case "메디홈중간수납"
                    strSql &= "AND sn_etc7 <> '22' AND sn_etc7 = '33' "
            End Select
        End If

        ' This block applies the same item-based sn_etc7 clauses as the kiosk block above, but it
        ' is keyed to the insurance-claim settings in BaseListR together with optIb.
        If BaseListR.실손보험청구.CIcorpName <> "" And pelnodexModCommon.modCommon.WSREC.Setup199 = "Y" And BaseListR.실손보험청구.CIUse = "1" And optIb.Checked Then
            Select Case cmbIbWesnGu.SelectedItem
                Case "원무과수납"
                    strSql &= "AND sn_etc7 <> '22' AND sn_etc7 <> '33' "
                Case "키오스크수납"
                    strSql &= "AND sn_etc7 = '22' AND sn_etc7 <> '33' "
                Case "메디홈중간수납"
                    strSql &= "AND sn_etc7 <> '22' AND sn_etc7 = '33' "
            End Select
        End If

        ' Grouping by sn_etc6 returns one row per sn_etc6 value. This lets the loop keep the rows
        ' marked "1" out of the detail amounts while still counting them in the payment totals.
        strSql &= " GROUP BY sn_etc6 "
        strSql &= " ORDER BY sn_etc6 "

        DtTable = My_SELECT(pelnodexModCommon.modCommon.myCon, strSql, pelnodexModCommon.modCommon.WSREC.DBDir)
        ' The columns are read by position in the SELECT order: 0 bonin, 1 dc, 2 misu, 3 cash, 4
        ' card, 5 count, 6 chong, 7 chung, 8 bigup, 10 cashyong, 11 to 16 drugmargin through
        ' bchung, 17 daebul, 18 sanghan, 19 etc4, 20 etc5. Adding a column in the middle shifts
        ' every later index.
        If DtTable.Rows.Count > 0 Then
            For Each DtRow In DtTable.Rows
                DangyiAmt += DtRow(1)
                isMisuAmt += DtRow(2)
                isCashAmt += DtRow(3)
                isCardAmt += DtRow(4)
                isGAmt += DtRow(5)
                isCashYongAmt += DtRow(10)
                ' isSunapAmt is reassigned on each pass rather than added to, so after the loop it
                ' is the sum of all groups. For example, groups with cash 100 and card 50, then
                ' cash 20, end at 170.
                isSunapAmt = isCardAmt + isCashAmt + isCashYongAmt

                ' The sn_etc6 "1" group still contributes to DangyiAmt, misu, cash, card,
                ' cash-receipt and the count above. It is kept out only of the detail amounts
                ' below.
                If Trim(DtRow("sn_etc6") & "") <> "1" Then '삭제건 제외
                    kiGubunAmt(0) += DtRow(0)
                    kiGubunAmt(1) += DtRow(6)
                    kiGubunAmt(2) += DtRow(7)
                    kiGubunAmt(3) += DtRow(8)
                    kiGubunAmt(4) += DtRow("all100")
                    ' This adds this group's bon minus bigup values to the slip amount.
                    SungSlipAmt += DtRow(0) - DtRow(8)

                    drugMarginAmt += DtRow(11)
                    sChongAmt += DtRow(12)
                    jangAmt += DtRow(13)
                    etc1Amt += DtRow(14)
                    etc2Amt += DtRow(15)
                    bChungAmt += DtRow(16)
                    ' Slot 5 combines two columns, so the interim subtraction must remove the same
                    ' pair, which juDaebulAmt does.
                    kiGubunAmt(5) += DtRow(17) + DtRow(18)
                    kiGubunAmt(6) += DtRow(19)
                    kiGubunAmt(7) += DtRow(20)
                End If
            Next
        End If
        ' The table is released before each reuse of DtTable by the next query.
        DtTable.Dispose()
        DtTable = Nothing

        'E. 완납전환분
        strSql = " SELECT IFNULL(SUM(sn_dckumak), 0), IFNULL(SUM(sn_cash), 0), IFNULL(SUM(sn_card), 0), IFNULL(SUM(sn_cashyongkumak), 0), IFNULL(COUNT(sn_number), 0) "
        strSql = strSql & " FROM sn" & ryStartYmd & " WHERE 1=1 "

        If optSaup.Checked = True AndAlso Criteria.Saup <> "00" Then
            strSql = strSql & " AND sn_saup = '" & EscapeSqlValue(Criteria.Saup) & "' "
        ElseIf optJinchal.Checked Then
            strSql = strSql & " AND sn_jinchal IN ('" & JinchalSqlList() & "') "
        End If

        If Criteria.Weibgu <> "" Then
            strSql = strSql & " AND sn_weibgu = '" & EscapeSqlValue(Criteria.Weibgu) & "' "
        End If

        If UCase(WSREC.Local) = "M" Or UCase(WSREC.Setup173) = "Y" Then
            strSql = strSql & " AND sn_memoment >= '" & EscapeSqlValue(ls_FrYmd) & "'   "
            strSql = strSql & " AND sn_memoment <= '" & EscapeSqlValue(ls_ToYmd) & "'   "
        End If
        strSql = strSql & " AND sn_ymd >= '" & EscapeSqlValue(dmStartYmd) & "'   and  sn_ymd <= '" & EscapeSqlValue(dmEndYmd) & "'   "
        ' Only sunapgu "6" rows are read here, and the normal query excludes them, so each row is
        ' counted once.
        strSql &= " AND sn_sunapgu ='6' "
        If SnChart <> "" Then
            strSql = strSql & "  and sn_chart = '" & EscapeSqlValue(SnChart) & "'  "
        End If
        If Yuhyung <> "" And Yuhyung <> "00" Then
            strSql = strSql & " AND  sn_yuhyung = '" & EscapeSqlValue(Yuhyung) & "'  "
        End If

        If User <> "" Then
            strSql = strSql & " AND sn_username = '" & EscapeSqlValue(User) & "' "
        End If

        If WSREC.Kiosk And optWe.Checked And WSREC.KioskGubun = "2" Then
            Select Case cmbIbWesnGu.SelectedItem
                Case "원무과수납"
                    strSql &= "AND sn_etc7 <> '20' AND sn_etc7 <> '33' "
                Case "키오스크수납"
                    strSql &= "AND sn_etc7 = '20' AND sn_etc7 <> '33' "
            End Select
        End If

        If WSREC.Kiosk And optIb.Checked Then
            Select Case cmbIbWesnGu.SelectedItem
                Case "원무과수납"
                    strSql &= "AND sn_etc7 <> '22' AND sn_etc7 <> '33' "
                Case "키오스크수납"
                    strSql &= "AND sn_etc7 = '22' AND sn_etc7 <> '33' "
                Case "메디홈중간수납"
                    strSql &= "AND sn_etc7 <> '22' AND sn_etc7 = '33' "
            End Select
        End If

        If BaseListR.실손보험청구.CIcorpName <> "" And pelnodexModCommon.modCommon.WSREC.Setup199 = "Y" And BaseListR.실손보험청구.CIUse = "1" And optIb.Checked Then
            Select Case cmbIbWesnGu.SelectedItem
                Case "원무과수납"
                    strSql &= "AND sn_etc7 <> '22' AND sn_etc7 <> '33' "
                Case "키오스크수납"
                    strSql &= "AND sn_etc7 = '22' AND sn_etc7 <> '33' "
                Case "메디홈중간수납"
                    strSql &= "AND sn_etc7 <> '22' AND sn_etc7 = '33' "
            End Select
        End If

        DtTable = My_SELECT(pelnodexModCommon.modCommon.myCon, strSql, pelnodexModCommon.modCommon.WSREC.DBDir)
        If DtTable.Rows.Count > 0 Then
            ' Column 4 here is a row count, which is added to isGAmt, so converted rows count
            ' toward snCount.
            DtRow = DtTable.Rows(0)
            DangyiAmt += DtRow(0)
            isCashAmt += DtRow(1)
            isCardAmt += DtRow(2)
            isCashYongAmt += DtRow(3)
            isSunapAmt += DtRow(1) + DtRow(2) + DtRow(3)
            isGAmt += DtRow(4)
        End If
        DtTable.Dispose()
        DtTable = Nothing

        ' Sums the tongjang deposit amounts linked through sn_auto to sn rows that have sn_tongyn
        ' "Y". Rows with sunapgu "5" are left out.
        strSql = " SELECT IFNULL(SUM(b.tj_inkumak), 0) FROM sn" & ryStartYmd & " a, tongjang b "
        strSql &= " WHERE a.sn_auto = b.tj_snauto "

        If optSaup.Checked = True AndAlso Criteria.Saup <> "00" Then
            strSql = strSql & " AND a.sn_saup = '" & EscapeSqlValue(Criteria.Saup) & "' "
        ElseIf optJinchal.Checked Then
            strSql = strSql & " AND a.sn_jinchal IN ('" & JinchalSqlList() & "') "
        End If

        If Criteria.Weibgu <> "" Then
            strSql = strSql & " AND a.sn_weibgu = '" & EscapeSqlValue(Criteria.Weibgu) & "' "
        End If

        If UCase(WSREC.Local) = "M" Or UCase(WSREC.Setup173) = "Y" Then
            strSql = strSql & " AND  a.sn_memoment   >= '" & EscapeSqlValue(ls_FrYmd) & "'   "
            strSql = strSql & " AND  a.sn_memoment <= '" & EscapeSqlValue(ls_ToYmd) & "'   "
        End If

        strSql = strSql & " AND a.sn_ymd >= '" & EscapeSqlValue(dmStartYmd) & "' AND a.sn_ymd <= '" & EscapeSqlValue(dmEndYmd) & "' "
        strSql &= " AND a.sn_sunapgu <> '5' "
        strSql &= " AND ifnull(a.sn_tongyn,'') = 'Y' "
        If SnChart <> "" Then
            strSql = strSql & "  and a.sn_chart = '" & EscapeSqlValue(SnChart) & "'  "
        End If
        If Yuhyung <> "" And Yuhyung <> "00" Then
            strSql = strSql & " and  a.sn_yuhyung = '" & EscapeSqlValue(Yuhyung) & "'  "
        End If

        If User <> "" Then
            strSql = strSql & " AND a.sn_username = '" & EscapeSqlValue(User) & "' "
        End If

        If WSREC.Kiosk And optWe.Checked And WSREC.KioskGubun = "2" Then
            Select Case cmbIbWesnGu.SelectedItem
                Case "원무과수납"
                    strSql &= "AND sn_etc7 <> '20' AND sn_etc7 <> '33' "
                Case "키오스크수납"
                    strSql &= "AND sn_etc7 = '20' AND sn_etc7 <> '33' "
            End Select
        End If

        If WSREC.Kiosk And optIb.Checked Then
            Select Case cmbIbWesnGu.SelectedItem
                Case "원무과수납"
                    strSql &= "AND sn_etc7 <> '22' AND sn_etc7 <> '33' "
                Case "키오스크수납"
                    strSql &= "AND sn_etc7 = '22' AND sn_etc7 <> '33' "
                Case "메디홈중간수납"
                    strSql &= "AND sn_etc7 <> '22' AND sn_etc7 = '33' "
            End Select
        End If

        If BaseListR.실손보험청구.CIcorpName <> "" And pelnodexModCommon.modCommon.WSREC.Setup199 = "Y" And BaseListR.실손보험청구.CIUse = "1" And optIb.Checked Then
            Select Case cmbIbWesnGu.SelectedItem
                Case "원무과수납"
                    strSql &= "AND sn_etc7 <> '22' AND sn_etc7 <> '33' "
                Case "키오스크수납"
                    strSql &= "AND sn_etc7 = '22' AND sn_etc7 <> '33' "
                Case "메디홈중간수납"
                    strSql &= "AND sn_etc7 <> '22' AND sn_etc7 = '33' "
            End Select
        End If

        ' The tongjang rows must also fall in the same year as the sn table. A deposit dated in
        ' another year is not counted even if its sn row matches.
        strSql = strSql & "  and  left(b.tj_ymd,4) = '" & EscapeSqlValue(Strings.Left(ryStartYmd, 4)) & "' "
        DtTable = My_SELECT(pelnodexModCommon.modCommon.myCon, strSql, pelnodexModCommon.modCommon.WSREC.DBDir)
        If DtTable.Rows.Count > 0 Then
            ' Formatting with "#,##0" and converting back rounds the sum to a whole number. Under
            ' comma-grouping culture settings, 1234.6 becomes "1,235" and then 1235.
            isTongjangAmt = CDbl(Format(DtTable.Rows(0).Item(0), "#,##0"))
        Else
            isTongjangAmt = 0
        End If
        DtTable.Dispose()
        DtTable = Nothing

        'N. 중간납
        juBonAmt = 0
        juChungAmt = 0
        juChongAmt = 0
        juBigupAmt = 0

        If Criteria.Weibgu = "1" Then
            strSql = " SELECT IFNULL(SUM(sn_boninkumak), 0) , IFNULL(SUM(sn_chongkumak), 0)  , IFNULL(SUM(sn_chungkumak), 0), IFNULL(SUM(sn_bigupkumak), 0) , IFNULL(SUM(sn_drugmargin), 0) , "
            strSql &= "       IFNULL(SUM(sn_schong), 0)     , IFNULL(SUM(sn_jangkumak), 0)   , IFNULL(SUM(sn_etc1), 0)      , IFNULL(SUM(sn_etc2), 0)       , IFNULL(SUM(sn_bchung), 0), "
            strSql &= "       IFNULL(SUM(sn_daebulkumak), 0), IFNULL(SUM(sn_sanghankumak), 0), IFNULL(SUM(sn_etc4), 0)      , IFNULL(SUM(sn_etc5), 0)       , IFNULL(SUM(sn_all100), 0) AS all100 "
            strSql = strSql & " FROM  sn" & ryStartYmd & " WHERE 1=1 "

            If optSaup.Checked = True AndAlso Criteria.Saup <> "00" Then
                strSql = strSql & " AND sn_saup = '" & EscapeSqlValue(Criteria.Saup) & "' "
            ElseIf optJinchal.Checked Then
                strSql = strSql & " AND sn_jinchal IN ('" & JinchalSqlList() & "') "
            End If

            If Criteria.Weibgu <> "" Then
                strSql = strSql & " AND sn_weibgu = '" & EscapeSqlValue(Criteria.Weibgu) & "' "
            End If

            If UCase(WSREC.Local) = "M" Or UCase(WSREC.Setup173) = "Y" Then
                strSql = strSql & " AND sn_memoment   >= '" & EscapeSqlValue(ls_FrYmd) & "'   "
                strSql = strSql & " AND sn_memoment <= '" & EscapeSqlValue(ls_ToYmd) & "'   "
            End If

            strSql = strSql & " AND sn_ymd >= '" & EscapeSqlValue(dmStartYmd) & "' AND sn_ymd <= '" & EscapeSqlValue(dmEndYmd) & "'   "
            ' Only sunapgu "3" or "4" rows count as interim payments. Like the normal query, this
            ' query also applies the claim split.
            strSql &= " AND (sn_sunapgu = '3'  or  sn_sunapgu = '4' )"
            If SnChart <> "" Then
                strSql = strSql & " AND sn_chart = '" & EscapeSqlValue(SnChart) & "'  "
            End If
            If Yuhyung <> "" And Yuhyung <> "00" Then
                strSql = strSql & " AND sn_yuhyung = '" & EscapeSqlValue(Yuhyung) & "'  "
                Select Case Trim(seYuhyung)
                    Case "1"
                        strSql &= " AND sn_chungkumak = 0 "
                    Case "2"
                        strSql &= " AND sn_chungkumak > 0 "
                End Select
            End If

            If User <> "" Then
                strSql = strSql & " AND sn_username = '" & EscapeSqlValue(User) & "' "
            End If

            ' This excludes the same sn_etc6 "1" rows that the normal loop keeps out of its detail
            ' amounts, so the two sides subtract like for like.
            strSql &= " AND IFNULL(sn_etc6, '') <> '1' "

            If WSREC.Kiosk And optWe.Checked And WSREC.KioskGubun = "2" Then
                Select Case cmbIbWesnGu.SelectedItem
                    Case "원무과수납"
                        strSql &= "AND sn_etc7 <> '20' AND sn_etc7 <> '33' "
                    Case "키오스크수납"
                        strSql &= "AND sn_etc7 = '20' AND sn_etc7 <> '33' "
                End Select
            End If

            If WSREC.Kiosk And optIb.Checked Then
                Select Case cmbIbWesnGu.SelectedItem
                    Case "원무과수납"
                        strSql &= "AND sn_etc7 <> '22' AND sn_etc7 <> '33' "
                    Case "키오스크수납"
                        strSql &= "AND sn_etc7 = '22' AND sn_etc7 <> '33' "
                    Case "메디홈중간수납"
                        strSql &= "AND sn_etc7 <> '22' AND sn_etc7 = '33' "
                End Select
            End If

            If BaseListR.실손보험청구.CIcorpName <> "" And pelnodexModCommon.modCommon.WSREC.Setup199 = "Y" And BaseListR.실손보험청구.CIUse = "1" And optIb.Checked Then
                Select Case cmbIbWesnGu.SelectedItem
                    Case "원무과수납"
                        strSql &= "AND sn_etc7 <> '22' AND sn_etc7 <> '33' "
                    Case "키오스크수납"
                        strSql &= "AND sn_etc7 = '22' AND sn_etc7 <> '33' "
                    Case "메디홈중간수납"
                        strSql &= "AND sn_etc7 <> '22' AND sn_etc7 = '33' "
                End Select
            End If

            DtTable = My_SELECT(pelnodexModCommon.modCommon.myCon, strSql, pelnodexModCommon.modCommon.WSREC.DBDir)
            If DtTable.Rows.Count > 0 Then
                DtRow = DtTable.Rows(0)
                juBonAmt = CDbl(DtRow(0))
                juChongAmt = CDbl(DtRow(1))
                juChungAmt = CDbl(DtRow(2))
                juBigupAmt = CDbl(DtRow(3))
                juAllhan = CDbl(DtRow("all100"))
                ' The slip amount is worked out the same way as SungSlipAmt: bonin minus bigup.
                ' This lets it cancel exactly.
                juSlipAmt = juBonAmt - juBigupAmt
                juDrugMarginAmt = CDbl(DtRow(4))
                juSChongAmt = CDbl(DtRow(5))
                juJangAmt = CDbl(DtRow(6))
                juEtc1Amt = CDbl(DtRow(7))
                juEtc2Amt = CDbl(DtRow(8))
                juBChungAmt = CDbl(DtRow(9))
                juDaebulAmt = CDbl(DtRow(10) + DtRow(11))
                juEtc4Amt = CDbl(DtRow(12))
                juEtc5Amt = CDbl(DtRow(13))
            End If
            DtTable.Dispose()
            DtTable = Nothing
        End If

        ' Reads the sunapgu "5" rows, which the normal query leaves out. Each payment type is
        ' summed separately so it can be taken off the matching total.
        strSql = " SELECT IFNULL(SUM(sn_cash), 0) AS hbcash, IFNULL(SUM(sn_card), 0) AS hbcard, IFNULL(SUM(sn_cashyongkumak), 0) AS hbcashyong, COUNT(sn_number) AS count "
        strSql = strSql & " FROM sn" & ryStartYmd & " WHERE 1=1 "
        If optSaup.Checked = True AndAlso Criteria.Saup <> "00" Then
            strSql = strSql & " AND sn_saup = '" & EscapeSqlValue(Criteria.Saup) & "' "
        ElseIf optJinchal.Checked Then
            strSql = strSql & " AND sn_jinchal IN ('" & JinchalSqlList() & "') "
        End If

        If Criteria.Weibgu <> "" Then
            strSql = strSql & " AND sn_weibgu = '" & EscapeSqlValue(Criteria.Weibgu) & "' "
        End If

        If UCase(WSREC.Local) = "M" Or UCase(WSREC.Setup173) = "Y" Then
            strSql = strSql & " AND sn_memoment   >= '" & EscapeSqlValue(ls_FrYmd) & "'   "
            strSql = strSql & " AND sn_memoment <= '" & EscapeSqlValue(ls_ToYmd) & "'   "
        End If
        strSql = strSql & " AND sn_ymd >= '" & EscapeSqlValue(dmStartYmd) & "' AND sn_ymd <= '" & EscapeSqlValue(dmEndYmd) & "'   "
        strSql &= " AND sn_sunapgu =  '5' "
        If SnChart <> "" Then
            strSql = strSql & " AND sn_chart = '" & EscapeSqlValue(SnChart) & "'  "
        End If
        If Yuhyung <> "" And Yuhyung <> "00" Then
            strSql = strSql & " AND sn_yuhyung = '" & EscapeSqlValue(Yuhyung) & "'  "
        End If
        If User <> "" Then
            strSql = strSql & " AND sn_username = '" & EscapeSqlValue(User) & "' "
        End If

        If WSREC.Kiosk And optWe.Checked And WSREC.KioskGubun = "2" Then
            Select Case cmbIbWesnGu.SelectedItem
                Case "원무과수납"
                    strSql &= "AND sn_etc7 <> '20' AND sn_etc7 <> '33' "
                Case "키오스크수납"
                    strSql &= "AND sn_etc7 = '20' AND sn_etc7 <> '33' "
            End Select
        End If

        If WSREC.Kiosk And optIb.Checked Then
            Select Case cmbIbWesnGu.SelectedItem
                Case "원무과수납"
                    strSql &= "AND sn_etc7 <> '22' AND sn_etc7 <> '33' "
                Case "키오스크수납"
                    strSql &= "AND sn_etc7 = '22' AND sn_etc7 <> '33' "
                Case "메디홈중간수납"
                    strSql &= "AND sn_etc7 <> '22' AND sn_etc7 = '33' "
            End Select
        End If

        If BaseListR.실손보험청구.CIcorpName <> "" And pelnodexModCommon.modCommon.WSREC.Setup199 = "Y" And BaseListR.실손보험청구.CIUse = "1" And optIb.Checked Then
            Select Case cmbIbWesnGu.SelectedItem
                Case "원무과수납"
                    strSql &= "AND sn_etc7 <> '22' AND sn_etc7 <> '33' "
                Case "키오스크수납"
                    strSql &= "AND sn_etc7 = '22' AND sn_etc7 <> '33' "
                Case "메디홈중간수납"
                    strSql &= "AND sn_etc7 <> '22' AND sn_etc7 = '33' "
            End Select
        End If

        DtTable = My_SELECT(pelnodexModCommon.modCommon.myCon, strSql, pelnodexModCommon.modCommon.WSREC.DBDir)
        If DtTable.Rows.Count > 0 Then
            DtRow = DtTable.Rows(0)
            ' hbAmt is the total of the three methods. Each method is also subtracted from its own
            ' total, so cash 300 with refund cash 50 leaves 250. The refund count is kept
            ' separately for snCount.
            hbAmt = CDbl(DtRow("hbcash") + DtRow("hbcard") + DtRow("hbcashyong"))
            isCashAmt -= DtRow("hbcash")
            isCardAmt -= DtRow("hbcard")
            isCashYongAmt -= DtRow("hbcashyong")
            hbCount = CLng(DtRow("count"))
        End If
        DtTable.Dispose()
        DtTable = Nothing

        '현금 및 현금영수증 통장입금 분리
        If 현금통장수납분리 Then
            ' The split is called only when the setting is on and the bank sum is positive. It
            ' receives the bank total together with the cash and cash-receipt totals.
            If isTongjangAmt > 0 Then
                pelnodexModCommon.clsCalcModule.cashAcctSplit(isTongjangAmt, isCashAmt, isCashYongAmt)
            End If
        End If


        With ResultSheet.Sheets(0)
            ' snCount adds the refund rows to the normal and converted rows.
            snCount = isGAmt + hbCount
            ' With chkJunggan unchecked, each interim amount is taken off its matching total, so
            ' the detail figures show only non-interim payments. The payment-method totals are not
            ' touched here.
            If chkJunggan.Checked = False Then
                drugMarginAmt -= juDrugMarginAmt
                sChongAmt -= juSChongAmt
                kiGubunAmt(1) -= juChongAmt
                kiGubunAmt(2) -= juChungAmt
                kiGubunAmt(0) -= juBonAmt
                kiGubunAmt(3) -= juBigupAmt
                kiGubunAmt(4) -= juAllhan
                SungSlipAmt -= juSlipAmt
                jangAmt -= juJangAmt
                etc1Amt -= juEtc1Amt
                etc2Amt -= juEtc2Amt
                bChungAmt -= juBChungAmt
                kiGubunAmt(5) -= juDaebulAmt
                kiGubunAmt(6) -= juEtc4Amt
                kiGubunAmt(7) -= juEtc5Amt
            End If
        End With

        ' recordSetting takes its values by position, so the kiGubunAmt slots must be passed in
        ' this exact order.
        Dim _snTotalRecord As New snTotalRecord
        With _snTotalRecord
            .Initialize()
            .recordSetting(CInt(snCount), isCashAmt, isCashYongAmt, isCardAmt, DangyiAmt, isMisuAmt, isTongjangAmt _
                        , hbAmt, isSunapAmt, drugMarginAmt, sChongAmt, kiGubunAmt(1), kiGubunAmt(2), SungSlipAmt _
                        , kiGubunAmt(0), kiGubunAmt(3), kiGubunAmt(4), jangAmt, etc1Amt, etc2Amt, bChungAmt _
                        , kiGubunAmt(5), kiGubunAmt(6), kiGubunAmt(7))
        End With

        ' A year row is added to the sheet only when chkExTotal is unchecked. Day and month rows
        ' are always added.
        If Trim(YmdGubun) <> "y" OrElse Not chkExTotal.Checked Then
            Call spreadInsertWithTotal(YmdGubun, _snTotalRecord)
        End If

        ' In year mode the record is merged into tsntR. A year-mode caller therefore passes the
        ' running total it wants filled.
        Select Case LCase(YmdGubun)
            Case "y"
                tsntR.recordJoin(_snTotalRecord)

        End Select

    End Sub

    ''' <summary>
    ''' Converting with "" &amp; value turns Nothing into an empty string, which is returned
    ''' unchanged. Other text goes through MySqlHelper.EscapeString so quotes and backslashes cannot
    ''' close the single-quoted literals the queries build.
    ''' </summary>
    Private Shared Function EscapeSqlValue(value As Object) As String
        Dim text As String = "" & value
        If text = "" Then Return text
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(text)
    End Function

    ''' <summary>
    ''' Escapes each entry and joins them with "','", so the surrounding IN ('...') becomes one
    ''' quoted item per entry. For example, {"01","05"} gives IN ('01','05'). A missing or empty
    ''' JinArr yields IN (''), which matches only an empty sn_jinchal.
    ''' </summary>
    Private Function JinchalSqlList() As String
        Dim items As New List(Of String)
        If Criteria.JinArr IsNot Nothing Then
            For Each item As Object In Criteria.JinArr
                items.Add(EscapeSqlValue(item))
            Next
        End If
        Return String.Join("','", items.ToArray())
    End Function
End Class
