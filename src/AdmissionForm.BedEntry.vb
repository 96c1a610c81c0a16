' Handles keyboard flow and checks for the admission form's three-part bed code, plus several menu
' and button actions. The code is built from txtLBs (3 digits), txtMBs (4 digits) and txtSBs (2
' digits). Enter on txtMBs can register a room and fill in the bed part. Leaving txtSBs checks
' that number against the room's bed count and against other patients' assignments. The rest of
' the file reprints a receipt and hides sheet rows, prints a name band, and exports open
' admissions to a CAPS or SECOM table. It also calls NHIC services through a reflected DLL and
' opens the previous-days dialog, whose result goes into txtPrevIlsu.
Imports DevExpress.Utils.Frames
Imports DevExpress.XtraEditors
Imports pelnodexModCommon
Imports pelnodexModCommon.modCommon
Imports welvaVik.modWonmu
Imports pelnodexCalculateStructure.clsCalculateStructure
Imports pelnodexModels
Imports FarPoint.Win.Spread
Imports System.IO
Imports pelnodexVarSetup.clsVarSetup
Imports MySql.Data.MySqlClient

Partial Public Class AdmissionForm
    Inherits XtraForm

    ''' <summary>
    ''' Pads each non-blank bed-code part before the key is examined, so "1" and "12" become "001"
    ''' and "0012". Down, Right and Up branches reuse these padded values.
    ''' </summary>
    Private Sub txtMBs_KeyDown(sender As Object, e As KeyEventArgs) Handles txtMBs.KeyDown
        Dim dong As String = ""
        Dim sil As String = ""
        Dim byung As String = ""
        Dim myBs As String = ""
        Dim ibYmd As String
        Dim wonmu As clsWonmu = New clsWonmu()
        Dim myUsr As pelnodexVarSetup.clsVarSetup.userRecord = Nothing
        dong = ""
        If txtLBs.Text <> "" Then dong = Format(myVal(txtLBs.Text), "000")
        sil = ""
        If txtMBs.Text <> "" Then sil = Format(myVal(txtMBs.Text), "0000")
        byung = ""
        If txtSBs.Text <> "" Then byung = Format(myVal(txtSBs.Text), "00")
        Select Case e.KeyCode
            Case Keys.Enter
                ' The lookup runs only when the first two parts are filled and the bed part is
                ' still blank. Once a bed number is present, Enter does nothing here.
                If Trim(dong) = "" Or Trim(sil) = "" Or Trim(byung) <> "" Then Exit Sub
                ibYmd = Replace(IbDateInput.Text, "-", "")
                ' The admission date with dashes removed is reformatted as "0000-00-00" so that
                ' IsDate can check it. A value that is not a date stops the lookup with a message.
                If IsDate(Format(myVal(ibYmd), "0000-00-00")) = False Then
                    Msg("입원일자를 확인하세요.!!")
                    Exit Sub
                End If
                ' The object is late-bound through reflection, so the ByungLoad call below is
                ' resolved only at run time.
                Dim dllKes As Object = DllReflection("pelnodexKicho.dll", "clsKicho")

                '?! 미등록된 병실일 경우 신규병실 등록
                If bsExist(dong, sil, ibYmd) = False Then
                    If Msg("미등록된 병실입니다. 병실을 등록하시겠습니까?", MessageBoxButtons.YesNo) = vbNo Then
                        Exit Sub
                    End If

                    ' Only the current user's ID is copied in. authReadFromID must grant the
                    ' "병실등록" right before the registration DLL is called.
                    myUsr.ID = CurrentUser.ID
                    If authReadFromID(myUsr, "병실등록", True) = False Then Exit Sub
                    Call dllKes.ByungLoad(myCon, WSREC, dong, sil, 0, myUsr, myBs, Application.StartupPath)
                End If
                ' Runs both for existing rooms and right after a new registration. myBs is read
                ' back after this call and, if non-blank, becomes the two-digit bed part.
                Call wonmu.ByungInjukLoad(myCon, WSREC, dong, sil, 0, myBs, CurrentUser, Application.StartupPath, ibYmd)
                If Trim(myBs) <> "" Then txtSBs.Text = Format(myVal(myBs), "00")
            Case Keys.Down
                ' Down and Right both re-pad the room part to four digits before moving on to the
                ' bed part.
                txtMBs.Text = Format(myVal(sil), "0000")
                txtSBs.Focus()
            Case Keys.Right
                txtMBs.Text = Format(myVal(sil), "0000")
                txtSBs.Focus()
            Case Keys.Up
                txtLBs.Focus()
        End Select
        wonmu = Nothing
    End Sub

    Private Sub txtMBs_Leave(sender As Object, e As EventArgs) Handles txtMBs.Leave
        ' Pads only numeric text, so non-numeric input is left as typed.
        If IsNumeric(txtMBs.Text) = True Then txtMBs.Text = Format(myVal(txtMBs.Text), "0000")
    End Sub


    Private Sub txtName_GotFocus(sender As Object, e As EventArgs) Handles txtName.GotFocus, txtName.MouseDown
        txtName.SelectionStart = 0
        txtName.SelectionLength = Len(txtName.Text)
    End Sub

    Private Sub txtName_KeyDown(sender As Object, e As KeyEventArgs) Handles txtName.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                cmbJin.Focus()
            Case Keys.Up
                ' Up keeps focus on the name box itself, because it has no earlier field in this
                ' chain.
                txtName.Focus()
            Case Keys.Down
                cmbJin.Focus()
        End Select
    End Sub

    Private Sub txtPiboname_GotFocus(sender As Object, e As EventArgs) Handles txtPiboname.GotFocus, txtPiboname.MouseDown
        txtPiboname.SelectionStart = 0
        txtPiboname.SelectionLength = Len(txtPiboname.Text)
    End Sub

    Private Sub txtPiboname_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPiboname.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                txtTel.Focus()
            Case Keys.Down
                txtTel.Focus()
            Case Keys.Up
                cmbJin.Focus()
        End Select
    End Sub

    Private Sub txtSBs_Enter(sender As Object, e As EventArgs) Handles txtSBs.Enter, txtSBs.MouseDown
        txtSBs.SelectionStart = 0
        txtSBs.SelectionLength = Len(txtSBs.Text)
    End Sub

    Private Sub txtSBs_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSBs.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ' Every navigation key pads the bed part to two digits first, so "3" becomes "03".
                txtSBs.Text = Format(myVal(txtSBs.Text), "00")
                cmbChojae.Focus()
            Case Keys.Down
                txtSBs.Text = Format(myVal(txtSBs.Text), "00")
                cmbChojae.Focus()
            Case Keys.Up
                txtSBs.Text = Format(myVal(txtSBs.Text), "00")
                txtChamgo.Focus()
        End Select
    End Sub

    Private Sub txtSBs_Leave(sender As Object, e As EventArgs) Handles txtSBs.Leave
        ' Runs two checks on leaving the bed part, each of which clears it on failure. A blank bed
        ' part skips both checks and moves focus on.
        Dim dong As String = txtLBs.Text?.Trim()
        Dim sil As String = txtMBs.Text?.Trim()

        If txtSBs.Text = "" Then
            cmbChojae.Focus()
            Exit Sub
        End If

        ' Dates are compared as fixed-width yyyyMMdd strings, so plain string comparison orders
        ' them correctly. Only bs_bed rows whose period covers today are returned.
        Dim today As String = Date.Now.ToString("yyyyMMdd")
        Dim bsList As List(Of BsModel) = BsData.GetList("bs_bed",
            $"
            AND bs_dong = '{EscapeSqlValue(dong)}'
            AND bs_sil = '{EscapeSqlValue(sil)}'
            AND bs_symd <= '{today}'
            AND bs_eymd >= '{today}'"
        )

        ' Only the first matching row's bed count is used, and no rows means no limit is applied.
        ' With bed "4" and input "05", 4 < 5 rejects the entry, clears it and refocuses.
        If bsList.Count > 0 AndAlso Val(bsList(0).bed) < Val(txtSBs.Text) Then
            Msg("등록된 병상을 초과하였습니다.!!!")
            txtSBs.Text = ""
            txtSBs.Focus()
            Exit Sub
        End If

        ' Builds the nine-character code from padded parts. For example, "1", "12" and "3" give
        ' "001" + "0012" + "03" = "001001203".
        Dim newBs As String = $"{myVal(txtLBs.Text):000}{myVal(txtMBs.Text):0000}{myVal(txtSBs.Text):00}"
        Dim chart As String = txtChart.Text?.Trim()
        ' Rows for the current chart are excluded, so a patient's own bed is never a conflict.
        ' Rows with it_gubun '2' are also excluded.
        Dim itList As List(Of ItModel) = pelnodexModCommon.ItData.GetList("it_chart, it_bscode",
            $"
            AND it_bscode = '{newBs}'
            AND it_chart <> '{EscapeSqlValue(chart)}'
            AND it_gubun <> '2' "
        )

        ' Only the first conflicting chart number is shown. Unlike the bed-count failure, focus is
        ' not returned to the field.
        If itList.Count > 0 Then
            Msg($"이미 등록된 병상입니다. 다른 병상을 선택해주세요.!!!{vbCrLf}---------------------------------------------------{vbCrLf}등록 차트번호 : {itList(0).chart}")
            txtSBs.Text = ""
            Exit Sub
        End If

        If IsNumeric(txtSBs.Text) = True Then
            txtSBs.Text = Format(myVal(txtSBs.Text), "00")
        End If
    End Sub

    Private Sub txtSik_GotFocus(sender As Object, e As EventArgs) Handles txtSik.GotFocus, txtSik.MouseDown
        txtSik.SelectionStart = 0
        txtSik.SelectionLength = Len(txtSik.Text)
    End Sub

    Private Sub txtSik_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSik.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                txtSik1.Focus()
            Case Keys.Down
                txtSik1.Focus()
            Case Keys.Up
                txtCha.Focus()
        End Select
    End Sub

    Private Sub txtSik_Leave(sender As Object, e As EventArgs) Handles txtSik.Leave
        ' Upper-cases whatever was typed when focus leaves.
        txtSik.Text = UCase(txtSik.Text)
    End Sub

    Private Sub txtSik1_GotFocus(sender As Object, e As EventArgs) Handles txtSik1.GotFocus, txtSik1.MouseDown
        txtSik1.SelectionStart = 0
        ' Selects from the start through one past the text length.
        txtSik1.SelectionLength = Len(txtSik1.Text) + 1
    End Sub

    Private Sub txtSik1_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSik1.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                txtDrg.Focus()
        End Select
    End Sub

    Private Sub txtSik1_Leave(sender As Object, e As EventArgs) Handles txtSik1.Leave
    End Sub

    Private Sub txtTel_GotFocus(sender As Object, e As EventArgs) Handles txtTel.GotFocus, txtTel.MouseDown
        txtTel.SelectionStart = 0
        txtTel.SelectionLength = Len(txtTel.Text)
    End Sub

    Private Sub txtTel_KeyDown(sender As Object, e As KeyEventArgs) Handles txtTel.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                txtJuso.Focus()
            Case Keys.Down
                txtJuso.Focus()
            Case Keys.Up
                txtPiboname.Focus()
        End Select
    End Sub

    Private Sub txtTime1_GotFocus(sender As Object, e As EventArgs) Handles txtTime1.GotFocus, txtTime1.MouseDown
        txtTime1.SelectionStart = 0
        txtTime1.SelectionLength = Len(txtTime1.Text)
    End Sub


    Private Sub txtTime1_KeyDown(sender As Object, e As KeyEventArgs) Handles txtTime1.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ' Pads the hour part to two digits before moving to the minutes box.
                txtTime1.Text = Format(myVal(txtTime1.Text), "00")
                txtTime2.Focus()
        End Select
    End Sub

    Private Sub txtTime2_GotFocus(sender As Object, e As EventArgs) Handles txtTime2.GotFocus, txtTime2.MouseDown
        txtTime2.SelectionStart = 0
        txtTime2.SelectionLength = Len(txtTime2.Text)
    End Sub

    Private Sub txtTime2_KeyDown(sender As Object, e As KeyEventArgs) Handles txtTime2.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                txtTime2.Text = Format(myVal(txtTime2.Text), "00")
                ' Enter on the minutes box starts bed entry at the first bed part, while Down
                ' skips to cmbJin.
                txtLBs.Focus()
            Case Keys.Down
                cmbJin.Focus()
        End Select
    End Sub

    Private Sub 재발행_Click(sender As Object, e As EventArgs) Handles 재발행.Click
        ' Reprints the receipt for whichever sprSunap row is active.
        Dim RowzIdx As Integer = sprSunap.ActiveSheet.ActiveRowIndex
        yongsuPrint(RowzIdx)
    End Sub

    Private Sub 줄삭제_Click(sender As Object, e As EventArgs) Handles 줄삭제.Click
        ' After confirmation, the active sprChung row is only hidden, not removed from the sheet.
        If Msg("해당자료를 삭제하시겠습니까?", MessageBoxButtons.YesNo, 2) = vbNo Then Exit Sub
        Dim RowzIdx As Integer
        With sprChung.ActiveSheet
            RowzIdx = .ActiveRowIndex
            .Rows(RowzIdx).Visible = False
        End With
    End Sub

    Private Sub stiNamebandPrint_Click(sender As Object, e As EventArgs) Handles stiNamebandPrint.Click
        ' Printing needs aPrint to be exactly "1". Any other value shows the no-permission
        ' message.
        If Trim(CurrentUser.aPrint) <> "1" Then
            Msg(CurrentUser.Name & "님은 `인쇄`권한이 없습니다.!!" & vbCrLf & vbCrLf & "권한관리자에게 문의하세요.!!")
            Exit Sub
        End If

        nameBandPrint(_billingRecord, False)
    End Sub

    Private Sub stiBsState_Click(sender As Object, e As EventArgs) Handles stiBsState.Click
        bsItLoad()
    End Sub

    Private Sub sprChung_KeyDown(sender As Object, e As KeyEventArgs) Handles sprChung.KeyDown
        ' Applies only to columns 1 and 2. An eight-character entry is reformatted with dashes, so
        ' a 10-character value already formatted is left alone.
        If e.KeyCode = Keys.Enter And (sprChung.Sheets(0).ActiveColumnIndex = 1 Or sprChung.Sheets(0).ActiveColumnIndex = 2) Then
            With sprChung.Sheets(0)
                If .Cells(.ActiveRowIndex, .ActiveColumnIndex).Text.Length = 8 Then
                    .Cells(.ActiveRowIndex, .ActiveColumnIndex).Text = Format(Val(.Cells(.ActiveRowIndex, .ActiveColumnIndex).Text), "0000-00-00")
                End If
            End With
        End If
    End Sub

    Private Sub sprChung_KeyPress(sender As Object, e As KeyPressEventArgs) Handles sprChung.KeyPress
        ' Repeats the KeyDown formatting for the Enter character. The length check stops a value
        ' from being formatted twice when both events fire.
        If e.KeyChar = ChrW(13) And (sprChung.Sheets(0).ActiveColumnIndex = 1 Or sprChung.Sheets(0).ActiveColumnIndex = 2) Then
            With sprChung.Sheets(0)
                If .Cells(.ActiveRowIndex, .ActiveColumnIndex).Text.Length = 8 Then
                    .Cells(.ActiveRowIndex, .ActiveColumnIndex).Text = Format(Val(.Cells(.ActiveRowIndex, .ActiveColumnIndex).Text), "0000-00-00")
                End If
            End With
        End If
    End Sub

    Private Sub btnSafeInterface_Click(sender As Object, e As EventArgs) Handles btnSafeInterface.Click
        Dim SQL As String
        Dim curDt As DataTable
        ' Selects every it row with an empty it_teymd, adding the decrypted it_jumin as itjumin.
        SQL = " SELECT *, " & Decryptsql("it_jumin", "itjumin") & " FROM it "
        SQL = SQL & " WHERE it_teymd = '' "
        curDt = My_SELECT(myCon, SQL, WSREC.DBDir)

        ' An empty result ends quietly, without the completion message.
        If curDt.Rows.Count = 0 Then
            curDt.Dispose()
            curDt = Nothing
            Exit Sub
        End If

        Dim dllCalculate As Object = DllReflection("pelnodexCalculate.dll", "clsCalculate")
        Dim cIt As pelnodexCalculateStructure.clsCalculateStructure.itRecord
        For Each row As DataRow In curDt.Rows
            ' Each row is converted to an itRecord by the reflected calculate DLL and then sent to
            ' the configured interface.
            cIt = dllCalculate.itReadFromRs(row)
            patientSafeInterface(cIt)
        Next

        curDt.Dispose()
        curDt = Nothing
        dllCalculate = Nothing

        Msg("완료되었습니다.")
    End Sub

    Private Sub patientSafeInterface(titR As pelnodexCalculateStructure.clsCalculateStructure.itRecord)
        ' Checks whether the chart is still an ongoing admission as of today.
        Dim nowStatus As Boolean = ibwonIngSeek(titR.Chart, Format(Now, "yyyyMMdd"), True)

        ' A setupSafe value of 2 selects CAPS, and every other value selects SECOM. For an ongoing
        ' admission, CAPS receives an empty end date instead of Teymd.
        If Val(setupSafe) = 2 Then
            CAPSInterface(titR.Chart, titR.Suname, If(nowStatus, "", titR.Teymd), titR.bsCode)
        Else
            SECOMInterface(titR, nowStatus)
        End If
    End Sub

    Private Sub SECOMInterface(titR As pelnodexCalculateStructure.clsCalculateStructure.itRecord, nowStatus As Boolean)
        Dim dongName As String
        Dim cardNo As String
        Dim SQL As String

        ' The department name comes from the first three characters of the bed code.
        dongName = bsBaseNameSeek("0", Strings.Left(titR.bsCode, 3))
        ' The card number is "10000" followed by the chart number.
        cardNo = "10000" & titR.Chart

        ' MySQL REPLACE INTO deletes any row that clashes on a unique key and then inserts, so
        ' repeated exports overwrite the same person.
        SQL = " REPLACE INTO hrpersontable2 "
        SQL = SQL & " ( sabun, name, usercardno, tel, mobile, orgname, validdate ) "
        SQL = SQL & " VALUES ( "
        SQL = SQL & " '" & EscapeSqlValue(titR.Chart) & "', '" & EscapeSqlValue(titR.Suname) & "', '" & EscapeSqlValue(cardNo) & "', '" & EscapeSqlValue(titR.Tel) & "', '" & EscapeSqlValue(titR.hpTel) & "', "
        ' validdate is left empty while the admission is ongoing and otherwise takes Teymd.
        SQL = SQL & " '" & EscapeSqlValue(dongName) & "', '" & If(nowStatus, "", EscapeSqlValue(titR.Teymd)) & "' ) "
        My_EXECUTE(myCon, SQL, WSREC.DBDir)
    End Sub

    Private Sub nhicInterface()
        ' The call cannot proceed unless the c:\MediConn directory exists.
        If Directory.Exists("c:\MediConn") = False Then
            Msg("건강보험공단과 연계를 위해서는 MediConn을 설치하여야 합니다.!!")
            Exit Sub
        End If
        Dim chart As String
        chart = Trim(txtChart.Text)
        If Trim(chart) = "" Then
            Msg("환자를 확인하세요.!!")
            Exit Sub
        End If

        Dim jumin As String
        jumin = Replace(mskJumin.Text, "-", "")
        ' The resident number must be 13 digits after dashes are removed. It is split into its
        ' first 6 and last 7 characters for the call.
        If Len(jumin) <> 13 Or IsNumeric(jumin) = False Then
            Msg("주민번호를 확인하세요.!!")
            Exit Sub
        End If

        Dim suname As String
        ' The name comes from cSunameSeek for the chart, not from the form's name box.
        suname = cSunameSeek(chart, "")

        If Trim(suname) = "" Then
            Msg("수진자명을 확인하세요.!!")
            Exit Sub
        End If

        ' The third character of setupNhic is passed as the test flag for service BVB110M01.
        nhicInterfaceCall(Mid(setupNhic, 3, 1), "BVB110M01", chart, Strings.Left(jumin, 6), Mid(jumin, 7, 7), suname)
    End Sub

    Private Sub nhicInterfaceCall(testYn As String, service_Code As String, Optional colValue1 As String = "", Optional colValue2 As String = "",
                                  Optional colValue3 As String = "", Optional colValue4 As String = "")
        Dim nhicInterface As Object
        ' The interface class is loaded through reflection on every call and invoked late-bound.
        nhicInterface = DllReflection("pelnodexCareSupply.dll", "clsNhicInterface")

        nhicInterface.nhicInterfaceCall(testYn, service_Code, colValue1, colValue2, colValue3, colValue4)
    End Sub

    Private Sub cmdNhic_Click(sender As Object, e As EventArgs) Handles cmdNhic.Click
        nhicInterface()
    End Sub

    Private Sub cmdNhicList_Click(sender As Object, e As EventArgs) Handles cmdNhicList.Click
        ' Calls service BVB120M01 with "Y" as its only column value.
        nhicInterfaceCall(Mid(setupNhic, 3, 1), "BVB120M01", "Y")
    End Sub

    Private Sub lblPrevIlsu_Click(sender As Object, e As EventArgs) Handles lblPrevIlsu.Click
        prevIlsuShow(True)
    End Sub

    Private Sub prevIlsuShow(Optional msgShow As Boolean = False)
        Dim uForm As Form
        Dim ds_prev As frmItPrevIlsu
        Dim pIlsu As Integer

        ' Closes and disposes any frmItPrevIlsu already open, so only one instance exists at a
        ' time.
        uForm = Application.OpenForms("frmItPrevIlsu")
        If Not uForm Is Nothing Then
            uForm.Close()
            uForm.Dispose()
        End If
        If Trim(_billingRecord.Chart) = "" Then Exit Sub

        Dim prevIt As pelnodexCalculateStructure.clsCalculateStructure.itRecord = _billingRecord
        With prevIt
            ' Both dates come from the pickers as yyyyMMdd strings, so the > and <> comparisons
            ' below work on same-width text.
            .Fymd = Format(dtpYmd.Value, "yyyyMMdd")
            .Ibymd = Format(IbDateInput.Value, "yyyyMMdd")
            '?! 최초입원일자가 입원일자보다 수면 메세지 출력 후 입력창으로 포커스 이동
            If .Fymd > .Ibymd Then
                Msg("최초입원일자가 입원일자보다 큽니다.!!!")
                IbDateInput.Focus()
                Exit Sub
                '?! 최초입원일자와 입원일자가 다른경우 다른경우 입력할 수 없습니다.
            ElseIf .Fymd <> .Ibymd Then
                Msg("최초입원일자와 입원일자가 다른경우 입력할 수 없습니다.!!!")
                IbDateInput.Focus()
                Exit Sub
            End If
        End With

        ds_prev = New frmItPrevIlsu
        With ds_prev
            ' Starts at 0 so that a dialog closed without a value leaves txtPrevIlsu unchanged.
            .prevIlsu = 0   '최초는 0으로 설정

            ' The dialog is shown only if firstSetting returns True. Only a positive result is
            ' written back to txtPrevIlsu.
            If .firstSetting(prevIt.Chart, prevIt.Ibymd, prevIt.Suname, msgShow) = True Then
                .ShowDialog()

                pIlsu = .prevIlsu
                If pIlsu > 0 Then
                    txtPrevIlsu.Text = pIlsu
                End If
            End If
        End With
        ds_prev.Dispose()
        ds_prev = Nothing
    End Sub

End Class
