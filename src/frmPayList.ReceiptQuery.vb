' Builds a list of payment entries for one chart over a date range by querying one table per
' calendar year, and also holds the form's load, close, option and grid handlers. SnDisplay steps
' through each year from Symd to Eymd and filters that year's sn table by the form's checkboxes.
' It appends one PayRec per fetched row into PayR, starting at index 0, choosing the dates and
' Bigo text, taking amounts either summed by sn_num1 or from the row, optionally adding misu
' amounts through misuSunapCalculate, and deducting sn_kumak1. The load handler writes a login-log
' entry whose key the close handler later uses to log out.
Imports pelnodexVarSetup.clsVarSetup
Imports pelnodexCalculateStructure.clsCalculate
Imports pelnodexModCommon.modCommon
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.Math
Imports System.Drawing.Printing
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win

Partial Public Class frmPayList
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Fills PayR with one entry per matching receipt row, except that consecutive rows judged
    ''' duplicates share an entry. Symd and Eymd are yyyymmdd strings. nrow is local and starts at
    ''' 0, so any entries already in PayR are overwritten from the front.
    ''' </summary>
    Private Sub SnDisplay(ByRef PayR() As PayRec, sSaup As String, sWeibgu As String,
                          Chart As String, Symd As String, Eymd As String)
        Dim tYear As String = Strings.Left(Symd, 6)
        Dim i As Integer
        Dim TableName As String
        Dim dt As DataTable
        Dim sSql As String
        Dim YearEymd As String
        Dim YearSymd As String
        Dim nrow As Integer
        Dim MisuFymd As String = ""
        Dim MisuLymd As String = ""
        Dim SnAuto As Double
        Dim CashYong As Double
        Dim Card As Double
        Dim dcCash As Double
        Dim dcCard As Double
        Dim wonmuNo As String
        Dim TotKumak As Double = 0
        ' Compares four-character year strings, which order the same way as the numbers. tYear
        ' starts as Symd's yyyymm and becomes yyyy01 after the first pass, so only its first four
        ' characters matter.
        Do Until Strings.Left(tYear, 4) > Strings.Left(Eymd, 4)
            i = Strings.Left(tYear, 4)
            ' Sets the per-year bounds: YearSymd is the lower bound and YearEymd the upper. For Symd
            ' 20230315 and Eymd 20240210, 2023 queries 20230315..20231231 and 2024 queries
            ' 20240101..20240210. Any year in between is queried in full.
            If Strings.Left(tYear, 4) = Strings.Left(Symd, 4) Then
                YearSymd = Symd
                If Strings.Left(tYear, 4) = Strings.Left(Eymd, 4) Then
                    YearEymd = Eymd
                Else
                    YearEymd = Strings.Left(tYear, 4) & "1231"
                End If
            Else
                If Strings.Left(tYear, 4) = Strings.Left(Eymd, 4) Then
                    YearSymd = Strings.Left(tYear, 4) & "0101"
                    YearEymd = Eymd
                Else
                    YearSymd = Strings.Left(tYear, 4) & "0101"
                    YearEymd = Strings.Left(tYear, 4) & "1231"
                End If
            End If
            ' A year with no sn table is skipped without error.
            TableName = "sn" & Strings.Left(tYear, 4)
            If TableExist(myCon, "sunap", WSREC.DBDir, TableName, True) = True Then
                sSql = String.Format(" SELECT * FROM {0} WHERE ", TableName)
                If Me.chkSaupCode.Checked = True Then
                    ' Selecting the "전체" item drops the saup condition. A leading " 1=1" keeps the
                    ' following AND clauses valid.
                    If Me.cmbSaup.Text <> "전체" Then
                        sSql = sSql & String.Format(" sn_saup = '{0}' ", MySqlHelper.EscapeString(sSaup & ""))
                    Else
                        sSql = sSql & " 1=1"
                    End If
                Else
                    sSql = sSql & String.Format(" sn_saupno = '{0}' ", MySqlHelper.EscapeString(sSaup & ""))
                End If
                If Trim(sWeibgu) <> "9" Then
                    sSql = sSql & " AND sn_weibgu = '" & MySqlHelper.EscapeString(sWeibgu & "") & "' "
                End If
                sSql = sSql & " AND sn_chart = '" & MySqlHelper.EscapeString(Chart & "") & "' "
                sSql = sSql & " AND sn_ymd >= '" & MySqlHelper.EscapeString(YearSymd & "") & "' "
                sSql = sSql & " AND sn_ymd <= '" & MySqlHelper.EscapeString(YearEymd & "") & "' "
                ' With chkIng unchecked, sn_sunapgu values from '3' up to but not including '4'
                ' are excluded in string order.
                If chkIng.Checked = False Then
                    sSql = sSql & " AND ( sn_sunapgu < '3' OR sn_sunapgu >= '4' ) "
                End If
                ' When chkMisu is on, '6' rows are dropped here. Their misu amounts are instead
                ' added to the original row further down, through misuSunapCalculate.
                If chkMisu.Checked = True Then
                    sSql = sSql & " AND sn_sunapgu <> '6' "
                End If
                If chkAllYuhyung.Checked = False Then
                    sSql = sSql & " AND NOT ( sn_yuhyung = '07' OR sn_yuhyung = '08' ) "
                End If
                ' Rows with sn_etc6 = '1' are always excluded, regardless of any checkbox.
                sSql = sSql & " AND sn_etc6 <> '1' "
                If chkVAT.Checked = False Then
                    sSql = sSql & " AND sn_etc3 <>'1' "
                End If
                ' The ordering by date puts consecutive rows next to each other, which the
                ' duplicate check below relies on.
                sSql = sSql & " ORDER BY sn_ymd ASC, sn_weibgu ASC, sn_yuhyung ASC"
                dt = My_SELECT(myCon, sSql, WSREC.DBDir)
                If dt.Rows.Count <> 0 Then
                    Dim dupKey As String = ""
                    For Each row As DataRow In dt.Rows
                        SnAuto = row("sn_auto")
                        MisuFymd = ""
                        MisuLymd = ""
                        Dim sSaup1 As String = Trim(row("sn_saup") & "")
                        Dim sWeibgu1 As String = Trim(row("sn_weibgu") & "")
                        Dim sYmd1 As String = Trim(row("sn_ymd") & "")
                        Dim sFymd As String = Trim(row("sn_fymd") & "")
                        Dim sLymd As String = Trim(row("sn_lymd") & "")
                        Dim sChong As Double = Val(row("sn_chongkumak") & "")
                        Dim sChung As Double = Val(row("sn_chungkumak") & "")
                        Dim sBon As Double = Val(row("sn_boninkumak") & "")
                        Dim sBigup As Double = Val(row("sn_bigupkumak") & "")
                        Dim sAll100 As Double = Val(row("sn_all100") & "")
                        Dim sSunapGu As String = Trim(row("sn_sunapgu") & "")
                        Dim sexKumak As Double = Val(row("sn_kumak1") & "")
                        Dim sNum1 As String = Trim(row("sn_num1") & "")
                        Dim MisuKumak As Double = Val(row("sn_misukumak") & "")
                        ' The key joins sn_num1, the service period and the five amount fields.
                        ' Two consecutive rows with equal keys count as duplicates.
                        Dim rowKey As String = String.Format("{0}|{1}|{2}|{3}|{4}|{5}|{6}|{7}",
                                                         sNum1, sFymd, sLymd, sChong, sChung, sBon, sBigup, sAll100)
                        ' For a duplicate that is not a '6' row, stepping nrow back makes this row
                        ' reuse the previous entry. Cash, Card, CashYong and DcKumak then add onto
                        ' that entry through +=, while Chong, Bon and the other total fields are
                        ' overwritten with this row's values.
                        If dupKey <> "" AndAlso
                            dupKey = rowKey AndAlso
                            sSunapGu <> "6" Then
                            nrow = nrow - 1
                            dupKey = ""
                        End If

                        ' Grows the array one slot at a time. After a duplicate, this keeps the
                        ' same size.
                        ReDim Preserve PayR(nrow)
                        With PayR(nrow)
                            ' A '6' row shows its payment date with a "(미수수납)" suffix. Its Bigo
                            ' period is taken from the earliest misu dates linked to it by
                            ' ms_snauto.
                            If sSunapGu = "6" Then      '납입취소
                                .Symd = Trim(row("sn_ymd") & "")
                                .Eymd = Trim(row("sn_ymd") & "") & "(미수수납)"
                                ' MIN without GROUP BY returns one row even when nothing matches.
                                ' The values are then NULL, which & "" turns into "", so the Bigo
                                ' falls back to sn_fymd and sn_lymd.
                                sSql = " SELECT min(ms_fymd) as msFymd, min(ms_lymd) as msLymd FROM misu "
                                sSql = sSql & " WHERE ms_chart = '" & MySqlHelper.EscapeString(Chart & "") & "' "
                                sSql = sSql & " AND ms_snauto = '" & MySqlHelper.EscapeString(Trim(row("sn_auto") & "")) & "' "
                                Dim dt1 As DataTable = My_SELECT(myCon, sSql, WSREC.DBDir)
                                If dt1.Rows.Count > 0 Then
                                    For Each row1 As DataRow In dt1.Rows
                                        MisuFymd = Trim(row1("msFymd") & "")
                                        MisuLymd = Trim(row1("msLymd") & "")
                                    Next
                                End If
                                dt1 = Nothing

                            ElseIf sSunapGu = "5" Then
                                ' Val followed by Trim turns the date back into a plain digit
                                ' string. An empty field becomes "0", and anything after the
                                ' leading digits is dropped.
                                .Symd = Trim(Val(row("sn_ymd") & ""))
                                .Eymd = Trim(Val(row("sn_ymd") & "")) & "(환불)"

                            Else
                                .Symd = Trim(Val(row("sn_fymd") & ""))
                                .Eymd = Trim(Val(row("sn_lymd") & ""))
                            End If
                            ' chkSn overrides whatever dates the branches above chose, so both
                            ' Symd and Eymd become the payment date.
                            If chkSn.Checked = True Then
                                .Symd = Trim(Val(row("sn_ymd") & ""))
                                .Eymd = Trim(Val(row("sn_ymd") & ""))
                            End If
                            ' Formats yyyymmdd as yyyy.mm.dd, for example 20230301 becomes
                            ' 2023.03.01. Weibgu "2" gets a single date; any other value gets a
                            ' range such as 2023.03.01~2023.03.31.
                            If MisuFymd = "" Then
                                If row("sn_weibgu") & "" = "2" Then
                                    .Bigo = Strings.Left(Trim(row("sn_fymd") & ""), 4) & "." &
                                        Mid(Trim(row("sn_fymd") & ""), 5, 2) & "." &
                                        Strings.Right(Trim(row("sn_fymd") & ""), 2)
                                Else
                                    .Bigo = Strings.Left(Trim(row("sn_fymd") & ""), 4) & "." &
                                        Mid(Trim(row("sn_fymd") & ""), 5, 2) & "." &
                                        Strings.Right(Trim(row("sn_fymd") & ""), 2) & "~" &
                                            Strings.Left(Trim(row("sn_lymd") & ""), 4) & "." &
                                            Mid(Trim(row("sn_lymd") & ""), 5, 2) & "." &
                                            Strings.Right(Trim(row("sn_lymd") & ""), 2)
                                End If
                            Else
                                If row("sn_weibgu") & "" = "2" Then
                                    .Bigo = Strings.Left(Trim(MisuFymd & ""), 4) & "." &
                                            Mid(Trim(MisuFymd & ""), 5, 2) & "." &
                                            Strings.Right(Trim(MisuFymd & ""), 2)
                                Else
                                    .Bigo = Strings.Left(Trim(MisuFymd & ""), 4) & "." &
                                            Mid(Trim(MisuFymd & ""), 5, 2) & "." &
                                            Strings.Right(Trim(MisuFymd & ""), 2) & "~" &
                                        Strings.Left(Trim(MisuLymd & ""), 4) & "." &
                                        Mid(Trim(MisuLymd & ""), 5, 2) & "." &
                                        Strings.Right(Trim(MisuLymd & ""), 2)
                                End If
                            End If

                            wonmuNo = Trim(row("sn_num1") & "")
                            Dim snchart As String = Trim(row("sn_chart") & "")
                            ' When sn_num1 is set, the amounts are summed over every row in this
                            ' year's table with the same sn_num1 and chart. This includes rows the
                            ' filters above excluded.
                            If wonmuNo <> "" Then
                                sSql = " SELECT SUM(sn_cash) as sn_cash, SUM(sn_card) as sn_card, SUM(sn_cashyongkumak) as sn_cashyongkumak, "
                                sSql = sSql & " SUM(sn_dckumak) as sn_dckumak FROM " & TableName & " "
                                sSql = sSql & " WHERE sn_num1 = '" & MySqlHelper.EscapeString(wonmuNo & "") & "' and sn_chart = '" & MySqlHelper.EscapeString(snchart & "") & "' "
                                sSql = sSql & " GROUP BY sn_num1   "
                                Dim dtWm As DataTable = My_SELECT(myCon, sSql, WSREC.DBDir)
                                If dtWm.Rows.Count > 0 Then
                                    For Each rowwm As DataRow In dtWm.Rows
                                        dcCash = Val(rowwm("sn_cash") & "")
                                        CashYong = Val(rowwm("sn_cashyongkumak") & "")
                                        Card = Val(rowwm("sn_card") & "")
                                        dcCard = Val(rowwm("sn_dckumak") & "")
                                    Next
                                End If
                                dtWm = Nothing
                            Else
                                dcCash = Val(row("sn_cash") & "")
                                CashYong = Val(row("sn_cashyongkumak") & "")
                                Card = Val(row("sn_card") & "")
                                dcCard = Val(row("sn_dckumak") & "")
                            End If
                            .Card += Card
                            ' A refund ('5') row subtracts its cash instead of adding it. Card,
                            ' CashYong and DcKumak are still added as positive values.
                            If sSunapGu = "5" Then
                                .Cash += (-dcCash)
                            Else
                                .Cash += dcCash
                            End If
                            .CashYong += CashYong
                            .DcKumak = .DcKumak + dcCard
                            .Weibgu = Trim(row("sn_weibgu") & "")

                            ' Passes the entry's four amount fields by reference, so misu payments
                            ' matching this row add directly onto them.
                            If chkMisu.Checked AndAlso MisuKumak > 0 Then
                                misuSunapCalculate(sSaup1, sWeibgu1, SnAuto, Chart, sYmd1, .Cash, .CashYong, .Card, .DcKumak)
                            End If
                            ' A '6' row keeps its total fields at their defaults and clears
                            ' dupKey. A following identical row therefore starts a new entry.
                            If sSunapGu <> "6" Then '납입 취소자 제외
                                .Chong = sChong
                                .Chung = sChung
                                .Bon = sBon
                                .Bigup = sBigup
                                .All100 = sAll100
                                .exKumak = sexKumak
                                ' sn_kumak1 is deducted from Chong, Bon and Bigup, and Bigup alone
                                ' is floored at 0. The same amount is then drawn down from Cash,
                                ' Card, CashYong and DcKumak in that order. For example, with
                                ' kumak1 15000, Cash 10000 and Card 20000, Cash becomes 0 and Card
                                ' becomes 15000. Refund rows skip this deduction.
                                If .exKumak > 0 AndAlso
                                    Trim(sSunapGu) <> "5" Then
                                    .Chong = .Chong - .exKumak
                                    .Bon = .Bon - .exKumak
                                    .Bigup = .Bigup - .exKumak
                                    If .Bigup < 0 Then
                                        .Bigup = 0
                                    End If
                                    TotKumak = .exKumak
                                    ' Each bucket below is used only while it is positive and some
                                    ' amount is still left to deduct.
                                    If .Cash > 0 AndAlso TotKumak > 0 Then
                                        If .Cash - TotKumak < 0 Then
                                            TotKumak -= .Cash
                                            .Cash = 0
                                        Else
                                            .Cash = .Cash - TotKumak
                                            TotKumak = 0
                                        End If
                                    End If
                                    If .Card > 0 AndAlso TotKumak > 0 Then
                                        If .Card - TotKumak < 0 Then
                                            TotKumak -= .Card
                                            .Card = 0
                                        Else
                                            .Card = .Card - TotKumak
                                            TotKumak = 0
                                        End If
                                    End If
                                    If .CashYong > 0 AndAlso TotKumak > 0 Then
                                        If .CashYong - TotKumak < 0 Then
                                            TotKumak -= .CashYong
                                            .CashYong = 0
                                        Else
                                            .CashYong = .CashYong - TotKumak
                                            TotKumak = 0
                                        End If
                                    End If
                                    If .DcKumak > 0 AndAlso TotKumak > 0 Then
                                        If .DcKumak - TotKumak < 0 Then
                                            TotKumak -= .DcKumak
                                            .DcKumak = 0
                                        Else
                                            .DcKumak = .DcKumak - TotKumak
                                            TotKumak = 0
                                        End If
                                    End If
                                End If
                                ' Remembers this row's key so that the next row can be merged with
                                ' it.
                                dupKey = rowKey
                            Else
                                dupKey = ""
                            End If
                        End With
                        ' Every row moves to a new slot, '6' rows included. A duplicate that
                        ' stepped nrow back lands back on the same index it started from.
                        nrow += 1
                    Next
                End If
                dt.Dispose()
                dt = Nothing

            End If
            i = i + 1
            ' Rebuilds tYear from the incremented year, for example 2023 becomes "202401".
            tYear = Format(i, "0000") & "01"
        Loop
    End Sub
    '***************************************************************************************************************
    Private Function misuSunapCalculate(Saup As String, Weibgu As String, snAuto As Double, Chart As String, Msymd As String,
                                 ByRef cashKumak As Double, ByRef cashYongKumak As Double, ByRef cardKumak As Double,
                                 ByRef dcKumak As Double) As Boolean
        Dim sSql As String
        Dim dt As DataTable

        sSql = " SELECT * FROM misu 
                WHERE ms_saup = '" & MySqlHelper.EscapeString(Saup & "") & "' 
                AND ms_weibgu = '" & MySqlHelper.EscapeString(Weibgu & "") & "'
                AND ms_chart = '" & MySqlHelper.EscapeString(Chart & "") & "'
                AND ms_prevauto = " & snAuto & " 
                AND ms_ymd = '" & MySqlHelper.EscapeString(Msymd & "") & "' "
        dt = My_SELECT(myCon, sSql, WSREC.DBDir)
        If dt.Rows.Count < 1 Then
            misuSunapCalculate = False
            dt.Dispose()
            dt = Nothing
            Return False
        End If
        ' Several matching misu rows all accumulate into the same totals.
        For Each row As DataRow In dt.Rows
            cashKumak += row("ms_cash")
            cashYongKumak += row("ms_cashyong")
            cardKumak += row("ms_card")
            dcKumak += row("ms_dckumak")
        Next
        dt.Dispose()
        dt = Nothing
        Return True
    End Function
    Private Sub frmPayList_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' plogAuto was set by the load handler. A value of 0 or less means there is no open log
        ' entry to close.
        If jusrR.plogAuto > 0 Then
            LoginLogInsert_Out(CInt(jusrR.plogAuto))
        End If
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Fills the year list from 2000 through next year and sets the date pickers to January 1
    ''' through December 31 of the current year.
    ''' </summary>
    Private Sub frmJinap00_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.cmbSaup.Items.Clear()
        Me.cmbYear.Items.Clear()
        Call SaupSeek()
        Dim year As String = Format(Date.Now, "yyyy")
        Dim i As Integer
        Dim iYear As Integer
        Dim syYmd As String
        Dim eyYmd As String
        iYear = CInt(year) + 1
        For i = 2000 To iYear
            Me.cmbYear.Items.Add(i)
        Next
        cmbYear.SelectedText = year
        syYmd = year & "-01-01"
        eyYmd = year & "-12-31"
        Me.dtpSymd.Value = System.Convert.ToDateTime(syYmd)
        Me.dtpEymd.Value = System.Convert.ToDateTime(eyYmd)
        ' A single saup item leaves nothing to choose, so the combo is locked. This check depends
        ' on SaupSeek having filled it first.
        If Me.cmbSaup.Items.Count = 1 Then
            Me.cmbSaup.Enabled = False
        End If

        ' Stores the login-log key that the FormClosed handler uses for the matching logout entry.
        Me.jusrR.plogAuto = LoginLogInsert(Me.jusrR, "진료비납입확인서")

    End Sub
    ''' <summary>
    ''' Choosing optWe clears and locks chkIng and chkSn, so neither filter applies in that mode.
    ''' </summary>
    Private Sub optWe_Click(sender As Object, e As EventArgs) Handles optWe.Click
        If Me.optWe.Checked = True Then
            Me.chkIng.Checked = False
            Me.chkSn.Checked = False
            Me.chkIng.Enabled = False
            Me.chkSn.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' optIb and optAll unlock the two checkboxes but still reset them to unchecked.
    ''' </summary>
    Private Sub optIb_Click(sender As Object, e As EventArgs) Handles optIb.Click
        If Me.optIb.Checked = True Then
            Me.chkIng.Checked = False
            Me.chkSn.Checked = False
            Me.chkIng.Enabled = True
            Me.chkSn.Enabled = True
        End If
    End Sub
    Private Sub optAll_Click(sender As Object, e As EventArgs) Handles optAll.Click
        If Me.optAll.Checked = True Then
            Me.chkIng.Checked = False
            Me.chkSn.Checked = False
            Me.chkIng.Enabled = True
            Me.chkSn.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Despite its name, this handler runs on a double-click. It copies grid columns 0, 1 and 3 of
    ''' the active row into the chart, name and jumin text boxes; column 2 is not used.
    ''' </summary>
    Private Sub Spr_CellClick(sender As Object, e As CellClickEventArgs) Handles Spr.CellDoubleClick
        Dim tChart As String
        Dim tSuname As String
        Dim tJumin As String
        With Spr.ActiveSheet
            tChart = Trim(.Cells(.ActiveRowIndex, 0).Value)
            tSuname = Trim(.Cells(.ActiveRowIndex, 1).Value)
            tJumin = Trim(.Cells(.ActiveRowIndex, 3).Value)
        End With
        Me.txtChart.Text = tChart
        Me.txtSuname.Text = tSuname
        Me.txtJumin.Text = tJumin
    End Sub
End Class
