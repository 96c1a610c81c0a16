' Event handlers for a report form with tabbed spreadsheet lists. Print permission is checked
' against DischargeUser or ResidentUser depending on DischargedCheck. Pressing Enter moves focus
' along a fixed chain: StartDateInput, txtSi1, txtBun1, dtpEymd, txtSi2, txtBun2, cmdStart1. Each
' hour and minute box is zero-padded and checked again when it loses focus. Selecting TabItem6, or
' changing the quarter while tab index 5 is active, runs ChangeYmd, which fills and locks the
' period inputs. Leaving for any other tab unlocks them, and handlers that check FormLoadChk do
' nothing until the form has finished loading.
Imports pelnodexModCommon.modCommon
Imports pelnodexControls
Imports pelnodexModels.modelWonmu
Imports pelnodexModels.modelRegister
Imports pelnodexVarSetup
Imports pelnodexModComSpread
Imports FarPoint.Win.Spread
Partial Public Class FrmRenraTia
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' The permission source follows the discharged filter: DischargeUser when DischargedCheck is
    ''' ticked, otherwise ResidentUser. Only an aPrint value that trims to "1" allows printing;
    ''' anything else shows a message and stops before the confirmation prompt.
    ''' </summary>
    Private Sub cmdPrint_Click(sender As Object, e As EventArgs) Handles cmdPrint.Click
        If DischargedCheck.Checked Then
            If Trim(DischargeUser.aPrint) <> "1" Then
                Msg(DischargeUser.Name + "님은 `인쇄`권한이 없습니다.!!" + ControlChars.NewLine + ControlChars.NewLine +
                    "권한관리자에게 문의하세요.!!")
                Exit Sub
            End If
        Else
            If Trim(ResidentUser.aPrint) <> "1" Then
                Msg(ResidentUser.Name + "님은 `인쇄`권한이 없습니다.!!" + ControlChars.NewLine + ControlChars.NewLine +
                    "권한관리자에게 문의하세요.!!")
                Exit Sub
            End If
        End If
        ' The selected tab index tells PrintToPaper which list to output.
        Dim intSelect As Integer = 0
        intSelect = TabList.SelectedTabIndex

        If Msg("출력하시겠습니까?", MessageBoxButtons.YesNo) = vbNo Then Exit Sub
        PrintToPaper(intSelect)
    End Sub

    ''' <summary>
    ''' Unlike cmdPrint, this calls PrintToPaper with True and skips both the permission check and
    ''' the Yes/No confirmation.
    ''' </summary>
    Private Sub cmdPrinter_Click(sender As Object, e As EventArgs) Handles cmdPrinter.Click
        Dim intSelect As Integer = 0
        intSelect = TabList.SelectedTabIndex

        PrintToPaper(intSelect, True)
    End Sub

    ''' <summary>
    ''' Both option handlers run the same test, so the combo is refilled by SaupAdd or JinchalAdd
    ''' according to whichever option ends up checked.
    ''' </summary>
    Private Sub optJinchal_CheckedChanged(sender As Object, e As EventArgs) Handles optJinchal.CheckedChanged
        If optSaup.Checked Then
            SaupAdd()
        Else
            JinchalAdd()
        End If
    End Sub

    Private Sub optSaup_CheckedChanged(sender As Object, e As EventArgs) Handles optSaup.CheckedChanged
        If optSaup.Checked Then
            SaupAdd()
        Else
            JinchalAdd()
        End If
    End Sub


    ''' <summary>
    ''' Column 8 is ignored for every button. A left click on a column header sorts by that column.
    ''' A click with any other button on a data cell opens a search box: column 0 shows txtChart and
    ''' column 2 shows txtSuname.
    ''' </summary>
    Private Sub sprList_CellClick(sender As Object, e As CellClickEventArgs) Handles sprList.CellClick
        If e.Column = 8 Then Exit Sub
        If e.Button = MouseButtons.Left Then
            If e.ColumnHeader Then
                With sprList.ActiveSheet
                    .AutoSortColumn(e.Column)
                End With
            End If
        Else
            If e.RowHeader = False Then
                ' The column numbers here match the first argument later passed to FocusMove by
                ' the matching text box's Enter handler: 0 for txtChart, 2 for txtSuname.
                If e.Column = 0 Then
                    txtChart.Visible = True
                    txtSuname.Visible = False
                    txtChart.Text = ""
                    txtChart.Focus()
                ElseIf e.Column = 2 Then
                    txtChart.Visible = False
                    txtSuname.Visible = True
                    txtSuname.Text = ""
                    txtSuname.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub sprList1_CellClick(sender As Object, e As CellClickEventArgs) Handles sprList1.CellClick
        If e.Button = MouseButtons.Left AndAlso e.ColumnHeader Then
            With sprList1.ActiveSheet
                .AutoSortColumn(e.Column)
            End With
        End If
    End Sub


    Private Sub sprList2_CellClick(sender As Object, e As CellClickEventArgs) Handles sprList2.CellClick
        ' Any click on a row index above 0, or on column 8, returns before the header-sort test.
        If e.Row > 0 Or e.Column = 8 Then Exit Sub
        If e.Button = MouseButtons.Left AndAlso e.ColumnHeader Then
            With sprList2.ActiveSheet
                .AutoSortColumn(e.Column)
            End With
        End If
    End Sub


    Private Sub sprList3_CellClick(sender As Object, e As CellClickEventArgs) Handles sprList3.CellClick
        If e.Row > 0 Or e.Column = 8 Then Exit Sub
        If e.Button = MouseButtons.Left AndAlso e.ColumnHeader Then
            With sprList3.ActiveSheet
                .AutoSortColumn(e.Column)
            End With
        End If
    End Sub


    Private Sub sprList4_CellClick(sender As Object, e As CellClickEventArgs) Handles sprList4.CellClick
        If e.Row > 0 Or e.Column = 8 Then Exit Sub
        If e.Button = MouseButtons.Left AndAlso e.ColumnHeader Then
            With sprList4.ActiveSheet
                .AutoSortColumn(e.Column)
            End With
        End If
    End Sub

    ''' <summary>
    ''' Selecting all text on focus lets a typed value replace the old one instead of being appended
    ''' to it.
    ''' </summary>
    Private Sub txtbun1_GotFocus(sender As Object, e As EventArgs) Handles txtBun1.GotFocus
        txtBun1.SelectionStart = 0
        txtBun1.SelectionLength = Len(txtBun1.Text)
    End Sub

    Private Sub TxtBun1_Keydown(sender As Object, e As KeyEventArgs) Handles txtBun1.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub

        Dim strBun As String = ""

        ' myVal turns the text into a number and Format pads it to two digits. For example, "7"
        ' becomes "07", which is the value BunChk then validates.
        txtBun1.Text = Format(myVal(txtBun1.Text), "00")
        strBun = txtBun1.Text
        If strBun = "" Then txtBun1.Text = "00"
        ' A valid minute sends focus on to the end-date picker. An invalid one keeps focus in this
        ' box.
        If BunChk(strBun) Then
            dtpEymd.Focus()
        Else
            MessageBox.Show("시간을 확인하세요.!!!", "예 제 시 스 템 (주)", MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtBun1.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Leave repeats the padding and the check, so a value left without pressing Enter is still
    ''' normalised. Refocusing on failure stops the user from leaving the box with an invalid
    ''' minute.
    ''' </summary>
    Private Sub Txtbun1_Leave(sender As Object, e As EventArgs) Handles txtBun1.Leave

        txtBun1.Text = Format(myVal(txtBun1.Text), "00")

        If Not BunChk(txtBun1.Text) Then
            Msg("시간을 확인하세요.!!!")
            txtBun1.Focus()
        End If
    End Sub

    Private Sub txtbun2_GotFocus(sender As Object, e As EventArgs) Handles txtBun2.GotFocus
        txtBun2.SelectionStart = 0
        txtBun2.SelectionLength = Len(txtBun2.Text)
    End Sub

    Private Sub Txtbun2_Keydown(sender As Object, e As KeyEventArgs) Handles txtBun2.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub

        Dim strBun As String = ""

        txtBun2.Text = Format(myVal(txtBun2.Text), "00")
        strBun = txtBun2.Text

        ' "59" is the end-of-range default for the closing minute, as "00" is for the opening one.
        If strBun = "" Then txtBun2.Text = "59"

        If BunChk(strBun) Then
            ' A valid closing minute ends the Enter chain on cmdStart1.
            cmdStart1.Focus()
        Else
            Msg("시간을 확인하세요.!!!")
            txtBun2.Focus()
        End If
    End Sub

    Private Sub Txtbun2_Leave(sender As Object, e As EventArgs) Handles txtBun2.Leave
        txtBun2.Text = Format(myVal(txtBun2.Text), "00")
        If Not BunChk(txtBun2.Text) Then
            Msg("시간을 확인하세요.!!!")
            txtBun2.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Hiding txtSuname keeps only one search box visible at a time; TxtSuname_GotFocus does the
    ''' same for txtChart.
    ''' </summary>
    Private Sub TxtChart_GotFocus(sender As Object, e As EventArgs) Handles txtChart.GotFocus
        txtChart.SelectionStart = 0
        txtChart.SelectionLength = Len(txtChart.Text)
        txtSuname.Visible = False
    End Sub


    Private Sub TxtChart_KeyDown(sender As Object, e As KeyEventArgs) Handles txtChart.KeyDown
        Dim strValue As String
        Select Case e.KeyCode
            Case Keys.Enter
                ' The chart number is zero-padded to eight digits; for example, "42" becomes
                ' "00000042".
                txtChart.Text = Format(myVal(txtChart.Text), "00000000")

                strValue = Trim(txtChart.Text)

                ' FocusMove gets column 0 and the padded value. When it returns False, the box
                ' keeps focus with its text selected so a new number can be typed over it.
                If Not FocusMove(0, strValue) Then
                    txtChart.Focus()
                    txtChart.SelectionStart = 0
                    txtChart.SelectionLength = Len(txtChart.Text)
                End If
                Exit Sub
            Case Else
                Exit Sub
        End Select

    End Sub

    Private Sub txtsi1_GotFocus(sender As Object, e As EventArgs) Handles txtSi1.GotFocus
        txtSi1.SelectionStart = 0
        txtSi1.SelectionLength = Len(txtSi1.Text)
    End Sub

    Private Sub TxtSi1_Keydown(sender As Object, e As KeyEventArgs) Handles txtSi1.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub

        Dim strSi As String = ""

        txtSi1.Text = Format(myVal(txtSi1.Text), "00")
        strSi = txtSi1.Text
        ' "00" is the default opening hour. On success focus moves to the opening minute box.
        If strSi = "" Then txtSi1.Text = "00"
        If SiChk(strSi) Then
            txtBun1.Focus()
        Else
            Msg("시간을 확인하세요.!!!")
            txtSi1.Focus()
        End If
    End Sub

    Private Sub TxtSi1_Leave(sender As Object, e As EventArgs) Handles txtSi1.Leave

        txtSi1.Text = Format(myVal(txtSi1.Text), "00")
        If Not SiChk(txtSi1.Text) Then
            Msg("시간을 확인하세요.!!!")
            txtSi1.Focus()
        End If

    End Sub

    Private Sub txtsi2_GotFocus(sender As Object, e As EventArgs) Handles txtSi2.GotFocus
        txtSi2.SelectionStart = 0
        txtSi2.SelectionLength = Len(txtSi2.Text)
    End Sub

    Private Sub txtsi2_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSi2.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        Dim strSi As String = ""

        txtSi2.Text = Format(myVal(txtSi2.Text), "00")
        strSi = txtSi2.Text
        ' "23" is the default closing hour, paired with minute "59" for an end-of-day bound.
        If strSi = "" Then txtSi2.Text = "23"
        If SiChk(strSi) Then
            txtBun2.Focus()
        Else
            Msg("시간을 확인하세요.!!!")
            txtSi2.Focus()
        End If
    End Sub

    Private Sub txtsi2_Leave(sender As Object, e As EventArgs) Handles txtSi2.Leave
        txtSi2.Text = Format(myVal(txtSi2.Text), "00")
        If Not SiChk(txtSi2.Text) Then
            Msg("시간을 확인하세요.!!!")
            txtSi2.Focus()
        End If
    End Sub

    Private Sub TxtSuname_GotFocus(sender As Object, e As EventArgs) Handles txtSuname.GotFocus
        txtSuname.SelectionStart = 0
        txtSuname.SelectionLength = Len(txtSuname.Text)
        txtChart.Visible = False

    End Sub

    ''' <summary>
    ''' Unlike the chart box, the name text is only trimmed, not padded, before FocusMove gets it
    ''' with column 2.
    ''' </summary>
    Private Sub TxtSuname_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSuname.KeyDown
        Dim strValue As String
        Select Case e.KeyCode
            Case Keys.Enter
                strValue = Trim(txtSuname.Text)
                If Not FocusMove(2, strValue) Then
                    txtSuname.Focus()
                    txtSuname.SelectionStart = 0
                    txtSuname.SelectionLength = Len(txtSuname.Text)
                End If
                Exit Sub
            Case Else
                Exit Sub
        End Select
    End Sub

    ''' <summary>
    ''' Enter or Down on the start date moves to the opening hour box, starting the input chain.
    ''' </summary>
    Private Sub dtpSymd_KeyDown(sender As Object, e As KeyEventArgs) Handles StartDateInput.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter, Keys.Down
                txtSi1.Focus()
            Case Else
                Exit Sub
        End Select
    End Sub

    ''' <summary>
    ''' Enter or Down on the end date moves to the closing hour box.
    ''' </summary>
    Private Sub dtpEymd_KeyDown(sender As Object, e As KeyEventArgs) Handles dtpEymd.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter, Keys.Down
                txtSi2.Focus()
            Case Else
                Exit Sub
        End Select
    End Sub

    ''' <summary>
    ''' This fires after the tab has changed. The two named count tabs force the ward combo to its
    ''' first entry and lock it, and every other tab unlocks it.
    ''' </summary>
    Private Sub TabList_SelectedTabChanged(sender As Object, e As DevComponents.DotNetBar.TabStripTabChangedEventArgs) _
        Handles TabList.SelectedTabChanged
        If Not FormLoadChk Then Exit Sub
        Select Case e.NewTab.Text
            Case "요양병원건수", "완화의료건수"
                cmbWard.SelectedIndex = 0
                cmbWard.Enabled = False
            Case Else
                cmbWard.Enabled = True
        End Select

        ' chkYuhyungChange shows only on tab 0 when DischargedCheck is ticked. cmbBohun and its
        ' label show on tab 0 whatever the discharged state.
        If TabList.SelectedTabIndex = 0 And DischargedCheck.Checked Then
            chkYuhyungChange.Visible = True
        Else
            chkYuhyungChange.Visible = False
        End If

        If TabList.SelectedTabIndex = 0 Then
            lblBohun.Visible = True
            cmbBohun.Visible = True
        Else
            lblBohun.Visible = False
            cmbBohun.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' This fires before the switch and reads the incoming tab. Going to TabItem6 hands over to
    ''' ChangeYmd. Any other tab resets both dates to today and re-enables and re-shows the inputs
    ''' and checkboxes that ChangeYmd locks or hides, except DischargedCheck.
    ''' </summary>
    Private Sub TabList_SelectedTabChanging(sender As Object,
                                            e As DevComponents.DotNetBar.TabStripTabChangingEventArgs) _
        Handles TabList.SelectedTabChanging
        Dim strTabName As String = e.NewTab.Name
        If e.NewTab.Name = TabItem6.Name Then
            ChangeYmd()
            Exit Sub
        End If

        StartDateInput.Value = Format(Date.Now, "yyyy-MM-dd")
        dtpEymd.Value = Format(Date.Now, "yyyy-MM-dd")

        StartDateInput.Enabled = True
        dtpEymd.Enabled = True
        txtSi1.Enabled = True
        txtSi2.Enabled = True
        txtBun1.Enabled = True
        txtBun2.Enabled = True

        chkJuso.Visible = True
        chkSkCode.Visible = True
        AdmissionDateCheck.Visible = True
        chkNotDuplicate.Visible = True

        chkEr.Visible = True
        chkJabo.Visible = True

        chkIbYuhyung.Visible = True

        grpWardCount.Visible = False
    End Sub

    ''' <summary>
    ''' A change of quarter or year only recomputes the period while tab index 5 is selected; an
    ''' empty Text is ignored.
    ''' </summary>
    Private Sub cmbBungi_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbBungi.SelectedIndexChanged
        If sender.Text = "" Then Exit Sub
        If TabList.SelectedTabIndex = 5 Then
            ChangeYmd()
        End If
    End Sub

    Private Sub dtpYear_ValueChanged(sender As Object, e As EventArgs) Handles dtpYear.ValueChanged
        If sender.Text = "" Then Exit Sub
        If TabList.SelectedTabIndex = 5 Then
            ChangeYmd()
        End If
    End Sub


    ''' <summary>
    ''' Does nothing when no quarter is chosen. GetBungiYmds gives a two-element start/end pair,
    ''' which sets both the values and the Min/Max limits of dtpQSymd and dtpQEymd so they cannot go
    ''' outside the quarter.
    ''' </summary>
    Private Sub ChangeYmd()
        Dim strBungi As String = cmbBungi.Text

        If strBungi = "" Then Exit Sub
        Dim strYmds() As String = GetBungiYmds(Year, strBungi)
        dtpQSymd.Value = getDate(strYmds(0))
        dtpQEymd.Value = getDate(strYmds(1))
        dtpQSymd.MinDate = getDate(strYmds(0))
        dtpQSymd.MaxDate = getDate(strYmds(1))
        dtpQEymd.MinDate = getDate(strYmds(0))
        dtpQEymd.MaxDate = getDate(strYmds(1))

        ' Each quarter begins on the 15th of the month after the previous one ends on the 14th, so
        ' the first quarter starts in December of the previous year. Year and "MMDD" are joined
        ' into an eight-digit number and formatted as "0000-00-00". Times always run from 00:00 to
        ' 23:59.
        Select Case strBungi
            Case "1/4분기"
                StartDateInput.Text = Format(Val(CStr(Year - 1) & "1215"), "0000-00-00")
                txtSi1.Text = "00"
                txtBun1.Text = "00"
                dtpEymd.Text = Format(Val(Year & "0314"), "0000-00-00")
                txtSi2.Text = "23"
                txtBun2.Text = "59"
            Case "2/4분기"
                StartDateInput.Text = Format(Val(Year & "0315"), "0000-00-00")
                txtSi1.Text = "00"
                txtBun1.Text = "00"
                dtpEymd.Text = Format(Val(Year & "0614"), "0000-00-00")
                txtSi2.Text = "23"
                txtBun2.Text = "59"
            Case "3/4분기"
                StartDateInput.Text = Format(Val(Year & "0615"), "0000-00-00")
                txtSi1.Text = "00"
                txtBun1.Text = "00"
                dtpEymd.Text = Format(Val(Year & "0914"), "0000-00-00")
                txtSi2.Text = "23"
                txtBun2.Text = "59"
            Case "4/4분기"
                StartDateInput.Text = Format(Val(Year & "0915"), "0000-00-00")
                txtSi1.Text = "00"
                txtBun1.Text = "00"
                dtpEymd.Text = Format(Val(Year & "1214"), "0000-00-00")
                txtSi2.Text = "23"
                txtBun2.Text = "59"
        End Select

        ' The period is fixed by the quarter, so manual date, hour and minute entry is turned off;
        ' TabList_SelectedTabChanging turns it back on.
        StartDateInput.Enabled = False
        dtpEymd.Enabled = False
        txtSi1.Enabled = False
        txtSi2.Enabled = False
        txtBun1.Enabled = False
        txtBun2.Enabled = False

        chkJuso.Visible = False
        chkSkCode.Visible = False
        AdmissionDateCheck.Visible = False
        chkNotDuplicate.Visible = False

        chkEr.Visible = False
        DischargedCheck.Visible = False
        chkJabo.Visible = False

        chkIbYuhyung.Visible = False

        ' grpWardCount is shown only in this quarter mode and hidden again when another tab is
        ' selected.
        grpWardCount.Visible = True
    End Sub

    ''' <summary>
    ''' A width of 0 hides a column. Unchecking hides the four address and note columns, and
    ''' checking restores their fixed widths.
    ''' </summary>
    Private Sub chkJuso_CheckedChanged(sender As Object, e As EventArgs) Handles chkJuso.CheckedChanged
        With sprList.ActiveSheet
            If chkJuso.Checked = False Then
                .Columns("주소").Width = 0
                .Columns("특이사항").Width = 0
                .Columns("입퇴원참고사항").Width = 0
                .Columns("추천인").Width = 0
            Else
                .Columns("주소").Width = 175
                .Columns("특이사항").Width = 200
                .Columns("입퇴원참고사항").Width = 160
                .Columns("추천인").Width = 84
            End If
        End With
    End Sub

    ''' <summary>
    ''' Does nothing until the form has loaded, so the loading code decides the initial width of the
    ''' 주민번호 column.
    ''' </summary>
    Private Sub chkJumin_CheckedChanged(sender As Object, e As EventArgs) Handles chkJumin.CheckedChanged
        If Not FormLoadChk Then Exit Sub
        If chkJumin.Checked Then
            sprList.Sheets(0).Columns("주민번호").Width = 120
        Else
            sprList.Sheets(0).Columns("주민번호").Width = 0
        End If
    End Sub


    Private Sub chkIbYuhyung_CheckedChanged(sender As Object, e As EventArgs) Handles chkIbYuhyung.CheckedChanged
        With sprList.ActiveSheet
            ' Columns(i, j) covers every column from 입원유형(청구) through 퇴원후거주지, so they are all
            ' shown at width 98 or hidden together.
            Dim i As Integer = .Columns("입원유형(청구)").Index
            Dim j As Integer = .Columns("퇴원후거주지").Index

            .Columns(i, j).Width = IIf(chkIbYuhyung.Checked, 98, 0)

            ' Only when the form's title is 퇴원환자명부 does the same checkbox also toggle the 결과
            ' column; i and j are equal here, so the range is that one column.
            If Me.Text = "퇴원환자명부" Then
                i = .Columns("결과").Index
                j = .Columns("결과").Index
                .Columns(i, j).Width = IIf(chkIbYuhyung.Checked, 75, 0)
            End If
        End With
    End Sub

    Private Sub chkSkCode_CheckedChanged(sender As Object, e As EventArgs) Handles chkSkCode.CheckedChanged
        With sprList.ActiveSheet
            .Columns("주상병코드").Width = IIf(chkSkCode.Checked, 50, 0)
            .Columns("주상병명칭").Width = IIf(chkSkCode.Checked, 170, 0)
        End With
    End Sub


    ''' <summary>
    ''' Refills the combo each time its list opens while optJinchal is checked.
    ''' </summary>
    Private Sub cmbGubun_DropDown(sender As Object, e As EventArgs) Handles cmbGubun.DropDown
        If optJinchal.Checked Then
            JinchalAdd()
        End If
    End Sub

    ''' <summary>
    ''' Returns the Saup code for the current selection, or "" after showing a message when a
    ''' required input is missing or invalid; callers stop on "". The code is the first two
    ''' characters of cmbGubun.Text.
    ''' </summary>
    Private Function saupSeekFromCombo() As String
        Dim clsSaup As String = "00"
        Dim jinchalCode As String = "00"

        If optSaup.Checked Then
            clsSaup = Microsoft.VisualBasic.Left(cmbGubun.Text, 2)
            If Trim(clsSaup) = "" Then
                MsgBox("사업자를 선택해주세요.!!!", MsgBoxStyle.Information, "예 제 시 스 템 (주)")
                Return ""
            End If
        Else
            jinchalCode = Microsoft.VisualBasic.Left(cmbGubun.Text, 2)
            If Trim(jinchalCode) = "" Then
                MsgBox("진료실을 선택해주세요.!!!", MsgBoxStyle.Information, "예 제 시 스 템 (주)")
                Return ""
            End If
        End If

        ' Both dates are yyyyMMdd strings, so the string comparison gives the same order as
        ' comparing the dates.
        Dim saupSymd As String = Format(StartDateInput.Value, "yyyyMMdd")
        Dim saupEymd As String = Format(dtpEymd.Value, "yyyyMMdd")

        If Trim(saupSymd) > Trim(saupEymd) Then
            MsgBox("기간 입력이 잘 못되었습니다.!!", MsgBoxStyle.Information, "예 제 시 스 템 (주)")
            Return ""
        End If

        ' clsSaup is still "00" when optJinchal was used, and also when optSaup was used with a
        ' "00" code. In both cases DoctorSaupSeek3 looks up the code from jinchalCode and the end
        ' date.
        If Trim(clsSaup) = "00" Then
            clsSaup = DoctorSaupSeek3(jinchalCode, saupEymd)
        End If

        Return clsSaup
    End Function

    ''' <summary>
    ''' Double-clicking a data row opens a detail list for that row's date. Header double-clicks are
    ''' ignored, and Cancel suppresses the grid's own double-click handling.
    ''' </summary>
    Private Sub sprList3_CellDoubleClick(sender As Object, e As CellClickEventArgs) Handles sprList3.CellDoubleClick
        If e.ColumnHeader Then Exit Sub
        e.Cancel = True

        Dim clsSaup As String = saupSeekFromCombo()
        If Trim(clsSaup) = "" Then Exit Sub

        ' Column 0 holds a date with dashes. These are removed, the digits are reformatted to
        ' "0000-00-00", and IsDate checks the result, so a blank or non-date row opens nothing.
        Dim kijunYmd As String = Replace(sprList3.ActiveSheet.Cells(e.Row, 0).Value, "-", "")
        If Not IsDate(Format(Val(kijunYmd), "0000-00-00")) Then Exit Sub

        countSubListShow(clsSaup, kijunYmd)
    End Sub

    ''' <summary>
    ''' Opens a new frmCountSubList at the top-left corner each time it is called. The form is shown
    ''' only if firstSetting accepts the date; otherwise it is never displayed. The Yuhyung
    ''' parameter is not used in this body.
    ''' </summary>
    Private Sub countSubListShow(Saup As String, Ymd As String, Optional Yuhyung As String = "")
        Dim frmSub As New frmCountSubList
        With frmSub
            .Left = 0
            .Top = 0
            .jUsrR = ResidentUser
            .Saup = Saup
            If .firstSetting(Ymd) Then
                .Show()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Ticking or clearing chkTerm switches the quarter date pickers on or off, and always resets
    ''' both to the full quarter range for the selected year and quarter, as ChangeYmd does.
    ''' </summary>
    Private Sub chkTerm_CheckedChanged(sender As Object, e As EventArgs) Handles chkTerm.CheckedChanged
        If Not FormLoadChk Then Exit Sub
        dtpQSymd.Enabled = chkTerm.Checked
        dtpQEymd.Enabled = chkTerm.Checked

        Dim strYmds() As String = GetBungiYmds(Year, cmbBungi.Text)
        dtpQSymd.Value = getDate(strYmds(0))
        dtpQEymd.Value = getDate(strYmds(1))
        dtpQSymd.MinDate = getDate(strYmds(0))
        dtpQSymd.MaxDate = getDate(strYmds(1))
        dtpQEymd.MinDate = getDate(strYmds(0))
        dtpQEymd.MaxDate = getDate(strYmds(1))
    End Sub

End Class
