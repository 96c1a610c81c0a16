' Event handlers for the admission form's buttons, date and ID inputs, and the claim grid. The
' patient-search buttons call a search object loaded at run time from cspSeek.dll, cut the
' returned code into a chart number and date, and pass them to ibwonLoad. Save checks the current
' user's insert or update right before calling itSave. Clicks on the claim grid rebuild the combo
' list of the clicked cell from the other values in that row.
Imports pelnodexModCommon

Partial Public Class AdmissionForm
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub cmdit_Click(sender As Object, e As EventArgs) Handles cmdTe.Click, cmdit.Click
        Dim objSeek As Object = modCommon.DllReflection("cspSeek.dll", "clsSeek")
        Dim sGrpCode As String = ""

        ' OrElse means the cmdTe button skips the first search and goes straight to the "2"
        ' search. For cmdit, the "2" search only runs when the first search returns False.
        If sender.Name = cmdTe.Name OrElse objSeek.IbSearch(modCommon.WSREC, modCommon.WKSREC, modCommon.myCon, "", "수진자명", sGrpCode, "") = False Then
            objSeek.IbSearch(modCommon.WSREC, modCommon.WKSREC, modCommon.myCon, "2", "수진자명", sGrpCode, "")
        End If

        ' An empty or blank code after the search cancels the load.
        If Trim(sGrpCode) = "" Then Exit Sub

        ' The code is cut by position: characters 1–8 become the chart number and characters 11–18
        ' the date passed to ibwonLoad. For example, "AAAAAAAA--BBBBBBBB" gives chart "AAAAAAAA"
        ' and date "BBBBBBBB", and characters 9–10 are skipped.
        Dim sChart As String = Strings.Left(sGrpCode, 8)
        Dim sIbYmd As String = Mid(sGrpCode, 11, 8)

        '차트번호로 입원환자의  등록정보를 로딩
        ibwonLoad(sChart, sIbYmd, False)
        sprChung.Focus()
    End Sub

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        ' Auto = 0 is checked against the insert right and Auto > 0 against the update right. Only
        ' a right stored as "1" lets the save continue.
        If _billingRecord.Auto = 0 Then
            If Trim(CurrentUser.aInsert) <> "1" Then
                modCommon.Msg(CurrentUser.Name & "님은 `입력`권한이 없습니다.!!" & vbCrLf & vbCrLf & "권한관리자에게 문의하세요.!!", MessageBoxButtons.OK, 1, "")
                Exit Sub
            End If

        ElseIf _billingRecord.Auto > 0 Then

            If Trim(CurrentUser.aUpdate) <> "1" Then
                modCommon.Msg(CurrentUser.Name & "님은 `수정`권한이 없습니다.!!" & vbCrLf & vbCrLf & "권한관리자에게 문의하세요.!!", MessageBoxButtons.OK, 1, "")
                Exit Sub
            End If
        End If

        itSave()
    End Sub

    Private Sub cmdSeparation_Click(sender As Object, e As EventArgs) Handles cmdSeparation.Click
        itSeparation()
    End Sub

    Private Sub cmdSik_Click(sender As Object, e As EventArgs) Handles cmdSik.Click
        Dim strCode As String = ""

        Dim ObjSeek As Object = modCommon.DllReflection("cspSeek.dll", "clsSeek")
        ' The lookup is run with the fixed group "0290". A blank result leaves txtSik unchanged.
        ObjSeek.YsSearch(modCommon.WSREC, modCommon.myCon, "항목코드", "0290", strCode)
        If Trim(strCode) = "" Then Exit Sub

        txtSik.Text = strCode
        txtSik1.Focus()
    End Sub

    Private Sub cmdSik1_Click(sender As Object, e As EventArgs) Handles cmdSik1.Click
        Dim strCode As String = ""

        Dim ObjSeek As Object = modCommon.DllReflection("cspSeek.dll", "clsSeek")
        ' Unlike cmdSik, the result is compared without Trim, so only a truly empty string
        ' cancels.
        ObjSeek.YsSearch(modCommon.WSREC, modCommon.myCon, "항목코드", "0290", strCode)
        If strCode = "" Then
            strCode = ""
            Exit Sub
        End If

        txtSik1.Text = strCode
        txtDrg.Focus()

        strCode = ""
    End Sub

    Private Sub cmdSunap_Click(sender As Object, e As EventArgs) Handles cmdSunap.Click
        itSunapLoad()
        sunapList()
    End Sub

    Private Sub cmdwj_Click(sender As Object, e As EventArgs) Handles cmdWj.Click
        Dim sChart As String = ""
        Dim strCode As String = ""

        Dim ObjSeek As Object = modCommon.DllReflection("cspSeek.dll", "clsSeek")
        ObjSeek.InjukSearch(modCommon.WSREC, modCommon.myCon, "수진자명", strCode, "")

        ' Only the first 8 characters are used as the chart number. An empty date is passed, so
        ' this load is by chart alone.
        sChart = Strings.Left(strCode, 8)

        If Trim(sChart) = "" Then Exit Sub

        ibwonLoad(Strings.Left(sChart, 8), "", False)

    End Sub

    Private Sub dtpIbYmd_KeyDown(sender As Object, e As KeyEventArgs) Handles IbDateInput.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter runs IbDayKeydown before moving on, while Down only moves the focus.
                IbDayKeydown()
                txtTime1.Focus()
            Case Keys.Down
                txtTime1.Focus()
        End Select
    End Sub

    Private Sub dtpYmd_KeyDown(sender As Object, e As KeyEventArgs) Handles dtpYmd.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                IbDateInput.Focus()
            Case Keys.Down
                IbDateInput.Focus()
            Case Keys.Up
                txtChart.Focus()
        End Select
    End Sub

    Private Sub dtpYmd1_KeyDown(sender As Object, e As KeyEventArgs) Handles dtpYmd1.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ' TextChanged also calls todayList, so Enter rebuilds the same list again for a
                ' date that is already shown.
                todayList()
        End Select
    End Sub

    Private Sub dtpYmd1_TextChanged(sender As Object, e As EventArgs) Handles dtpYmd1.TextChanged
        todayList()
    End Sub


    Private Sub lblPrevBonKumak_Click(sender As Object, e As EventArgs) Handles lblPrevBonKumak.Click
        prevKumakShow()
    End Sub

    Private Sub mskJumin_GotFocus(sender As Object, e As EventArgs) Handles mskJumin.GotFocus
        ' Selecting the whole text means typing replaces the old ID instead of adding to it.
        mskJumin.SelectionStart = 0
        mskJumin.SelectionLength = Len(mskJumin.Text)
    End Sub

    Private Sub mskJumin_KeyDown(sender As Object, e As KeyEventArgs) Handles mskJumin.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                IbDateInput.Focus()
            Case Keys.Down
                IbDateInput.Focus()
            Case Keys.Up
                txtName.Focus()
        End Select
    End Sub

    Private Sub sprChung_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprChung.CellClick
        With sprChung.ActiveSheet
            If e.Button = MouseButtons.Right Then
                ' The right-click menu opens only on rows whose 유형 cell holds a value.
                If Trim(.GetText(e.Row, .Columns("유형").Index)) = "" Then Exit Sub

                mnuChunggu.Show(MousePosition, ToolStripDropDownDirection.BelowRight)
            Else
                ' A left click rebuilds the combo list for the clicked column only, so each list
                ' reflects the row's values at the moment of the click.
                Select Case e.Column
                    Case .Columns("유형").Index
                        chungYuhyungAdd(e.Row)
                    Case .Columns("과목").Index
                        chungKwamokAdd(e.Row)
                    Case .Columns("사업").Index
                        chungSaupAdd(e.Row)
                    Case .Columns("종별").Index
                        chungJongblAdd(e.Row)
                    Case .Columns("정액").Index
                        LtcDRGComboAdd(e.Row)
                    Case .Columns("ing").Index
                        ingComboAdd(e.Row)
                    Case .Columns("특정구분").Index
                        spComboAdd(e.Row)
                    Case .Columns("특정기호").Index
                        vCodeComboAdd(e.Row)
                    Case .Columns("임종실").Index
                        lastRoomComboAdd(e.Row)
                End Select
            End If

        End With
    End Sub

    ''' <summary>
    ''' Builds the 특정구분 combo for one row from the row's 유형, 진료시작, 사업, 정액, 과목 and 특정기호 values, which
    ''' are cut to fixed-length prefixes.
    ''' </summary>
    Private Sub spComboAdd(Row As Integer)
        With sprChung.ActiveSheet
            Dim myYuhyung As String = Strings.Left(.Cells(Row, .Columns("유형").Index).Value, 2)
            Dim myIlja As String = Trim(.Cells(Row, .Columns("진료시작").Index).Value)
            Dim mySaup As String = Strings.Left(.Cells(Row, .Columns("사업").Index).Value, 2)
            Dim myLtc As String = Strings.Left(.Cells(Row, .Columns("정액").Index).Value, 1)
            Dim myKwamok As String = Strings.Left(.Cells(Row, .Columns("과목").Index).Value, 2)
            Dim myVcode As String = Strings.Left(.Cells(Row, .Columns("특정기호").Index).Value, 4)

            ' The old cell type is cleared first, so every early exit below leaves 특정구분 as a plain
            ' cell.
            .Cells(Row, .Columns("특정구분").Index).CellType = Nothing

            If Trim(myYuhyung) = "" Then Exit Sub
            If Trim(myIlja) = "" Then Exit Sub
            ' 사업 must be numeric and at least 1. For example, "01" passes, while "00" and "AB"
            ' exit.
            If Not IsNumeric(mySaup) Or Val(mySaup) < 1 Then Exit Sub

            ' Z002 and Z009 are matched case-insensitively. They get a fixed five-entry list and
            ' skip the setup-based rules below.
            If UCase(myVcode) = "Z002" Or UCase(myVcode) = "Z009" Then      '코로나19확진, 코로나19의사환자
                Dim spList As New List(Of String)
                spList.Add("0 해당사항없음")
                spList.Add("A 코로나19확진환자")
                spList.Add("B 코로나19의사환자")
                spList.Add("C 코로나19원인미상폐렴")
                spList.Add("D 코로나19유증상자")

                Dim ComboSet As New FarPoint.Win.Spread.CellType.ComboBoxCellType() With {.Editable = True, .ListWidth = 200}
                ComboSet.Items = spList.ToArray

                .Cells(Row, .Columns("특정구분").Index).CellType = ComboSet
                Exit Sub
            End If

            ' The 사업 prefix picks the WKSREC entry, and that entry's kSetup4 flag chooses between
            ' the two rule sets.
            If UCase(modCommon.WKSREC(mySaup).kSetup4) = "Y" Then
                ' The 진료시작 value is compared with Setup106 as text, so the order is right only
                ' when both are digit strings of equal length.
                If UCase(modCommon.WSREC.Setup104) = "Y" And Trim(myIlja) > Trim(modCommon.WSREC.Setup106) And Trim(myLtc) = "3" Then
                    If LtcDrgCheckBox.Checked Then
                        ' With the checkbox ticked, only 유형 04, 05, 07 and 08 go on. An unticked
                        ' checkbox always exits.
                        If Not (Trim(myYuhyung) = "04" Or Trim(myYuhyung) = "05" Or Trim(myYuhyung) = "07" Or Trim(myYuhyung) = "08") Then
                            Exit Sub
                        End If
                    Else
                        Exit Sub
                    End If

                    ' 유형 05, 07 and 08 also need a start value at or after the fixed cutoff. 04
                    ' has no such limit.
                    If (Trim(myYuhyung) = "05" Or Trim(myYuhyung) = "07" Or Trim(myYuhyung) = "08") And Trim(myIlja) < "20080101" Then
                        Exit Sub
                    End If


                    '2008.01.01 부터 시작
                    Dim ComboSet As New FarPoint.Win.Spread.CellType.ComboBoxCellType() With {.Editable = True, .ListWidth = 200}

                    With ComboSet
                        ' Each item is written as "key value", the same shape as the fixed lists,
                        ' so the leading key can be read back from the chosen text.
                        .Items = ItLookup.GetDictOf특정구분.Select(Function(x) $"{x.Key} {x.Value}").ToArray
                    End With

                    .Cells(Row, .Columns("특정구분").Index).CellType = ComboSet
                End If

            Else
                ' Without kSetup4 set to "Y", only 과목 "03" rows from the cutoff on get a list, and
                ' it has just two entries.
                If Trim(myIlja) >= "20200513" And Trim(myKwamok) = "03" Then
                    Dim spList As New List(Of String)
                    spList.Add("0 해당사항없음")
                    spList.Add("9 코로나19격리실입원(선별급여)")

                    Dim ComboSet As New FarPoint.Win.Spread.CellType.ComboBoxCellType() With {.Editable = True, .ListWidth = 200}
                    ComboSet.Items = spList.ToArray

                    .Cells(Row, .Columns("특정구분").Index).CellType = ComboSet
                End If
            End If
        End With
    End Sub
End Class
