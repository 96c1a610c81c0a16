' Checks the value a user picks from a dropdown cell in the claim grid `sprChung` against the
' patient's row and the form's settings, and rejects entries that break the claim rules. The
' single handler reads the active cell, branches on its column, and pulls row values from fixed
' column positions: 0 type, 1 start date, 5, 6, 7, 9 and 10. It also reads the form combos
' `cmbIndex`, `cmbGongsang` and `cmbEtc`, the `LtcDrgCheck` box and the `WSREC` setup values. A
' rejected pick shows a `Msg` box and usually blanks the offending cell. The three structures at
' the end are plain record layouts for patient, count and status data.
Option Explicit On
Option Strict Off
Imports pelnodexModCommon.modCommon

Partial Public Class frmChungit
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Runs after a grid combo closes. Checks are done only for the type, 협진, 종별, 정액 and ing
    ''' columns, and the branch is picked by comparing the active column with each named column's
    ''' index. Picks in any other column pass through untouched.
    ''' </summary>
    Private Sub sprChung_ComboCloseUp(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprChung.ComboCloseUp
        Dim now As String
        Dim bfIuymd As String
        Dim jFlag As Integer
        Dim iTempItem As String
        Dim chTempItem As String

        Dim specialCode As String
        Dim bfJung As String
        Dim bfIng As String

        Dim tflag As Boolean
        Dim jeflag As Boolean
        Dim hpflag As Boolean

        Dim statusChart As String = ""

        Dim bfCurentYmd As String

        Dim getsysymd As String

        Dim bfUytex As String

        ' Nothing is checked until a patient is loaded, because the later checks rely on
        ' `CurrentInpatient` data.
        If Trim(CurrentInpatient.Chart) = "" Then Exit Sub

        ' The admission date picker text loses its dashes to give yyyymmdd, for example 2014-07-15
        ' becomes 20140715. All later date checks compare these 8-digit strings as text, which
        ' orders correctly only because every value has the same fixed width.
        bfCurentYmd = Replace(dtpIbYmd.Value, "-", "")

        ' The yyyymmdd value is reformatted with dashes and must parse as a real date. Otherwise
        ' the handler leaves without checking anything.
        If Not IsDate(Format(myVal(bfCurentYmd), "0000-00-00")) Then Exit Sub

        ' `jFlag` is an Integer that is assigned text. `Option Strict Off` lets VB convert the
        ' text, and later `Trim(jFlag)` turns the number back into "1" or "0" for the string
        ' tests.
        jFlag = "0"
        If LtcDrgCheck.Checked = True Then jFlag = "1"

        ' These first characters come from the form-level combos. The 정액 and ing branches
        ' overwrite `bfJung` and `bfIng` with the row's own column 5 and 6 values, so only the 협진
        ' branch uses the form values. `specialCode` is read only in the 정액 branch.
        specialCode = Left(cmbIndex.Text, 1)
        bfIng = Left(cmbGongsang.Text, 1)
        bfJung = Left(cmbEtc.Text, 1)

        Dim r As Integer
        Dim c As Integer

        ' `r` and `c` point at the cell being edited, so each check and each cleared cell is on
        ' the row that was just changed.
        Dim sp As FarPoint.Win.Spread.SheetView = sprChung.ActiveSheet

        r = sp.ActiveRowIndex
        c = sp.ActiveColumnIndex

        Dim fpCombo As FarPoint.Win.FpCombo
        fpCombo = CType(e.EditingControl, FarPoint.Win.FpCombo)

        ' Closing the dropdown without picking an item leaves the cell alone.
        If fpCombo.SelectedItem Is Nothing Then Exit Sub

        Select Case c
            Case sp.Columns("유형").Index
                ' The type code is the first two characters of the picked item, for example "05"
                ' gives Val 5. Only 4 through 9 pass, so "10" or "03" is refused with a message,
                ' but the cell is not cleared.
                bfUytex = Left(fpCombo.SelectedItem.ToString, 2)

                If Val(bfUytex) < 4 Or Val(bfUytex) > 9 Then
                    Msg("유형을 잘 못 입력하였습니다.!!", MessageBoxButtons.OK, 1, "")
                    Exit Sub
                End If

                ' When the row has no start date yet, one is filled in. Row index 1 takes the
                ' patient's admission date, and any other row takes the date from `newStartSeek`.
                bfIuymd = Trim(sp.GetText(r, 1))
                If Trim(bfIuymd) = "" Then
                    If r = 1 Then
                        sp.Cells(r, 1).Value = CurrentInpatient.Ibymd
                    Else
                        ' The 간병관리료 restriction lookup runs only for a new row whose start date
                        ' was just generated, when the type is 04 and the date is on or after
                        ' 20140701. If the lookup returns True, column 12 is set True.
                        bfIuymd = newStartSeek(r)
                        sp.Cells(r, 1).Value = bfIuymd


                        If Trim(bfUytex) = "04" And Trim(bfIuymd) >= "20140701" Then
                            '간병관리료
                            If patientRestrictSeek(bfIuymd, CurrentInpatient.Jumin, bfUytex, CurrentInpatient.Suname, False) = True Then
                                sp.Cells(r, 12).Value = True
                            End If
                        End If
                    End If
                    ' After filling in a missing date, the cursor moves to column 1 so the date
                    ' can be checked. If a date already existed, the cursor moves on to column 2.
                    sp.SetActiveCell(r, 1)
                    sprChung.Focus()
                Else
                    sp.SetActiveCell(r, 2)
                    sprChung.Focus()
                End If
            Case sp.Columns("협진").Index
                ' `getsysymd` holds only the first character of the 협진 choice here. The type and
                ' date are read from the row's columns 0 and 1.
                bfUytex = Left(sp.GetText(r, 0), 2)
                bfIuymd = Left(sp.GetText(r, 1), 8)
                getsysymd = Left(fpCombo.SelectedItem.ToString, 1)

                ' The message ties choice "2" (정신과 협진) to type 05 only. Any other row type has
                ' column 5 cleared.
                If Trim(bfUytex) <> "05" And Trim(getsysymd) = "2" Then    '정신과 협진
                    Msg("정신과협진은 의료급여인 경우만 입력할 수 있습니다.!!", MessageBoxButtons.OK, 1, "")
                    sp.Cells(r, 5).Value = ""
                    Exit Sub
                End If

                ' `npConsultCheck` gets the empty `statusChart`, the admission date and the row's
                ' start date. A False result refuses the psychiatric consult.
                If Trim(getsysymd) = "2" Then
                    If npConsultCheck(statusChart, bfCurentYmd, bfIuymd) = False Then
                        Msg("정신과협진은 입력할 수 없습니다.!!!", MessageBoxButtons.OK, 1, "")
                        sp.Cells(r, 5).Value = ""
                        Exit Sub
                    End If
                End If

                ' Choice "5" needs the form's `cmbGongsang` first character to be 4 or 7, and also
                ' a row type of 04 or 05. Failing either condition clears column 5.
                If Trim(getsysymd) = "5" Then
                    Select Case UCase(bfIng)
                        Case "4", "7" '보훈일반질환
                            If Trim(bfUytex) <> "04" And Trim(bfUytex) <> "05" Then
                                Msg("`보훈일반질환`은 보험이나 의료급여인 경우만 입력할 수 있습니다.!!", MessageBoxButtons.OK, 1, "")
                                sp.Cells(r, 5).Value = ""
                                Exit Sub
                            End If
                        Case Else
                            Msg("`보훈일반질환`은 보훈(공상 4, 7)인 경우만 입력할 수 있습니다.!!", MessageBoxButtons.OK, 1, "")
                            sp.Cells(r, 5).Value = ""
                            Exit Sub
                    End Select
                End If

                ' The cell's background colour is set from the accepted choice. A rejected choice
                ' has already exited the handler, so it never reaches this line.
                spreadBackColorSet(r, 5, getsysymd)

            Case sp.Columns("종별").Index
                ' This branch reads the type from `e.Row` instead of `r`. Only type 05 may carry a
                ' 종별 value, and any other type clears column 8.
                bfUytex = Left(sp.GetText(e.Row, 0), 2)
                If Trim(bfUytex) <> "05" Then  '의료급여만 입력할 수 있습니다.!!
                    Msg("종별은 의료급여인 경우만 입력할 수 있습니다.!!", MessageBoxButtons.OK, 1, "")
                    sp.Cells(r, 8).Value = ""
                    Exit Sub
                End If

            Case sp.Columns("정액").Index
                bfUytex = Left(sp.GetText(r, 0), 2)
                bfIuymd = Left(sp.GetText(r, 1), 8)
                bfJung = Left(sp.GetText(r, 5), 1)
                bfIng = Left(sp.GetText(r, 6), 2)
                iTempItem = Left(sp.GetText(r, 7), 2)

                now = Left(fpCombo.SelectedItem.ToString, 1)

                chTempItem = Left(sp.GetText(r, 10), 1)

                ' When the row's type, start date or column 7 is still blank, no check is done and
                ' the pick stays as it is.
                If Trim(bfUytex) = "" Or Trim(bfIuymd) = "" Or Trim(iTempItem) = "" Then Exit Sub

                ' The 장기요양 rules apply when `Setup104` is "Y" and the row starts strictly after
                ' the `Setup106` date. For example, with `Setup106` = 20080701, a start of
                ' 20080701 is out and 20080702 is in.
                jeflag = False '장기요양플레그
                If UCase(WSREC.Setup104) = "Y" And Trim(bfIuymd) > Trim(WSREC.Setup106) Then
                    '('수납상황관리'셋업) '장기요양적용YMD(조회일자(@IBYMD)와 비교후 장기요양 솔팅실행
                    jeflag = True
                End If

                ' The 완화의료수가 rules use the same pattern with `Setup238` and `Setup239`. When both
                ' rule sets apply, the branch below gives precedence to 장기요양.
                hpflag = False  '완화의료수가
                If UCase(WSREC.Setup238) = "Y" And Trim(bfIuymd) > Trim(WSREC.Setup239) Then
                    hpflag = True
                End If

                tflag = False
                ' All checks are skipped when `cmbIndex` starts with "4", the type is 04 and the
                ' start is on or after 20120701.
                If Not ((Trim(specialCode) = "4") And (Trim(bfUytex) = "04") And (Trim(bfIuymd) >= "20120701")) Then
                    ' Unlike the other columns, this branch does not stop at the first failure.
                    ' Each failed test shows its own message and sets `tflag`, so several messages
                    ' can appear before column 9 is cleared once at the end.
                    If jeflag = True Then
                        If Trim(jFlag) <> "1" Then
                            Msg("장기요양 환자인 경우만 입력할 수 있습니다.!!", MessageBoxButtons.OK, 1, "")
                            tflag = True
                        End If

                        If Not (Trim(bfUytex) = "04" Or Trim(bfUytex) = "05" Or Trim(bfUytex) = "07" Or Trim(bfUytex) = "08") Then
                            Msg("건강보험,의료급여,자보, 산재 장기요양 환자인 경우만 입력할 수 있습니다.!!", MessageBoxButtons.OK, 1, "")
                            tflag = True
                        End If
                        If Trim(bfIuymd) <= Trim(WSREC.Setup106) Then
                            Msg("장기요양 적용시점(" & Format(myVal(WSREC.Setup106), "0000년 00월 00일") & ")" &
                                " 보다 큰 경우만 입력할 수 있습니다.!!", MessageBoxButtons.OK, 1, "")
                            tflag = True
                        End If
                        ' With `Setup238` = "Y" and a start on or after 20160901, choices up to
                        ' "3" plus "9" are accepted. Otherwise "9" is refused, because it sorts
                        ' above "3".
                        If UCase(WSREC.Setup238) = "Y" And Trim(bfIuymd) >= "20160901" Then
                            If Trim(now) > "3" And Trim(now) <> "9" Then
                                Msg("장기요양 적용구분 입력이 잘 못되었습니다.!!", MessageBoxButtons.OK, 1, "")
                                tflag = True
                            End If
                        Else
                            If Trim(now) > "3" Then
                                Msg("장기요양 적용구분 입력이 잘 못되었습니다.!!", MessageBoxButtons.OK, 1, "")
                                tflag = True
                            End If
                        End If
                        ' Column 6 codes are compared as text, so "80" and above, such as "85",
                        ' are refused. "79" and shorter blanks are allowed.
                        If Trim(bfIng) >= "80" Then
                            Msg("`한방`인경우는 장기요양 정액으로 입력할 수 없습니다.!!", MessageBoxButtons.OK, 1, "")
                            tflag = True
                        End If
                        ' Column 5 must be blank or below "1". The one exception is column 5 = "3"
                        ' with choice "3", which passes this test.
                        If Trim(bfJung) >= "1" And Not (Trim(bfJung) = "3" And Trim(now) = "3") Then
                            Msg("협진(타유형협진,정신과협진,타상병협진,양한방협진)인 경우는 장기요양 정액으로 입력할 수 없습니다.!!", MessageBoxButtons.OK, 1, "")
                            tflag = True
                        End If

                    ElseIf hpflag = True Then
                        '와화의료수가 정액
                        If Not (Trim(bfUytex) = "04" Or Trim(bfUytex) = "05") Then
                            Msg("건강보험,의료급여 완화의료수가 정액 적용 환자인 경우만 입력할 수 있습니다.!!", MessageBoxButtons.OK, 1, "")
                            tflag = True
                        End If

                        ' In the 완화의료 branch the pick must be "0" or "1". Column 5 must also be
                        ' below "1", with no exception for "3".
                        If Trim(bfIuymd) <= Trim(WSREC.Setup239) Then
                            Msg("완화의료수가 정액 적용시점(" & Format(myVal(WSREC.Setup239), "0000년 00월 00일") & ")" &
                                " 보다 큰 경우만 입력할 수 있습니다.!!", MessageBoxButtons.OK, 1, "")
                            tflag = True
                        End If

                        If Trim(now) > "1" Then
                            Msg("완화의료수가 정액 적용구분 입력이 잘 못되었습니다.!!", MessageBoxButtons.OK, 1, "")
                            tflag = True
                        End If

                        If Trim(bfIng) >= "80" Then
                            Msg("`한방`인경우는 완화의료수가 정액으로 입력할 수 없습니다.!!", MessageBoxButtons.OK, 1, "")
                            tflag = True
                        End If

                        If Trim(bfJung) >= "1" Then
                            Msg("협진(타유형협진,정신과협진,타상병협진,양한방협진)인 경우는 완화의료수가 정액으로 입력할 수 없습니다.!!", MessageBoxButtons.OK, 1, "")
                            tflag = True
                        End If
                    Else
                        ' When neither setup flag applies, the only requirement is that
                        ' `LtcDrgCheck` is ticked.
                        If Trim(jFlag) <> "1" Then
                            Msg("장기요양 환자인 경우만 입력할 수 있습니다.!!", MessageBoxButtons.OK, 1, "")
                            tflag = True
                        End If
                    End If
                End If

                ' Column 9 is cleared only after all the tests have run, so the user sees every
                ' reason for the rejection before the value is removed.
                If tflag = True Then sp.Cells(r, 9).Value = ""

            Case sp.Columns("ing").Index
                ' `sortCntSp` is the same active sheet as `sp`, so reads and writes go to the same
                ' grid.
                Dim sortCntSp As FarPoint.Win.Spread.SheetView = sprChung.ActiveSheet

                bfUytex = Left(sortCntSp.GetText(r, 0), 2)
                bfIuymd = Left(sortCntSp.GetText(r, 1), 8)
                bfJung = Left(sortCntSp.GetText(r, 5), 1)
                bfIng = Left(sortCntSp.GetText(r, 6), 2)
                ' Per its comment, column 9 marks start (1) or end (2). It is compared with the
                ' new ing choice held in `chTempItem`.
                iTempItem = Left((sortCntSp.GetText(r, 9)), 1) '시작일(1:시작,2:종료)
                chTempItem = Left(fpCombo.SelectedItem.ToString, 1)

                '건강보험, 의료급여, 자보, 산재, 발생후 요양 환자인 경우만 입력할 수 있습니대
                Select Case Trim(bfJung)
                    ' A column 5 value of "3" bypasses every ing check. The 완화의료 branch below
                    ' therefore never sees column 5 = "3".
                    Case "3" '완화의료수가 정액
                        Exit Select
                    Case Else
                        jeflag = False '장기요양플레그
                        If UCase(WSREC.Setup104) = "Y" And Trim(bfIuymd) > Trim(WSREC.Setup106) Then
                            '('수납상황관리'셋업) '장기요양적용YMD(조회일자(@IBYMD)와 비교후 장기요양 솔팅실행
                            jeflag = True
                        End If

                        hpflag = False  '완화의료수가 정액
                        If UCase(WSREC.Setup238) = "Y" And Trim(bfIuymd) > Trim(WSREC.Setup239) Then
                            hpflag = True
                        End If
                        ' Here the first failed test clears column 10 and exits, so only one
                        ' message is shown.
                        If jeflag = True Then

                            If Trim(jFlag) <> "1" Or jeflag = False Then
                                Msg("장기요양 환자인 경우만 입력할 수 있습니다.!!", MessageBoxButtons.OK, 1, "")
                                sortCntSp.Cells(r, 10).Value = ""
                                Exit Sub
                            End If

                            If Not (Trim(bfUytex) = "04" Or Trim(bfUytex) = "05" Or Trim(bfUytex) = "07" Or Trim(bfUytex) = "08") Then
                                Msg("건강보험,의료급여,자보, 산재 장기요양 환자인 경우만 입력할 수 있습니다.!!", MessageBoxButtons.OK, 1, "")
                                sortCntSp.Cells(r, 10).Value = ""
                                Exit Sub
                            End If
                            If Trim(bfIuymd) <= Trim(WSREC.Setup106) Then
                                Msg("장기요양 적용시점" & Format(myVal(WSREC.Setup106), "0000년 00월 00일") & "보다 큰 경우만 입력할 수 있습니다.!!", MessageBoxButtons.OK, 1, "")
                                sortCntSp.Cells(r, 10).Value = ""
                                Exit Sub
                            End If

                            If Trim(bfIng) >= "80" Then
                                Msg("`한방`인경우는 정액으로 입력할 수 없습니다.!!", MessageBoxButtons.OK, 1, "")
                                sortCntSp.Cells(r, 10).Value = ""
                                Exit Sub
                            End If

                            If Trim(bfJung) >= "1" Then
                                Msg("협진(타유형협진,정신과협진,타상병협진,양한방협진)인 경우는 정액으로 입력할 수 없습니다.!!", MessageBoxButtons.OK, 1, "")
                                sortCntSp.Cells(r, 10).Value = ""
                                Exit Sub
                            End If
                            ' Choice "1" needs column 9 to be 0, 3 or 9. On failure column 10 is
                            ' cleared, but because the check is last, not exiting changes nothing.
                            If Trim(chTempItem) = "1" Then
                                If Not (Trim(iTempItem) = "0" Or Trim(iTempItem) = "3" Or Trim(iTempItem) = "9") Then
                                    Msg("제외기간이나 특정기간인 경우만 입력할 수 있습니다.!!", MessageBoxButtons.OK, 1, "")
                                    sortCntSp.Cells(r, 10).Value = ""
                                End If
                            End If

                        ElseIf hpflag = True Then '와화의료수가 정액

                            If Trim(jFlag) <> "1" Then
                                Msg("완화의료 환자인 경우만 입력할 수 있습니다.!!", MessageBoxButtons.OK, 1, "")
                                sortCntSp.Cells(r, 10).Value = ""
                                Exit Sub
                            End If

                            If Not (Trim(bfUytex) = "04" Or Trim(bfUytex) = "05") Then
                                Msg("건강보험,의료급여 완화의료 환자인 경우만 입력할 수 있습니다.!!", MessageBoxButtons.OK, 1, "")
                                sortCntSp.Cells(r, 10).Value = ""
                                Exit Sub
                            End If

                            ' 완화의료 entries need a start date of 20150715 or later, which is
                            ' checked separately from the `Setup239` date used to set `hpflag`.
                            If Trim(bfIuymd) < "20150715" Then
                                Msg("완화의료 본사업(2015년 7월 15일)이후만 입력할 수 있습니다.!!", MessageBoxButtons.OK, 1, "")
                                sortCntSp.Cells(r, 10).Value = ""
                                Exit Sub
                            End If

                            If Trim(bfIng) >= "80" Then
                                Msg("`한방`인경우는 입력할 수 없습니다.!!", MessageBoxButtons.OK, 1, "")
                                sortCntSp.Cells(r, 10).Value = ""
                                Exit Sub
                            End If

                            If Trim(bfJung) >= "1" Then
                                Msg("협진(타유형협진,정신과협진,타상병협진,양한방협진)인 경우는 입력할 수 없습니다.!!", MessageBoxButtons.OK, 1, "")
                                sortCntSp.Cells(r, 10).Value = ""
                                Exit Sub
                            End If

                            ' In the 완화의료 branch, choice "1" is accepted only when column 9 is
                            ' "1". If neither flag is set, no check runs and the choice is kept.
                            If Trim(chTempItem) = "1" Then
                                If Not (Trim(iTempItem) = "1") Then
                                    Msg("정액기간인 경우만 입력할 수 있습니다.!!", MessageBoxButtons.OK, 1, "")
                                    sortCntSp.Cells(r, 10).Value = ""
                                End If
                            End If
                        End If
                End Select
                sortCntSp = Nothing
        End Select
        sp = Nothing
    End Sub

    ''' <summary>
    ''' Groups one patient's identifying and admission fields. All fields are String.
    ''' </summary>
    Private Structure Itdata
        Dim Byungsil As String
        Dim Chart As String
        Dim Ibymd As String
        Dim Jinchal As String
        Dim Jumin As String
        Dim Suname As String
        Dim Teymd As String
        Dim Saup As String
        Dim Fymd As String
    End Structure

    ''' <summary>
    ''' Each array field is Nothing until it is given a size with ReDim. Per the field comments, the
    ''' yang and han sets each count 일반, 협진, 장기, 특진 and 제외.
    ''' </summary>
    Private Structure TotalCnt
        Public ib_yang_cnt() As Integer    '일반
        Public hyup_yang_cnt() As Integer  '협진
        Public jang_yang_cnt() As Integer  '장기
        Public teuk_yang_cnt() As Integer  '특진
        Public jea_yang_cnt() As Integer   '제외
        Public ib_han_cnt() As Integer     '일반
        Public hyup_han_cnt() As Integer   '협진
        Public jang_han_cnt() As Integer   '장기
        Public teuk_han_cnt() As Integer   '특진
        Public jea_han_cnt() As Integer    '제외
    End Structure

    ''' <summary>
    ''' Holds one status row with start and end dates, plus an insert, update and dc user, sign and
    ''' cert for each kind of change. `Auto` is the only numeric field.
    ''' </summary>
    Private Structure patientStatusRecord
        Public Auto As Double
        Public Index As String
        Public Chart As String
        Public Status As String
        Public sDate As String
        Public eDate As String
        Public Dc As String
        Public inDate As String
        Public upDate As String
        Public dcDate As String
        Public inUser As String
        Public upUser As String
        Public dcUser As String
        Public inSign As String
        Public upSign As String
        Public dcSign As String
        Public inCert As String
        Public upCert As String
        Public dcCert As String
        Public Etc1 As String
        Public Etc2 As String
        Public Etc3 As String
    End Structure

End Class
