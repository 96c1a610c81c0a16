' Fills the admission form from the fields of CurrentInpatient and supplies the lookups that turn
' stored codes into display text. itDisplay splits fixed-position strings into separate text boxes
' and turns one- or two-character codes into combo text of the form "code label". Flags become
' check boxes. At the end it locks the key fields and enables or disables buttons from the Auto
' value and the user's part. It also changes the shared record: a blank Fymd is filled from Ibymd.
' The helper functions map codes to labels, and spreadBackColorSet colours one cell of sprChung by
' code.
Imports pelnodexModCommon.modCommon
Imports DevExpressLib.ComboBoxEditL.Extensions

Partial Public Class frmChungit
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Only assigns control values, with one exception: a blank Fymd is written back from Ibymd.
    ''' Button access is decided at the end, after every field has been filled.
    ''' </summary>
    Private Sub itDisplay()
        txtChart.Text = Trim(CurrentInpatient.Chart)
        ' When the date is blank, the admission date Ibymd is copied into the record itself, not
        ' just the picker. Later code that reads CurrentInpatient.Fymd will see the admission
        ' date.
        If Trim(CurrentInpatient.Fymd) = "" Then
            CurrentInpatient.Fymd = CurrentInpatient.Ibymd
        End If
        ' Val reads the yyyyMMdd digits as a number, and the "0000-00-00" mask inserts dashes, so
        ' "12345678" becomes "1234-56-78".
        dtpFymd.Value = Format(Val(CurrentInpatient.Fymd), "0000-00-00")
        ' bsCode is cut by position: characters 1–3, 4–7 and 8–9. For "ABCDEFGHI" this gives
        ' "ABC", "DEFG" and "HI". A shorter string gives short or empty parts, because Left and
        ' Mid do not fail past the end.
        txtLBs.Text = Left(CurrentInpatient.bsCode, 3)
        txtMBs.Text = Mid(CurrentInpatient.bsCode, 4, 4)
        txtSBs.Text = Mid(CurrentInpatient.bsCode, 8, 2)
        dtpIbYmd.Value = Format(Val(CurrentInpatient.Ibymd), "0000-00-00")
        ' IbTime holds HHmm, so "0930" splits into "09" and "30".
        txtTime1.Text = Left(CurrentInpatient.IbTime, 2)
        txtTime2.Text = Mid(CurrentInpatient.IbTime, 3, 2)
        txtName.Text = CurrentInpatient.Suname
        ' The mask puts the dash after six digits and restores any leading zeros that Val dropped.
        mskJumin.Text = Format(Val(CurrentInpatient.Jumin), "000000-0000000")
        ' The text is the Jinchal code, a space, then whatever jinchalMyungSeek returns when given
        ' today's date as yyyyMMdd.
        JinCombo.Text = CurrentInpatient.Jinchal & " " & jinchalMyungSeek(CurrentInpatient.Jinchal, Format(Now, "yyyyMMdd"), "")
        txtPiboname.Text = CurrentInpatient.Piboname
        txtTel.Text = CurrentInpatient.Tel
        txtJuso.Text = CurrentInpatient.Juso
        cmbGuardianName.Text = CurrentInpatient.GuardianName
        txtGuardianTel.Text = CurrentInpatient.GuardianTel
        cmbGuardianName2.Text = CurrentInpatient.GuardianName2
        txtGuardianTel2.Text = CurrentInpatient.GuardianTel2
        txtChamgo.Text = Trim(CurrentInpatient.wjChamgo)
        txtItChamgo.Text = Trim(CurrentInpatient.Chamgo)
        cmbChojae.Text = CurrentInpatient.Chojae & " " & ChojaeNameSeek(CurrentInpatient.Chojae)
        ' cmbDo and cmbIB have no Case Else, so an unmatched code leaves their earlier text in
        ' place. The Etc3-based combos further down clear to blank instead.
        With cmbDo
            Select Case Trim(CurrentInpatient.doLoad)
                Case "1"
                    .Text = "1 경  유"
                Case "2"
                    .Text = "2 후  송"
                Case "3"
                    .Text = "3 기  타"
            End Select
        End With
        With cmbIB
            Select Case Trim(CurrentInpatient.ibLoad)
                Case "1"
                    .Text = "1 응급실"
                Case "2"
                    .Text = "2 외  래"
            End Select
        End With
        ' Etc3 packs five codes by position: characters 1, 2 and 3, then 4–5 as a two-digit code,
        ' then 6. For "213121" the parts are "2", "1", "3", "12" and "1". Here "3" has no case in
        ' cmbAfterPlace, so that combo is cleared.
        Dim code1 As String = Left(CurrentInpatient.Etc3, 1)
        Dim code2 As String = Mid(CurrentInpatient.Etc3, 2, 1)
        Dim code3 As String = Mid(CurrentInpatient.Etc3, 3, 1)
        Dim code4 As String = Mid(CurrentInpatient.Etc3, 4, 2)
        Dim code5 As String = Mid(CurrentInpatient.Etc3, 6, 1)
        With cmbIbYuhyung
            Select Case Trim(code1)
                Case "1"
                    .Text = "1 자의입원"
                Case "2"
                    .Text = "2 보호의무자에의한입원"
                Case "3"
                    .Text = "3 시장,군수,구청장에 의한 입원"
                Case "4"
                    .Text = "4 응급입원"
                Case "9"
                    .Text = "9 기타"
                Case Else
                    .Text = ""
            End Select
        End With
        With cmbIbYuhyung2
            Select Case Trim(code4)
                Case "11"
                    .Text = "11 자의입원"
                Case "12"
                    .Text = "12 동의입원"
                Case "21"
                    .Text = "21 보호입원"
                Case "22"
                    .Text = "22 응급입원"
                Case "23"
                    .Text = "23 행정입원"
                Case Else
                    .Text = ""
            End Select
        End With
        With cmbTeYuhyung
            Select Case Trim(code2)
                Case "1"
                    .Text = "1 자의퇴원"
                Case "2"
                    .Text = "2 보호의무자에의한퇴원"
                Case "3"
                    .Text = "3 정신보건심의회의 퇴원명령"
                Case "9"
                    .Text = "9 기타"
                Case Else
                    .Text = ""
            End Select
        End With
        With cmbAfterPlace
            Select Case Trim(code3)
                Case "1"
                    .Text = "1 자가"
                Case "2"
                    .Text = "2 사회복지시설"
                Case "9"
                    .Text = "9 기타"
                Case Else
                    .Text = ""
            End Select
        End With
        ' The box is only ever checked, never cleared. A tick left from an earlier display stays
        ' unless the form is reset elsewhere. chkEnd and chkHighRisk behave the same way.
        If Trim(code5) = "1" Then
            chkDeath.Checked = True
        End If
        txtCha.Text = CurrentInpatient.Chamoney
        txtSik.Text = CurrentInpatient.Sikdae
        txtSik1.Text = CurrentInpatient.Etc1
        txtDrg.Text = CurrentInpatient.drgCode

        ' Sets the same box as the earlier assignment, this time without Trim, so any surrounding
        ' spaces in Chamgo now show.
        txtItChamgo.Text = CurrentInpatient.Chamgo

        ' Only "9" ticks chkSanjae; every other value unticks it.
        If Trim(CurrentInpatient.Gongje) = "9" Then
            chkSanjae.Checked = True
        Else
            chkSanjae.Checked = False
        End If
        If Trim(CurrentInpatient.Ing) = "1" Then
            chkEnd.Checked = True
        End If
        ' A blank or unknown Gongsang shows the "0" entry rather than an empty combo.
        With cmbGongsang
            Select Case Trim(CurrentInpatient.Gongsang)
                Case "1"
                    .Text = "1 공 상 진 료"
                Case "4"
                    .Text = "4 보훈(수급권자)"
                Case "7"
                    .Text = "7 보훈(무자격자)"
                Case "8"
                    .Text = "8 6.25참전및 예비역장군"
                Case "9"
                    .Text = "9 군인및 공무원"
                Case "C"
                    .Text = "C 차상위1종(희귀질환)"
                Case "E"
                    .Text = "E 차상위2종(만성질환,18세미만)"
                Case "F"
                    .Text = "F 차상위2종장애인(만성질환,18세미만)"
                Case "H"
                    .Text = "H 희귀난치성질환 지원대상자"
                Case "G"
                    .Text = "G 긴급복지의료 지원대상자"
                Case Else
                    .Text = "0 무"
            End Select
        End With
        If Trim(CurrentInpatient.Etc2) = "1" Then
            LtcDrgCheck.Checked = True
        Else
            LtcDrgCheck.Checked = False
        End If

        With cmbIndex
            Select Case Trim(CurrentInpatient.Np)
                Case "1"
                    .Text = "1 정신과정액입원"
                Case "2"
                    .Text = "2 정신과정액낮병동입원"
                Case "3"
                    .Text = "3 낮병동입원"
                Case "4"
                    .Text = "4 DRG입원"
                Case Else
                    .Text = ""
            End Select
        End With
        With cmbEtc
            ' Etc9 is upper-cased but not trimmed, so "o" matches "O", while a padded value falls
            ' to blank.
            Select Case UCase(CurrentInpatient.Etc9)
                Case "5"
                    .Text = "5 보훈일반질환"
                Case "6"
                    .Text = "6 보훈감면X"
                Case "O"
                    .Text = "O 분만"
                Case Else
                    .Text = ""
            End Select
        End With
        With cmbSjGubun
            Select Case Trim(CurrentInpatient.Etc5)
                Case "1"
                    .Text = "1 특진"
                Case "2"
                    .Text = "2 정밀진단"
                Case "3"
                    .Text = "3 진폐"
                Case "4"
                    .Text = "4 병행진료"
                Case "5"
                    .Text = "5 신체감정"
                Case "6"
                    .Text = "6 1차진폐검진"
                Case "7"
                    .Text = "7 2차진폐검진"
                Case Else
                    .Text = ""
            End Select
        End With
        ' Skipped for a blank group, which leaves the combo's text as it was. The label comes from
        ' ktMyungSeek with "48" put in front of the group code.
        If Trim(CurrentInpatient.Group) <> "" Then
            cmbGroup.Text = CurrentInpatient.Group & " " & ktMyungSeek("48" & CurrentInpatient.Group)
        End If
        With cmbSangGubun
            Select Case Trim(CurrentInpatient.sangGubun)
                Case "9"
                    .Text = "9 상한제미적용"
                Case Else
                    .Text = ""
            End Select
        End With
        txtPrevKumak.Text = ""
        ' Only a positive amount is shown, with thousands separators: 1234567 becomes "1,234,567".
        If CurrentInpatient.sangKumak > 0 Then
            txtPrevKumak.Text = Format(Val(CurrentInpatient.sangKumak), "#,##0")
        End If
        If Trim(CurrentInpatient.Etc6) = "1" Then
            chkDuty.Checked = True
        Else
            chkDuty.Checked = False
        End If

        ' Etc7 sets the cycle shown here and also decides how Etc8 is read in cmbTermIndex below.
        With cmbDayIndex
            Select Case Trim(CurrentInpatient.Etc7)
                Case "1"
                    .Text = "1 주단위"
                Case "2"
                    .Text = "2 격주단위"
                Case "3"
                    .Text = "3 월단위"
                Case Else
                    .Text = ""
            End Select
        End With
        With cmbTermIndex
            Select Case Trim(CurrentInpatient.Etc7)
                Case "1"
                    ' In cycle "1", Etc8 values 1–7 pick a weekday, with 1 as the first entry.
                    ' Cycles "2" and "3" accept day numbers 1–15 and 1–31, shown as two digits
                    ' plus a suffix, so 5 becomes "05 일". Out-of-range days in those two cycles
                    ' leave the earlier text unchanged.
                    Select Case Val(CurrentInpatient.Etc8)
                        Case 1
                            .Text = "01 일요일"
                        Case 2
                            .Text = "02 월요일"
                        Case 3
                            .Text = "03 화요일"
                        Case 4
                            .Text = "04 수요일"
                        Case 5
                            .Text = "05 목요일"
                        Case 6
                            .Text = "06 금요일"
                        Case 7
                            .Text = "07 토요일"
                        Case Else
                            .Text = ""
                    End Select
                Case "2"
                    If Val(CurrentInpatient.Etc8) >= 1 And Val(CurrentInpatient.Etc8) <= 15 Then
                        .Text = Format(Val(CurrentInpatient.Etc8), "00") & " 일"
                    End If
                Case "3"
                    If Val(CurrentInpatient.Etc8) >= 1 And Val(CurrentInpatient.Etc8) <= 31 Then
                        .Text = Format(Val(CurrentInpatient.Etc8), "00") & " 일"
                    End If
            End Select
        End With
        With cmbIbIndex
            Select Case Trim(CurrentInpatient.Etc10)
                Case "1"
                    .Text = "1 재입원(근일퇴원)"
                Case "2"
                    .Text = "2 유형변경입원"
            End Select
        End With
        With cmbTeIndex
            Select Case Trim(CurrentInpatient.Etc11)
                Case "1"
                    .Text = "1 유형변경퇴원"
            End Select
        End With
        ' The picker is cleared first, so a record without Etc13 does not inherit the previous
        ' patient's date.
        dtpWFirstYmd.Text = ""
        If CurrentInpatient.Etc13 <> "" Then
            dtpWFirstYmd.Text = Format(Val(CurrentInpatient.Etc13), "0000-00-00")
        End If
        txtWYoyangkiho.Text = Trim(CurrentInpatient.Etc14)

        If Trim(CurrentInpatient.highRisk) = "1" Then chkHighRisk.Checked = True
        ' SetValue is the extension imported from DevExpressLib.ComboBoxEditL.Extensions.
        cmbResult.SetValue(CurrentInpatient.Etc15)

        ' A nonzero Auto makes the chart and bsCode fields read-only, then decides which buttons
        ' are available. When Auto is zero, no button state is touched here.
        If CurrentInpatient.Auto <> 0 Then
            txtChart.ReadOnly = True
            txtLBs.ReadOnly = True
            txtMBs.ReadOnly = True
            txtSBs.ReadOnly = True
            ' This applies when Setup153 is "Y", Gubun is "2" and Ing is "1". Parts "0" and "8"
            ' get a message and have Save, Delete, Bs and Bsh disabled. Other parts get Bs and Bsh
            ' enabled. Exit Sub skips the enabling below, so the disabled buttons stay disabled.
            If UCase(WSREC.Setup153) = "Y" And Trim(CurrentInpatient.Gubun) = "2" And Trim(CurrentInpatient.Ing) = "1" Then
                Select Case UCase(CurrentUser.Part)
                    Case "0", "8"
                        Msg("입퇴원완료 환자를 수정(삭제)할 권한이 없습니다.!!", MessageBoxButtons.OK, 1, "")
                        btnSave.Enabled = False
                        btnDelete.Enabled = False
                        btnBs.Enabled = False
                        btnBsh.Enabled = False
                    Case Else
                        btnBsh.Enabled = True
                        btnBs.Enabled = True
                End Select
                Exit Sub
            End If
            btnBsh.Enabled = True
            btnBs.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Codes "1" to "8" map to labels, and anything else returns "". The code is compared
    ''' untrimmed, so "9" makes cmbChojae show "9 " with nothing after it.
    ''' </summary>
    Private Function ChojaeNameSeek(ByVal Chojae As String) As String
        ChojaeNameSeek = ""
        Select Case Chojae
            Case "1"
                ChojaeNameSeek = "초     진"
            Case "2"
                ChojaeNameSeek = "재     진"
            Case "3"
                ChojaeNameSeek = "심야초진"
            Case "4"
                ChojaeNameSeek = "심야재진"
            Case "5"
                ChojaeNameSeek = "가산초진"
            Case "6"
                ChojaeNameSeek = "가산재진"
            Case "7"
                ChojaeNameSeek = "무료진찰"
            Case "8"
                ChojaeNameSeek = "기     타"
        End Select
    End Function
    ''' <summary>
    ''' Colours one cell of the active sheet with a fixed RGB colour for each code "1" to "5",
    ''' leaving its text alone. Any other code also overwrites the text with "0 없음" and sets a white
    ''' background.
    ''' </summary>
    Private Sub spreadBackColorSet(ByVal Row As Integer, ByVal Col As Integer, ByVal chJabo As String)
        With sprChung.ActiveSheet
            Select Case Trim(chJabo)
                Case "1"
                    .Cells(Row, Col, Row, Col).BackColor = Color.FromArgb(&HC2, &HEC, &HFC)
                Case "2"
                    .Cells(Row, Col, Row, Col).BackColor = Color.FromArgb(&HFC, &HDA, &HC0)
                Case "3"
                    .Cells(Row, Col, Row, Col).BackColor = Color.FromArgb(&HCA, &HD7, &HFD)
                Case "4"
                    .Cells(Row, Col, Row, Col).BackColor = Color.FromArgb(&HCA, &HFC, &HAB)
                Case "5"
                    .Cells(Row, Col, Row, Col).BackColor = Color.FromArgb(&HFC, &HD8, &HF4)
                Case Else
                    .Cells(Row, Col).Text = "0 없음"
                    .Cells(Row, Col, Row, Col).BackColor = Color.White
            End Select
        End With
    End Sub
    ''' <summary>
    ''' Trims the code before matching. It covers the same codes "1" to "5" as spreadBackColorSet,
    ''' and any other value gets the same "없음" label that spreadBackColorSet writes.
    ''' </summary>
    Private Function jaboNameSeek(ByVal chJabo As String) As String
        Select Case Trim(chJabo)
            Case "1"
                jaboNameSeek = "타유형으로입원중"
            Case "2"
                jaboNameSeek = "정신과협진"
            Case "3"
                jaboNameSeek = "타상병진료"
            Case "4"
                jaboNameSeek = "양한방협진"
            Case "5"
                jaboNameSeek = "보훈일반질환"
            Case Else
                jaboNameSeek = "없음"
        End Select
    End Function
End Class
