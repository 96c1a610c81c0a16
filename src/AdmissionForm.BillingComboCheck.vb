' Validates a dropdown choice in the sprChung billing grid when the dropdown closes, and picks the
' rule set from the active cell's column. The checks read the row's other cells, the form's combos
' and LtcDrgCheckBox, and the WSREC switch and start-date settings. A rejected choice shows a
' message through Msg and blanks the edited cell, so the row never keeps a rejected value. Dates
' are compared as yyyymmdd strings, which orders them correctly only when every value has 8
' digits. Nothing is checked unless a chart is loaded and the date input holds a valid date.
Option Strict Off
Option Explicit On

Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports System.Drawing.Printing
Imports VB = Microsoft.VisualBasic

Imports pelnodexModCommon.modCommon
Imports pelnodexModCommon.modFunction
Imports pelnodexModels
Imports pelnodexRefInterface.Reference
Partial Public Class AdmissionForm
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub sprChung_ComboCloseUp(sender As Object, e As Spread.EditorNotifyEventArgs) Handles sprChung.ComboCloseUp
        Dim strConsultArg As String = ""
        Dim mKijunymd As String
        ' With no chart loaded there is no row context to check, so the handler ends at RtnExit
        ' without changing anything.
        If VB.Trim(_billingRecord.Chart) = "" Then GoTo RtnExit

        Dim jDate As String
        ' The dashes are stripped and then put back by the 0000-00-00 mask, so IsDate sees a
        ' normalised date. For example, "2024-03-15" becomes "20240315" and then "2024-03-15"
        ' again. jDate keeps the dash-free form for npConsultCheck.
        jDate = VB.Replace(IbDateInput.Value, "-", "")
        If Not IsDate(VB.Format(myVal(jDate), "0000-00-00")) Then GoTo RtnExit

        Dim ajLtclevel As Integer
        ' ajLtclevel is 0 unless the checkbox is ticked, when it becomes 1. Later checks compare
        ' CStr(ajLtclevel) with "1".
        ajLtclevel = CInt("0")

        If LtcDrgCheckBox.Checked = True Then ajLtclevel = CInt("1")

        Dim fstrIpwon_재원중입원안LTC적용, fstrSangtmp, fstrYuhyung, strYu, fstrJong, fstrChung, fstrJeong, fstrLTCChung As String
        Dim fstrIng As String
        Dim fblnChk, fblnIpwon_재원중입원안LTC, fblnLTCHpyn As Boolean

        ' Only the first character of each combo's text is kept. These codes steer the 정액
        ' exemption and the consult code 5 rule further down.
        fstrIpwon_재원중입원안LTC적용 = VB.Left(Me.cmbIndex.Text, 1)
        fstrSangtmp = VB.Left(Me.cmbGongsang.Text, 1) ''공상구분 
        fstrYuhyung = VB.Left(Me.EtcComboBox.Text, 1) ''유형

        Dim irow, iCol As Integer
        Dim cboAny As FpCombo


        With Me.sprChung.ActiveSheet
            irow = .ActiveRowIndex
            iCol = .ActiveColumnIndex

            cboAny = e.EditingControl
            ' Closing the dropdown without picking an item leaves nothing to check.
            If cboAny.SelectedItem Is Nothing Then GoTo RtnExit

            ' Each Case looks up its column by header name, so reordering columns does not change
            ' which rule runs. Fixed indexes such as 1, 5, 9 and 10 are still used to read and
            ' clear cells, though.
            Select Case iCol
                Case .Columns("유형").Index
                    strYu = VB.Left(cboAny.SelectedItem.ToString, 2)

                    ' Val of the first two characters must lie between 4 and 9. "04" and "09"
                    ' pass, while "03" and "10" are rejected. The row is left unchanged and the
                    ' caret stays put.
                    If VB.Val(strYu) < 4 Or VB.Val(strYu) > 9 Then
                        Msg("유형을 잘 못 입력하였습니다.!!", MessageBoxButtons.OK, 1, "")
                        Exit Sub
                    End If

                    ' A blank start date is filled in before the caret moves to that date cell.
                    ' Row 0 takes the admission date from _billingRecord, and later rows take
                    ' whatever newStartSeek returns for that row.
                    mKijunymd = VB.Trim(VB.Replace(.GetText(irow, 1), "-", ""))
                    If VB.Trim(mKijunymd) = "" Then
                        If irow = 0 Then
                            .Cells(irow, 1).Value = _billingRecord.Ibymd
                        Else
                            mKijunymd = newStartSeek(irow)
                            .Cells(irow, 1).Value = mKijunymd

                            ' This runs only for type 04 from 20140701 on, and only on the
                            ' newStartSeek path, not for row 0. When patientRestrictSeek returns
                            ' True, column 12 is set to True.
                            If VB.Trim(strYu) = "04" And VB.Trim(mKijunymd) >= "20140701" Then
                                If patientRestrictSeek(mKijunymd, _billingRecord.Jumin, strYu, _billingRecord.Suname, False) = True Then
                                    .Cells(irow, 12).Value = True
                                End If
                            End If
                        End If

                        .SetActiveCell(irow, 1)
                        sprChung.Focus()
                    Else
                        ' When a start date already exists, focus skips ahead to column 2.
                        .SetActiveCell(irow, 2)
                        sprChung.Focus()
                    End If

                Case .Columns("협진").Index
                    strYu = VB.Left(.GetText(irow, 0), 2)

                    mKijunymd = VB.Left(VB.Replace(.GetText(irow, 1), "-", ""), 8)
                    fstrChung = VB.Left(cboAny.SelectedItem.ToString, 1)

                    ' Consult code 2 is allowed only when the row type is 05. After that it must
                    ' also pass npConsultCheck against the input date and the row's start date.
                    ' Either failure clears column 5.
                    If VB.Trim(strYu) <> "05" And VB.Trim(fstrChung) = "2" Then
                        Call Msg("정신과협진은 의료급여인 경우만 입력할 수 있습니다.!!", MessageBoxButtons.OK, 1, "")
                        .Cells(irow, 5).Value = ""
                        Exit Sub
                    ElseIf VB.Trim(fstrChung) = "2" Then
                        If Not npConsultCheck(strConsultArg, jDate, mKijunymd) Then
                            Msg("정신과협진은 입력할 수 없습니다.!!!", MessageBoxButtons.OK, 1, "")
                            .Cells(irow, 5).Value = ""
                            Exit Sub
                        End If
                    ElseIf VB.Trim(fstrChung) = "5" Then
                        ' Consult code 5 needs the first character of cmbGongsang to be 4 or 7,
                        ' and the row type to be 04 or 05. Any other 공상 code is rejected outright.
                        Select Case VB.UCase(fstrSangtmp)
                            Case "4", "7"
                                If Not (VB.Trim(strYu) = "04" Or VB.Trim(strYu) = "05") Then
                                    Call Msg("`보훈일반질환`은 보험이나 의료급여인 경우만 입력할 수 있습니다.!!", MessageBoxButtons.OK, 1, "")
                                    .Cells(irow, 5).Value = ""
                                    Exit Sub
                                End If
                            Case Else
                                Call Msg("`보훈일반질환`은 보훈(공상 4, 7)인 경우만 입력할 수 있습니다.!!", MessageBoxButtons.OK, 1, "")
                                .Cells(irow, 5).Value = ""
                                Exit Sub
                        End Select
                    End If

                    ' The back colour is set only for values that reached this point. This covers
                    ' codes with no rule here, such as 1 or 3.
                    spreadBackColorSet(irow, 5, fstrChung)
                Case .Columns("종별").Index
                    ' This case reads the type from the event's row but clears the active row's
                    ' column 8. It accepts the choice only when the type is 05.
                    strYu = VB.Left(.GetText(e.Row, 0), 2)

                    If VB.Trim(strYu) <> "05" Then
                        Call Msg("종별은 의료급여인 경우만 입력할 수 있습니다.!!", MessageBoxButtons.OK, 1, "")
                        .Cells(irow, 8).Value = ""
                        Exit Sub
                    End If

                Case .Columns("정액").Index
                    strYu = VB.Left(.GetText(irow, 0), 2)
                    mKijunymd = VB.Left(Replace(.GetText(irow, 1), "-", ""), 8)
                    fstrChung = VB.Left(.GetText(irow, 5), 1)
                    fstrJong = VB.Left(.GetText(irow, 6), 2)
                    fstrLTCChung = VB.Left(.GetText(irow, 7), 2)
                    fstrJeong = VB.Left(cboAny.SelectedItem.ToString, 1)
                    fstrIng = VB.Left(.GetText(irow, 10), 1)

                    ' If the type, start date or column 7 is blank, the GoTo jumps to the label at
                    ' the end of this Case. That skips every 정액 check and leaves the value as
                    ' chosen.
                    If VB.Trim(strYu) = "" Or VB.Trim(mKijunymd) = "" Or VB.Trim(fstrLTCChung) = "" Then GoTo LTC_Check_정액

                    fblnChk = False
                    ' fblnChk and fblnLTCHpyn turn on only when their WSREC switch is "Y" and the
                    ' start date is strictly later than the matching setting. When both are on,
                    ' the long-term-care branch wins.
                    If VB.UCase(WSREC.Setup104) = "Y" And VB.Trim(mKijunymd) > VB.Trim(WSREC.Setup106) Then
                        '장기요양적용구분 Y 사업적용시점
                        fblnChk = True
                    End If
                    fblnLTCHpyn = False
                    If VB.UCase(WSREC.Setup238) = "Y" And VB.Trim(mKijunymd) > VB.Trim(WSREC.Setup239) Then
                        '완화의료수가 적용구분 Y 사업적용시점
                        fblnLTCHpyn = True
                    End If
                    fblnIpwon_재원중입원안LTC = False
                    ' The row is exempt from all checks below when cmbIndex starts with 4, the
                    ' type is 04 and the date is 20120701 or later.
                    If Not (VB.Trim(fstrIpwon_재원중입원안LTC적용) = "4" And VB.Trim(strYu) = "04" And VB.Trim(mKijunymd) >= "20120701") Then
                        If fblnChk = True Then
                            If Not (VB.Trim(CStr(ajLtclevel)) = "1") Then
                                ' Unlike the ing column, these checks do not exit on the first
                                ' failure. Every failed rule shows its own message and sets the
                                ' flag, so one bad choice can raise several messages before column
                                ' 9 is cleared once.
                                Call Msg("장기요양 환자인 경우만 입력할 수 있습니다.!!", MessageBoxButtons.OK, 1, "")
                                fblnIpwon_재원중입원안LTC = True
                            End If

                            If Not (VB.Trim(strYu) = "04" Or VB.Trim(strYu) = "05" Or VB.Trim(strYu) = "07" Or VB.Trim(strYu) = "08") Then
                                Call Msg("건강보험,의료급여,자보, 산재 장기요양 환자인 경우만 입력할 수 있습니다.!!", MessageBoxButtons.OK, 1, "")
                                fblnIpwon_재원중입원안LTC = True
                            End If

                            If VB.Trim(mKijunymd) <= VB.Trim(WSREC.Setup106) Then
                                Call Msg("장기요양 적용시점(" & VB.Format(myVal(WSREC.Setup106), "0000년 00월 00일") & ") 보다 큰 경우만 입력할 수 있습니다.!!", MessageBoxButtons.OK, 1, "")
                                fblnIpwon_재원중입원안LTC = True
                            End If

                            ' With Setup238 "Y" and a date from 20160901 on, the allowed codes are
                            ' "0" to "3" plus "9". Otherwise only codes up to "3" are allowed, so
                            ' "9" on 20160815 is rejected. The comparison is by string, so any
                            ' character above "3" fails.
                            If VB.UCase(WSREC.Setup238) = "Y" And VB.Trim(mKijunymd) >= "20160901" Then
                                If VB.Trim(fstrJeong) > "3" And VB.Trim(fstrJeong) <> "9" Then
                                    Call Msg("장기요양 적용구분 입력이 잘 못되었습니다.!!", MessageBoxButtons.OK, 1, "")
                                    fblnIpwon_재원중입원안LTC = True
                                End If
                            Else
                                If VB.Trim(fstrJeong) > "3" Then
                                    Call Msg("장기요양 적용구분 입력이 잘 못되었습니다.!!", MessageBoxButtons.OK, 1, "")
                                    fblnIpwon_재원중입원안LTC = True
                                End If
                            End If

                            ' Jong codes of "80" and above are rejected by string comparison. "81"
                            ' fails, while "79" passes.
                            If VB.Trim(fstrJong) >= "80" Then
                                Call Msg("`한방`인경우는 장기요양 정액으로 입력할 수 없습니다.!!", MessageBoxButtons.OK, 1, "")
                                fblnIpwon_재원중입원안LTC = True
                            End If

                            ' Any consult code of "1" or higher is rejected, except code 3 paired
                            ' with 정액 code 3. So 3 with 3 passes, and 3 with 1 is rejected.
                            If VB.Trim(fstrChung) >= "1" And Not (VB.Trim(fstrChung) = "3" And VB.Trim(fstrJeong) = "3") Then
                                'fstrChung  1:타유형협진 2:정신과 3:타상병 
                                '공상구분(전체), 타상병일경우 협진체크 강제 허용(현재는 심평원 보고때문에)
                                Call Msg("협진(타유형협진,정신과협진,타상병협진,양한방협진)인 경우는 장기요양 정액으로 입력할 수 없습니다.!!", MessageBoxButtons.OK, 1, "")
                                fblnIpwon_재원중입원안LTC = True
                            End If
                        ElseIf fblnLTCHpyn Then
                            '완화의료수가
                            If Not (VB.Trim(strYu) = "04" Or VB.Trim(strYu) = "05") Then
                                Call Msg("건강보험,의료급여 완화의료수가 정액 적용 환자인 경우만 입력할 수 있습니다.!!", MessageBoxButtons.OK, 1, "")
                                fblnIpwon_재원중입원안LTC = True
                            End If

                            If VB.Trim(mKijunymd) <= VB.Trim(WSREC.Setup239) Then
                                Call Msg("완화의료수가 정액 적용시점(" & VB.Format(myVal(WSREC.Setup239), "0000년 00월 00일") & ") 보다 큰 경우만 입력할 수 있습니다.!!", MessageBoxButtons.OK, 1, "")
                                fblnIpwon_재원중입원안LTC = True
                            End If

                            ' In the palliative branch only codes "0" and "1", or anything that
                            ' sorts below "1", are accepted.
                            If VB.Trim(fstrJeong) > "1" Then
                                Call Msg("완화의료수가 정액 적용구분 입력이 잘 못되었습니다.!!", MessageBoxButtons.OK, 1, "")
                                fblnIpwon_재원중입원안LTC = True
                            End If

                            If VB.Trim(fstrJong) >= "80" Then
                                Call Msg("`한방`인경우는 완화의료수가 정액으로 입력할 수 없습니다.!!", MessageBoxButtons.OK, 1, "")
                                fblnIpwon_재원중입원안LTC = True
                            End If

                            If VB.Trim(fstrChung) >= "1" Then
                                Call Msg("협진(타유형협진,정신과협진,타상병협진,양한방협진)인 경우는 완화의료수가 정액으로 입력할 수 없습니다.!!", MessageBoxButtons.OK, 1, "")
                                fblnIpwon_재원중입원안LTC = True
                            End If
                        Else
                            ' When neither switch applies, the only rule is that the LTC checkbox
                            ' must be ticked.
                            If VB.Trim(CStr(ajLtclevel)) <> "1" Then
                                Call Msg("장기요양 환자인 경우만 입력할 수 있습니다.!!", MessageBoxButtons.OK, 1, "")
                                fblnIpwon_재원중입원안LTC = True
                            End If
                        End If
                    End If

                    If fblnIpwon_재원중입원안LTC = True Then
                        ' Column 9 is cleared whenever any rule above failed. Every message has
                        ' already been shown by this point.
                        .Cells(irow, 9).Value = ""
                    End If
LTC_Check_정액:
                ' Validates column 10 against the row's 정액 value in column 9. Here each failure
                ' clears column 10 and exits straight away, so only the first broken rule is
                ' reported.
                Case .Columns("ing").Index
                    ' spreadIng is the same sheet as the With block's ActiveSheet. It is named
                    ' explicitly because this case reads through it.
                    Dim spreadIng As SheetView = sprChung.ActiveSheet
                    '정액에 따른 질병적용일 체크
                    strYu = VB.Left(spreadIng.GetText(irow, 0), 2)
                    mKijunymd = VB.Left(VB.Replace(spreadIng.GetText(irow, 1), "-", ""), 8)
                    fstrChung = VB.Left(spreadIng.GetText(irow, 5), 1)
                    fstrJong = VB.Left(spreadIng.GetText(irow, 6), 2)
                    fstrJeong = VB.Left(spreadIng.GetText(irow, 9), 1)
                    fstrIng = VB.Left(cboAny.SelectedItem.ToString, 1)
                    Select Case VB.Trim(fstrChung)
                        ' Rows with consult code 3 skip every ing check.
                        Case "3"
                            '타상병협진은 체크하지 않는다
                        Case Else
                            fblnChk = False
                            If (VB.UCase(WSREC.Setup104) = "Y" And VB.Trim(mKijunymd) > VB.Trim(WSREC.Setup106)) Then
                                '장기요양적용구분 Y 사업적용시점
                                fblnChk = True
                            End If
                            fblnLTCHpyn = False
                            If (VB.UCase(WSREC.Setup238) = "Y" And VB.Trim(mKijunymd) > VB.Trim(WSREC.Setup239)) Then
                                '완화의료수가 적용구분 Y 사업적용시점
                                fblnLTCHpyn = True
                            End If

                            If fblnChk = True Then
                                ' The choice is rejected when the LTC checkbox is not ticked.
                                If VB.Trim(CStr(ajLtclevel)) <> "1" Or Not fblnChk = True Then
                                    Call Msg("장기요양 환자인 경우만 입력할 수 있습니다.!!", MessageBoxButtons.OK, 1, "")
                                    spreadIng.Cells(irow, 10).Value = ""
                                    Exit Sub
                                End If
                                If Not (VB.Trim(strYu) = "04" Or VB.Trim(strYu) = "05" Or VB.Trim(strYu) = "07" Or VB.Trim(strYu) = "08") Then
                                    Call Msg("건강보험,의료급여,자보, 산재 장기요양 환자인 경우만 입력할 수 있습니다.!!", MessageBoxButtons.OK, 1, "")
                                    spreadIng.Cells(irow, 10).Value = ""
                                    Exit Sub
                                End If
                                If VB.Trim(mKijunymd) <= VB.Trim(WSREC.Setup106) Then
                                    Call Msg("장기요양 적용시점" & VB.Format(myVal(WSREC.Setup106), "0000년 00월 00일") & "보다 큰 경우만 입력할 수 있습니다.!!", MessageBoxButtons.OK, 1, "")
                                    spreadIng.Cells(irow, 10).Value = ""
                                    Exit Sub
                                End If
                                If VB.Trim(fstrJong) >= "80" Then
                                    Call Msg("`한방`인경우는 정액으로 입력할 수 없습니다.!!", MessageBoxButtons.OK, 1, "")
                                    spreadIng.Cells(irow, 10).Value = ""
                                    Exit Sub
                                End If
                                If VB.Trim(fstrChung) >= "1" Then
                                    'fstrChung  1:타유형협진 2:정신과 3:타상병 
                                    Call Msg("협진(타유형협진,정신과협진,타상병협진,양한방협진)인 경우는 정액으로 입력할 수 없습니다.!!", MessageBoxButtons.OK, 1, "")
                                    spreadIng.Cells(irow, 10).Value = ""
                                    Exit Sub
                                End If
                                ' Setting ing to "1" on a long-term-care row needs 정액 code 0, 3 or
                                ' 9. A mismatch clears the cell but falls through to the end
                                ' rather than exiting.
                                If VB.Trim(fstrIng) = "1" Then
                                    If Not (VB.Trim(fstrJeong) = "0" Or VB.Trim(fstrJeong) = "3" Or VB.Trim(fstrJeong) = "9") Then
                                        Call Msg("제외기간이나 특정기간인 경우만 입력할 수 있습니다.!!", MessageBoxButtons.OK, 1, "")
                                        spreadIng.Cells(irow, 10).Value = ""
                                    End If
                                End If
                            ElseIf fblnLTCHpyn Then
                                '완화의료수가
                                If Not (VB.Trim(CStr(ajLtclevel)) = "1") Then
                                    Call Msg("완화의료 환자인 경우만 입력할 수 있습니다.!!", MessageBoxButtons.OK, 1, "")
                                    spreadIng.Cells(irow, 10).Value = ""
                                    Exit Sub
                                End If

                                If Not (VB.Trim(strYu) = "04" Or VB.Trim(strYu) = "05") Then
                                    Call Msg("건강보험,의료급여 완화의료 환자인 경우만 입력할 수 있습니다.!!", MessageBoxButtons.OK, 1, "")
                                    spreadIng.Cells(irow, 10).Value = ""
                                    Exit Sub
                                End If

                                ' The palliative branch uses a fixed floor of 20150715 instead of
                                ' Setup239. Its rules on type, jong and consult mirror the 정액
                                ' palliative branch.
                                If VB.Trim(mKijunymd) < "20150715" Then
                                    Call Msg("완화의료 본사업(2015년 7월 15일)이후만 입력할 수 있습니다.!!", MessageBoxButtons.OK, 1, "")
                                    spreadIng.Cells(irow, 10).Value = ""
                                    Exit Sub
                                End If

                                If VB.Trim(fstrJong) >= "80" Then
                                    Call Msg("`한방`인경우는 입력할 수 없습니다.!!", MessageBoxButtons.OK, 1, "")
                                    spreadIng.Cells(irow, 10).Value = ""
                                    Exit Sub
                                End If

                                If VB.Trim(fstrChung) >= "1" Then
                                    Call Msg("협진(타유형협진,정신과협진,타상병협진,양한방협진)인 경우는 입력할 수 없습니다.!!", MessageBoxButtons.OK, 1, "")
                                    spreadIng.Cells(irow, 10).Value = ""
                                    Exit Sub
                                End If

                                If VB.Trim(fstrIng) = "1" Then
                                    ' In the palliative branch, ing "1" is allowed only when 정액
                                    ' code is exactly "1".
                                    If VB.Trim(fstrJeong) <> "1" Then
                                        Call Msg("정액기간인 경우만 입력할 수 있습니다.!!", MessageBoxButtons.OK, 1, "")
                                        spreadIng.Cells(irow, 10).Value = ""
                                    End If
                                End If
                            End If
                    End Select
            End Select
        End With
' Early exits for a missing chart, a bad date or no selected item land here, and the handler ends
' without showing any message.
RtnExit:
    End Sub
End Class
