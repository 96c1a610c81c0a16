Option Explicit On

Imports System.Drawing.Text
Imports welvaVik.PrintDrawing
Imports welvaVik.hwpman
Imports pelnodexModels
Imports pelnodexModCommon
Imports pelnodexModComSpread.modComSpread
Imports pelnodexControls
Imports pelnodexModCommon.BsBaseData

Partial Public Class FrmByungsil
    Inherits DevComponents.DotNetBar.OfficeForm

    Private Sub Name지출력_Click(sender As Object, e As EventArgs) Handles Name지출력.Click

        Dim NameRec As NamesRecord = Nothing

        Dim s As String = ""
        Dim dt As DataTable

        Dim sp As FarPoint.Win.Spread.SheetView = ResultSheet.ActiveSheet()
        Dim Row As Integer = sp.ActiveRowIndex

        ' Column 4 holds the chart number. A row without one is an empty bed and has nothing to
        ' print.
        If Trim(sp.Cells(Row, 4).Value) = "" Then Exit Sub

        With NameRec
            ' Replace strips the "-" separators, so yyyy-MM-dd text becomes yyyyMMdd, and the room
            ' text loses its hyphen.
            .Byungsil = Replace(sp.GetText(Row, 0), "-", "")        '병실
            .Jinchal = Trim(sp.GetText(Row, 1))                     '진찰
            .Suname = Trim(sp.GetText(Row, 3))                      '수진자명
            ' Pads the chart number to eight digits: "1234" becomes "00001234", the same format
            ' txtChart_KeyDown produces.
            .Chart = Format(myVal(Trim(sp.GetText(Row, 4))), "00000000")    '등록번호
            .Yuhyung = Trim(sp.GetText(Row, 5))                     '유형
            .Age = Trim(sp.GetText(Row, 6))                         '나이
            .Sex = Trim(sp.GetText(Row, 7))                         '성별
            .Ibymd = Replace(Trim(sp.GetText(Row, 8)), "-", "")     '입원일자
            .Opymd = Replace(Trim(sp.GetText(Row, 10)), "-", "")     '퇴원일자
            .Remark = Trim(sp.GetText(Row, 12))                     '비고

            ' Maps the short type labels in the grid to codes and full names. An unlisted label
            ' keeps its text, and its name stays unset.
            Select Case Trim(.Yuhyung)
                Case "보험" : .Yuhyung = "04" : .Yuhyungmyung = "건강보험"
                Case "의급" : .Yuhyung = "05" : .Yuhyungmyung = "의료급여"
                Case "일반" : .Yuhyung = "06" : .Yuhyungmyung = "일반"
                Case "자보" : .Yuhyung = "07" : .Yuhyungmyung = "자보"
                Case "산재" : .Yuhyung = "08" : .Yuhyungmyung = "산재"
                Case "100%" : .Yuhyung = "09" : .Yuhyungmyung = "보험100%"
                Case Else
            End Select

            ' Only the two Korean labels are converted to M or F. Any other value stays as shown
            ' in the grid.
            If Trim(.Sex) = "남자" Then .Sex = "M" Else If Trim(.Sex) = "여자" Then .Sex = "F"

            .jinchalMyung = doctorNameSeek(.Jinchal, Format(DateTime.Now, "yyyyMMdd"), .Kwamok)
            ' The department name is looked up only when Kwamok is non-empty after the doctor
            ' lookup.
            If .Kwamok <> "" Then
                .Kwamyung = KwamokNameSeek(myCon, .Kwamok)
            End If

            ' If the address query fails, the SQL is logged and nothing is printed.
            Try

                s = " SELECT wj_post, wj_juso, wj_bunji FROM wj "
                s = s & " WHERE wj_chart = '" & .Chart & "' "
                dt = My_SELECT(myCon, s, WSREC.DBDir)

            Catch ex As Exception
                ErrLog2(s, True)
                Exit Sub
            End Try

            ' A missing wj row still prints, with empty address fields.
            If dt.Rows.Count = 0 Then
                .Post = ""
                .Juso = ""
                .Bunji = ""
            Else
                .Post = Trim(dt.Rows(0)("wj_post") & "")
                .Juso = Trim(dt.Rows(0)("wj_juso") & "")
                .Bunji = Trim(dt.Rows(0)("wj_bunji") & "")
            End If
            dt.Dispose()
            dt = Nothing

            NamePrint(NameRec)
        End With

        sp = Nothing
    End Sub

    Private Sub sprIt_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles ResultSheet.CellClick

        ' A left click on a header sorts by that column. A right click on a header opens a search
        ' for that column, using its header text. A right click on a cell makes it active and
        ' opens the context menu at the mouse.
        If e.Button = MouseButtons.Left Then

            If e.ColumnHeader = True Then
                ResultSheet.ActiveSheet.AutoSortColumn(e.Column)
            End If

        Else

            Dim sp As FarPoint.Win.Spread.SheetView = ResultSheet.ActiveSheet

            If e.ColumnHeader = True Then
                SprSearchShow(ResultSheet, ResultSheet.ActiveSheetIndex, e.Column, sp.ColumnHeader.Cells(0, e.Column).Text)
            Else
                sp.SetActiveCell(e.Row, e.Column)
                mnuSub.Show(MousePosition, ToolStripDropDownDirection.BelowRight)
            End If
            sp = Nothing

        End If

    End Sub

    Private Sub sprIt_Change(sender As Object, e As FarPoint.Win.Spread.ChangeEventArgs) Handles ResultSheet.Change

        Dim sp As FarPoint.Win.Spread.SheetView = ResultSheet.ActiveSheet
        Dim Col As Integer = e.Column

        ' reSave is raised only for edits to the four editable surgery and remark columns.
        ' poSaveRtn writes only while it is set.
        Select Case Col
            Case sp.Columns("수술일자").Index, sp.Columns("Remark").Index, sp.Columns("수술명").Index, sp.Columns("비고").Index
                reSave = True
            Case Else
                reSave = False
        End Select

        sp = Nothing

    End Sub

    ''' <summary>
    ''' e is late-bound so both DialogKeyEventArgs and KeyEventArgs can pass through the same
    ''' KeyCode check. Enter saves the active cell and then sends Tab to move on.
    ''' </summary>
    Private Sub KeyDownEvent(e As Object)

        If e.KeyCode = Keys.Enter Then

            Dim sp As FarPoint.Win.Spread.SheetView = ResultSheet.ActiveSheet

            poSaveRtn(sp.ActiveRowIndex, sp.ActiveColumnIndex)
            sp = Nothing
            SendKeys.Send("{tab}")

        End If

    End Sub

    Private Sub sprIt_DialogKey(sender As Object, e As FarPoint.Win.Spread.DialogKeyEventArgs) Handles ResultSheet.DialogKey
        Call KeyDownEvent(e)
    End Sub

    Private Sub sprIt_KeyDown(sender As Object, e As KeyEventArgs) Handles ResultSheet.KeyDown
        Call KeyDownEvent(e)
    End Sub

    Private Sub sprIt_LeaveCell(sender As Object, e As FarPoint.Win.Spread.LeaveCellEventArgs) Handles ResultSheet.LeaveCell
        ' Leaving a cell saves it as well. Because poSaveRtn clears reSave after a write, pressing
        ' Enter and then leaving the cell writes only once.
        Call poSaveRtn(e.Row, e.Column)

    End Sub

    Private Sub poSaveRtn(Row As Integer, Col As Integer)

        ' Negative indexes, such as header positions, carry nothing to save.
        If Row < 0 Or Col < 0 Then Exit Sub

        Dim sp As FarPoint.Win.Spread.SheetView = ResultSheet.ActiveSheet

        Select Case Col
            Case sp.Columns("수술일자").Index, sp.Columns("Remark").Index, sp.Columns("수술명").Index, sp.Columns("비고").Index
                If reSave = True Then

                    Dim ibwonRec As ibwonRecord
                    ' Only rows whose first cell holds an admission record can be saved. Other
                    ' rows are skipped.
                    If TypeOf sp.Cells(Row, 0).Tag Is ibwonRecord Then
                        ibwonRec = sp.Cells(Row, 0).Tag

                        '환자정보가 없다면
                        If ibwonRec.Chart = "" Then
                            sp.Cells(Row, sp.Columns("수술일자").Index).Value = ""
                            sp.Cells(Row, sp.Columns("POD").Index).Value = ""
                            sp.Cells(Row, sp.Columns("Remark").Index).Value = ""
                            sp.Cells(Row, sp.Columns("수술명").Index).Value = ""
                            Exit Sub
                        End If

                        poSave(Row)

                        Dim susulymd As String = ""
                        Dim Pod As Integer
                        Dim Remark As String = ""
                        Dim Operation As String = ""
                        Dim etc1 As String = ""
                        Dim etc2 As String = Nothing

                        '지정된 환자의 수술의 POD정보를 읽어온다.
                        poReadFromChart(ibwonRec.Chart, ibwonRec.Ibymd, susulymd, Pod, Remark, Operation, etc1, etc2)

                        sp.Cells(Row, sp.Columns("수술일자").Index).Text = ""
                        ' The stored yyyyMMdd value is shown with hyphens by formatting its number
                        ' with the 0000-00-00 mask.
                        If susulymd <> "" Then sp.Cells(Row, sp.Columns("수술일자").Index).Text = Format(myVal(susulymd), "0000-00-00")
                        sp.Cells(Row, sp.Columns("POD").Index).Value = Format(myVal(CStr(Pod)), "#,###")
                        ' A surgery date with a POD of 0 is marked in red.
                        If Trim(susulymd) <> "" And Pod = 0 Then
                            sp.Cells(Row, sp.Columns("POD").Index).ForeColor = Color.Red
                        End If
                        reSave = False  'POD정보를 읽었으므로 초기화한다

                    End If
                End If
        End Select

        sp = Nothing

    End Sub

    ''' <summary>
    ''' Doubles backslashes and single quotes so a value can sit inside a quoted literal. For
    ''' example, O'Neil becomes O''Neil and a\b becomes a\\b. Backslashes are doubled first so the
    ''' quote step does not alter them again.
    ''' </summary>
    Private Function EscapeSql(value As String) As String
        Return Replace(Replace(value, "\", "\\"), "'", "''")
    End Function

    Private Sub poSave(Row As Integer)
        '비급여정보중 수술일자, remark, 수술명등을 po테이블에 저장한다.

        If CurrentUser.Bu <> "11" And CurrentUser.Bu <> "06" And CurrentUser.Part <> "9" Then Exit Sub

        Dim dt As DataTable
        Dim s As String = ""

        Dim sp As FarPoint.Win.Spread.SheetView = ResultSheet.ActiveSheet

        If TypeOf sp.Cells(Row, 0).Tag Is ibwonRecord Then
            'ibChart태그에 입원기록이 있다면
            Dim ibwonRec As ibwonRecord = sp.Cells(Row, 0).Tag

            Dim jebyung As String = "1"
            ' po_itgubun is "2" while TodayDischargeCheck is checked and "1" otherwise. Rows of
            ' each kind are stored and looked up separately.
            If TodayDischargeCheck.Checked = True Then jebyung = "2"

            Dim susulymd As String = Replace(Trim(sp.Cells(Row, sp.Columns("수술일자").Index).Value), "-", "")
            Dim remark As String = GetStr(Trim(sp.Cells(Row, sp.Columns("Remark").Index).Value), 0)
            Dim suMyung As String = GetStr(Trim(sp.Cells(Row, sp.Columns("수술명").Index).Value), 0)
            Dim biGo As String = Trim(sp.Cells(Row, sp.Columns("비고").Index).Value)

            ' Upper limit is today plus five years, as yyyyMMdd. Both sides have eight digits, so
            ' the string comparison orders them like dates.
            Dim curDate As String = Format(DateAdd("yyyy", 5, Format(DateTime.Now, "yyyy-MM-dd")), "yyyyMMdd")
            ' A date past the limit, or below the fixed lower bound, shows a message and aborts
            ' the save. A value that does not form a valid date is cleared and saved as empty.
            If Trim(susulymd) > Trim(curDate) Then
                Msg("수술일자 입력이 잘 못 되었습니다.!!", MessageBoxButtons.OK, 1, "")
                Exit Sub
            ElseIf Trim(susulymd) <> "" Then
                If IsDate(Format(myVal(susulymd), "0000-00-00")) = False Then
                    susulymd = ""
                ElseIf Trim(susulymd) < "19990101" Then
                    Msg("수술일자 입력이 잘 못 되었습니다.!!", MessageBoxButtons.OK, 1, "")
                    Exit Sub
                End If
            End If

            ' Looks for an existing row by chart, admission date, po_ymd and kind, and also by
            ' surgery date when one was entered.
            s = " SELECT po_chart FROM po "
            s = s & " WHERE po_chart = '" & ibwonRec.Chart & "' "
            s = s & " AND po_ibymd = '" & ibwonRec.Ibymd & "' "
            s = s & " AND po_ymd = '" & ibwonRec.Inymd & "' "
            If Trim(susulymd) <> "" Then
                s = s & " AND po_susulymd = '" & EscapeSql(susulymd) & "' "
            End If
            s = s & " AND po_itgubun = '" & jebyung & "' "
            dt = My_SELECT(myCon, s, WSREC.DBDir)

            If dt.Rows.Count = 0 Then
                '저장된 내용이 없으면 insert
                If Trim(ibwonRec.Inymd) = "" Then
                    ibwonRec.Inymd = Format(DateTime.Now, "yyyyMMdd")
                End If
                ' REPLACE INTO inserts, or overwrites a row with the same key. po_etc1 receives
                ' the 비고 value, and the other etc columns and po_upuser start empty.
                s = " REPLACE INTO po "
                s = s & " ( po_chart, po_ibymd, po_ymd, po_itgubun, po_susulymd, po_remark, po_operation, po_username, po_upuser, po_indate, po_update, po_etc1, po_etc2, po_etc3 ) "
                s = s & " VALUES ( "
                s = s & " '" & ibwonRec.Chart & "', '" & ibwonRec.Ibymd & "', '" & ibwonRec.Inymd & "', '" & jebyung & "', "
                s = s & " '" & EscapeSql(susulymd) & "', '" & EscapeSql(remark) & "', '" & EscapeSql(suMyung) & "', '" & CurrentUser.ID & "', '', "
                s = s & " DATE_FORMAT(now(),'%Y%m%d%H%i%s'), '', '" & EscapeSql(biGo) & "', '', '' ) "
                My_EXECUTE(myCon, s, WSREC.DBDir)

            Else
                ' The UPDATE is keyed on chart, admission date, po_ymd and kind only, without the
                ' surgery date, and rewrites date, remark, operation, 비고 and the audit fields.
                s = " UPDATE po SET "
                s = s & " po_susulymd = '" & EscapeSql(susulymd) & "', "
                s = s & " po_remark = '" & EscapeSql(remark) & "', "
                s = s & " po_operation = '" & EscapeSql(suMyung) & "', "
                s = s & " po_etc1 = '" & EscapeSql(biGo) & "', "
                s = s & " po_upuser = '" & CurrentUser.ID & "', "
                s = s & " po_update = DATE_FORMAT(now(),'%Y%m%d%H%i%s') "
                s = s & " WHERE po_chart = '" & ibwonRec.Chart & "' "
                s = s & " AND po_ibymd = '" & ibwonRec.Ibymd & "' "
                s = s & " AND po_ymd = '" & ibwonRec.Inymd & "' "
                s = s & " AND po_itgubun = '" & jebyung & "' "
                My_EXECUTE(myCon, s, WSREC.DBDir)

            End If
            dt.Dispose()
            dt = Nothing
        End If

        sp = Nothing

    End Sub

    Private Sub tabList_SelectedTabChanged(sender As Object, e As DevComponents.DotNetBar.TabStripTabChangedEventArgs) Handles tabList.SelectedTabChanged

        ' Tab changes during form setup do not reload the list.
        If _isLoaded = True Then
            listLoad()
        End If

    End Sub

    Private Sub txtChart_GotFocus(sender As Object, e As EventArgs) Handles txtChart.GotFocus
        txtChart.SelectionStart = 0
        txtChart.SelectionLength = Len(txtChart.Text)
    End Sub

    Private Sub txtChart_KeyDown(sender As Object, e As KeyEventArgs) Handles txtChart.KeyDown

        Select Case e.KeyCode
            Case Keys.Enter
                Dim s As String = Trim(txtChart.Text)
                ' Numeric input is padded to the eight-digit chart format, and the search targets
                ' column 4, the chart column. Focus and selection return to the box for the next
                ' entry.
                If IsNumeric(s) Then s = Format(myVal(s), "00000000")
                txtChart.Text = s
                FocusMove(4, s)
                Call txtChart.Focus()
                txtChart.SelectionStart = 0
                txtChart.SelectionLength = Len(txtChart.Text)
            Case Else
        End Select

    End Sub

    Private Sub txtSuname_GotFocus(sender As Object, e As EventArgs) Handles txtSuname.GotFocus
        txtSuname.SelectionStart = 0
        txtSuname.SelectionLength = Len(txtSuname.Text)
    End Sub

    Private Sub txtSuname_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSuname.KeyDown

        Select Case e.KeyCode
            Case Keys.Enter
                Dim s As String = Trim(txtSuname.Text)
                ' The name search targets column 3, the patient-name column of the result grid.
                FocusMove(3, s)
                Call txtSuname.Focus()
                txtSuname.SelectionStart = 0
                txtSuname.SelectionLength = Len(txtSuname.Text)
            Case Else
        End Select

    End Sub

    Private Sub txt_s3Suname_KeyDown(sender As Object, e As KeyEventArgs) Handles txt_s3Suname.KeyDown

        Select Case e.KeyCode
            Case Keys.Enter
                Dim s As String = Trim(txt_s3Suname.Text)
                FocusMove2(3, s)
                Call txt_s3Suname.Focus()
                txt_s3Suname.SelectionStart = 0
                txt_s3Suname.SelectionLength = Len(txt_s3Suname.Text)
            Case Else
        End Select

    End Sub

    Private Sub 병실변경하기_Click(sender As Object, e As EventArgs) Handles 병실변경하기.Click
        Call exChange()
    End Sub

    Private Sub 진료실변경하기_Click(sender As Object, e As EventArgs) Handles 진료실변경하기.Click
        Call exChange()
    End Sub

    Private Sub iiDefaultHeight_ValueChanged(sender As Object, e As EventArgs) Handles iiDefaultHeight.ValueChanged
        ' Clamps the row height to 20–300. The corrected value raises the event again, but it is
        ' then in range and stops.
        Select Case iiDefaultHeight.Value
            Case Is < 20
                iiDefaultHeight.Value = 20
            Case Is > 300
                iiDefaultHeight.Value = 300
        End Select
    End Sub

    Private Sub MakeChkPrintGu()
        Dim sheet = Me.ResultSheet.Sheets(0)
        Dim aryValue As New List(Of String)
        ' Each column whose Tag is a string gets a checked checkbox named and labeled with that
        ' string. Columns without such a Tag get no checkbox.
        For columnIndex = 0 To sheet.ColumnCount - 1
            If TypeOf sheet.Columns(columnIndex).Tag Is String Then
                Dim setting As String = sheet.Columns(columnIndex).Tag
                Dim chkBoxX = New DevComponents.DotNetBar.Controls.CheckBoxX With {.Name = setting, .Text = setting, .Checked = True, .TextColor = Color.Blue}
                chkBoxX.AutoSize = True
                flpnlPrintGu.Controls.Add(chkBoxX)
                AddHandler chkBoxX.CheckedChanged, AddressOf PrintGu_CheckedChanged
            End If
        Next
        sheet = Nothing
        Application.DoEvents()
        ByungsilPrintGubunSet()
    End Sub

    Private Sub PrintGu_CheckedChanged(sender As Object, e As EventArgs)

        ' Checkbox changes made while the form loads do not toggle columns.
        If _isLoaded = False Then Exit Sub

        Dim control As DevComponents.DotNetBar.Controls.CheckBoxX = DirectCast(sender, DevComponents.DotNetBar.Controls.CheckBoxX)
        Dim sheet = ResultSheet.Sheets(0)
        Dim itemName = control.Text
        ' The column is looked up by the checkbox text, which is its Tag string, and shown or
        ' hidden to match the box.
        sheet.Columns(itemName).Visible = control.Checked

        Dim allChk As Boolean
        ' allChk becomes True only if the loop reaches the end without finding an unchecked box.
        ' With no checkboxes it stays False.
        For n = 0 To flpnlPrintGu.Controls.Count - 1
            If DirectCast(flpnlPrintGu.Controls(n), DevComponents.DotNetBar.Controls.CheckBoxX).Checked = False Then
                allChk = False
                Exit For
            End If
            allChk = True
        Next
        If allChk = True Then
            chkPG_chkAll.Checked = True
        Else
            chkPG_chkAll.Checked = False
        End If

    End Sub

#Region "StationCombo"
    Private Sub StationComboSet()

        ' The current selection is kept before the rebuild and restored afterwards. Its value ""
        ' maps to the leading 전체 entry.
        Dim currentValue As String = csCombo.SelectedValue(cmbWard, 0)

        cmbWard.Items.Clear()
        csCombo.ItemsAdd(cmbWard, "00 전체", "")

        Dim stations As List(Of BsBaseModel) = BsBaseData.GetList("bsb_station, bsb_stationname", "AND bsb_index = '1' ORDER BY bsb_station")
        ' With no stations, only the 전체 entry remains.
        If stations.Count = 0 Then Exit Sub

        For Each model In stations
            csCombo.ItemsAdd(cmbWard, $"{model.station} {model.stationname}", model.station)
        Next

        If Trim(currentValue) <> "" Then
            csCombo.SelectedValue(cmbWard, 0) = currentValue
        End If

    End Sub
#End Region

#Region "DongCombo"
    Private Sub DongComboSet()

        Dim currentValue As String = csCombo.SelectedValue(cmbDong, 0)

        ' The dong list is limited to the current station when one is set. Otherwise it spans
        ' every station, grouped so each ward appears once.
        Dim stationSql As String = If(Station = "", "", $"AND bsb_station = '{Station}'")
        Dim sql As String = $"AND bsb_index = '2' {stationSql} GROUP BY bsb_ward ORDER BY bsb_ward"
        Dim dongs As List(Of BsBaseModel) = BsBaseData.GetList("bsb_ward, bsb_wardname", sql)

        cmbDong.Items.Clear()
        csCombo.ItemsAdd(cmbDong, "전체", "")

        If dongs.Count = 0 Then Exit Sub

        For Each model In dongs
            csCombo.ItemsAdd(cmbDong, model.wardname, model.ward)
        Next

        If currentValue <> "" Then
            csCombo.SelectedValue(cmbDong, 0) = currentValue
        End If

        ' If the old value no longer exists in the new list, selection falls back to 전체 at index
        ' 0.
        If csCombo.SelectedValue(cmbDong, 0) = "" Then
            cmbDong.SelectedIndex = 0
        End If

    End Sub

#End Region

#Region "JinchalCombo"

    Private Sub cmbWard_Enter(sender As Object, e As EventArgs) Handles cmbWard.Enter
        ' FormLoadchk is lowered during the rebuild so SelectedIndexChanged returns early instead
        ' of reloading the list for each change.
        FormLoadchk = False
        StationComboSet()
        FormLoadchk = True
    End Sub

    Private Sub jinchalComboSet()

        Dim s As String = Format(DateTime.Now, "yyyyMMdd")
        Dim sv As String = cmbJinchal.Text
        Dim dr As DataRow
        Dim dt As DataTable
        Dim sql As String
        Dim chk As String = ""

        cmbJinchal.Items.Clear()
        cmbJinchal.Items.Add("00 전 체")

        sql = " SELECT doctor_code, doctor_myung  FROM doctor "
        ' Keeps doctors who started on or before today and either have no stop date or stop today
        ' or later.
        sql = sql & " WHERE (( doctor_jungji = '' AND doctor_ymd <= '" & s & "' ) "
        sql = sql & " OR ( doctor_jungji <> '' AND doctor_ymd <= '" & s & "' AND doctor_jungji >= '" & s & "' )) "

        ' Ordering by code, then by start date descending, puts each doctor's newest record first.
        ' chk then skips that code's older rows, so each code appears once, with its latest name.
        sql = sql & " ORDER BY doctor_code ASC, doctor_ymd DESC "
        dt = My_SELECT(myCon, sql, WSREC.DBDir)

        If dt.Rows.Count = 0 Then
            dt.Dispose()
            dt = Nothing
            Exit Sub
        End If

        For Each dr In dt.Rows
            If Trim(chk) <> Trim(dr("doctor_code") & "") Then
                cmbJinchal.Items.Add(Trim(dr("doctor_code") & "") & " " & Trim(dr("doctor_myung") & ""))
                chk = Trim(dr("doctor_code") & "")
            End If
        Next

        ' The previous text is restored when there was one. Otherwise the 전체 entry is selected.
        If Trim(sv) <> "" Then
            cmbJinchal.Text = sv
        Else
            cmbJinchal.SelectedIndex = 0
        End If

        dt.Dispose()
        dt = Nothing

    End Sub

    Private Sub cmbJinchal_Enter(sender As Object, e As EventArgs) Handles cmbJinchal.Enter

        FormLoadchk = False
        jinchalComboSet()
        FormLoadchk = True

    End Sub

#End Region
    ''' <summary>
    ''' Shared by the ward and doctor combos. The dong list is rebuilt with the guard lowered, then
    ''' the list reloads once.
    ''' </summary>
    Private Sub cmbWard_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbJinchal.SelectedIndexChanged, cmbWard.SelectedIndexChanged
        If FormLoadchk = False Then Exit Sub

        FormLoadchk = False
        DongComboSet()
        FormLoadchk = True

        listLoad()

    End Sub

    Private Sub cmbDong_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbDong.SelectedIndexChanged
        If FormLoadchk = False Then Exit Sub
        listLoad()
    End Sub

    Private Sub btnPGsave_Click(sender As Object, e As EventArgs) Handles btnPGsave.Click
        PrintGubunSave()
        ' The saved choice takes effect at the next sign-in, not on the open form.
        pelnodexModCommon.modCommon.Msg("출력구분을 저장하였습니다. 재접속 시 적용됩니다!!", MessageBoxButtons.OK, 1, "")
    End Sub

    Private Sub PrintGubunSave()

        Dim settingList As New List(Of String)
        For Each control As Control In flpnlPrintGu.Controls
            If TypeOf control Is DevComponents.DotNetBar.Controls.CheckBoxX Then
                If DirectCast(control, DevComponents.DotNetBar.Controls.CheckBoxX).Checked = True Then
                    Dim setting As String = control.Text
                    settingList.Add(setting)
                End If
            End If
        Next
        ' Replaces the stored collection with the texts of the checked boxes only. Unchecked
        ' columns are dropped, and My.Settings.Save persists the new list.
        My.Settings.byungsil_PrintGubun = New Specialized.StringCollection
        For n As Integer = 0 To settingList.Count - 1
            My.Settings.byungsil_PrintGubun.Add(settingList(n))
        Next
        My.Settings.Save()
    End Sub

End Class
