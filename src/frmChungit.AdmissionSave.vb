Partial Public Class frmChungit
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Writes the admission shown on the form to the database. Form fields are checked and
    ''' normalized into itR, which starts from CurrentInpatient, and any failed check shows a
    ''' message and returns before anything is written. When chungListCheck passes, the it row is
    ''' updated or inserted, then each visible sprChung row becomes an ich row, with itlog and
    ''' ichlog rows added when a change is detected. The newest saved ich row then sets the
    ''' admission's discharge fields, a bsh row is written or relinked, and the form is cleared.
    ''' Database errors go to ErrLog2 and the save carries on.
    ''' </summary>
    Private Sub itSave()
        Dim SQL As String = ""
        Dim SQL2 As String = ""
        ' Reused for two lookups after the grid loop: the newest ich row of the admission, then
        ' the it rows still flagged with it_tedaegi '1'.
        Dim rsMax As DataTable = Nothing
        Dim TmpS As String = ""
        Dim TmpD As String = ""
        Dim TmpJ As String = ""
        Dim TmpJin As String = ""
        Dim itR As New pelnodexCalculateStructure.clsCalculateStructure.itRecord
        Dim JinBefDeath As String
        Dim JinAfterDeath As String
        Dim TeTreat As String
        Dim AfterPlace As String
        Dim Death As String
        ' Each flag is set per row or once for the admission, and only decides whether a copy goes
        ' to ichlog or itlog. It does not decide whether the main table is written.
        Dim IsChChange As Boolean
        Dim IsItChange As Boolean
        Dim ichR As New pelnodexCalculateStructure.clsCalculateStructure.ichRecord
        ' Stays True unless a saved grid row has Jabo "0". When it is False, the lookup of the
        ' newest ich row after the loop is limited to Jabo "0" rows.
        Dim UpdateCheck As Boolean
        Dim bshAuto As Double
        Dim FirstWonmuYoyangki As String = ""
        ' Both are passed to chungListCheck. itMagamChk is then compared with "07" to decide
        ' whether the bed reason prompt is shown.
        Dim itMagamChk As String = ""
        ' Holds the ON DUPLICATE KEY UPDATE clause that DuplicateStringSeek builds for it, itlog,
        ' ich or ichlog. It is fetched again before each insert, so it always matches the table
        ' being written.
        Dim ichDuplicateString As String
        Dim Rowi As Integer

        ' True only when the user turns a changed admission date into a new admission. Every grid
        ' row is then inserted fresh, and hidden rows are not passed to rowDeleted.
        Dim IsNewIpwon As Boolean
        Dim ToDay As String = Format(DateTime.Now, "yyyyMMdd")
        ' True when no it row exists yet, or when the date change makes this a new admission. It
        ' selects the bed reason prompt and the REPLACE into bsh, instead of relinking the bsh
        ' rows that already exist.
        Dim IsException As Boolean
        Dim itBsReason As String = ""
        Dim itBsDetailReason As String = ""
        ' itR starts from the loaded record, so the fields the form does not supply keep their
        ' loaded values and are written back unchanged. These include Chart, Gubun, Teymd, TeTime,
        ' birthDay, Sex and Etc12.
        itR = CurrentInpatient
        If Trim(CurrentInpatient.Chart) = "" Then
            Call pelnodexModCommon.modCommon.Msg("차트번호가 없습니다.!!!")
            Exit Sub
        End If
        With sprChung.ActiveSheet
            ' GetLastNonEmptyRow gives -1 when the grid has no data, so at least one claim row
            ' must be entered before anything is saved.
            If .GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) < 0 Then
                Call pelnodexModCommon.modCommon.Msg("청구관리 유형과 진료시작일자를 입력하세요.!!!")
                .SetActiveCell(0, 0)
                sprChung.Focus()
                Exit Sub
            End If
        End With
        IsException = False
        If itR.Auto = 0 Then
            IsException = True
        End If
        IsNewIpwon = False
        ' Each date check formats the yyyyMMdd number as 0000-00-00 text before IsDate. For
        ' example, 20240301 becomes "2024-03-01", while 20240231 fails.
        itR.Fymd = Format(dtpFymd.Value, "yyyyMMdd")
        If IsDate(Format(Val(itR.Fymd), "0000-00-00")) = False Then
            Call pelnodexModCommon.modCommon.Msg("최초입원일자 입력이 잘못되었습니다.!!!")
            dtpFymd.Focus()
            Exit Sub
        End If
        ' The text of this picker loses its dashes, so it must show yyyy-MM-dd for the date check
        ' below to pass.
        itR.Ibymd = Replace(dtpIbYmd.Text, "-", "")
        If IsDate(Format(Val(itR.Ibymd), "0000-00-00")) = False Then
            Call pelnodexModCommon.modCommon.Msg("입원일자 입력이 잘못되었습니다.!!!")
            dtpIbYmd.Focus()
            Exit Sub
        End If

        ' Both values are eight-digit yyyyMMdd text, so a plain string comparison orders them as
        ' dates.
        If Trim(itR.Fymd) > Trim(itR.Ibymd) Then
            Call pelnodexModCommon.modCommon.Msg("최초입원일자가 입원일자보다 큽니다.!!!")
            dtpIbYmd.Focus()
            Exit Sub
        End If

        ' Saving a loaded admission under a different admission date is either cancelled or turned
        ' into a new admission. Setting Auto to 0 makes the it write an insert, and the two flags
        ' make the grid rows and bsh follow the new row.
        If itR.Auto > 0 And Trim(CurrentInpatient.Ibymd) <> Trim(itR.Ibymd) Then
            If pelnodexModCommon.modCommon.Msg(CurrentInpatient.Suname & "님의 저장된 입원일자와 수정된 입원일자가 다릅니다.!!" & vbCrLf & vbCrLf & " 새로운 입원으로 등록하시겠습니까?", MessageBoxButtons.YesNo, 2, "") = DialogResult.No Then
                Exit Sub
            Else
                itR.Auto = 0
                IsNewIpwon = True
                IsException = True
            End If
        End If


        ' The first four characters are compared with 1900 as a number. Only a valid date reaches
        ' this check, so the text is always numeric here.
        If Microsoft.VisualBasic.Left(itR.Ibymd, 4) < 1900 Then
            Call pelnodexModCommon.modCommon.Msg("입원년도를 확인하세요.!!!")
            dtpIbYmd.Focus()
            Exit Sub
        End If
        ' The doctor code is the first two characters of the combo text. A blank code stops the
        ' save, because it_jinchal and bsh_jinchal both depend on it.
        itR.Jinchal = Microsoft.VisualBasic.Left(JinCombo.Text, 2)
        If Trim(itR.Jinchal) = "" Then
            Call pelnodexModCommon.modCommon.Msg("진찰실(주치의)가 없습니다.!!!")
            JinCombo.Focus()
            Exit Sub
        End If
        ' Each box is read with Val and padded to two digits. For example, "9" and "5" become
        ' "0905". Non-numeric text gives "00".
        itR.IbTime = Format(Val(txtTime1.Text), "00") & Format(Val(txtTime2.Text), "00")
        itR.Chojae = Microsoft.VisualBasic.Left(cmbChojae.Text, 1)
        If Trim(itR.Chojae) = "" Then
            itR.Chojae = "7"
        End If
        itR.Suname = Trim(txtName.Text)
        ' Takes the first six and the last seven characters of the masked text, which drops the
        ' separator between them. The result is written through Encryptsql rather than as quoted
        ' text.
        itR.Jumin = Microsoft.VisualBasic.Left(mskJumin.Text, 6) & Microsoft.VisualBasic.Right(mskJumin.Text, 7)
        ' The business code depends on the doctor and the admission date. When DoctorSaupSeek3
        ' finds nothing, "01" is used.
        itR.Saup = pelnodexModCommon.modCommon.DoctorSaupSeek3(itR.Jinchal, itR.Ibymd)
        If Trim(itR.Saup) = "" Then
            itR.Saup = "01"
        End If
        ' The three code boxes are joined with no separator. The bed reason check later splits the
        ' result into its first three characters and the four after them.
        itR.bsCode = txtLBs.Text & txtMBs.Text & txtSBs.Text
        itR.Chamoney = Trim(txtCha.Text)
        itR.doLoad = Microsoft.VisualBasic.Left(cmbDo.Text, 1)
        itR.ibLoad = Microsoft.VisualBasic.Left(cmbIB.Text, 1)
        itR.drgCode = Trim(txtDrg.Text)
        itR.Gongsang = Microsoft.VisualBasic.Left(cmbGongsang.Text, 1)
        itR.Sikdae = Trim(txtSik.Text)
        itR.Etc1 = Trim(txtSik1.Text)
        itR.Chamgo = Trim(txtItChamgo.Text)
        ' The next four combos are each cut to a fixed width and reset to zeros when not on their
        ' allowed list. This keeps the Etc3 built from them always six characters long.
        AfterPlace = Microsoft.VisualBasic.Left(cmbIbYuhyung.Text, 1)
        Select Case Trim(AfterPlace)
            Case "1", "2", "3", "4", "9"
            Case Else
                AfterPlace = "0"
        End Select
        JinBefDeath = Microsoft.VisualBasic.Left(cmbIbYuhyung2.Text, 2)

        Select Case Trim(JinBefDeath)
            Case "11", "12", "21", "22", "23"
            Case Else
                JinBefDeath = "00"
        End Select

        TeTreat = Microsoft.VisualBasic.Left(cmbTeYuhyung.Text, 1)
        Select Case Trim(TeTreat)
            Case "1", "2", "3", "9"
            Case Else
                TeTreat = "0"
        End Select
        JinAfterDeath = Microsoft.VisualBasic.Left(cmbAfterPlace.Text, 1)
        Select Case Trim(JinAfterDeath)
            Case "1", "2", "9"
            Case Else
                JinAfterDeath = "0"
        End Select
        Death = "0"

        If chkDeath.Checked = True Then Death = "1"
        ' Layout is place (1), treatment (1), after-death place (1), before-death code (2), then
        ' the death flag (1). For example, "1", "2", "0", "11" and a checked chkDeath give
        ' "120111".
        itR.Etc3 = AfterPlace & TeTreat & JinAfterDeath & JinBefDeath & Death

        itR.Etc2 = "0"
        ' Etc2 "1" is what later lets the grid rows keep their Etc4 and Etc5 values under the
        ' Setup104 and Setup238 rules.
        If LtcDrgCheck.Checked = True Then itR.Etc2 = "1"

        itR.Gongje = 0
        If chkSanjae.Checked = True Then itR.Gongje = 9

        itR.Etc5 = Microsoft.VisualBasic.Left(cmbSjGubun.Text, 1)
        ' One-character text comparison, so only "1" to "7" are kept. A blank or any other
        ' character becomes "0".
        If Trim(itR.Etc5) < "1" Or Trim(itR.Etc5) > "7" Then itR.Etc5 = "0"
        itR.Group = Microsoft.VisualBasic.Left(cmbGroup.Text, 2)
        itR.Ing = 0
        itR.sangGubun = Microsoft.VisualBasic.Left(cmbSangGubun.Text, 1)
        If Trim(itR.sangGubun) <> "1" And Trim(itR.sangGubun) <> "2" And Trim(itR.sangGubun) <> "9" Then itR.sangGubun = "0"

        itR.sangKumak = 0
        ' Non-numeric text leaves 0. The amount is written unquoted into the SQL, so it must stay
        ' a number.
        If IsNumeric(txtPrevKumak.Text) = True Then itR.sangKumak = CDbl(txtPrevKumak.Text)

        itR.Etc6 = "0"
        If chkDuty.Checked = True Then itR.Etc6 = "1"
        itR.Etc7 = Microsoft.VisualBasic.Left(cmbDayIndex.Text, 1)
        itR.Etc8 = Microsoft.VisualBasic.Left(cmbTermIndex.Text, 2)
        ' Etc7 picks the repeat kind and Etc8 its count. Kind "1" allows 1 to 7, "2" allows 1 to
        ' 15 and "3" allows 1 to 31, and an out-of-range count stops the save. For example, kind
        ' "2" with "16" is refused. Any other kind stores "0" with a blank count.
        Select Case Trim(itR.Etc7)
            Case "1"
                If Val(itR.Etc8) < 1 Or Val(itR.Etc8) > 7 Then
                    MsgBox("반복구분을 선택하세요.!!", vbInformation + vbOKOnly, "샘 플 시 스 템 (주)")
                    Exit Sub
                End If
            Case "2"
                If Val(itR.Etc8) < 1 Or Val(itR.Etc8) > 15 Then
                    MsgBox("반복구분을 선택하세요.!!", vbInformation + vbOKOnly, "샘 플 시 스 템 (주)")
                    Exit Sub
                End If
            Case "3"
                If Val(itR.Etc8) < 1 Or Val(itR.Etc8) > 31 Then
                    MsgBox("반복구분을 선택하세요.!!", vbInformation + vbOKOnly, "샘 플 시 스 템 (주)")
                    Exit Sub
                End If
            Case Else
                itR.Etc7 = "0"
                itR.Etc8 = ""
        End Select
        itR.Np = Microsoft.VisualBasic.Left(cmbIndex.Text, 1)

        ' Only "1" to "4" are kept. Np "4" is what lets grid rows of type "04" from 20120701 on
        ' clear their Etc5 in the loop below.
        Select Case Trim(itR.Np)
            Case "1", "2", "3", "4"
            Case Else
                itR.Np = "0"
        End Select
        itR.Etc9 = Microsoft.VisualBasic.Left(cmbEtc.Text, 1)
        ' The comparison is done on the upper-case form, but the value is stored as typed, so a
        ' lower-case "o" is kept as "o".
        Select Case UCase(itR.Etc9)
            Case "5", "6", "O"
            Case Else
                itR.Etc9 = "0"
        End Select
        itR.Ing = 0
        ' This flag is only kept when the newest ich row is a discharge row. Otherwise the status
        ' update after the loop writes Ing "0".
        If chkEnd.Checked = True Then itR.Ing = "1"
        itR.Etc10 = Microsoft.VisualBasic.Left(cmbIbIndex.Text, 1)
        If Trim(itR.Etc10) < "1" Or Trim(itR.Etc10) > "2" Then itR.Etc10 = "0"

        itR.Etc11 = Microsoft.VisualBasic.Left(cmbTeIndex.Text, 1)
        If Trim(itR.Etc11) <> "1" Then
            itR.Etc11 = "0"
        End If

        itR.Etc13 = Trim(Replace(dtpWFirstYmd.Text, "-", ""))
        itR.Etc14 = Trim(txtWYoyangkiho.Text)
        ' GetValue returns the selected item's value. A blank value is stored as "0".
        itR.Etc15 = DevExpressLib.ComboBoxEditL.Extensions.ComboBoxEditExtensions.GetValue(cmbResult)
        If itR.Etc15 = "" Then itR.Etc15 = "0"

        itR.highRisk = "0"
        If chkHighRisk.Checked = True Then itR.highRisk = "1"

        itR.GuardianName = Trim(cmbGuardianName.Text)
        itR.GuardianTel = Trim(txtGuardianTel.Text)
        itR.GuardianName2 = Trim(cmbGuardianName2.Text)
        itR.GuardianTel2 = Trim(txtGuardianTel2.Text)

        ' Every database write depends on this check. When it returns False, the method ends
        ' without saving and without clearing the form.
        If chungListCheck(itR, ToDay, FirstWonmuYoyangki, itMagamChk) Then
            itBsReason = ""
            itBsDetailReason = ""
            ' Only a new admission dated 20190701 or later, with itMagamChk "07" and a bed code,
            ' is checked. The bed reason prompt appears when bsGubunSeek classes the code as "2"
            ' or "3". Cancelling the prompt stops the save. The reasons chosen are stored in
            ' bsh_etc1 and bsh_etc2.
            If IsException = True And Trim(itR.Ibymd) >= "20190701" And Trim(itMagamChk) = "07" And Trim(itR.bsCode) <> "" Then
                Select Case Trim(pelnodexModCommon.modCommon.bsGubunSeek(Microsoft.VisualBasic.Left(itR.bsCode, 3), Mid(itR.bsCode, 4, 4), itR.Ibymd))
                    Case "2", "3"
                        If bedReasonShow(itBsReason, itBsDetailReason) = False Then
                            Exit Sub
                        End If
                End Select
            End If

            ' An existing admission is updated in place by its it_auto. itChangingCheck is called
            ' before the write, while the stored row still holds the old values, and decides
            ' whether an itlog copy is made.
            If itR.Auto <> 0 Then
                IsItChange = itChangingCheck(itR)
                Try
                    SQL = " UPDATE it SET "
                    SQL = SQL & " it_highrisk = '" & itR.highRisk & "' , "
                    ' it_enctype records Setup237 in the same statement that writes the encrypted
                    ' it_jumin, so both columns are updated together.
                    SQL = SQL & " it_enctype = '" & pelnodexModCommon.modCommon.WSREC.Setup237 & "' , "
                    SQL = SQL & " it_jumin = " & pelnodexModCommon.modCommon.Encryptsql(itR.Jumin) & " , "
                    SQL = SQL & " it_birthday = '" & itR.birthDay & "' , "
                    SQL = SQL & " it_sex = '" & itR.Sex & "' , "
                    SQL = SQL & " it_ibtime = '" & itR.IbTime & "' , "
                    SQL = SQL & " it_saup = '" & itR.Saup & "' , "
                    SQL = SQL & " it_fymd = '" & itR.Fymd & "' , "
                    SQL = SQL & " it_jinchal = '" & itR.Jinchal & "' , "
                    SQL = SQL & " it_chojae = '" & itR.Chojae & "' , "
                    SQL = SQL & " it_gubun = '" & itR.Gubun & "' , "
                    SQL = SQL & " it_suname = '" & SqlText(itR.Suname) & "' , "
                    SQL = SQL & " it_teymd = '" & itR.Teymd & "' , "
                    SQL = SQL & " it_tetime = '" & itR.TeTime & "' , "
                    SQL = SQL & " it_bscode = '" & SqlText(itR.bsCode) & "' , "
                    SQL = SQL & " it_chamoney = '" & SqlText(itR.Chamoney) & "' , "
                    SQL = SQL & " it_sikdae = '" & SqlText(itR.Sikdae) & "' , "
                    SQL = SQL & " it_doload = '" & itR.doLoad & "' , "
                    SQL = SQL & " it_ibload = '" & itR.ibLoad & "' , "
                    SQL = SQL & " it_chamgo = '" & SqlText(itR.Chamgo) & "' , "
                    SQL = SQL & " it_gongsang = '" & itR.Gongsang & "' , "
                    SQL = SQL & " it_gongje = '" & itR.Gongje & "' , "
                    SQL = SQL & " it_drgcode = '" & SqlText(itR.drgCode) & "' , "
                    SQL = SQL & " it_etc1 = '" & SqlText(itR.Etc1) & "' , "
                    SQL = SQL & " it_etc2 = '" & itR.Etc2 & "' , "
                    SQL = SQL & " it_etc3 = '" & itR.Etc3 & "' , "
                    SQL = SQL & " it_etc5 = '" & itR.Etc5 & "' , "
                    SQL = SQL & " it_ing = '" & itR.Ing & "' , "
                    SQL = SQL & " it_np = '" & itR.Np & "' , "
                    SQL = SQL & " it_group = '" & itR.Group & "' , "
                    SQL = SQL & " it_sanggubun = '" & itR.sangGubun & "' , "
                    SQL = SQL & " it_sangkumak = " & itR.sangKumak & " , "
                    SQL = SQL & " it_etc6 = '" & itR.Etc6 & "' , "
                    SQL = SQL & " it_etc7 = '" & itR.Etc7 & "' , "
                    SQL = SQL & " it_etc8 = '" & itR.Etc8 & "' , "
                    SQL = SQL & " it_etc9 = '" & itR.Etc9 & "' , "
                    SQL = SQL & " it_etc10 = '" & itR.Etc10 & "' , "
                    SQL = SQL & " it_etc11 = '" & itR.Etc11 & "' , "
                    SQL = SQL & " it_etc12 = '" & itR.Etc12 & "', "
                    SQL = SQL & " it_etc13 = '" & SqlText(itR.Etc13) & "', "
                    SQL = SQL & " it_etc14 = '" & SqlText(itR.Etc14) & "', "
                    SQL = SQL & " it_etc15 = '" & itR.Etc15 & "', "
                    SQL = SQL & " it_etc16 = '0', "
                    SQL = SQL & " it_guardianname = '" & SqlText(itR.GuardianName) & "', "
                    SQL = SQL & " it_guardiantel = '" & SqlText(itR.GuardianTel) & "', "
                    SQL = SQL & " it_guardianname2 = '" & SqlText(itR.GuardianName2) & "', "
                    SQL = SQL & " it_guardiantel2 = '" & SqlText(itR.GuardianTel2) & "', "
                    ' Timestamps come from the database server's clock as yyyyMMddHHmmss text, not
                    ' from the client's clock.
                    SQL = SQL & " it_update = DATE_FORMAT(now(),'%Y%m%d%H%i%s'), "
                    SQL = SQL & " it_upuser = '" & CurrentUser.ID & "' "
                    SQL = SQL & " WHERE it_auto = " & itR.Auto & " "
                    Call pelnodexModCommon.modCommon.My_EXECUTE(pelnodexModCommon.modCommon.myCon, SQL, pelnodexModCommon.modCommon.WSREC.DBDir)
                Catch ex As Exception
                    Call pelnodexModCommon.modCommon.ErrLog2(SQL, True)
                End Try
                Try
                    ' Any other it row with the same chart and admission date is removed, so the
                    ' row just updated is the only one for that date. The status UPDATE after the
                    ' loop selects by chart and date and depends on this.
                    SQL = " DELETE FROM it "
                    SQL = SQL & " WHERE it_chart = '" & itR.Chart & "' "
                    SQL = SQL & " AND it_ibymd = '" & itR.Ibymd & "' "
                    SQL = SQL & " AND it_auto <> " & itR.Auto & " "
                    Call pelnodexModCommon.modCommon.My_EXECUTE(pelnodexModCommon.modCommon.myCon, SQL, pelnodexModCommon.modCommon.WSREC.DBDir)
                Catch ex As Exception
                    Call pelnodexModCommon.modCommon.ErrLog2(SQL, True)
                End Try
            Else
                Try
                    ' A new admission is inserted with a NULL it_auto, so the database assigns the
                    ' key. The values must follow the column list in order. The literals fill
                    ' it_tedaegi, it_etc4 and it_dc with '0', it_username with the user, and the
                    ' sign and cert columns with NULL or blank.
                    ichDuplicateString = pelnodexModCommon.modCommon.DuplicateStringSeek(pelnodexModCommon.modCommon.myCon, pelnodexModCommon.modCommon.WSREC.DBDir, "it")
                    SQL = " INSERT INTO it "
                    SQL = SQL & " ( it_auto, it_chart, it_ibymd, it_ibtime, it_saup, it_fymd, it_jinchal, it_chojae, it_gubun, it_suname, it_jumin, it_teymd, it_tetime, it_bscode, it_chamoney, it_sikdae, "
                    SQL = SQL & " it_doload, it_ibload, it_chamgo, it_gongsang, it_gongje, it_drgcode, it_tedaegi, it_username, it_etc1, it_etc2, it_etc3, it_etc4, it_etc5, it_ing, it_np, it_group, it_sanggubun, "
                    SQL = SQL & " it_sangkumak, it_etc6, it_etc7, it_etc8, it_etc9, it_etc10, it_dc, it_indate, it_update, it_dcdate, it_upuser, it_dcuser, it_insign, it_upsign, it_dcsign, it_incert, it_upcert, "
                    SQL = SQL & " it_dccert, it_etc11, it_etc12, it_etc13, it_etc14, it_etc15, it_enctype, it_birthday, it_sex, it_highrisk, it_guardianname, it_guardiantel, it_guardianname2, it_guardiantel2 ) "
                    SQL = SQL & " VALUES ( "
                    SQL = SQL & " NULL, '" & itR.Chart & "', '" & itR.Ibymd & "', '" & itR.IbTime & "', '" & itR.Saup & "', '" & itR.Fymd & "', '" & itR.Jinchal & "', '" & itR.Chojae & "', '" & itR.Gubun & "', '" & SqlText(itR.Suname) & "', "
                    SQL = SQL & " " & pelnodexModCommon.modCommon.Encryptsql(itR.Jumin) & ", '" & itR.Teymd & "', '" & itR.TeTime & "', '" & SqlText(itR.bsCode) & "', '" & SqlText(itR.Chamoney) & "', '" & SqlText(itR.Sikdae) & "', '" & itR.doLoad & "', '" & itR.ibLoad & "', '" & SqlText(itR.Chamgo) & "', "
                    SQL = SQL & " '" & itR.Gongsang & "', '" & itR.Gongje & "', '" & SqlText(itR.drgCode) & "', '0', '" & CurrentUser.ID & "', '" & SqlText(itR.Etc1) & "', '" & itR.Etc2 & "', '" & itR.Etc3 & "', '0', '" & itR.Etc5 & "', '" & itR.Ing & "', "
                    SQL = SQL & " '" & itR.Np & "', '" & itR.Group & "', '" & itR.sangGubun & "', " & itR.sangKumak & ", '" & itR.Etc6 & "', '" & itR.Etc7 & "', '" & itR.Etc8 & "', '" & itR.Etc9 & "', '" & itR.Etc10 & "', '0', "
                    SQL = SQL & " DATE_FORMAT(now(),'%Y%m%d%H%i%s'), '', '', '', '', NULL, NULL, NULL, '', '', '', '" & itR.Etc11 & "', '" & itR.Etc12 & "', '" & SqlText(itR.Etc13) & "', '" & SqlText(itR.Etc14) & "', '" & itR.Etc15 & "', "
                    SQL = SQL & " '" & pelnodexModCommon.modCommon.WSREC.Setup237 & "', '" & itR.birthDay & "', '" & itR.Sex & "', '" & itR.highRisk & "', '" & SqlText(itR.GuardianName) & "', '" & SqlText(itR.GuardianTel) & "', '" & SqlText(itR.GuardianName2) & "', '" & SqlText(itR.GuardianTel2) & "' ) "
                    SQL = SQL & " ON DUPLICATE KEY UPDATE "
                    SQL = SQL & ichDuplicateString
                    Call pelnodexModCommon.modCommon.My_EXECUTE(pelnodexModCommon.modCommon.myCon, SQL, pelnodexModCommon.modCommon.WSREC.DBDir)
                Catch ex As Exception
                    Call pelnodexModCommon.modCommon.ErrLog2(SQL, True)
                End Try
                ' The new key is read back by chart and admission date. The ich rows (ch_itauto),
                ' itlog and bsh all need it.
                itR.Auto = modWonmu.itAutoSeek(itR.Chart, itR.Ibymd)
                IsItChange = True
            End If
            ' itlog receives a full copy of the admission with this computer's name and the time.
            ' It uses the same column order as the it insert, plus it_logauto, it_date and
            ' it_computer at the front.
            If IsItChange = True Then
                Try
                    ichDuplicateString = pelnodexModCommon.modCommon.DuplicateStringSeek(pelnodexModCommon.modCommon.myCon, pelnodexModCommon.modCommon.WSREC.DBDir, "itlog")
                    SQL = " INSERT INTO itlog "
                    SQL = SQL & " ( it_logauto, it_date, it_computer, it_auto, it_chart, it_ibymd, it_ibtime, it_saup, it_fymd, it_jinchal, it_chojae, it_gubun, it_suname, it_jumin, it_teymd, "
                    SQL = SQL & " it_tetime, it_bscode, it_chamoney, it_sikdae, it_doload, it_ibload, it_chamgo, it_gongsang, it_gongje, it_drgcode, it_tedaegi, it_username, it_etc1, "
                    SQL = SQL & " it_etc2, it_etc3, it_etc4, it_etc5, it_ing, it_np, it_group, it_sanggubun, it_sangkumak, it_etc6, it_etc7, it_etc8, it_etc9, it_etc10, it_dc, it_indate, "
                    SQL = SQL & " it_update, it_dcdate, it_upuser, it_dcuser, it_insign, it_upsign, it_dcsign, it_incert, it_upcert, it_dccert, it_etc11, it_etc12, it_etc13, it_etc14, "
                    SQL = SQL & " it_etc15, it_enctype, it_birthday, it_sex, it_highrisk,  it_guardianname, it_guardiantel, it_guardianname2, it_guardiantel2 ) "
                    SQL = SQL & " VALUES ( "
                    SQL = String.Format("{0} NULL, DATE_FORMAT(now(),'%Y%m%d%H%i%s'), '{1}', {2}, '{3}', '{4}', '{5}', '{6}', '{7}', ", SQL, pelnodexModCommon.modCommon.COMNAME, itR.Auto, itR.Chart, itR.Ibymd, itR.IbTime, itR.Saup, itR.Fymd)
                    SQL = SQL & " '" & itR.Jinchal & "', '" & itR.Chojae & "', '" & itR.Gubun & "', '" & SqlText(itR.Suname) & "', " & pelnodexModCommon.modCommon.Encryptsql(itR.Jumin) & ", '" & itR.Teymd & "', '" & itR.TeTime & "', "
                    SQL = SQL & " '" & SqlText(itR.bsCode) & "', '" & SqlText(itR.Chamoney) & "', '" & SqlText(itR.Sikdae) & "', '" & itR.doLoad & "', '" & itR.ibLoad & "', '" & SqlText(itR.Chamgo) & "', '" & itR.Gongsang & "', '" & itR.Gongje & "', "
                    SQL = SQL & " '" & SqlText(itR.drgCode) & "', '0', '" & CurrentUser.ID & "', '" & SqlText(itR.Etc1) & "', '" & itR.Etc2 & "', '" & itR.Etc3 & "', '0', '" & itR.Etc5 & "', '" & itR.Ing & "', '" & itR.Np & "', "
                    SQL = SQL & " '" & itR.Group & "', '" & itR.sangGubun & "', " & itR.sangKumak & ", '" & itR.Etc6 & "', '" & itR.Etc7 & "', '" & itR.Etc8 & "', '" & itR.Etc9 & "', '" & itR.Etc10 & "', '0', "
                    SQL = SQL & " DATE_FORMAT(now(),'%Y%m%d%H%i%s'), '', '', '', '', NULL, NULL, NULL, '', '', '', '" & itR.Etc11 & "', '" & itR.Etc12 & "', '" & SqlText(itR.Etc13) & "', '" & SqlText(itR.Etc14) & "', "
                    SQL = SQL & " '" & itR.Etc15 & "', '" & pelnodexModCommon.modCommon.WSREC.Setup237 & "', '" & itR.birthDay & "', '" & itR.Sex & "', '" & itR.highRisk & "', '" & SqlText(itR.GuardianName) & "', '" & SqlText(itR.GuardianTel) & "', '" & SqlText(itR.GuardianName2) & "', '" & SqlText(itR.GuardianTel2) & "' ) "
                    SQL = SQL & " ON DUPLICATE KEY UPDATE "
                    SQL = SQL & ichDuplicateString
                    Call pelnodexModCommon.modCommon.My_EXECUTE(pelnodexModCommon.modCommon.myCon, SQL, pelnodexModCommon.modCommon.WSREC.DBDir)
                Catch ex As Exception
                    Call pelnodexModCommon.modCommon.ErrLog2(SQL, True)
                End Try
            End If
            UpdateCheck = True
            ' The loop runs to the last row with data, so rows after it are never saved. Hidden
            ' rows are rows the user removed. For a loaded admission they go to rowDeleted. For a
            ' new admission they are only skipped, because their ich rows belong to the old it
            ' row.
            For Rowi = 0 To sprChung.ActiveSheet.GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data)
                ' The record is reset for each row so that no value carries over from the previous
                ' row. Each row is tied to the admission through itAuto, Chart and Ibymd.
                ichR.Initialize()
                ichR.itAuto = itR.Auto
                ichR.Chart = itR.Chart
                ichR.Ibymd = itR.Ibymd
                With sprChung.ActiveSheet
                    If .Rows(Rowi).Visible = False Then
                        If IsNewIpwon = False Then
                            Call rowDeleted(Rowi)
                        End If
                        GoTo changingNext
                    End If
                    ' The type is Val of the first two characters, padded to two digits. For
                    ' example, "4 보험" gives "4 ", which becomes "04". A blank cell gives "00".
                    ichR.Yuhyung = Format(Val(Microsoft.VisualBasic.Left(.GetText(Rowi, 0), 2)), "00")
                    ichR.Startymd = Replace(.GetText(Rowi, 1), "-", "")
                    ichR.Endymd = Replace(.GetText(Rowi, 2), "-", "")

                    ' Gubun "2" on a row triggers the consult update below. On the newest row it
                    ' also makes the admission discharged.
                    ichR.Gubun = Trim(Microsoft.VisualBasic.Left(.GetText(Rowi, 3), 1))
                    If Trim(ichR.Gubun) <> "1" And Trim(ichR.Gubun) <> "2" Then
                        ichR.Gubun = "0"
                    End If
                    ' A time shown as "14:30" is stored as "1430".
                    ichR.TeTime = Replace(.GetText(Rowi, 4), ":", "")
                    ' Jabo outside "1" to "5" becomes "0". Any such row sets UpdateCheck False
                    ' further down.
                    ichR.Jabo = Trim(Microsoft.VisualBasic.Left(.GetText(Rowi, 5), 1))
                    If Not (Trim(ichR.Jabo) >= "1" And Trim(ichR.Jabo) <= "5") Then
                        ichR.Jabo = "0"
                    End If
                    ichR.Kwamok = Microsoft.VisualBasic.Left(.GetText(Rowi, 6), 2)
                    ichR.Saup = Trim(.GetText(Rowi, 7))
                    If ichR.Saup = "" Then
                        ichR.Saup = "01"
                    End If
                    ichR.Etc2 = Microsoft.VisualBasic.Left(.GetText(Rowi, 8), 1)
                    ' The column 8 code is kept only for rows of type "05". All other types store
                    ' "0".
                    If Trim(ichR.Yuhyung) <> "05" Then ichR.Etc2 = "0"
                    ichR.Etc4 = Microsoft.VisualBasic.Left(.GetText(Rowi, 9), 1)
                    ' With Setup238 on and a start of 20160901 or later, Etc4 may be "1" to "3" or
                    ' "9". Otherwise only "1" to "3" are allowed. In the condition, And is applied
                    ' before Or.
                    If UCase(pelnodexModCommon.modCommon.WSREC.Setup238) = "Y" And Trim(ichR.Startymd) >= "20160901" Then
                        If Not (Trim(ichR.Etc4) >= "1" And Trim(ichR.Etc4) <= "3" Or Trim(ichR.Etc4) = "9") Then ichR.Etc4 = "0"
                    ElseIf Not (Trim(ichR.Etc4) >= "1" And Trim(ichR.Etc4) <= "3") Then
                        ichR.Etc4 = "0"
                    End If
                    ichR.Etc5 = Microsoft.VisualBasic.Left(.GetText(Rowi, 10), 1)
                    ' The stored Etc5 is the first character of the "ing" column.
                    ichR.Etc5 = Microsoft.VisualBasic.Left(.GetText(Rowi, .Columns("ing").Index), 1)
                    ' Rows with Jabo "3" keep any first character. Other rows keep only "1" and
                    ' store "0" for everything else.
                    Select Case Trim(ichR.Jabo)
                        Case "3"
                        Case Else
                            If Trim(ichR.Etc5) <> "1" Then ichR.Etc5 = "0"
                    End Select
                    If Trim(ichR.Jabo) = "0" Then
                        UpdateCheck = False
                    End If
                    ' The three flags are checked in a fixed order below: the Np "4" rule first,
                    ' then Setup104 against Setup106, then Setup238 against Setup239. Only the
                    ' first flag that is set applies. The setup dates are compared as yyyyMMdd
                    ' text.
                    Dim Setup104Check As Boolean = False

                    If UCase(pelnodexModCommon.modCommon.WSREC.Setup104) = "Y" And Trim(ichR.Startymd) > Trim(pelnodexModCommon.modCommon.WSREC.Setup106) Then
                        Setup104Check = True
                    End If

                    Dim setup238Check As Boolean = False
                    If UCase(pelnodexModCommon.modCommon.WSREC.Setup238) = "Y" And Trim(ichR.Startymd) > Trim(pelnodexModCommon.modCommon.WSREC.Setup239) Then
                        setup238Check = True
                    End If

                    Dim setup262Check As Boolean = False
                    If Trim(itR.Np) = "4" And Trim(ichR.Yuhyung) = "04" And Trim(ichR.Startymd) >= "20120701" Then
                        setup262Check = True
                    End If
                    ' Jabo "3" rows keep Etc4 and Etc5 as read. Similar setup and date conditions
                    ' decide which lists ingComboAdd offers on the grid.
                    Select Case Trim(ichR.Jabo)
                        Case "3"
                        Case Else
                            ' The Np "4" rule clears only Etc5. Etc4 keeps the value it was given
                            ' above.
                            If setup262Check = True Then
                                ichR.Etc5 = "0"
                            ElseIf Setup104Check = True Then
                                ' Under Setup104, both codes are cleared unless the type is 04,
                                ' 05, 07 or 08 and the admission's Etc2 is "1". After that, Etc5
                                ' stays only when Etc4 is "0", "3" or "9". For example, type "05"
                                ' with Etc4 "3" and Etc5 "1" keeps both, while Etc4 "1" clears
                                ' Etc5.
                                If UCase(pelnodexModCommon.modCommon.WSREC.Setup104) <> "Y" Or (Trim(ichR.Yuhyung) <> "04" And Trim(ichR.Yuhyung) <> "05" And Trim(ichR.Yuhyung) <> "07" And Trim(ichR.Yuhyung) <> "08") Or Trim(itR.Etc2) <> "1" Then
                                    ichR.Etc4 = "0"
                                    ichR.Etc5 = "0"
                                End If
                                If Not (Trim(ichR.Etc4) = "0" Or Trim(ichR.Etc4) = "3" Or Trim(ichR.Etc4) = "9") Then
                                    ichR.Etc5 = "0"
                                End If
                            ElseIf setup238Check = True Then
                                ' Under Setup238, a start before 20150715 clears Etc5. Etc4 is
                                ' cleared unless the type is 04 or 05 and the admission's Etc2 is
                                ' "1". Etc5 then survives only when Etc4 is "1".
                                If Trim(ichR.Startymd) < "20150715" Then
                                    ichR.Etc5 = "0"
                                End If
                                If UCase(pelnodexModCommon.modCommon.WSREC.Setup238) <> "Y" Or (Trim(ichR.Yuhyung) <> "04" And Trim(ichR.Yuhyung) <> "05") Or Trim(itR.Etc2) <> "1" Then
                                    ichR.Etc4 = "0"
                                End If
                                If Trim(ichR.Etc4) <> "1" Then
                                    ichR.Etc5 = "0"
                                End If
                            Else
                                ' When none of the three rules applies, both codes are stored as
                                ' "0" for every non-"3" Jabo.
                                ichR.Etc4 = "0"
                                ichR.Etc5 = "0"
                            End If
                    End Select
                    ichR.Etc7 = Microsoft.VisualBasic.Left(.GetText(Rowi, 11), 4)

                    ichR.Etc8 = 0
                    ' The checkbox columns 12, 14 and 17 store 1 when checked and 0 otherwise. The
                    ' numeric columns store 0 when their text is not numeric, because ToyakIlsu
                    ' and bonKumak are written unquoted.
                    If .Cells(Rowi, 12).Value = True Then ichR.Etc8 = 1
                    ichR.ToyakIlsu = 0
                    If IsNumeric(.GetText(Rowi, 13)) = True Then ichR.ToyakIlsu = Val(.GetText(Rowi, 13))
                    ichR.simChk = 0
                    If .Cells(Rowi, 14).Value = True Then ichR.simChk = 1
                    ichR.Etc1 = 0
                    If IsNumeric(.GetText(Rowi, 15)) = True Then ichR.Etc1 = CDbl(.GetText(Rowi, 15))
                    ichR.bonKumak = 0
                    If IsNumeric(.GetText(Rowi, 16)) = True Then ichR.bonKumak = CDbl(.GetText(Rowi, 16))
                    '상병
                    ichR.Sang = 0
                    If .Cells(Rowi, 17).Value = True Then ichR.Sang = 1
                    ichR.Etc3 = Microsoft.VisualBasic.Left(.GetText(Rowi, 18), 2)
                    ichR.Etc11 = Microsoft.VisualBasic.Left(.GetText(Rowi, 19), 2)
                    ichR.Auto = 0
                    ' Column 20 holds the row's ch_auto. A value of 0 or non-numeric text means
                    ' the row has not been saved yet, so it is inserted.
                    If IsNumeric(.GetText(Rowi, 20)) = True Then ichR.Auto = CDbl(.GetText(Rowi, 20))
                End With
                ' Under a new admission every row is inserted again under the new itAuto, so no
                ' ich row of the old admission is overwritten.
                If IsNewIpwon = True Then
                    ichR.Auto = 0
                End If
                If ichR.Auto <> 0 Then
                    ' chChangingCheck runs before the UPDATE, while the stored row still holds the
                    ' old values. Its result decides whether an ichlog copy is written.
                    IsChChange = modWonmu.chChangingCheck(ichR)
                    Try
                        SQL = " UPDATE ich SET "
                        SQL = SQL & " ch_itauto = " & ichR.itAuto & " , "
                        SQL = SQL & " ch_saup = '" & SqlText(ichR.Saup) & "' , "
                        SQL = SQL & " ch_yuhyung = '" & ichR.Yuhyung & "' , "
                        SQL = SQL & " ch_startymd = '" & SqlText(ichR.Startymd) & "' , "
                        SQL = SQL & " ch_endymd = '" & SqlText(ichR.Endymd) & "' , "
                        SQL = SQL & " ch_jabo = '" & ichR.Jabo & "' , "
                        SQL = SQL & " ch_kwamok = '" & SqlText(ichR.Kwamok) & "' , "
                        SQL = SQL & " ch_gubun = '" & ichR.Gubun & "' , "
                        SQL = SQL & " ch_toyakilsu = " & ichR.ToyakIlsu & " , "
                        SQL = SQL & " ch_tetime = '" & SqlText(ichR.TeTime) & "' , "
                        SQL = SQL & " ch_etc1 = '" & ichR.Etc1 & "' , "
                        SQL = SQL & " ch_etc2 = '" & ichR.Etc2 & "' , "
                        SQL = SQL & " ch_sang = '" & ichR.Sang & "' , "
                        SQL = SQL & " ch_bonkumak = " & ichR.bonKumak & " , "
                        SQL = SQL & " ch_etc3 = '" & SqlText(ichR.Etc3) & "' , "
                        SQL = SQL & " ch_etc4 = '" & ichR.Etc4 & "' , "
                        SQL = SQL & " ch_etc5 = '" & ichR.Etc5 & "' , "
                        SQL = SQL & " ch_etc7 = '" & SqlText(ichR.Etc7) & "' , "
                        SQL = SQL & " ch_etc8 = '" & ichR.Etc8 & "' , "
                        SQL = SQL & " ch_update = DATE_FORMAT(now(),'%Y%m%d%H%i%s') , "
                        SQL = SQL & " ch_upuser = '" & CurrentUser.ID & "' "
                        SQL = SQL & " WHERE ch_auto = " & ichR.Auto & " "
                        Call pelnodexModCommon.modCommon.My_EXECUTE(pelnodexModCommon.modCommon.myCon, SQL, pelnodexModCommon.modCommon.WSREC.DBDir)
                    Catch ex As Exception
                        Call pelnodexModCommon.modCommon.ErrLog2(SQL, True)
                    End Try
                Else
                    Try
                        ' A new ich row gets a database-assigned ch_auto. Its ch_inuser is the
                        ' current user, and ch_dc is '0'.
                        ichDuplicateString = pelnodexModCommon.modCommon.DuplicateStringSeek(pelnodexModCommon.modCommon.myCon, pelnodexModCommon.modCommon.WSREC.DBDir, "ich")
                        SQL = " INSERT INTO ich"
                        SQL = SQL & " ( ch_auto, ch_itauto, ch_chart, ch_ibymd, ch_saup, ch_yuhyung, ch_startymd, ch_endymd, ch_jabo, ch_kwamok, ch_gubun, ch_toyakilsu, ch_tetime, "
                        SQL = SQL & " ch_simchk, ch_etc1, ch_etc2, ch_sang, ch_bonkumak, ch_etc3, ch_etc4, ch_etc5, ch_etc6, ch_etc7, ch_etc8, ch_etc9, ch_etc10, ch_dc, ch_indate, "
                        SQL = SQL & " ch_update, ch_dcdate, ch_inuser, ch_upuser, ch_dcuser, ch_insign, ch_upsign, ch_dcsign, ch_incert, ch_upcert, ch_dccert, ch_etc11, ch_etc12, "
                        SQL = SQL & " ch_etc13, ch_etc14, ch_etc15 ) "
                        SQL = SQL & " VALUES ( "
                        SQL = SQL & " NULL, " & ichR.itAuto & ", '" & ichR.Chart & "', '" & ichR.Ibymd & "', '" & SqlText(ichR.Saup) & "', '" & ichR.Yuhyung & "', '" & SqlText(ichR.Startymd) & "', '" & SqlText(ichR.Endymd) & "', "
                        SQL = SQL & " '" & ichR.Jabo & "', '" & SqlText(ichR.Kwamok) & "', '" & ichR.Gubun & "', " & ichR.ToyakIlsu & ", '" & SqlText(ichR.TeTime) & "', '" & ichR.simChk & "', '" & ichR.Etc1 & "', '" & ichR.Etc2 & "', "
                        SQL = SQL & " '" & ichR.Sang & "', " & ichR.bonKumak & ", '" & SqlText(ichR.Etc3) & "', '" & ichR.Etc4 & "', '" & ichR.Etc5 & "', '" & ichR.Etc6 & "', '" & SqlText(ichR.Etc7) & "', '" & ichR.Etc8 & "', "
                        SQL = SQL & " '" & ichR.Etc9 & "', '" & ichR.Etc10 & "', '0', DATE_FORMAT(now(),'%Y%m%d%H%i%s'), '', '', '" & CurrentUser.ID & "', '', '', NULL, NULL, NULL, '', '', '', "
                        SQL = SQL & " '" & SqlText(ichR.Etc11) & "', '" & ichR.Etc12 & "', '" & ichR.Etc13 & "', '" & ichR.Etc14 & "', '" & ichR.Etc15 & "') "
                        SQL = SQL & " ON DUPLICATE KEY UPDATE "
                        SQL = SQL & ichDuplicateString
                        Call pelnodexModCommon.modCommon.My_EXECUTE(pelnodexModCommon.modCommon.myCon, SQL, pelnodexModCommon.modCommon.WSREC.DBDir)
                    Catch ex As Exception
                        Call pelnodexModCommon.modCommon.ErrLog2(SQL, True)
                    End Try
                    ' The key is read back by itAuto, chart and admission date, so that the ichlog
                    ' row can reference ch_auto.
                    ichR.Auto = modWonmu.ichAutoSeek(ichR.itAuto, ichR.Chart, ichR.Ibymd)
                    IsChChange = True
                End If
                ' Every inserted row is logged. An updated row is logged only when chChangingCheck
                ' reported a change.
                If IsChChange = True Then
                    Try
                        ichDuplicateString = pelnodexModCommon.modCommon.DuplicateStringSeek(pelnodexModCommon.modCommon.myCon, pelnodexModCommon.modCommon.WSREC.DBDir, "ichlog")
                        SQL = " INSERT INTO ichlog "
                        SQL = SQL & " ( ch_logauto, ch_date, ch_computer, ch_auto, ch_itauto, ch_chart, ch_ibymd, ch_saup, ch_yuhyung, ch_startymd, ch_endymd, ch_jabo, ch_kwamok, ch_gubun, "
                        SQL = SQL & " ch_toyakilsu, ch_tetime, ch_simchk, ch_etc1, ch_etc2, ch_sang, ch_bonkumak, ch_etc3, ch_etc4, ch_etc5, ch_etc6, ch_etc7, ch_etc8, ch_etc9, ch_etc10, "
                        SQL = SQL & " ch_dc, ch_indate, ch_update, ch_dcdate, ch_inuser, ch_upuser, ch_dcuser, ch_insign, ch_upsign, ch_dcsign, ch_incert, ch_upcert, ch_dccert, ch_etc11, "
                        SQL = SQL & " ch_etc12, ch_etc13, ch_etc14, ch_etc15 ) "
                        SQL = SQL & " VALUES ( "
                        SQL = String.Format("{0} NULL, DATE_FORMAT(now(),'%Y%m%d%H%i%s'), '{1}', {2}, {3}, '{4}', '{5}', '{6}', '{7}', ", SQL, pelnodexModCommon.modCommon.COMNAME, ichR.Auto, ichR.itAuto, ichR.Chart, ichR.Ibymd, SqlText(ichR.Saup), ichR.Yuhyung)
                        SQL = SQL & " '" & SqlText(ichR.Startymd) & "', '" & SqlText(ichR.Endymd) & "', '" & ichR.Jabo & "', '" & SqlText(ichR.Kwamok) & "', '" & ichR.Gubun & "', " & ichR.ToyakIlsu & ", '" & SqlText(ichR.TeTime) & "', '" & ichR.simChk & "', "
                        SQL = SQL & " '" & ichR.Etc1 & "', '" & ichR.Etc2 & "', '" & ichR.Sang & "', " & ichR.bonKumak & ", '" & SqlText(ichR.Etc3) & "', '" & ichR.Etc4 & "', '" & ichR.Etc5 & "', '" & ichR.Etc6 & "', "
                        SQL = SQL & " '" & SqlText(ichR.Etc7) & "', '" & ichR.Etc8 & "', '" & ichR.Etc9 & "', '" & ichR.Etc10 & "', '0', DATE_FORMAT(now(),'%Y%m%d%H%i%s'), '', '', '" & CurrentUser.ID & "', '', '', "
                        SQL = SQL & " NULL, NULL, NULL, '', '', '', '" & SqlText(ichR.Etc11) & "', '" & ichR.Etc12 & "', '" & ichR.Etc13 & "', '" & ichR.Etc14 & "', '" & ichR.Etc15 & "') "
                        SQL = SQL & " ON DUPLICATE KEY UPDATE "
                        SQL = SQL & ichDuplicateString
                        Call pelnodexModCommon.modCommon.My_EXECUTE(pelnodexModCommon.modCommon.myCon, SQL, pelnodexModCommon.modCommon.WSREC.DBDir)
                    Catch ex As Exception
                        Call pelnodexModCommon.modCommon.ErrLog2(SQL, True)
                    End Try
                End If
                ' For a row with Gubun "2", every consult of this admission that ends later than
                ' the row's end date is closed with that date. For example, a consult ending
                ' 20240320 and a row ending 20240315 becomes 20240315 with con_end '1'. A consult
                ' with a blank end is not later in the text comparison, so it is left alone.
                If Trim(ichR.Gubun) = "2" Then
                    Try
                        SQL = " UPDATE consult SET "
                        SQL = SQL & " con_end = '1' , "
                        SQL = SQL & " con_endymd = '" & SqlText(ichR.Endymd) & "' "
                        SQL = SQL & " WHERE con_chart = '" & ichR.Chart & "' "
                        SQL = SQL & " AND con_ibymd = '" & ichR.Ibymd & "' "
                        SQL = SQL & " AND con_endymd > '" & SqlText(ichR.Endymd) & "' "
                        Call pelnodexModCommon.modCommon.My_EXECUTE(pelnodexModCommon.modCommon.myCon, SQL, pelnodexModCommon.modCommon.WSREC.DBDir)
                    Catch ex As Exception
                        Call pelnodexModCommon.modCommon.ErrLog2(SQL, True)
                    End Try
                End If
changingNext:
            Next
            ' The newest ich row of the admission decides its status. When any saved row had Jabo
            ' "0", only Jabo "0" rows are considered. If the query fails, the table is empty and
            ' the status update is skipped.
            Try
                SQL2 = " SELECT ch_saup, ch_gubun, ch_endymd, ch_tetime FROM ich "
                SQL2 = SQL2 & " WHERE ch_chart = '" & itR.Chart & "' "
                SQL2 = SQL2 & " AND ch_ibymd = '" & itR.Ibymd & "' "
                If UpdateCheck = False Then
                    SQL2 = SQL2 & " AND ch_jabo  = '0' "
                End If
                SQL2 = SQL2 & " ORDER BY ch_startymd DESC "
                rsMax = pelnodexModCommon.modCommon.My_SELECT(pelnodexModCommon.modCommon.myCon, SQL2, pelnodexModCommon.modCommon.WSREC.DBDir)
            Catch ex As Exception
                Call pelnodexModCommon.modCommon.ErrLog2(SQL2, True)
                rsMax = New DataTable
            End Try
            If rsMax.Rows.Count > 0 Then
                Dim nonIngCheck As Boolean
                ' A newest row with Gubun "2" marks the admission discharged. It copies that row's
                ' business code, end date and time into it, and keeps the Ing flag from the form.
                If Trim("" & rsMax.Rows(0)!ch_gubun) = "2" Then
                    TmpJ = "2"
                    TmpD = Trim("" & rsMax.Rows(0)!ch_endymd)
                    TmpS = Trim("" & rsMax.Rows(0)!ch_saup)
                    TmpJin = Trim("" & rsMax.Rows(0)!ch_tetime)
                    Try
                        SQL = " UPDATE it SET "
                        SQL = SQL & " it_saup = '" & TmpS & "', "
                        SQL = SQL & " it_gubun = '" & TmpJ & "', "
                        SQL = SQL & " it_teymd = '" & TmpD & "', "
                        SQL = SQL & " it_tetime = '" & TmpJin & "', "
                        SQL = SQL & " it_ing = '" & itR.Ing & "' "
                        SQL = SQL & " WHERE it_chart = '" & itR.Chart & "' "
                        SQL = SQL & " AND it_ibymd = '" & itR.Ibymd & "' "
                        Call pelnodexModCommon.modCommon.My_EXECUTE(pelnodexModCommon.modCommon.myCon, SQL, pelnodexModCommon.modCommon.WSREC.DBDir)
                    Catch ex As Exception
                        Call pelnodexModCommon.modCommon.ErrLog2(SQL, True)
                    End Try
                Else
                    ' Otherwise the admission is ongoing. The discharge date and time are blanked,
                    ' gubun becomes "0" and Ing is forced to "0", whatever chkEnd said.
                    TmpJ = "0"
                    TmpS = Trim("" & rsMax.Rows(0)!ch_saup)
                    itR.Ing = "0"
                    '마지막 청구가 퇴원청구가 아닐 경우
                    Try
                        SQL = " UPDATE it SET "
                        SQL = SQL & " it_saup = '" & TmpS & "', "
                        SQL = SQL & " it_teymd = '', "
                        SQL = SQL & " it_tetime = '', "
                        SQL = SQL & " it_gubun = '" & TmpJ & "', "
                        SQL = SQL & " it_ing = '" & itR.Ing & "' "
                        SQL = SQL & " WHERE it_chart = '" & itR.Chart & "' "
                        SQL = SQL & " AND it_ibymd = '" & itR.Ibymd & "' "
                        Call pelnodexModCommon.modCommon.My_EXECUTE(pelnodexModCommon.modCommon.myCon, SQL, pelnodexModCommon.modCommon.WSREC.DBDir)
                    Catch ex As Exception
                        Call pelnodexModCommon.modCommon.ErrLog2(SQL, True)
                    End Try
                End If
                ' With notDataRead set, ibwonIngSeek only tests whether a stay covers today and
                ' leaves CurrentInpatient untouched. A stay ending exactly today counts as not
                ' found. The result is only used by patientStatusSave, under Setup153.
                nonIngCheck = ibwonIngSeek(itR.Chart, Format(Now, "yyyyMMdd"), True)

                If UCase(pelnodexModCommon.modCommon.WSREC.Setup153) = "Y" Then
                    patientStatusSave(itR, nonIngCheck)
                End If
            End If
            rsMax.Dispose()
            rsMax = Nothing
            ' A new admission gets a bsh row dated on its admission date, holding the bed code,
            ' the bed reasons and the doctor. npConsultCheck reads bsh_jinchal from the newest bsh
            ' row on or before a date, so this row supplies the doctor from admission onward.
            If IsException = True Then
                Try
                    SQL = " REPLACE INTO bsh "
                    SQL = SQL & " ( bsh_auto, bsh_itauto, bsh_chart, bsh_ibymd, bsh_ymd, bsh_bscode, bsh_etc1, bsh_etc2, bsh_etc3, bsh_jinchal, bsh_time, bsh_sayu, bsh_dc, bsh_indate, "
                    SQL = SQL & " bsh_update, bsh_dcdate, bsh_inuser, bsh_upuser, bsh_dcuser, bsh_insign, bsh_upsign, bsh_dcsign, bsh_incert, bsh_upcert, bsh_dccert, bsh_etc4, bsh_etc5 )"
                    SQL = SQL & " VALUES ( "
                    SQL = SQL & " NULL, " & itR.Auto & ", '" & itR.Chart & "', '" & itR.Ibymd & "', '" & itR.Ibymd & "', '" & SqlText(itR.bsCode) & "', '" & SqlText(itBsReason) & "', '" & SqlText(itBsDetailReason) & "', '', '" & itR.Jinchal & "', '" & Format(Now, "HHmm") & "', "
                    SQL = SQL & " '', '0', DATE_FORMAT(now(),'%Y%m%d%H%i%s'), '', '', '" & CurrentUser.ID & "', '', '', NULL, NULL, NULL, '', '', '', '', '' ) "
                    Call pelnodexModCommon.modCommon.My_EXECUTE(pelnodexModCommon.modCommon.myCon, SQL, pelnodexModCommon.modCommon.WSREC.DBDir)
                Catch ex As Exception
                    Call pelnodexModCommon.modCommon.ErrLog2(SQL, True)
                End Try
                ' The bsh key is read back so that the bshlog copy can reference it. bsh_time uses
                ' the client's HHmm clock, while the timestamps use the server's clock.
                bshAuto = bshAutoSeek(itR.Auto, itR.Chart, itR.Ibymd, itR.Ibymd)
                Try
                    SQL = " REPLACE INTO bshlog "
                    SQL = SQL & " ( bsh_logauto, bsh_date, bsh_computer, bsh_auto, bsh_itauto, bsh_chart, bsh_ibymd, bsh_ymd, bsh_bscode, bsh_etc1, bsh_etc2, bsh_etc3, bsh_jinchal, bsh_time, bsh_sayu, "
                    SQL = SQL & " bsh_dc, bsh_indate, bsh_update, bsh_dcdate, bsh_inuser, bsh_upuser, bsh_dcuser, bsh_insign, bsh_upsign, bsh_dcsign, bsh_incert, bsh_upcert, bsh_dccert, "
                    SQL = SQL & " bsh_etc4, bsh_etc5 )"
                    SQL = SQL & " VALUES ( "
                    SQL = String.Format("{0} NULL, DATE_FORMAT(now(),'%Y%m%d%H%i%s'), '{1}', {2}, {3}, '{4}', '{5}', '{6}', '{7}', '{8}', '{9}', '', ", SQL, pelnodexModCommon.modCommon.COMNAME, bshAuto, itR.Auto, itR.Chart, itR.Ibymd, itR.Ibymd, SqlText(itR.bsCode), SqlText(itBsReason), SqlText(itBsDetailReason))
                    SQL = SQL & " '" & itR.Jinchal & "', '" & Format(Now, "HHmm") & "', '', '0', DATE_FORMAT(now(),'%Y%m%d%H%i%s'), '', '', '" & CurrentUser.ID & "', '', '', NULL, NULL, NULL, '', '', "
                    SQL = SQL & " '', '', '' ) "
                    Call pelnodexModCommon.modCommon.My_EXECUTE(pelnodexModCommon.modCommon.myCon, SQL, pelnodexModCommon.modCommon.WSREC.DBDir)
                Catch ex As Exception
                    Call pelnodexModCommon.modCommon.ErrLog2(SQL, True)
                End Try
            Else
                ' For an existing admission, every bsh row of this chart and admission date is
                ' linked to the current it_auto. Nothing else in those rows is changed.
                Try
                    SQL = " UPDATE bsh SET "
                    SQL = SQL & " bsh_itauto = " & itR.Auto & " "
                    SQL = SQL & " WHERE bsh_chart = '" & itR.Chart & "' "
                    SQL = SQL & " AND bsh_ibymd = '" & itR.Ibymd & "' "
                    Call pelnodexModCommon.modCommon.My_EXECUTE(pelnodexModCommon.modCommon.myCon, SQL, pelnodexModCommon.modCommon.WSREC.DBDir)
                Catch ex As Exception
                    Call pelnodexModCommon.modCommon.ErrLog2(SQL, True)
                End Try
            End If
            ' Any it row of this admission still flagged with it_tedaegi '1' is reset to '0' by
            ' this save.
            Try
                SQL2 = " SELECT it_chart FROM it "
                SQL2 = SQL2 & " WHERE it_chart = '" & itR.Chart & "' "
                SQL2 = SQL2 & " AND it_ibymd = '" & itR.Ibymd & "' "
                SQL2 = SQL2 & " AND it_tedaegi = '1' "
                rsMax = pelnodexModCommon.modCommon.My_SELECT(pelnodexModCommon.modCommon.myCon, SQL2, pelnodexModCommon.modCommon.WSREC.DBDir)
            Catch ex As Exception
                Call pelnodexModCommon.modCommon.ErrLog2(SQL2, True)
                rsMax = New DataTable
            End Try
            If rsMax.Rows.Count > 0 Then
                Try
                    SQL = " UPDATE it SET "
                    SQL = SQL & " it_tedaegi = '0' "
                    SQL = SQL & " WHERE it_chart = '" & itR.Chart & "' "
                    SQL = SQL & " AND it_ibymd = '" & itR.Ibymd & "' "
                    SQL = SQL & " AND it_tedaegi = '1' "
                    rsMax = pelnodexModCommon.modCommon.My_SELECT(pelnodexModCommon.modCommon.myCon, SQL, pelnodexModCommon.modCommon.WSREC.DBDir)
                Catch ex As Exception
                    Call pelnodexModCommon.modCommon.ErrLog2(SQL, True)
                End Try
            End If
            rsMax.Dispose()
            rsMax = Nothing

            ' The form is cleared only after a save that passed chungListCheck. After any early
            ' return, the user's input stays on screen.
            Call Clear()

        End If

    End Sub
End Class
