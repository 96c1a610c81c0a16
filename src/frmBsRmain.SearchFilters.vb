' Sets up and maintains the search filters of a bed-usage statistics form: a grouping choice, a
' ward choice and a checklist of items to report on. It also checks the date range before a search
' runs. Choosing a grouping rebuilds the checklist from the bsbase and bs tables. For room totals,
' it also rebuilds the ward list and then lists the rooms of the chosen ward. Both lookups keep
' only bs rows whose period covers the chosen end date, so the lists change only when a grouping
' or ward is chosen again.
Imports pelnodexControls.cControls
Imports System.Windows.Forms
Imports ConvenientLib
Imports pelnodexModCommon

Partial Public Class frmBsRmain
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Declared WithEvents so that Handles clauses, such as the search button's Click below, can
    ''' bind to these controls.
    ''' </summary>
    Public WithEvents dtpEYmd As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Public WithEvents dtpSYmd As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Public WithEvents btnSearch As DevComponents.DotNetBar.ButtonX
    Public WithEvents btnGraph As DevComponents.DotNetBar.ButtonX
    Public WithEvents btnReset As DevComponents.DotNetBar.ButtonX
    Public WithEvents btnExit As DevComponents.DotNetBar.ButtonX
    Public WithEvents btnPrint As DevComponents.DotNetBar.ButtonX
    Public WithEvents btnExcel As DevComponents.DotNetBar.ButtonX

    ''' <summary>
    ''' Each entry's position is what the handlers compare SelectedIndex against: grouping 0 is room
    ''' totals, 1 ward, 2 station, 3 station detail and 4 operation type. Reordering these entries
    ''' changes which branch runs.
    ''' </summary>
    Friend Sub firstsetting()

        cmbSearchGubun.Items.Clear()
        cmbSearchGubun.Items.Add("병실별합계")
        cmbSearchGubun.Items.Add("병동별")
        cmbSearchGubun.Items.Add("스테이션별")
        cmbSearchGubun.Items.Add("스테이션별(상세)")
        cmbSearchGubun.Items.Add("운영형태별")

        cmbSearchWay.Items.Clear()
        cmbSearchWay.Items.Add("일자별")
        cmbSearchWay.Items.Add("월별")
        cmbSearchWay.Items.Add("연도별")

        ' The start is midnight 30 days back, while the end carries the current time of day.
        dtpSYmd.Value = Date.Today.AddDays(-30)
        dtpEYmd.Value = Now

    End Sub

    Private Sub cmbSearchGubun_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbSearchGubun.SelectedIndexChanged
        ' Clearing chkAll here and setting it again at the end gives its change event a fresh
        ' False-to-True change after the lists are rebuilt.
        chkAll.Checked = False
        clbBoxSetting()

        If cmbSearchGubun.SelectedIndex = 0 Then
            cmbbsGubun.Enabled = True
            btnGraph.Enabled = True
            ' Entry 0 is the "전체" item that clbBoxSetting just added. If this changes the
            ' selection, the ward handler clears and reloads the room list.
            cmbbsGubun.SelectedIndex = 0
        ElseIf cmbSearchGubun.SelectedIndex = 1 Then

            cmbbsGubun.Text = ""
            cmbbsGubun.Enabled = False
            btnGraph.Enabled = True

        ElseIf cmbSearchGubun.SelectedIndex = 2 Then
            cmbbsGubun.Text = ""
            cmbbsGubun.Enabled = False
            btnGraph.Enabled = True
        ElseIf cmbSearchGubun.SelectedIndex = 3 Then
            cmbbsGubun.Text = ""
            cmbbsGubun.Enabled = False
            ' Station detail is the only grouping that disables the graph button.
            btnGraph.Enabled = False
        ElseIf cmbSearchGubun.SelectedIndex = 4 Then
            cmbbsGubun.Text = ""
            cmbbsGubun.Enabled = False
            btnGraph.Enabled = True
        End If
        chkAll.Checked = True
    End Sub


    ''' <summary>
    ''' Reacts only in room-totals mode, because the other groupings keep the ward combo disabled
    ''' and empty.
    ''' </summary>
    Private Sub cmbbsGubun_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbbsGubun.SelectedIndexChanged
        If cmbSearchGubun.SelectedIndex = 0 Then
            chkAll.Checked = False
            clbBox.Items.Clear()
            bsilcbSeting()
            chkAll.Checked = True
        End If

    End Sub

    ''' <summary>
    ''' Appends to clbBox without clearing it, so callers clear the list first. eymd defaults to the
    ''' end picker formatted as yyyyMMdd.
    ''' </summary>
    Private Sub bsilcbSeting(Optional ByVal eymd As String = "")

        Dim bs As New modBsOpRate.BedUsageRecord
        Dim dt As DataTable

        Dim sntStD As String = Format(dtpSYmd.Value, "yyyyMMdd")
        If eymd = "" Then
            eymd = Format(dtpEYmd.Value, "yyyyMMdd")
        End If
        Dim sNowD As String = Format(Date.Now, "yyyyMMdd")

        ' Fixed-width yyyyMMdd strings compare in date order, so a room is listed when its start
        ' is at or before eymd and its end is at or after eymd.
        Dim strSql As String =
         " select bs_sil" &
         " FROM bs where " &
         " bs_symd <= '" & eymd & "' AND bs_eymd >= '" & eymd & "' "
        ' The ward filter applies when a ward is selected or typed, unless it is "전체". The text is
        ' escaped before it is embedded in the SQL.
        If cmbbsGubun.SelectedIndex > 0 Or cmbbsGubun.Text <> "" Then
            If cmbbsGubun.Text <> "전체" Then
                strSql = strSql & " AND bs_dong = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(cmbbsGubun.Text) & "' "
            End If
        End If

        strSql = strSql & "ORDER BY bs_sil ASC "

        dt = modCommon.My_SELECT(modCommon.myCon, strSql, modCommon.WSREC.DBDir)

        For Each row As DataRow In dt.Rows
            bs.bsil = row("bs_sil")
            clbBox.Items.Add(bs.bsil)
        Next

        dt = Nothing

    End Sub

    Private Sub clbBoxSetting()
        Dim bs As New modBsOpRate.BedUsageRecord
        Dim dt As DataTable
        Dim sntStD As String = Format(dtpSYmd.Value, "yyyyMMdd")
        Dim sntEnD As String = Format(dtpEYmd.Value, "yyyyMMdd")
        Dim sNowD As String = Format(Date.Now, "yyyyMMdd")

        Dim strSql As String

        strSql = " SELECT bsb_index, bsb_station, bs_dong, bs_sil, bs_symd, bs_eymd, bs_bed, bs_sex, bs_chamgo,bs_username, bs_gubun, bs_yewe "
        ' Joins each bs row to its ward's bsbase row and keeps rows valid on the end date whose
        ' bsb_index is '2'.
        strSql = strSql & " FROM bsbase, bs WHERE bsbase.bsb_ward = bs.bs_dong  " &
            " and bs_symd <= '" & sntEnD & "' And bs_eymd >= '" & sntEnD & "' and bsb_index = '2' "

        ' Rebuilds the ward combo from one row per ward, with "전체" first so that index 0 means no
        ' ward filter.
        If cmbSearchGubun.SelectedIndex = 0 Then
            strSql = strSql & " GROUP BY bs_dong "
            dt = modCommon.My_SELECT(modCommon.myCon, strSql, modCommon.WSREC.DBDir)

            cmbbsGubun.Items.Clear()
            cmbbsGubun.Items.Add("전체")
            For Each row As DataRow In dt.Rows
                bs.bdong = row("bs_dong")

                cmbbsGubun.Items.Add(bs.bdong)
            Next
            dt = Nothing

        ElseIf cmbSearchGubun.SelectedIndex = 1 Then
            strSql = strSql & " GROUP BY bs_dong "
            strSql = strSql & " ORDER BY bs_dong asc "
        ElseIf cmbSearchGubun.SelectedIndex = 2 Then
            strSql = strSql & " GROUP BY bsb_station "
            strSql = strSql & "ORDER BY bsb_station asc "
        ElseIf cmbSearchGubun.SelectedIndex = 3 Then
            strSql = strSql & " GROUP BY bsb_station "
            strSql = strSql & "ORDER BY bsb_station asc "
        ElseIf cmbSearchGubun.SelectedIndex = 4 Then
            strSql = strSql & " GROUP BY bs_gubun "
            strSql = strSql & "ORDER BY bs_gubun asc "
        End If

        ' Returns one row per distinct grouping value. In room-totals mode this repeats the ward
        ' query, and no case below matches index 0, so it adds nothing.
        dt = modCommon.My_SELECT(modCommon.myCon, strSql, modCommon.WSREC.DBDir)
        clbBox.Items.Clear()
        For Each row As DataRow In dt.Rows
            bs.station = row("bsb_station")
            bs.bdong = row("bs_dong")
            bs.gubun = row("bs_gubun")
            Select Case cmbSearchGubun.SelectedIndex
                Case 1
                    clbBox.Items.Add(bs.bdong)
                Case 2, 3
                    clbBox.Items.Add(bs.station)
                Case 4
                    ' Codes "0" to "7" map to labels; any other code adds no item.
                    Select Case bs.gubun
                        Case "0"
                            clbBox.Items.Add("일반병실")
                        Case "1"
                            clbBox.Items.Add("1인실")
                        Case "2"
                            clbBox.Items.Add("2인실")
                        Case "3"
                            clbBox.Items.Add("3인실")
                        Case "4"
                            clbBox.Items.Add("4인실")
                        Case "5"
                            clbBox.Items.Add("5인이상")
                        Case "6"
                            clbBox.Items.Add("특실")
                        Case "7"
                            clbBox.Items.Add("응급실")
                    End Select

            End Select

        Next

        ' In room-totals mode, the list is filled with rooms after the clear above.
        If cmbSearchGubun.SelectedIndex = 0 Then
            bsilcbSeting()
        End If

        dt = Nothing
    End Sub

    Private Sub btnJupsu_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        ' Now includes the time of day, so the end's time also counts. A rejected end is reset to
        ' the current moment.
        If dtpEYmd.Value > Now Then
            modCommon.Msg("종료날짜를 오늘 이후로 할 수 없습니다!", MessageBoxButtons.OK, 1, "")
            dtpEYmd.Value = Now
            Exit Sub
        ElseIf dtpEYmd.Value.Date > dtpSYmd.Value.Date.AddYears(1) Then
            If cmbSearchWay.SelectedIndex = 1 Then
                modCommon.Msg("월별 계산은 1년까지만 가능합니다.", MessageBoxButtons.OK, 1, "")
                Exit Sub
            End If

        End If

        SearchBR(1)
    End Sub


End Class
