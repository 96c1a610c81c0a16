' Saves the admission being edited on this form and then resets the form. First it validates the
' header controls and normalizes each coded field to an allowed value or a default. Then it writes
' the admission row in `it`, by UPDATE keyed on `it_auto` or by REPLACE for a new row, and appends
' an `itlog` snapshot when `Flag2` asks for one. Next it writes each visible row of the `sprChung`
' grid to `ich`, and the latest `ich` row then sets the discharge state back on `it`. Last, it
' records bed-code history in `bsh`/`bshlog` and runs follow-ups that depend on `WSREC` setup
' flags. The `it` row must be written first, because its key (`it.Auto`) links the `ich` and `bsh`
' rows.
#Region "Imports"
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports pelnodexCalculateStructure.clsCalculateStructure
Imports MySql.Data.MySqlClient
Imports pelnodexControls
Imports pelnodexCalculateStructure
Imports pelnodexModCommon
Imports pelnodexModComSpread
Imports DevExpressLib.ComboBoxEditL.Extensions
#End Region

Partial Public Class AdmissionForm
    Inherits DevExpress.XtraEditors.XtraForm
    ''' <summary>
    ''' Every early Exit Sub before the `it` write leaves the database as it was. After that point
    ''' each statement runs as its own My_EXECUTE call, so a failure logs the SQL through ErrLog2
    ''' and stops with the earlier statements already applied.
    ''' </summary>
    Private Sub itSave()
        Dim Dt As DataTable = Nothing
        Dim sSql As String = ""

        Dim it As itRecord
        it = New itRecord
        Dim Record As ichRecord
        Dim iGubun As String = ""
        Dim iTeymd As String = ""
        Dim iTeTime As String = ""
        ' Starts True and turns False once any visible grid row has 협진 code "0". In that case the
        ' discharge-state query below reads only rows with ch_jabo '0'.
        Dim yosayangFinish As Boolean
        ' Key of the `bsh` row just inserted for a new admission, looked up so the `bshlog` row
        ' can point at it.
        Dim actID As Double
        ' WHERE fragment (chart, admission date, newest bsh_ymd first, one row) passed to
        ' BshData.GetModel.
        Dim Data As String = ""
        ' MsgData1 and MsgData2 are filled only through bedReasonShow. They are stored in bsh_etc1
        ' and bsh_etc2 of the new history row, and stay empty otherwise.
        Dim MsgData1 As String = ""
        Dim MsgData2 As String = ""
        ' True when an `itlog` snapshot must be written: itChangingCheck sets it for updates, and
        ' it is always True for inserts.
        Dim Flag2 As Boolean
        Dim Overwrite As Boolean

        Dim iRow As Integer
        Dim saveOK As Boolean

        Dim iBaekchal As String = ""
        Dim yoGidoYoyangKi2 As String = ""
        Dim yoGidoJeopsoo2 As String = ""
        Dim yoGidoJeopsooTime2 As String = ""
        Dim yoGidoJeopsooDate2 As String = ""

        ' Starts as today's date (yyyyMMdd) and is handed on to itSeek, chungListCheck and
        ' messageSending.
        Dim iBirthday As String = ""

        Dim recvValue As Boolean = False
        ' Passed to chungListCheck and used right after as the WKSREC key for the bed-reason
        ' check. It is later set to the ward (ch_saup) of the latest `ich` row.
        Dim iWardCode As String = ""

        iBirthday = Format(Date.Now, "yyyyMMdd")


        ' The loaded record supplies the chart, the key (Auto) and fields the form does not edit
        ' here, such as Gubun, Teymd, birthDay, Sex, Etc12 and the guardian data.
        it = _billingRecord

        ' A blank chart means no patient is loaded, so nothing is saved.
        If Trim(_billingRecord.Chart) = "" Then
            Msg("차트번호가 없습니다.!!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        With sprChung.ActiveSheet
            ' GetLastNonEmptyRow returns -1 for an empty grid, so at least one billing row with
            ' data is required.
            If .GetLastNonEmptyRow(NonEmptyItemFlag.Data) < 0 Then
                Msg("청구관리 유형과 진료시작일자를 입력하세요.!!!", MessageBoxButtons.OK, 1, "")
                .SetActiveCell(0, 0)
                sprChung.Focus()
                Exit Sub
            End If
        End With

        Dim nInsert As Boolean
        nInsert = False
        ' A record without a key (Auto = 0) has never been saved, so it is inserted rather than
        ' updated.
        If it.Auto = 0 Then nInsert = True
        Dim nWonInfo As Double

        ' okFatal marks an existing admission whose date was changed and which is now being saved
        ' as a new one. Every grid row is then inserted afresh, and hidden rows are not deleted.
        Dim okFatal As Boolean
        Dim kzTeYmd As String = ""
        okFatal = False

        ' Dates are typed as yyyy-MM-dd and stored as yyyyMMdd. The check regroups the digits with
        ' dashes, so 20240230 becomes 2024-02-30, which IsDate rejects.
        it.Fymd = Replace(dtpYmd.Text, "-", "")
        If Not IsDate(Format(myVal(it.Fymd), "0000-00-00")) Then
            Msg("최초입원일자 입력이 잘못되었습니다.!!!", MessageBoxButtons.OK, 1, "")
            dtpYmd.Focus()
            Exit Sub
        End If

        it.Ibymd = Replace(IbDateInput.Text, "-", "")
        If Not IsDate(Format(myVal(it.Ibymd), "0000-00-00")) Then
            Msg("입원일자 입력이 잘못되었습니다.!!!", MessageBoxButtons.OK, 1, "")
            IbDateInput.Focus()
            Exit Sub
        End If

        ' Both values are 8-digit yyyyMMdd strings, so a string comparison orders them like dates:
        ' first "20240305" against admission "20240301" is refused.
        If Trim(it.Fymd) > Trim(it.Ibymd) Then
            Msg("최초입원일자가 입원일자보다 큽니다.!!!", MessageBoxButtons.OK, 1, "")
            IbDateInput.Focus()
            Exit Sub
        End If


        ' On a saved admission a different admission date, once the user confirms, drops the key
        ' and goes down the insert path as a new admission.
        If it.Auto > 0 And Trim(_billingRecord.Ibymd) <> Trim(it.Ibymd) Then
            If Msg(_billingRecord.Suname & "님의 저장된 입원일자와 수정된 입원일자가 다릅니다.!!" & vbCrLf & vbCrLf & " 새로운 입원으로 등록하시겠습니까?", MessageBoxButtons.YesNo, 2, "") = Windows.Forms.DialogResult.No Then Exit Sub
            it.Auto = 0
            okFatal = True
            nInsert = True
        End If
        If nInsert = True Then
            nWonInfo = 0
            ' New admissions, a changed admission date among them, are refused when the chart already
            ' has an admission on the date entered.
            If ibwonExist(it.Chart, it.Ibymd, nWonInfo) = True Then
                Msg("해당환자는 이미 입원등록 되어있습니다.!!" & vbCrLf & "확인후 입원등록하시기 바랍니다.!!", MessageBoxButtons.OK, 1, "")
                Exit Sub
            End If
        End If

        'Fatal Error Check
        If Microsoft.VisualBasic.Left(it.Ibymd, 4) < 1900 Then Msg("입원년도를 확인하세요.!!!", MessageBoxButtons.OK, 1, "") : IbDateInput.Focus() : Exit Sub

        ' The combo texts start with their code, so only the leading characters are kept: two
        ' here, one for most of the others.
        it.Jinchal = Microsoft.VisualBasic.Left(cmbJin.Text, 2)
        If Trim(it.Jinchal) = "" Then Msg("진찰실(주치의)가 없습니다.!!!", MessageBoxButtons.OK, 1, "") : cmbJin.Focus() : Exit Sub

        ' Hour and minute are zero-padded to two digits each, so 9 and 5 give "0905". If either
        ' box is empty, no time is stored.
        If Not txtTime1.Text = "" And Not txtTime2.Text = "" Then
            it.IbTime = Format(myVal(txtTime1.Text), "00") & Format(myVal(txtTime2.Text), "00")
        Else
            it.IbTime = ""
        End If

        ' "7" is the default when no initial/return-visit code is chosen.
        it.Chojae = Microsoft.VisualBasic.Left(cmbChojae.Text, 1) '그룹코드에 따라 선택적
        If Trim(it.Chojae) = "" Then it.Chojae = "7"

        it.Suname = Trim(txtName.Text)
        ' Taking the first 6 and last 7 characters of the masked text drops whatever separator
        ' sits between them, leaving 13 characters.
        it.Jumin = Microsoft.VisualBasic.Left(mskJumin.Text, 6) & Microsoft.VisualBasic.Right(mskJumin.Text, 7)

        ' SaupSeek picks the ward from the doctor and the admission date. "01" is the fallback
        ' when it finds none.
        it.Saup = SaupSeek(it.Jinchal, it.Ibymd)
        If Trim(it.Saup) = "" Then it.Saup = "01"

        ' The bed code is the three text parts joined together, and it is kept only when it is
        ' exactly 9 characters long. Later it is split as characters 1-3 and 4-7 for bsGubunSeek.
        it.bsCode = txtLBs.Text & txtMBs.Text & txtSBs.Text
        If Len(it.bsCode) <> 9 Then it.bsCode = ""

        it.Chamoney = Trim(txtCha.Text)
        it.doLoad = Microsoft.VisualBasic.Left(cmbDo.Text, 1)
        it.ibLoad = Microsoft.VisualBasic.Left(cmbIB.Text, 1)
        it.drgCode = Trim(txtDrg.Text)
        it.Gongsang = Microsoft.VisualBasic.Left(cmbGongsang.Text, 1)
        it.Sikdae = Trim(txtSik.Text)
        it.Etc1 = Trim(txtSik1.Text)
        it.Chamgo = Trim(txtItChamgo.Text)

        Dim ibYuhyung As String
        Dim teYuhyung As String
        Dim AfterPlace As String

        ' Each coded combo falls back to "0" (or "00") when its leading code is not in the allowed
        ' set, including when nothing is selected.
        ibYuhyung = Microsoft.VisualBasic.Left(IbYuhyungComboBox.Text, 1)
        Select Case Trim(ibYuhyung)
            Case "1", "2", "3", "4", "9"
            Case Else
                ibYuhyung = "0"
        End Select

        Dim ibYuhyung2 As String
        ibYuhyung2 = Microsoft.VisualBasic.Left(cmbIbYuhyung2.Text, 2)
        Select Case Trim(ibYuhyung2)
            Case "11", "12", "21", "22", "23"
            Case Else
                ibYuhyung2 = "00"
        End Select

        teYuhyung = Microsoft.VisualBasic.Left(TeYuhyungComboBox.Text, 1)
        Select Case Trim(teYuhyung)
            Case "1", "2", "3", "9"
            Case Else
                teYuhyung = "0"
        End Select

        AfterPlace = Microsoft.VisualBasic.Left(cmbAfterPlace.Text, 1)
        Select Case Trim(AfterPlace)
            Case "1", "2", "9"
            Case Else
                AfterPlace = "0"
        End Select

        Dim sDeath As String = If(chkDeath.Checked = True, "1", "0")

        ' Etc3 packs six characters in a fixed order: admission type (1), discharge type (1),
        ' after-discharge place (1), admission type 2 (2), death flag (1). For example "1", "2",
        ' "9", "21", "0" give "129210".
        it.Etc3 = ibYuhyung & teYuhyung & AfterPlace & ibYuhyung2 & sDeath

        ' Etc2 "1" is compared below with the stored value and decides which per-row flat-rate
        ' flags (Etc4/Etc5) survive.
        it.Etc2 = "0"
        If LtcDrgCheckBox.Checked = True Then it.Etc2 = "1"

        ' "9" when chkSanjae is checked, otherwise "0".
        it.Gongje = "0"
        If chkSanjae.Checked = True Then
            it.Gongje = "9"
        End If

        it.Etc5 = Microsoft.VisualBasic.Left(cmbSjGubun.Text, 1)
        ' Single-character codes are compared as strings, so only "1" to "7" pass. Empty text,
        ' letters and other symbols become "0".
        If Trim(it.Etc5) < "1" Or Trim(it.Etc5) > "7" Then it.Etc5 = "0"

        it.Group = Microsoft.VisualBasic.Left(cmbGroup.Text, 2)

        it.sangGubun = Microsoft.VisualBasic.Left(cmbSangGubun.Text, 1)
        If Not (Trim(it.sangGubun) = "1" Or Trim(it.sangGubun) = "2" Or Trim(it.sangGubun) = "9") Then it.sangGubun = "0"

        ' Non-numeric text leaves the previous amount and day count at 0.
        it.sangKumak = 0
        If IsNumeric(txtPrevKumak.Text) Then it.sangKumak = CDbl(txtPrevKumak.Text)

        it.Ilsu = 0
        If IsNumeric(txtPrevIlsu.Text) Then it.Ilsu = CInt(txtPrevIlsu.Text)

        ' A previous-day count is only accepted when the first admission date equals the admission
        ' date.
        If it.Ilsu > 0 Then
            If Trim(it.Fymd) <> Trim(it.Ibymd) Then
                MsgBox("이전입원일수를 입력시에는 최초입원일과 입원일자가 같아야 합니다.!!", MsgBoxStyle.Information, "한빛시스템")
                Exit Sub
            End If
        End If

        it.Etc6 = "0"
        If chkDuty.Checked = True Then
            it.Etc6 = "1"
        End If

        it.Etc7 = Microsoft.VisualBasic.Left(cmbDayIndex.Text, 1)
        it.Etc8 = Microsoft.VisualBasic.Left(cmbTermIndex.Text, 2)
        ' The repeat value must fit its cycle: type "1" allows 1-7, "2" allows 1-15 and "3" allows
        ' 1-31. For example, type "3" with "32" is refused. Any other type clears both fields.
        Select Case Trim(it.Etc7)
            Case "1"
                If Val(it.Etc8) < 1 Or Val(it.Etc8) > 7 Then
                    Msg("반복구분을 선택하세요.!!", MessageBoxButtons.OK, 1, "") : Exit Sub
                End If
            Case "2"
                If Val(it.Etc8) < 1 Or Val(it.Etc8) > 15 Then
                    Msg("반복구분을 선택하세요.!!", MessageBoxButtons.OK, 1, "") : Exit Sub
                End If
            Case "3"
                If Val(it.Etc8) < 1 Or Val(it.Etc8) > 31 Then
                    Msg("반복구분을 선택하세요.!!", MessageBoxButtons.OK, 1, "") : Exit Sub
                End If
            Case Else
                it.Etc7 = "0"
                it.Etc8 = ""
        End Select

        ' Np "4" later switches on the nDc153 rule for rows of type "04".
        it.Np = Microsoft.VisualBasic.Left(cmbIndex.Text, 1)
        Select Case Trim(it.Np)
            Case "1", "2", "3", "4"
            Case Else
                it.Np = "0"
        End Select

        it.Etc9 = Microsoft.VisualBasic.Left(EtcComboBox.Text, 1)
        ' UCase applies only to the comparison, so a lowercase "o" passes and is stored as typed.
        Select Case UCase(it.Etc9)
            Case "5", "6", "O"
            Case Else
                it.Etc9 = "0"
        End Select

        ' Ing "1" follows chkEnd. The discharge-state step below forces it back to "0" when the
        ' latest `ich` row is not a discharge.
        it.Ing = 0
        If chkEnd.Checked = True Then
            it.Ing = "1"
        End If

        it.Etc10 = Microsoft.VisualBasic.Left(cmbIbIndex.Text, 1)
        ' Only "1" or "2" are kept, otherwise "0".
        If Trim(it.Etc10) < "1" Or Trim(it.Etc10) > "2" Then it.Etc10 = "0"

        it.Etc11 = Microsoft.VisualBasic.Left(cmbTeIndex.Text, 1)
        ' Etc11 "1" later stops the discharge-order screen from opening.
        If Trim(it.Etc11) <> "1" Then it.Etc11 = "0"

        it.Etc13 = Trim(Replace(dtpWFirstYmd.Text, "-", ""))
        it.Etc14 = Trim(WYoyangkihoTextBox.Text)

        ' GetValue comes from the ComboBoxEditL extensions. An empty result is stored as "0".
        it.Etc15 = cmbResult.GetValue
        If it.Etc15 = "" Then it.Etc15 = "0"

        it.highRisk = "0"
        If chkHighRisk.Checked = True Then
            it.highRisk = "1"
        End If

        ' Saved in it_etc21.
        it.Introducer = Trim(cmbIntroducer.Text)

        ' When either ward-type setup is on and the saved record had Etc2 "1" but the form now has
        ' it off, the user must confirm. The default button is No. Setup238 decides which ward
        ' label the message shows.
        If UCase(WSREC.Setup104) = "Y" Or UCase(WSREC.Setup238) = "Y" Then
            Dim ments As String = If(UCase(WSREC.Setup238) = "Y", "호스피스병동", "장기요양환자")
            If Trim(_billingRecord.Etc2) = "1" And Trim(it.Etc2) <> "1" Then
                Select Case MsgBox(ments & " 선택을 취소하였습니다.!!" & vbCrLf & vbCrLf & "그래도, 계속하시겠습니까?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "한빛시스템")
                    Case MsgBoxResult.No : Exit Sub
                End Select
            End If
        End If


        ' With Setup153 on, itSeek is called with the variables that messageSending receives at
        ' the end of the save.
        If UCase(WSREC.Setup153) = "Y" Then
            itSeek(it.Chart, it.Ibymd, iBirthday, iBaekchal, yoGidoYoyangKi2, yoGidoJeopsoo2, yoGidoJeopsooTime2)
        End If


        ' chungListCheck validates the grid against the header before anything is written. It also
        ' receives kzTeYmd and iWardCode, which the bed-reason check below reads.
        saveOK = chungListCheck(it, iBirthday, yoGidoJeopsooDate2, kzTeYmd, iWardCode)
        If saveOK = False Then Exit Sub

        MsgData1 = ""
        MsgData2 = ""
        ' For a new admission on or after 20190701 with kzTeYmd "07", a bed code, ward setting
        ' kSetup10 "M" and kSetup4 not "Y", a bed class of "2" or "3" requires a reason. The save
        ' stops if bedReasonShow returns False.
        If nInsert = True Then
            If Not Trim(it.Ibymd) < "20190701" Then     'YoSayang
                If Trim(kzTeYmd) = "07" Then
                    If Not Trim(it.bsCode) = "" Then
                        If UCase(WKSREC(iWardCode).kSetup10) = "M" Then
                            If UCase(WKSREC(iWardCode).kSetup4) <> "Y" Then
                                Select Case Trim(bsGubunSeek(Microsoft.VisualBasic.Left(it.bsCode, 3), Mid(it.bsCode, 4, 4), it.Ibymd))
                                    Case "2", "3"
                                        If Not bedReasonShow(MsgData1, MsgData2) Then Exit Sub
                                End Select
                            End If
                        End If
                    End If
                End If
            End If
        End If

        ' Existing admission: the row is rewritten in place, and itChangingCheck decides whether
        ' the change is also logged.
        If it.Auto <> 0 Then
            Flag2 = itChangingCheck(it)

            Try
                ' Free-text values go through SqlText before being quoted. Encryptsql's result is
                ' placed unquoted, so it supplies its own SQL expression. Coded values are
                ' concatenated as they are.
                sSql = " UPDATE it SET "
                sSql = sSql & vbLf & " it_etc21 = '" & SqlText(it.Introducer) & "' , "
                sSql = sSql & vbLf & " it_highrisk = '" & it.highRisk & "' , "
                sSql = sSql & vbLf & " it_enctype = '" & WSREC.Setup237 & "' , "
                sSql = sSql & vbLf & " it_jumin = " & Encryptsql(it.Jumin) & " , "
                sSql = sSql & vbLf & " it_birthday = '" & it.birthDay & "' , "
                sSql = sSql & vbLf & " it_sex = '" & it.Sex & "' , "

                sSql = sSql & vbLf & " it_ibtime = '" & it.IbTime & "' , "
                sSql = sSql & vbLf & " it_saup = '" & it.Saup & "' , "
                sSql = sSql & vbLf & " it_fymd = '" & it.Fymd & "' , "
                sSql = sSql & vbLf & " it_jinchal = '" & it.Jinchal & "' , "
                sSql = sSql & vbLf & " it_chojae = '" & it.Chojae & "' , "
                sSql = sSql & vbLf & " it_gubun = '" & it.Gubun & "' , "
                sSql = sSql & vbLf & " it_suname = '" & SqlText(it.Suname) & "' , "
                sSql = sSql & vbLf & " it_teymd = '" & it.Teymd & "' , "
                sSql = sSql & vbLf & " it_tetime = '" & it.TeTime & "' , "
                sSql = sSql & vbLf & " it_bscode = '" & SqlText(it.bsCode) & "' , "
                sSql = sSql & vbLf & " it_chamoney = '" & SqlText(it.Chamoney) & "' , "
                sSql = sSql & vbLf & " it_sikdae = '" & SqlText(it.Sikdae) & "' , "
                sSql = sSql & vbLf & " it_doload = '" & it.doLoad & "' , "
                sSql = sSql & vbLf & " it_ibload = '" & it.ibLoad & "' , "
                sSql = sSql & vbLf & " it_chamgo = '" & SqlText(it.Chamgo) & "' , "
                sSql = sSql & vbLf & " it_gongsang = '" & it.Gongsang & "' , "
                sSql = sSql & vbLf & " it_gongje = '" & it.Gongje & "' , "
                sSql = sSql & vbLf & " it_drgcode = '" & SqlText(it.drgCode) & "' , "

                sSql = sSql & vbLf & " it_etc1 = '" & SqlText(it.Etc1) & "' , "
                sSql = sSql & vbLf & " it_etc2 = '" & it.Etc2 & "' , "
                sSql = sSql & vbLf & " it_etc3 = '" & it.Etc3 & "' , "
                sSql = sSql & vbLf & " it_etc5 = '" & it.Etc5 & "' , "
                sSql = sSql & vbLf & " it_ing = '" & it.Ing & "' , "
                sSql = sSql & vbLf & " it_np = '" & it.Np & "' , "
                sSql = sSql & vbLf & " it_group = '" & it.Group & "' , "

                sSql = sSql & vbLf & " it_sanggubun = '" & it.sangGubun & "' , "
                ' sangKumak is numeric and is written without quotes.
                sSql = sSql & vbLf & " it_sangkumak = " & it.sangKumak & " , "

                sSql = sSql & vbLf & " it_etc6 = '" & it.Etc6 & "' , "
                sSql = sSql & vbLf & " it_etc7 = '" & it.Etc7 & "' , "
                sSql = sSql & vbLf & " it_etc8 = '" & it.Etc8 & "' , "

                sSql = sSql & vbLf & " it_etc9 = '" & it.Etc9 & "' , "
                sSql = sSql & vbLf & " it_etc10 = '" & it.Etc10 & "' , "
                sSql = sSql & vbLf & " it_etc11 = '" & it.Etc11 & "' , "
                sSql = sSql & vbLf & " it_etc12 = '" & SqlText(it.Etc12) & "', "
                sSql = sSql & vbLf & " it_etc13 = '" & SqlText(it.Etc13) & "', "
                sSql = sSql & vbLf & " it_etc14 = '" & SqlText(it.Etc14) & "', "
                sSql = sSql & vbLf & " it_etc15 = '" & it.Etc15 & "', "
                ' it_etc16 is reset to '0' on every update.
                sSql = sSql & vbLf & " it_etc16 = '0', "

                sSql = sSql & vbLf & " it_etc19 = '" & it.Ilsu & "', "

                sSql = sSql & vbLf & " it_guardianname = '" & SqlText(it.GuardianName) & "', "
                sSql = sSql & vbLf & " it_guardiantel = '" & SqlText(it.GuardianTel) & "', "

                sSql = sSql & vbLf & " it_guardianname2 = '" & SqlText(it.GuardianName2) & "', "
                sSql = sSql & vbLf & " it_guardiantel2 = '" & SqlText(it.GuardianTel2) & "', "

                ' Timestamps come from the database server clock as yyyyMMddHHmmss.
                sSql = sSql & vbLf & " it_update = DATE_FORMAT(now(),'%Y%m%d%H%i%s'), "
                sSql = sSql & vbLf & " it_upuser = '" & CurrentUser.ID & "' "
                sSql = sSql & vbLf & " WHERE it_auto = " & it.Auto & " "
                My_EXECUTE(myCon, sSql, WSREC.DBDir)
            Catch ex As Exception
                ErrLog2(sSql, True)
                Exit Sub
            End Try

            Try
                ' Removes every other `it` row with the same chart and admission date, so the row
                ' just updated is the only one left for that pair.
                sSql = " DELETE FROM it "
                sSql = sSql & vbLf & " WHERE it_chart = '" & it.Chart & "' "
                sSql = sSql & vbLf & " AND it_ibymd = '" & it.Ibymd & "' "
                sSql = sSql & vbLf & " AND it_auto <> " & it.Auto & " "
                My_EXECUTE(myCon, sSql, WSREC.DBDir)
            Catch ex As Exception
                ErrLog2(sSql, True)
                Exit Sub
            End Try
        Else
            ' Only new admissions check the insert permission. Updates to an existing row do not.
            If Trim(CurrentUser.aInsert) <> "1" Then Msg(CurrentUser.Name & "님은 `입력`권한이 없습니다.!!" & vbCrLf & vbCrLf & "권한관리자에게 문의하세요.!!", MessageBoxButtons.OK, 1, "") : Exit Sub
            Try
                ' A NULL in it_auto lets MySQL assign the key. Because this is REPLACE, a row that
                ' clashes on a unique key is replaced rather than causing an error. The column
                ' list and the VALUES list must stay in the same order.
                sSql = " REPLACE INTO it "
                sSql = sSql & vbLf & " ( it_auto, it_chart, it_ibymd, it_ibtime, it_saup, it_fymd, it_jinchal, it_chojae, it_gubun, it_suname, it_jumin, it_teymd, it_tetime, it_bscode, "
                sSql = sSql & vbLf & " it_chamoney, it_sikdae, it_doload, it_ibload, it_chamgo, it_gongsang, it_gongje, it_drgcode, it_tedaegi, it_username, it_etc1, it_etc2, it_etc3, "
                sSql = sSql & vbLf & " it_etc4, it_etc5, it_ing, it_np, it_group, it_sanggubun, it_sangkumak, it_etc6, it_etc7, it_etc8, it_etc9, it_etc10, it_dc, it_indate, it_update, "
                sSql = sSql & vbLf & " it_dcdate, it_upuser, it_dcuser, it_insign, it_upsign, it_dcsign, it_incert, it_upcert, it_dccert, it_etc11, it_etc12, it_etc13, it_etc14, it_etc15, "
                sSql = sSql & vbLf & " it_enctype, it_birthday, it_sex, it_highrisk, it_guardianname, it_guardiantel, it_guardianname2, it_guardiantel2, it_etc19, it_etc21 ) "
                sSql = sSql & vbLf & " VALUES ( "
                sSql = sSql & vbLf & " NULL, '" & it.Chart & "', '" & it.Ibymd & "', '" & it.IbTime & "', '" & it.Saup & "', '" & it.Fymd & "', '" & it.Jinchal & "', '" & it.Chojae & "', '" & it.Gubun & "', "
                sSql = sSql & vbLf & " '" & SqlText(it.Suname) & "', " & Encryptsql(it.Jumin) & ", '" & it.Teymd & "', '" & it.TeTime & "', '" & SqlText(it.bsCode) & "', '" & SqlText(it.Chamoney) & "', '" & SqlText(it.Sikdae) & "', "
                sSql = sSql & vbLf & " '" & it.doLoad & "', '" & it.ibLoad & "', '" & SqlText(it.Chamgo) & "', '" & it.Gongsang & "', '" & it.Gongje & "', '" & SqlText(it.drgCode) & "', '0', '" & CurrentUser.ID & "', "
                sSql = sSql & vbLf & " '" & SqlText(it.Etc1) & "', '" & it.Etc2 & "', '" & it.Etc3 & "', '0', '" & it.Etc5 & "', '" & it.Ing & "', '" & it.Np & "', '" & it.Group & "', '" & it.sangGubun & "', "
                sSql = sSql & vbLf & " " & it.sangKumak & ", '" & it.Etc6 & "', '" & it.Etc7 & "', '" & it.Etc8 & "', '" & it.Etc9 & "', '" & it.Etc10 & "', '0', DATE_FORMAT(now(),'%Y%m%d%H%i%s'), "
                sSql = sSql & vbLf & " '', '', '', '', NULL, NULL, NULL, '', '', '', '" & it.Etc11 & "', '" & SqlText(it.Etc12) & "', '" & SqlText(it.Etc13) & "', '" & SqlText(it.Etc14) & "', '" & it.Etc15 & "', "
                sSql = sSql & vbLf & " '" & WSREC.Setup237 & "', '" & it.birthDay & "', '" & it.Sex & "', '" & it.highRisk & "', '" & SqlText(it.GuardianName) & "', '" & SqlText(it.GuardianTel) & "', "
                sSql = sSql & vbLf & " '" & SqlText(it.GuardianName2) & "', '" & SqlText(it.GuardianTel2) & "', '" & it.Ilsu & "', '" & SqlText(it.Introducer) & "' ) "
                My_EXECUTE(myCon, sSql, WSREC.DBDir)
            Catch ex As Exception
                ErrLog2(sSql, True)
                Exit Sub
            End Try
            ' The new key is read back by chart and admission date, and every `ich` and `bsh` row
            ' written below uses it.
            it.Auto = modWonmu.itAutoSeek(it.Chart, it.Ibymd)
            Flag2 = True
        End If

        If Flag2 Then
            Try
                ' The log row repeats the admission columns, adding the log time, the computer
                ' name (COMNAME) and it.Auto. It has no it_etc21 column.
                sSql = " REPLACE INTO itlog "
                sSql = sSql & vbLf & " ( it_logauto, it_date, it_computer, it_auto, it_chart, it_ibymd, it_ibtime, it_saup, it_fymd, it_jinchal, it_chojae, it_gubun, it_suname, it_jumin, it_teymd, "
                sSql = sSql & vbLf & " it_tetime, it_bscode, it_chamoney, it_sikdae, it_doload, it_ibload, it_chamgo, it_gongsang, it_gongje, it_drgcode, it_tedaegi, it_username, it_etc1, "
                sSql = sSql & vbLf & " it_etc2, it_etc3, it_etc4, it_etc5, it_ing, it_np, it_group, it_sanggubun, it_sangkumak, it_etc6, it_etc7, it_etc8, it_etc9, it_etc10, it_dc, it_indate, "
                sSql = sSql & vbLf & " it_update, it_dcdate, it_upuser, it_dcuser, it_insign, it_upsign, it_dcsign, it_incert, it_upcert, it_dccert, it_etc11, it_etc12, it_etc13, it_etc14, "
                sSql = sSql & vbLf & " it_etc15, it_enctype, it_birthday, it_sex, it_highrisk, it_guardianname, it_guardiantel, it_guardianname2, it_guardiantel2, it_etc19 ) "
                sSql = sSql & vbLf & " VALUES ( "
                ' Placeholder {0} is the line feed that the other lines add by concatenation.
                sSql = sSql & String.Format("{0} NULL, DATE_FORMAT(now(),'%Y%m%d%H%i%s'), '{1}', {2}, '{3}', '{4}', '{5}', '{6}', '{7}', ", vbLf, COMNAME, it.Auto, it.Chart, it.Ibymd, it.IbTime, it.Saup, it.Fymd)
                sSql = sSql & vbLf & " '" & it.Jinchal & "', '" & it.Chojae & "', '" & it.Gubun & "', '" & SqlText(it.Suname) & "', " & Encryptsql(it.Jumin) & ", '" & it.Teymd & "', '" & it.TeTime & "', "
                sSql = sSql & vbLf & " '" & SqlText(it.bsCode) & "', '" & SqlText(it.Chamoney) & "', '" & SqlText(it.Sikdae) & "', '" & it.doLoad & "', '" & it.ibLoad & "', '" & SqlText(it.Chamgo) & "', '" & it.Gongsang & "', '" & it.Gongje & "', "
                sSql = sSql & vbLf & " '" & SqlText(it.drgCode) & "', '0', '" & CurrentUser.ID & "', '" & SqlText(it.Etc1) & "', '" & it.Etc2 & "', '" & it.Etc3 & "', '0', '" & it.Etc5 & "', '" & it.Ing & "', '" & it.Np & "', "
                sSql = sSql & vbLf & " '" & it.Group & "', '" & it.sangGubun & "', " & it.sangKumak & ", '" & it.Etc6 & "', '" & it.Etc7 & "', '" & it.Etc8 & "', '" & it.Etc9 & "', '" & it.Etc10 & "', '0', "
                sSql = sSql & vbLf & " DATE_FORMAT(now(),'%Y%m%d%H%i%s'), '', '', '', '', NULL, NULL, NULL, '', '', '', '" & it.Etc11 & "', '" & SqlText(it.Etc12) & "', '" & SqlText(it.Etc13) & "', '" & SqlText(it.Etc14) & "', "
                sSql = sSql & vbLf & " '" & it.Etc15 & "', '" & WSREC.Setup237 & "', '" & it.birthDay & "', '" & it.Sex & "', '" & it.highRisk & "', '" & SqlText(it.GuardianName) & "', '" & SqlText(it.GuardianTel) & "', '" & SqlText(it.GuardianName2) & "', '" & SqlText(it.GuardianTel2) & "', '" & it.Ilsu & "' ) "
                My_EXECUTE(myCon, sSql, WSREC.DBDir)
            Catch ex As Exception
                ErrLog2(sSql, True)
                Exit Sub
            End Try
        End If

        yosayangFinish = True
        ' Hidden rows are rows removed in the grid. They are processed only so they can be
        ' deleted.
        For iRow = 0 To sprChung.ActiveSheet.GetLastNonEmptyRow(NonEmptyItemFlag.Data)
            ' Resets the row record so no value carries over from the previous grid row.
            Record.Initialize()
            Record.itAuto = it.Auto
            Record.Chart = it.Chart
            Record.Ibymd = it.Ibymd

            With sprChung.ActiveSheet
                If .Rows(iRow).Visible = False Then
                    ' A hidden row is deleted through rowDeleted unless okFatal is set. Either way
                    ' it is then skipped, so it is never written.
                    If okFatal = False Then rowDeleted(iRow)
                    GoTo nextPage
                End If
                ' The type code is forced to two digits, so a cell starting with "4" gives "04".
                Record.Yuhyung = Format(myVal(Microsoft.VisualBasic.Left(.GetText(iRow, .Columns("유형").Index), 2)), "00")

                Record.Startymd = Replace(Trim(.GetText(iRow, .Columns("진료시작").Index)), "-", "")
                Record.Endymd = Replace(Trim(.GetText(iRow, .Columns("진료마감").Index)), "-", "")

                Record.Gubun = Trim(Microsoft.VisualBasic.Left(.GetText(iRow, .Columns("구분").Index), 1))
                ' Gubun "2" on the newest row later marks the admission as discharged. Values
                ' other than "1" and "2" become "0".
                If Trim(Record.Gubun) <> "1" And Trim(Record.Gubun) <> "2" Then Record.Gubun = "0"

                ' A time like "14:30" is stored as "1430".
                Record.TeTime = Replace(Trim(.GetText(iRow, .Columns("퇴원시간").Index)), ":", "")

                Record.Jabo = Trim(Microsoft.VisualBasic.Left(.GetText(iRow, .Columns("협진").Index), 1))
                ' Codes "1" to "5" are kept, anything else becomes "0".
                If Not (Trim(Record.Jabo) >= "1" And Trim(Record.Jabo) <= "5") Then Record.Jabo = "0"

                Record.Kwamok = Microsoft.VisualBasic.Left(.GetText(iRow, .Columns("과목").Index), 2)

                Record.Saup = Trim(.GetText(iRow, .Columns("사업").Index))
                ' A numeric ward is zero-padded to two digits ("3" gives "03"). A non-numeric ward
                ' is kept as it is, and a blank one becomes "01".
                If IsNumeric(Record.Saup) Then Record.Saup = Format(Val(Record.Saup), "00")
                If Record.Saup = "" Then Record.Saup = "01"

                Record.Etc2 = Microsoft.VisualBasic.Left(.GetText(iRow, .Columns("종별").Index), 1)
                ' The 종별 value only matters for type "05" rows. Every other type stores "0".
                If Trim(Record.Yuhyung) <> "05" Then Record.Etc2 = "0"

                Record.Etc4 = Microsoft.VisualBasic.Left(.GetText(iRow, .Columns("정액").Index), 1)
                ' With Setup238 on and a start date on or after 20160901, the flat-rate code may
                ' be 1-3 or 9. Otherwise it may only be 1-3, and anything else becomes 0.
                If UCase(WSREC.Setup238) = "Y" And Trim(Record.Startymd) >= "20160901" Then
                    If Not (Trim(Record.Etc4) >= "1" And Trim(Record.Etc4) <= "3" Or Trim(Record.Etc4) = "9") Then Record.Etc4 = 0
                ElseIf Not (Trim(Record.Etc4) >= "1" And Trim(Record.Etc4) <= "3") Then
                    Record.Etc4 = 0
                End If

                Record.Etc5 = Microsoft.VisualBasic.Left(.GetText(iRow, .Columns("ing").Index), 1)

                ' For Jabo "3" the ing value is kept as read. Every other Jabo keeps only "1".
                Select Case Trim(Record.Jabo)
                    Case "3"    'jabo
                    Case Else   'jabo
                        If Trim(Record.Etc5) <> "1" Then Record.Etc5 = 0
                End Select

                If Trim(Record.Jabo) = "0" Then yosayangFinish = False

                Dim nDc104 As Boolean
                nDc104 = False
                ' Start dates and the cutoff setup values are compared as yyyyMMdd strings.
                If UCase(WSREC.Setup104) = "Y" And Trim(Record.Startymd) > Trim(WSREC.Setup106) Then
                    nDc104 = True
                End If

                Dim nDc105 As Boolean
                nDc105 = False
                If UCase(WSREC.Setup238) = "Y" And Trim(Record.Startymd) > Trim(WSREC.Setup239) Then
                    nDc105 = True
                End If

                Dim nDc153 As Boolean
                nDc153 = False
                ' This rule applies to Np "4" patients on type "04" rows starting on or after
                ' 20120701.
                If Trim(it.Np) = "4" And Trim(Record.Yuhyung) = "04" And Trim(Record.Startymd) >= "20120701" Then nDc153 = True

                ' The rules are checked in order nDc153, nDc104, nDc105, and only the first that
                ' is on applies. With none on, both flags are cleared. Example under nDc104: type
                ' "04", it.Etc2 "1" and Etc4 "1" keep Etc4, but Etc4 is not 0, 3 or 9, so Etc5 is
                ' cleared.
                Select Case Trim(Record.Jabo)
                    Case "3" 'jabo
                    Case Else 'jabo
                        If nDc153 Then
                            Record.Etc5 = 0
                        ElseIf nDc104 Then
                            If Not (UCase(WSREC.Setup104) = "Y" And (Trim(Record.Yuhyung) = "04" Or Trim(Record.Yuhyung) = "05" Or Trim(Record.Yuhyung) = "07" Or Trim(Record.Yuhyung) = "08") And Trim(it.Etc2) = "1") Then
                                Record.Etc4 = 0
                                Record.Etc5 = 0
                            End If
                            If Not (Trim(Record.Etc4) = "0" Or Trim(Record.Etc4) = "3" Or Trim(Record.Etc4) = "9") Then Record.Etc5 = 0
                        ElseIf nDc105 Then
                            ' Under nDc105, rows starting before 20150715 never keep the
                            ' discharge-claim flag.
                            If Trim(Record.Startymd) < "20150715" Then Record.Etc5 = 0

                            ' Etc4 survives only on type "04"/"05" rows when the admission has
                            ' Etc2 "1", and Etc5 survives only when Etc4 is "1".
                            If Not (UCase(WSREC.Setup238) = "Y" And (Trim(Record.Yuhyung) = "04" Or Trim(Record.Yuhyung) = "05") And Trim(it.Etc2) = "1") Then Record.Etc4 = 0
                            If Trim(Record.Etc4) <> "1" Then Record.Etc5 = 0
                        Else
                            Record.Etc4 = 0
                            Record.Etc5 = 0
                        End If
                End Select

                ' The 임종실 cell is read only when 요양병원여부 is True. Otherwise lastRoom keeps its
                ' reset value.
                If clsCalcModule.요양병원여부() Then
                    Record.lastRoom = Microsoft.VisualBasic.Left(.CellX(iRow, "임종실").Value, 1)
                    If Trim(Record.lastRoom) <> "1" Then Record.lastRoom = "0"
                End If

                Record.Etc7 = Microsoft.VisualBasic.Left(.GetText(iRow, .Columns("특정기호").Index), 4)
                Record.Etc8 = 0
                ' Etc8 is 1 only when the checkbox cell holds True.
                If .Cells.Item(iRow, .Columns("급여제한").Index).Value = True Then Record.Etc8 = 1

                Record.Etc9 = "0"
                ' The 특정구분 value depends on the code. Z002/Z009 accept A-D. Wards with kSetup4 "Y"
                ' accept 1-6, and only under nDc104 with Etc4 "3". Other wards take the raw first
                ' character only for Kwamok "03". All remaining cases stay "0".
                Select Case Trim(Record.Etc7)
                    Case "Z002", "Z009"
                        Record.Etc9 = Microsoft.VisualBasic.Left(.Cells.Item(iRow, .Columns("특정구분").Index).Value, 1)
                        Select Case UCase(Record.Etc9)
                            Case "A", "B", "C", "D"
                            Case Else
                                Record.Etc9 = "0"
                        End Select
                    Case Else
                        If UCase(WKSREC(Record.Saup).kSetup4) = "Y" Then
                            If nDc104 And Trim(Record.Etc4) = "3" Then
                                Record.Etc9 = Microsoft.VisualBasic.Left(.Cells.Item(iRow, .Columns("특정구분").Index).Value, 1)
                                If Val(Record.Etc9) < 1 Or Val(Record.Etc9) > 6 Then Record.Etc9 = "0"
                            End If
                        Else
                            If Trim(Record.Kwamok) = "03" Then
                                Record.Etc9 = Microsoft.VisualBasic.Left(.Cells.Item(iRow, .Columns("특정구분").Index).Value, 1)
                            End If
                        End If
                End Select


                ' Numeric cells default to 0 when the text is not a number.
                Record.ToyakIlsu = 0
                If IsNumeric(.GetText(iRow, .Columns("투약일수").Index)) Then Record.ToyakIlsu = Val(.GetText(iRow, .Columns("투약일수").Index))

                Record.simChk = 0
                If .Cells.Item(iRow, .Columns("심").Index).Value = True Then Record.simChk = 1

                Record.Etc1 = 0
                If IsNumeric(.GetText(iRow, .Columns("대불금").Index)) Then Record.Etc1 = CSng(.GetText(iRow, .Columns("대불금").Index))

                Record.bonKumak = 0
                If IsNumeric(.GetText(iRow, .Columns("본인부담금").Index)) Then Record.bonKumak = CSng(.GetText(iRow, .Columns("본인부담금").Index))

                Record.Sang = 0
                If .Cells.Item(iRow, .Columns("상").Index).Value = True Then Record.Sang = 1

                Record.Etc3 = Microsoft.VisualBasic.Left(.GetText(iRow, .Columns("공동시설요양기관").Index), 2)


                Record.Etc11 = Microsoft.VisualBasic.Left(.GetText(iRow, .Columns("산재간병범위").Index), 2)
                ' Only 1 to 10 are kept, so "11" or blank text is stored as blank.
                If Val(Record.Etc11) < 1 Or Val(Record.Etc11) > 10 Then Record.Etc11 = ""


                Record.Auto = 0
                ' The chAuto column holds the existing `ich` key. It is 0 for rows added in the
                ' grid.
                If IsNumeric(.GetText(iRow, .Columns("chAuto").Index)) Then Record.Auto = CDbl(.GetText(iRow, .Columns("chAuto").Index))
            End With

            ' A new admission gets new `ich` rows even for rows that came from the old one.
            If okFatal Then Record.Auto = 0

            If Record.Auto > 0 Then
                Overwrite = modWonmu.chChangingCheck(Record)
            Else
                Overwrite = True
            End If

            ' Each grid row is written through its own Transaction call. No transaction spans the
            ' whole grid.
            Transaction(myCon,
                   Sub()
                       Dim chSql As String
                       ' Rows with a key are updated by ch_auto. Rows without one are inserted and
                       ' linked to the admission through ch_itauto.
                       If Record.Auto > 0 Then
                           chSql = " UPDATE ich SET "
                           chSql = chSql & vbCrLf & " ch_startymd = '" & SqlText(Record.Startymd) & "' , "                       '진료시작일자
                           chSql = chSql & vbCrLf & " ch_yuhyung = '" & Record.Yuhyung & "' , ch_tetime = '" & SqlText(Record.TeTime) & "' , "     '유형, 퇴원시간
                           chSql = chSql & vbCrLf & " ch_endymd = '" & SqlText(Record.Endymd) & "' , "                           '진료마감일자
                           chSql = chSql & vbCrLf & " ch_gubun = '" & Record.Gubun & "' , "                                      '입원중
                           chSql = chSql & vbCrLf & " ch_saup = '" & SqlText(Record.Saup) & "' , "                               '사업
                           chSql = chSql & vbCrLf & " ch_kwamok = '" & SqlText(Record.Kwamok) & "' , "                           '과목
                           chSql = chSql & vbCrLf & " ch_jabo = '" & Record.Jabo & "' , "                                        '자보
                           chSql = chSql & vbCrLf & " ch_etc2 = '" & Record.Etc2 & "' , "                                        '뇌졸중
                           chSql = chSql & vbCrLf & " ch_etc4 = '" & Record.Etc4 & "' , "                                        '2시간 정액
                           chSql = chSql & vbCrLf & " ch_etc5 = '" & Record.Etc5 & "' , "                                        '퇴원청구
                           chSql = chSql & vbCrLf & " ch_etc6 = '" & Record.lastRoom & "' , "                                    '임종실
                           chSql = chSql & vbCrLf & " ch_etc7 = '" & SqlText(Record.Etc7) & "' , "                               '특정기호
                           chSql = chSql & vbCrLf & " ch_etc8 = '" & Record.Etc8 & "' , "                                        '급여제한기호
                           chSql = chSql & vbCrLf & " ch_etc9 = '" & SqlText(Record.Etc9) & "' , "                               '특정구분
                           chSql = chSql & vbCrLf & " ch_etc10 = '" & Record.ToyakIlsu & "' , "                                  '투약일수
                           chSql = chSql & vbCrLf & " ch_simchk = '" & Record.simChk & "' , "                                    '심
                           chSql = chSql & vbCrLf & " ch_etc1 = '" & Record.Etc1 & "' , "                                        '대불금
                           chSql = chSql & vbCrLf & " ch_bonkumak = " & Record.bonKumak & " , "                                  '본인부담금
                           chSql = chSql & vbCrLf & " ch_sang = '" & Record.Sang & "' , "                                        '상
                           chSql = chSql & vbCrLf & " ch_etc3 = '" & SqlText(Record.Etc3) & "', "                                '공동시설요양기관
                           chSql = chSql & vbCrLf & " ch_etc11 = '" & SqlText(Record.Etc11) & "', "                              '산재간병범위
                           chSql = chSql & vbCrLf & " ch_update = DATE_FORMAT(now(),'%Y%m%d%H%i%s'), "
                           chSql = chSql & vbCrLf & " ch_upuser = '" & CurrentUser.ID & "' "
                           chSql = chSql & vbCrLf & " WHERE ch_auto = " & Record.Auto & " "
                           My_EXECUTE(myCon, chSql, WSREC.DBDir)
                       Else
                           chSql = " INSERT INTO ich "
                           chSql = chSql & vbCrLf & " ( ch_itauto, ch_yuhyung, ch_tetime, ch_chart, ch_ibymd, ch_saup, ch_startymd, ch_endymd, ch_gubun, ch_kwamok, ch_jabo, ch_etc2, ch_etc4, ch_etc5, ch_update, ch_upuser, ch_etc6, ch_etc7, ch_etc8, ch_etc9, ch_etc10, ch_etc14, ch_etc17, ch_etc18, ch_etc1, ch_bonkumak, ch_sang, ch_etc3, ch_etc11 ) "
                           chSql = chSql & vbCrLf & " VALUES ( "
                           chSql = chSql & vbCrLf & " " & Record.itAuto & ", '" & Record.Yuhyung & "', '" & SqlText(Record.TeTime) & "', '" & Record.Chart & "', '" & Record.Ibymd & "', '" & SqlText(Record.Saup) & "', '" & SqlText(Record.Startymd) & "', '" & SqlText(Record.Endymd) & "', '" & Record.Gubun & "', '" & SqlText(Record.Kwamok) & "', '" & Record.Jabo & "', '" & Record.Etc2 & "', "
                           chSql = chSql & vbCrLf & " '" & Record.Etc4 & "', '" & Record.Etc5 & "', DATE_FORMAT(now(),'%Y%m%d%H%i%s'), '" & CurrentUser.ID & "', '" & Record.lastRoom & "', "
                           chSql = chSql & vbCrLf & " '" & SqlText(Record.Etc7) & "', " & Record.Etc8 & ", '" & SqlText(Record.Etc9) & "', '" & Record.ToyakIlsu & "', '" & Record.Etc14 & "', '" & Record.Etc15 & "', '" & SqlText(Record.Etc11) & "', " & Record.Etc1 & ", " & Record.bonKumak & ", " & Record.Sang & ", '" & SqlText(Record.Etc3) & "', '" & SqlText(Record.Etc11) & "') "
                           My_EXECUTE(myCon, chSql, WSREC.DBDir)
                       End If
                   End Sub)
' Hidden rows jump here, skipping the write for that row.
nextPage:
        Next iRow


        Try
            ' The newest `ich` row by start date decides the discharge state. When yosayangFinish
            ' is False, only Jabo "0" rows are considered, so a newer row with Jabo "3" is
            ' ignored.
            sSql = " SELECT ch_saup, ch_gubun, ch_endymd, ch_tetime FROM ich "
            sSql = sSql & " WHERE ch_chart = '" & it.Chart & "' "
            sSql = sSql & " AND ch_ibymd = '" & it.Ibymd & "' "

            If Not yosayangFinish Then
                sSql = sSql & " AND ch_jabo  = '0' "
            End If

            sSql = sSql & " ORDER BY ch_startymd DESC "
            Dt = My_SELECT(myCon, sSql, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(sSql, True)
            Exit Sub
        End Try

        ' With no `ich` rows, the admission's discharge fields are left as they were.
        If Dt.Rows.Count > 0 Then
            ' The newest row is a discharge, so its end date, discharge time and ward are copied
            ' into the admission.
            If Trim(Dt.Rows(0).Item("ch_gubun") & "") = "2" Then
                iGubun = "2"
                iTeymd = Trim(Dt.Rows(0).Item("ch_endymd") & "")
                iWardCode = Trim(Dt.Rows(0).Item("ch_saup") & "")
                iTeTime = Trim(Dt.Rows(0).Item("ch_tetime") & "")

                it.Gubun = iGubun
                it.Teymd = iTeymd
                it.Saup = iWardCode
                it.TeTime = iTeTime

                Try
                    sSql = " UPDATE it SET "
                    sSql = sSql & vbLf & " it_saup = '" & iWardCode & "', "
                    sSql = sSql & vbLf & " it_gubun = '" & iGubun & "', "
                    sSql = sSql & vbLf & " it_teymd = '" & iTeymd & "', "
                    sSql = sSql & vbLf & " it_tetime = '" & iTeTime & "', "
                    sSql = sSql & vbLf & " it_ing = '" & it.Ing & "' "
                    ' The update is keyed by chart and admission date. After the delete above,
                    ' only one `it` row matches.
                    sSql = sSql & vbLf & " WHERE it_chart = '" & it.Chart & "' "
                    sSql = sSql & vbLf & " AND it_ibymd = '" & it.Ibymd & "' "
                    My_EXECUTE(myCon, sSql, WSREC.DBDir)
                Catch ex As Exception
                    ErrLog2(sSql, True)
                    Exit Sub
                End Try
            Else
                ' The newest row is not a discharge, so the admission is made current again: the
                ' discharge date and time are cleared and Ing is forced to "0".
                iGubun = "0"
                iWardCode = Trim(Dt.Rows(0).Item("ch_saup") & "")

                it.Ing = "0"
                it.Gubun = "0"
                it.Teymd = ""
                it.Saup = iWardCode
                it.TeTime = ""

                Try
                    sSql = " UPDATE it SET "
                    sSql = sSql & vbLf & " it_saup = '" & iWardCode & "', "
                    sSql = sSql & vbLf & " it_teymd = '', "
                    sSql = sSql & vbLf & " it_tetime = '', "
                    sSql = sSql & vbLf & " it_gubun = '" & iGubun & "', "
                    sSql = sSql & vbLf & " it_ing = '" & it.Ing & "' "
                    sSql = sSql & vbLf & " WHERE it_chart = '" & it.Chart & "' "
                    sSql = sSql & vbLf & " AND it_ibymd = '" & it.Ibymd & "' "
                    My_EXECUTE(myCon, sSql, WSREC.DBDir)
                Catch ex As Exception
                    ErrLog2(sSql, True)
                    Exit Sub
                End Try

            End If

            ' In the not-discharged branch iTeymd is still empty, so Teymd stays blank.
            it.Gubun = iGubun
            it.Teymd = iTeymd

            ' Looks up today's in-hospital state for the chart. The result is only used by
            ' patientStatusSave, and only when Setup153 is on.
            recvValue = ibwonIngSeek(it.Chart, Format(DateAndTime.Now, "yyyyMMdd"), True)
            If UCase(WSREC.Setup153) = "Y" Then patientStatusSave(it, recvValue)
        End If
        Call Dt.Dispose()
        Dt = Nothing

        ' A new admission starts its bed-code history with a `bsh` row dated on the admission
        ' date, with the current HHmm time and any bed reason in bsh_etc1/bsh_etc2.
        If nInsert Then
            Try
                sSql = " REPLACE INTO bsh "
                sSql = sSql & vbLf & " ( bsh_auto, bsh_itauto, bsh_chart, bsh_ibymd, bsh_ymd, bsh_bscode, bsh_etc1, bsh_etc2, bsh_etc3, bsh_jinchal, bsh_time, bsh_sayu, bsh_dc, bsh_indate, "
                sSql = sSql & vbLf & " bsh_update, bsh_dcdate, bsh_inuser, bsh_upuser, bsh_dcuser, bsh_insign, bsh_upsign, bsh_dcsign, bsh_incert, bsh_upcert, bsh_dccert, bsh_etc4, bsh_etc5 )"
                sSql = sSql & vbLf & " VALUES ( "
                sSql = sSql & vbLf & " NULL, " & it.Auto & ", '" & it.Chart & "', '" & it.Ibymd & "', '" & it.Ibymd & "', '" & SqlText(it.bsCode) & "', '" & SqlText(MsgData1) & "', '" & SqlText(MsgData2) & "', '', '" & it.Jinchal & "', '" & Format(DateAndTime.Now, "HHmm") & "', "
                sSql = sSql & vbLf & " '', '0', DATE_FORMAT(now(),'%Y%m%d%H%i%s'), '', '', '" & CurrentUser.ID & "', '', '', NULL, NULL, NULL, '', '', '', '', '' ) "
                My_EXECUTE(myCon, sSql, WSREC.DBDir)
            Catch ex As Exception
                ErrLog2(sSql, True)
                Exit Sub
            End Try
            ' Reads the new `bsh` key back by admission key, chart and dates, for the log row.
            actID = modWonmu.bshAutoSeek(it.Auto, it.Chart, it.Ibymd, it.Ibymd)
            Try
                sSql = " REPLACE INTO bshlog "
                sSql = sSql & vbLf & " ( bsh_logauto, bsh_date, bsh_computer, bsh_auto, bsh_itauto, bsh_chart, bsh_ibymd, bsh_ymd, bsh_bscode, bsh_etc1, bsh_etc2, bsh_etc3, bsh_jinchal, bsh_time, bsh_sayu, "
                sSql = sSql & vbLf & " bsh_dc, bsh_indate, bsh_update, bsh_dcdate, bsh_inuser, bsh_upuser, bsh_dcuser, bsh_insign, bsh_upsign, bsh_dcsign, bsh_incert, bsh_upcert, bsh_dccert, "
                sSql = sSql & vbLf & " bsh_etc4, bsh_etc5 )"
                sSql = sSql & vbLf & " VALUES ( "
                ' Placeholder {0} is a line feed, {1} the computer name, and {2}/{3} the `bsh` and
                ' `it` keys, written unquoted.
                sSql = sSql & String.Format("{0} NULL, DATE_FORMAT(now(),'%Y%m%d%H%i%s'), '{1}', {2}, {3}, '{4}', '{5}', '{6}', '{7}', '{8}', '{9}', '', ", vbLf, COMNAME, actID, it.Auto, it.Chart, it.Ibymd, it.Ibymd, SqlText(it.bsCode), SqlText(MsgData1), SqlText(MsgData2))
                sSql = sSql & vbLf & " '" & it.Jinchal & "', '" & Format(DateAndTime.Now, "HHmm") & "', '', '0', DATE_FORMAT(now(),'%Y%m%d%H%i%s'), '', '', '" & CurrentUser.ID & "', '', '', NULL, NULL, NULL, '', '', "
                sSql = sSql & vbLf & " '', '', '' ) "
                My_EXECUTE(myCon, sSql, WSREC.DBDir)
            Catch ex As Exception
                ErrLog2(sSql, True)
                Exit Sub
            End Try
        Else
            Try
                ' For an existing admission, every `bsh` row for the chart and date is re-pointed
                ' at the current admission key.
                sSql = " UPDATE bsh SET "
                sSql = sSql & vbLf & " bsh_itauto = " & it.Auto & " "
                sSql = sSql & vbLf & " WHERE bsh_chart = '" & it.Chart & "' "
                sSql = sSql & vbLf & " AND bsh_ibymd = '" & it.Ibymd & "' "
                My_EXECUTE(myCon, sSql, WSREC.DBDir)

                ' The newest bed-history row then overrides the admission's doctor and bed code,
                ' so the header matches the most recent history entry. A blank chart in the
                ' returned model means there is no history, and the admission is left unchanged.
                Data = " AND bsh_chart = '" & it.Chart & "' AND  bsh_ibymd = '" & it.Ibymd & "' ORDER BY bsh_ymd DESC LIMIT 1 "
                Dim crMd As BshModel = BshData.GetModel("*", Data)
                If Trim(crMd.chart) <> "" Then
                    sSql = " UPDATE it SET "
                    sSql = sSql & vbLf & " it_jinchal = '" & SqlText(crMd.jinchal) & "', "
                    sSql = sSql & vbLf & " it_bscode = '" & SqlText(crMd.bscode) & "' "
                    sSql = sSql & vbLf & " WHERE it_chart = '" & it.Chart & "' "
                    sSql = sSql & vbLf & " AND it_ibymd = '" & it.Ibymd & "' "
                    My_EXECUTE(myCon, sSql, WSREC.DBDir)
                End If
            Catch ex As Exception
                ErrLog2(sSql, True)
                Exit Sub
            End Try
        End If
        BohojaSave(it.Chart)    '보호자 내역 임시 등록

        If UCase(WSREC.Setup153) = "Y" Then
            ' With Setup153 on, a discharge whose Etc11 is not "1" opens the discharge-order
            ' screen, unless getIbwonLater returns True for the chart and discharge date.
            If Trim(iGubun) = "2" Then
                If Trim(it.Etc11) <> "1" Then
                    If Not getIbwonLater(it.Chart, iTeymd) Then
                        dischargeOrderArrangeShow(it.Chart, it.Ibymd)
                    End If
                End If
            End If

            ' Receives the values itSeek was called with at the start, plus the discharge state
            ' worked out above.
            messageSending(it.Chart, it.Suname, it.Ibymd, iGubun, iTeymd, iBirthday, yoGidoJeopsooDate2, iBaekchal, yoGidoYoyangKi2, yoGidoJeopsoo2, yoGidoJeopsooTime2)
        End If
        jsdCheck(it, iGubun)
        ' A name band is printed only for new admissions.
        If nInsert = True Then Call nameBandPrint(it, True)
        If Val(setupSafe) > 0 Then patientSafeInterface(it)

        ' Runs only after a save that went all the way through. Any Exit Sub above leaves the form
        ' as the user left it.
        Clear()

        todayList()
        txtChart.Focus()

    End Sub

    ''' <summary>
    ''' Escapes a value for use inside single quotes in the SQL built above, using
    ''' MySqlHelper.EscapeString. Nothing becomes an empty string, so an unset field is stored as
    ''' ''.
    ''' </summary>
    Private Shared Function SqlText(value As String) As String
        If value Is Nothing Then Return ""
        Return MySqlHelper.EscapeString(value)
    End Function

End Class
