' Fills the admission form's controls from the billing record held in _billingRecord. It also runs
' a modal dialog for a room-use reason, passes log entries to a class obtained through
' DllReflection, and checks whether an admission row already exists for a chart and admission
' date. itDisplay reads record fields, splits packed code strings by position, maps short codes to
' combo-box labels, and then locks key fields and sets button availability when the record has a
' nonzero Auto key. bedReasonShow and ibwonExist hand results back through ByRef arguments, so a
' caller can test the returned Boolean and reuse the values in one call.
Option Explicit On

Imports welvaVik.modWonmu
Imports pelnodexCalculateStructure
Imports pelnodexModels
Imports pelnodexModCommon
Imports ConvenientLib
Imports DevExpressLib.ComboBoxEditL.Extensions
Imports MySql.Data.MySqlClient

Partial Public Class AdmissionForm
    Inherits DevExpress.XtraEditors.XtraForm

#Region "처방관련 함수 F9-230131"

    ''' <summary>
    ''' Expects _billingRecord to be loaded already. It writes to the controls and, in one case,
    ''' back into the record. Some unknown codes leave a control's text unchanged instead of
    ''' clearing it. Several checkboxes are only ever set to checked, so a stale value can survive
    ''' if the form is reused.
    ''' </summary>
    Private Sub itDisplay()
        txtChart.Text = Trim(_billingRecord.Chart)

        ' An empty start date falls back to the admission date. The write goes into the record
        ' itself, so later code reading Fymd sees the admission date too.
        If Trim(_billingRecord.Fymd) = "" Then _billingRecord.Fymd = _billingRecord.Ibymd
        dtpYmd.Text = Dtrim(_billingRecord.Fymd)
        ' bsCode is split by position into parts of 3, 4 and 2 characters, so "ABC1234XY" fills
        ' the boxes with "ABC", "1234" and "XY". A shorter code leaves the later boxes short or
        ' empty, because Left and Mid return what exists instead of failing.
        txtLBs.Text = Strings.Left(_billingRecord.bsCode, 3)
        txtMBs.Text = Mid(_billingRecord.bsCode, 4, 4)
        txtSBs.Text = Mid(_billingRecord.bsCode, 8, 2)

        IbDateInput.Text = Dtrim(_billingRecord.Ibymd)
        ' IbTime is read as hour then minute, so "0930" shows 09 and 30.
        txtTime1.Text = Strings.Left(_billingRecord.IbTime, 2)
        txtTime2.Text = Mid(_billingRecord.IbTime, 3, 2)

        txtName.Text = _billingRecord.Suname
        ' The value goes through myVal and then a 6-7 digit mask. A 13-digit value such as
        ' 1234561234567 shows as 123456-1234567, and the mask's zeros pad shorter numbers on the
        ' left.
        mskJumin.Text = Format(myVal(_billingRecord.Jumin), "000000-0000000")
        ' The label is the code followed by the name looked up for today's date, not for the
        ' admission date.
        cmbJin.Text = _billingRecord.jinchal & " " & jinchalMyungSeek(_billingRecord.jinchal, Format(Date.Now, "yyyyMMdd"), "")

        txtPiboname.Text = _billingRecord.piboname

        txtTel.Text = _billingRecord.Tel
        txtJuso.Text = _billingRecord.Juso
        BohojaDisplay(_billingRecord.Chart)

        txtChamgo.Text = Trim(_billingRecord.wjChamgo)
        txtItChamgo.Text = Trim(_billingRecord.Chamgo)
        cmbChojae.Text = _billingRecord.Chojae & " " & IbchojaeNameSeek(_billingRecord.Chojae)

        '-경로
        Select Case Trim(_billingRecord.doLoad)
            ' Unmatched doLoad codes, including blank, leave cmbDo's current text. The ibLoad
            ' block below behaves the same way.
            Case "1"
                cmbDo.Text = "1 경  유"
            Case "2"
                cmbDo.Text = "2 후  송"
            Case "3"
                cmbDo.Text = "3 기  타"
            Case Else
        End Select
        '-입원경로
        Select Case Trim(_billingRecord.ibLoad)
            Case "1"
                cmbIB.Text = "1 응급실"
            Case "2"
                cmbIB.Text = "2 외  래"
            Case Else
        End Select
        '입원유형,퇴왼유형,퇴원후 거주지,사망유무
        Dim s1 As String = Strings.Left(_billingRecord.Etc3, 1)
        Dim s2 As String = Mid(_billingRecord.Etc3, 2, 1)
        Dim s3 As String = Mid(_billingRecord.Etc3, 3, 1)
        Dim s4 As String = Mid(_billingRecord.Etc3, 4, 2)
        Dim s5 As String = Mid(_billingRecord.Etc3, 6, 1)
        '------------------------------------------ 2023-11-13
        Select Case Trim(s1)
            Case "1"
                IbYuhyungComboBox.Text = "1 자의입원"
            Case "2"
                IbYuhyungComboBox.Text = "2 보호의무자에의한입원"
            Case "3"
                IbYuhyungComboBox.Text = "3 시장,군수,구청장에 의한 입원"
            Case "4"
                IbYuhyungComboBox.Text = "4 응급입원"
            Case "9"
                IbYuhyungComboBox.Text = "9 기타"
            Case Else
                IbYuhyungComboBox.Text = ""
        End Select
        '-----------------------------------------
        Select Case Trim(s4)
            Case "11"
                cmbIbYuhyung2.Text = "11 자의입원"
            Case "12"
                cmbIbYuhyung2.Text = "12 동의입원"
            Case "21"
                cmbIbYuhyung2.Text = "21 보호입원"
            Case "22"
                cmbIbYuhyung2.Text = "22 응급입원"
            Case "23"
                cmbIbYuhyung2.Text = "23 행정입원"
            Case Else
                cmbIbYuhyung2.Text = ""
        End Select
        '-----------------------------------------
        Select Case Trim(s2)
            Case "1"
                TeYuhyungComboBox.Text = "1 자의퇴원"
            Case "2"
                TeYuhyungComboBox.Text = "2 보호의무자에의한퇴원"
            Case "3"
                TeYuhyungComboBox.Text = "3 정신보건심의회의 퇴원명령"
            Case "9"
                TeYuhyungComboBox.Text = "9 기타"
            Case Else
                TeYuhyungComboBox.Text = ""
        End Select
        Select Case Trim(s3)
            Case "1"
                cmbAfterPlace.Text = "1 자가"
            Case "2"
                cmbAfterPlace.Text = "2 사회복지시설"
            Case "9"
                cmbAfterPlace.Text = "9 기타"
            Case Else
                cmbAfterPlace.Text = ""
        End Select
        ' The death flag is only set when character 6 is "1" and is never cleared here.
        If Trim(s5) = "1" Then chkDeath.Checked = True

        txtCha.Text = _billingRecord.Chamoney
        txtSik.Text = _billingRecord.Sikdae
        txtSik1.Text = _billingRecord.Etc1
        txtDrg.Text = _billingRecord.drgCode
        txtItChamgo.Text = _billingRecord.Chamgo

        If Trim(_billingRecord.Gongje) = "9" Then
            chkSanjae.Checked = True
        Else
            chkSanjae.Checked = False
        End If
        ' Ing "1" marks a finished stay. It checks chkEnd and tints the name pink, and it also
        ' takes part in the edit-lock test further down.
        If Trim(_billingRecord.Ing) = "1" Then
            chkEnd.Checked = True
            txtName.BackColor = Color.LightPink
        End If

        ' UCase lets lower-case letter codes match. Any unmatched value, including blank, shows "0
        ' 무".
        Select Case UCase(_billingRecord.Gongsang)
            Case "1"
                cmbGongsang.Text = "1 공 상 진 료"
            Case "4"
                cmbGongsang.Text = "4 보훈(수급권자)"
            Case "7"
                cmbGongsang.Text = "7 보훈(무자격자)"
            Case "8"
                cmbGongsang.Text = "8 6.25참전및 예비역장군"
            Case "9"
                cmbGongsang.Text = "9 군인및 공무원"
            Case "C"
                cmbGongsang.Text = "C 차상위1종(희귀질환)"
            Case "E"
                cmbGongsang.Text = "E 차상위2종(만성질환,18세미만)"
            Case "F"
                cmbGongsang.Text = "F 차상위2종장애인(만성질환,18세미만)"
            Case "H"
                cmbGongsang.Text = "H 희귀난치성질환 지원대상자"
            Case "G"
                cmbGongsang.Text = "G 긴급복지의료 지원대상자"
            Case Else : cmbGongsang.Text = "0 무"
        End Select

        If Trim(_billingRecord.Etc2) = "1" Then
            LtcDrgCheckBox.Checked = True
        Else
            LtcDrgCheckBox.Checked = False
        End If

        Select Case Trim(_billingRecord.Np)
            Case "1"
                cmbIndex.Text = "1 정신과정액입원"
            Case "2"
                cmbIndex.Text = "2 정신과정액낮병동입원"
            Case "3"
                cmbIndex.Text = "3 낮병동입원"
            Case "4"
                cmbIndex.Text = "4 DRG입원"
            Case Else
                cmbIndex.Text = ""
        End Select

        Select Case UCase(_billingRecord.Etc9)
            Case "5"
                EtcComboBox.Text = "5 보훈일반질환"
            Case "6"
                EtcComboBox.Text = "6 보훈감면X"
            Case "O"
                EtcComboBox.Text = "O 분만"
            Case Else
                EtcComboBox.Text = ""
        End Select

        Select Case Trim(_billingRecord.Etc5)
            Case "1"
                cmbSjGubun.Text = "1 특진"
            Case "2"
                cmbSjGubun.Text = "2 정밀진단"
            Case "3"
                cmbSjGubun.Text = "3 진폐"
            Case "4"
                cmbSjGubun.Text = "4 병행진료"
            Case "5"
                cmbSjGubun.Text = "5 신체감정"
            Case "6"
                cmbSjGubun.Text = "6 1차진폐검진"
            Case "7"
                cmbSjGubun.Text = "7 2차진폐검진"
            Case Else
                cmbSjGubun.Text = ""
        End Select

        ' The group combo is filled only for a non-blank group. Otherwise it keeps its existing
        ' text.
        If Trim(_billingRecord.group) <> "" Then cmbGroup.Text = _billingRecord.group & " " & groupNameSeek(_billingRecord.group)

        '-상한제
        Select Case Trim(_billingRecord.sangGubun)
            Case "9" : cmbSangGubun.Text = "9 상한제미적용"
            Case Else : cmbSangGubun.Text = ""
        End Select
        ' The box is cleared first, so a zero or negative amount shows as empty instead of 0.
        txtPrevKumak.Text = ""
        If _billingRecord.sangKumak > 0 Then
            txtPrevKumak.Text = Format(myVal(_billingRecord.sangKumak), "#,##0")
        End If
        If Trim(_billingRecord.Etc6) = "1" Then
            chkDuty.Checked = True
        Else
            chkDuty.Checked = False
        End If

        txtPrevIlsu.Text = ""
        If _billingRecord.ilsu > 0 Then
            txtPrevIlsu.Text = _billingRecord.ilsu
        End If

        cmbIntroducer.Text = _billingRecord.introducer

        Select Case Trim(_billingRecord.Etc7)
            Case "1" : cmbDayIndex.Text = "1 주단위"
            Case "2" : cmbDayIndex.Text = "2 격주단위"
            Case "3" : cmbDayIndex.Text = "3 월단위"
            Case Else : cmbDayIndex.Text = ""
        End Select

        ' Etc8's meaning depends on Etc7. In weekly mode, 1 to 7 map to Sunday through Saturday
        ' and anything else clears the combo. In biweekly mode a day from 1 to 15 is accepted, and
        ' in monthly mode a day from 1 to 31, so Etc7 "3" with Etc8 "5" shows "05 일". Out-of-range
        ' days in those two modes leave the combo unchanged.
        Select Case Trim(_billingRecord.Etc7)
            Case "1"
                Select Case Val(_billingRecord.Etc8)
                    Case 1 : cmbTermIndex.Text = "01 일요일"
                    Case 2 : cmbTermIndex.Text = "02 월요일"
                    Case 3 : cmbTermIndex.Text = "03 화요일"
                    Case 4 : cmbTermIndex.Text = "04 수요일"
                    Case 5 : cmbTermIndex.Text = "05 목요일"
                    Case 6 : cmbTermIndex.Text = "06 금요일"
                    Case 7 : cmbTermIndex.Text = "07 토요일"
                    Case Else : cmbTermIndex.Text = ""
                End Select
            Case "2"
                If Val(_billingRecord.Etc8) >= 1 And Val(_billingRecord.Etc8) <= 15 Then
                    cmbTermIndex.Text = Format(myVal(_billingRecord.Etc8), "00") & " 일"
                End If
            Case "3"
                If Val(_billingRecord.Etc8) >= 1 And Val(_billingRecord.Etc8) <= 31 Then
                    cmbTermIndex.Text = Format(myVal(_billingRecord.Etc8), "00") & " 일"
                End If
            Case Else
        End Select

        ' Unmatched Etc10 and Etc11 codes leave cmbIbIndex and cmbTeIndex unchanged.
        Select Case Trim(_billingRecord.Etc10)
            Case "1" : cmbIbIndex.Text = "1 재입원(근일퇴원)"
            Case "2" : cmbIbIndex.Text = "2 유형변경입원"

            Case Else
        End Select

        Select Case Trim(_billingRecord.Etc11)
            Case "1" : cmbTeIndex.Text = "1 유형변경퇴원"
            Case Else
        End Select

        ' Etc13 holds eight digits that are reshaped to the 0000-00-00 pattern and tested with
        ' IsDate. Zero becomes "0000-00-00", which fails the test, so the picker is cleared.
        If IsDate(Format(myVal(_billingRecord.Etc13), "0000-00-00")) Then
            dtpWFirstYmd.Value = Format(myVal(_billingRecord.Etc13), "0000-00-00")
        Else
            dtpWFirstYmd.Value = Nothing
        End If

        WYoyangkihoTextBox.Text = Trim(_billingRecord.Etc14)

        If Trim(_billingRecord.highRisk) = "1" Then
            chkHighRisk.Checked = True
        End If

        cmbResult.SetValue(_billingRecord.Etc15)

        ' A nonzero Auto means the record already has a stored key, so chart, doctor and the three
        ' code boxes are locked. Setup153 "Y" together with Gubun "2" and Ing "1" triggers the
        ' role check below.
        If _billingRecord.Auto <> 0 Then
            txtChart.ReadOnly = True
            cmbJin.Enabled = False
            txtLBs.ReadOnly = True
            txtMBs.ReadOnly = True
            txtSBs.ReadOnly = True
            '---------------------------------------------------------------------------------------
            If UCase(WSREC.Setup153) = "Y" And Trim(_billingRecord.Gubun) = "2" And Trim(_billingRecord.Ing) = "1" Then
                '입퇴원완료 환자를 수정하려 할때
                Select Case UCase(CurrentUser.Part)
                    ' Parts "0" and "8" get a message and five command buttons disabled. Other
                    ' parts only re-enable the two Bs buttons, and the save, delete and payment
                    ' buttons keep their prior state.
                    Case "0", "8"
                        Msg("입퇴원완료 환자를 수정(삭제)할 권한이 없습니다.!!")
                        cmdSunap.Enabled = False
                        cmdSave.Enabled = False
                        cmdDelete.Enabled = False
                        cmdBs.Enabled = False
                        cmdBsh.Enabled = False
                    Case Else
                        cmdBsh.Enabled = True
                        cmdBs.Enabled = True
                End Select
            Else
                '입퇴원중인 환자를 수정 또는 삭제할 때
                cmdBsh.Enabled = True
                cmdBs.Enabled = True
            End If
            '---------------------------------------------------------------------------------------
        End If

    End Sub

    '자동차보험환자인 경우 2인실, 3인실 사용사유 입력 함수 ※ 2019년 7월 1일 부터 ※
    Private Function bedReasonShow(ByRef bedReason As String, ByRef bedReasonText As String) As Boolean

        ' Returns True only when the dialog reports OK. The ByRef strings are copied back from the
        ' dialog in every case, including cancel, so the caller's values may change even on False.
        ' When firstSetting returns False the dialog is never shown, okClicked stays False, and
        ' the warning appears.
        Dim f As New frmBedReason

        f.bedReason = bedReason
        f.bedReasonText = bedReasonText
        ' Reset before showing, so only an explicit OK in the dialog can make the result True.
        f.okClicked = False

        If f.firstSetting() Then
            f.ShowDialog()
        End If

        bedReason = f.bedReason
        bedReasonText = f.bedReasonText
        f.Dispose()

        If f.okClicked = False Then
            MsgBox("자동차보험환자가 2019년 7월 1일부터 2,3인실에 입원하는 경우 2,3인실 입원 사유를 선택하여야합니다.!!", vbInformation, "한 빛 시 스 템 (주)")
            Return False
        End If

        f = Nothing

        Return True

    End Function

    ''' <summary>
    ''' Save is called on whatever DllReflection returns for the named assembly and class. The fixed
    ''' module name is passed between the user id and the query filter.
    ''' </summary>
    Friend Sub JsdLogSave(ByVal Gubun As String, ByVal UserId As String, ByVal Where_Query As String)
        Call DllReflection("pelnodexExchange.dll", "clsJsdLog").Save(Gubun, UserId, "welvaVik", Where_Query)
    End Sub


    '입원원부에 같은 입원일자의 자료가 있을 때
    Private Function ibwonExist(ByVal Chart As String, ByVal Ibymd As String, Optional ByRef itAuto As Double = 0) As Boolean
        ' Queries table it by chart and admission date. Both values are escaped and Nothing is
        ' turned into an empty string first. itAuto is written only when a row is found, so with
        ' no match the caller's variable keeps its value.
        Dim mySet As DataTable = Nothing
        Dim SelectQuery As String =
                " SELECT it_auto FROM it " &
                "      WHERE it_chart = '" & MySqlHelper.EscapeString(If(Chart, "")) & "'" &
                "      AND it_ibymd = '" & MySqlHelper.EscapeString(If(Ibymd, "")) & "' "
        mySet = My_SELECT(myCon, SelectQuery, WSREC.DBDir)

        ' With several matching rows only the first one's it_auto is reported, in whatever order
        ' the database returns the rows.
        If mySet.Rows.Count < 1 Then
            ibwonExist = False
        Else
            itAuto = mySet.Rows(0).Item("it_auto")
            ibwonExist = True
        End If

        mySet.Dispose()
        mySet = Nothing
    End Function


#End Region

End Class
