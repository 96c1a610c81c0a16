' Sets up the form's filters and tabs when it opens, and holds helper routines used by its list
' tabs. The load handler centres the window and fills the filter combo boxes with fixed coded
' entries. It sets default date, time and quarter filters, shows or hides tabs according to setup
' flags, writes a login log entry, and sets FormLoadChk last. The helpers look up a chart's black
' flag, check a minute value, blank the count labels, fill the daily count grid with total and
' average rows, and move to a grid row by code prefix.
Imports pelnodexModCommon
Imports pelnodexModCommon.modCommon
Imports pelnodexModComSpread.modComSpread

Partial Public Class FrmRenraTia
    Inherits DevComponents.DotNetBar.OfficeForm

    Private Sub FrmRenraTia_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim aBunti As String
        Dim aTime As Integer

        ' Centres the form in the primary screen's working area; each division result is converted
        ' to Integer when it is assigned.
        Dim s As Rectangle = Screen.AllScreens(0).WorkingArea
        Me.Top = (s.Height - Me.Height) / 2
        s = Screen.AllScreens(0).WorkingArea
        Me.Left = (s.Width - Me.Width) / 2
        sprList.Tag = "-f"
        sprList1.Tag = "-f"
        sprList2.Tag = "-f"
        sprList3.Tag = "-f"
        sprList4.Tag = "-f"

        SpreadSetCursor(Me)

        With cmbYuhyung.Items
            .Clear()
            .Add("00 전     체")
            .Add("04 보     험")
            .Add("05 의료급여")
            .Add("06 일     반")
            .Add("07 자     보")
            .Add("08 산     재")
            .Add("09 보험100%")
        End With
        With cmbSex.Items
            .Clear()
            .Add("0 전 체")
            .Add("1 남 자")
            .Add("2 여 자")
        End With
        With cmbGongsang.Items
            .Clear()
            .Add("0 무")
            .Add("1 공 상 진 료")
            .Add("4 보훈(수급권자)")
            .Add("7 보훈(무자격자)")
            .Add("8 6.25참전및 예비역장군")
            .Add("9 군인및 공무원")
            .Add("C 차상위1종(희귀질환)")
            .Add("E 차상위2종(만성질환,18세미만)")
            .Add("F 차상위2종장애인(만성질환,18세미만)")
            .Add("H 희귀난치성질환 지원대상자")
            .Add("G 긴급복지의료 지원대상자")
        End With

        BohunComboSet(cmbBohun)
        cmbBohun.Text = ""

        ' The default time window runs from 00:00 to 23:59, which covers the whole day.
        txtSi1.Text = "00"
        txtBun1.Text = "00"
        txtSi2.Text = "23"
        txtBun2.Text = "59"

        Call SaupAdd()
        ' Setting index 0 right after filling assumes the combo has at least one item; on an empty
        ' list, SelectedIndex = 0 throws.
        ComboSet_Ward(cmbWard, True)
        cmbWard.SelectedIndex = 0
        cmbGubun.SelectedIndex = 0
        cmbYuhyung.SelectedIndex = 0
        cmbSex.SelectedIndex = 0

        StartDateInput.Value = Format(Date.Now, "yyyy-MM-dd")
        dtpEymd.Value = Format(Date.Now, "yyyy-MM-dd")
        TabList.SelectedTabIndex = 0
        ' Tab visibility changes only when the caption equals this exact text; the setup flags are
        ' compared to "Y" without regard to case.
        If Me.Text = "재원환자명부" Then
            If UCase(WSREC.Setup104) = "Y" Then
                TabList.Tabs(3).Visible = True
            Else
                TabList.Tabs(3).Visible = False
            End If
            If UCase(WSREC.Setup238) = "Y" Then
                TabList.Tabs(4).Visible = True
            Else
                TabList.Tabs(4).Visible = False
            End If
            Dim saupnum As String = saupSeekFromCombo()
            ' Val returns 0 for an empty or non-numeric code, so WKSREC is indexed only for a
            ' positive numeric code; otherwise tab 5 keeps its existing visibility.
            If Val(saupnum) > 0 Then
                If UCase(WKSREC(saupnum).kSetup4) = "Y" Then
                    TabList.Tabs(5).Visible = False
                Else
                    TabList.Tabs(5).Visible = True
                End If
            End If
        End If
        With sprList.ActiveSheet
            ' Zeroes the width of every column from the "주민번호" column through the last one, which
            ' hides them while their data stays in the sheet.
            .Columns(.Columns("주민번호").Index, .ColumnCount - 1).Width = 0
        End With

        If WSREC.Setup191 = "2" Then
            TabItem6.Visible = False
        End If
        FrmBDList.Dock = DockStyle.Fill
        pnlBDlist.Controls.Add(FrmBDList)
        ' Takes the four-digit year from the yyyyMMdd string; it is converted to a number when
        ' passed to New Date.
        aBunti = Microsoft.VisualBasic.Left(Now.ToString("yyyyMMdd"), 4)
        dtpYear.Value = New Date(aBunti, 1, 1)
        cmbBungi.Items.Add("1/4분기")
        cmbBungi.Items.Add("2/4분기")
        cmbBungi.Items.Add("3/4분기")
        cmbBungi.Items.Add("4/4분기")
        ' The last four digits are MMdd read as a number, so 20 July gives 720, which falls in
        ' 615–914 and selects 2/4. The year filter is always set to 1 January.
        aTime = Microsoft.VisualBasic.Right(Now.ToString("yyyyMMdd"), 4)
        Select Case aTime
            Case 315 To 614
                dtpYear.Value = New Date(aBunti, 1, 1)
                cmbBungi.Text = "1/4분기"
            Case 615 To 914
                dtpYear.Value = New Date(aBunti, 1, 1)
                cmbBungi.Text = "2/4분기"
            Case 915 To 1215
                dtpYear.Value = New Date(aBunti, 1, 1)
                cmbBungi.Text = "3/4분기"
            ' Catches 1216–1231 and 101–314. Dates up to 14 March fall in the previous year's
            ' fourth quarter: 10 February gives 210, so the year drops by one, while 20 December
            ' keeps the current year.
            Case Else
                If aTime >= 1 And aTime <= 314 Then
                    aBunti = aBunti - 1
                End If
                dtpYear.Value = New Date(aBunti, 1, 1)
                cmbBungi.Text = "4/4분기"
        End Select

        ' The log call's return value is stored on whichever user object matches the discharged
        ' checkbox.
        If DischargedCheck.Checked = True Then
            DischargeUser.plogAuto = LoginLogInsert(DischargeUser, Me.Text)
        Else
            ResidentUser.plogAuto = LoginLogInsert(ResidentUser, Me.Text)
        End If

        If DischargedCheck.Checked Then
            sprList.Sheets(0).Columns("퇴원수납여부").Visible = True
        Else
            chkYuhyungChange.Text = "유형변경 재원환자제외"
            chkYuhyungChange.Enabled = False
        End If

        If TabList.SelectedTabIndex = 0 Then
            chkYuhyungChange.Visible = True
        End If


        ' Set only after every control has its initial value.
        FormLoadChk = True

    End Sub

    ''' <summary>
    ''' Returns True only when a wj row exists for the chart and its wj_black value trims to "1". A
    ''' missing row gives False, and a failed query logs its SQL and also returns False. A Nothing
    ''' chart becomes empty through &amp; "" before it is escaped.
    ''' </summary>
    Private Function blackSeek(ByVal Chart As String) As Boolean
        Dim SqlStr As String = ""
        Dim tmpDt As DataTable

        Try
            SqlStr = " SELECT wj_black FROM wj "
            SqlStr += " WHERE wj_chart = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Chart & "") & "' "

            tmpDt = My_SELECT(myCon, SqlStr, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(SqlStr, True)
            blackSeek = False
            Exit Function
        End Try

        If tmpDt.Rows.Count = 0 Then
            blackSeek = False
        Else
            If Trim(tmpDt.Rows(0).Item("wj_black") & "") = "1" Then
                blackSeek = True
            Else
                blackSeek = False
            End If
        End If
        tmpDt.Dispose()
        tmpDt = Nothing
    End Function

    Private Function BunChk(ByVal Bun As String) As Boolean

        BunChk = True

        ' Bun is a string compared with numbers, so it is converted first. Values from 0 to 59
        ' pass, while "60" or "-1" show the message and return False.
        If Bun > 59 Or Bun < 0 Then
            Msg("시간을 확인하세요.!!!", MessageBoxButtons.OK, 1, "")
            BunChk = False
        End If

    End Function

    ''' <summary>
    ''' Blanks every count label, including the 100% label, before new counts are shown.
    ''' </summary>
    Private Sub CountClear()
        lblBohum.Text = ""
        lblBoho.Text = ""
        lblIlban.Text = ""
        lblJabo.Text = ""
        lblSanjae.Text = ""
        lblNum.Text = ""
        Percent100Label.Text = ""
    End Sub

    Private Sub DateInCount(ByVal sSaup As String, ByVal Symd As String, ByVal Eymd As String)
        Dim total As DateCountRecord = New DateCountRecord()
        Dim avg As DateCountRecord = New DateCountRecord()
        Dim dayCount As Long
        ' Receives dayCount and total along with the per-date dictionary; the summary rows below
        ' read both.
        Dim dateDictionary As Dictionary(Of String, DateCountRecord) = YoyangCountManager.GetDateCountDict(sSaup, Symd, Eymd, dayCount, total)
        ' Clearing first makes each call rebuild the grid. It adds one row per date in dictionary
        ' order, then the total row, then the average row, which is the only row passed True.
        sprList3.ActiveSheet.RowCount = 0

        Dim pair As KeyValuePair(Of String, DateCountRecord)
        For Each pair In dateDictionary
            spreadInsert(Dtrim(pair.Key), pair.Value, False)
        Next
        spreadInsert("합계", total, False)

        avg.Clear()

        ' Each average is the per-day value rounded to two decimals, so a curCount total of 31
        ' over 30 days gives 1.03. Only type slots 4 through 9 and the overall total are averaged.
        For i As Integer = 4 To 9
            avg.YuhyungCounts(i).prevCount = RoundD(total.YuhyungCounts(i).prevCount / dayCount, 2, False, "")
            avg.YuhyungCounts(i).ibCount = RoundD(total.YuhyungCounts(i).ibCount / dayCount, 2, False, "")
            avg.YuhyungCounts(i).teCount = RoundD(total.YuhyungCounts(i).teCount / dayCount, 2, False, "")
            avg.YuhyungCounts(i).noonCount = RoundD(total.YuhyungCounts(i).noonCount / dayCount, 2, False, "")
            avg.YuhyungCounts(i).icuCount = RoundD(total.YuhyungCounts(i).icuCount / dayCount, 2, False, "")
            avg.YuhyungCounts(i).curCount = RoundD(total.YuhyungCounts(i).curCount / dayCount, 2, False, "")
        Next

        avg.TotalCount.prevCount = RoundD(total.TotalCount.prevCount / dayCount, 2, False, "")
        avg.TotalCount.ibCount = RoundD(total.TotalCount.ibCount / dayCount, 2, False, "")
        avg.TotalCount.teCount = RoundD(total.TotalCount.teCount / dayCount, 2, False, "")
        avg.TotalCount.noonCount = RoundD(total.TotalCount.noonCount / dayCount, 2, False, "")
        avg.TotalCount.icuCount = RoundD(total.TotalCount.icuCount / dayCount, 2, False, "")
        avg.TotalCount.curCount = RoundD(total.TotalCount.curCount / dayCount, 2, False, "")

        spreadInsert("평균", avg, True)
    End Sub

    ''' <summary>
    ''' Moves the active cell down through each data row from the top, scrolling as it goes, until
    ''' the cell in column ItCol starts with Code. On the first match it activates column 0 of that
    ''' row and returns True. With no match it returns False, and the active cell stays on the last
    ''' row scanned. An empty Code matches the first row, because a zero-length prefix always
    ''' compares equal.
    ''' </summary>
    Private Function FocusMove(ByVal ItCol As Integer, ByVal Code As String) As Boolean
        Dim i As Integer
        Dim myLen As Integer

        FocusMove = False

        myLen = Len(Code)
        With sprList.ActiveSheet
            For i = 0 To .GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data)
                .SetActiveCell(i, ItCol)
                sprList.ShowActiveCell(FarPoint.Win.Spread.VerticalPosition.Top, FarPoint.Win.Spread.HorizontalPosition.Nearest)
                sprList.Focus()
                If Microsoft.VisualBasic.Left(.Cells(i, ItCol).Value, myLen) = Code Then
                    FocusMove = True
                    .SetActiveCell(i, 0)
                    sprList.ShowActiveCell(FarPoint.Win.Spread.VerticalPosition.Top, FarPoint.Win.Spread.HorizontalPosition.Nearest)
                    sprList.Focus()
                    Exit Function
                End If
            Next i
        End With
    End Function

End Class
