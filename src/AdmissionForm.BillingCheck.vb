' Checks the billing rows of the admission form before a save, fills per-row combo boxes for the
' 사업 and 유형 columns from database queries, and resets the form. chungListCheck walks the visible
' rows of sprChung and stops at the first bad cell: it shows a message, makes that cell active and
' returns False. Results go back to the caller through its ByRef parameters and titR.Etc12.
' chungSaupAdd and chungYuhyungAdd each replace one cell's type with an editable combo built from
' a query, and Clear empties the inputs and grids and calls _billingRecord.Initialize.
Imports FarPoint.Win.Spread

Imports pelnodexCalculateStructure.clsCalculateStructure

Imports DevExpress.XtraEditors
Imports pelnodexControls
Imports DevExpress.XtraEditors.Repository
Imports pelnodexModCommon.modCommon
Imports MySql.Data.MySqlClient


Partial Public Class AdmissionForm
    Inherits DevExpress.XtraEditors.XtraForm
    '청구관리체크
    Private Function chungListCheck(ByRef titR As itRecord,
                                    ByVal nDate As String,
                                    ByRef sDate As String,
                                    ByRef sYuhyung As String,
                                    Optional ByRef itSaup As String = "") As Boolean
        ' Returns True only when at least one visible row passes every check and the final 구분
        ' prompt is not refused. sDate and titR.Etc12 are cleared first so that values from an
        ' earlier call never carry over. itSaup is filled only if the caller passes it empty.
        Dim strYuhyung2 As String = ""
        Dim chungGubun As String = ""
        Dim strSaup As String = ""
        Dim strLastGubun As String = ""
        sDate = ""
        titR.Etc12 = ""
        ' Dates are yyyyMMdd digit strings, so string comparison orders them by date. When
        ' Setup238 is "Y" and both dates are at or after the fixed cut-off and differ, Etc12
        ' starts from firstWDRGDateSeek; the row loop may later lower it.
        If UCase(WSREC.Setup238) = "Y" And
           Trim(titR.Ibymd) >= "20150715" And
           Trim(titR.Fymd) >= "20150715" And
           Trim(titR.Fymd) <> Trim(titR.Ibymd) Then
            titR.Etc12 = firstWDRGDateSeek(titR.Chart, titR.Fymd, titR.Ibymd)
        End If

        Dim i As Integer
        Dim strFymd As String
        Dim strToym As String
        Dim strJong As String
        Dim strGroup As String
        Dim Money As Double
        Dim strTime As String = ""

        Dim chJong As String
        Dim chJungak As String

        Dim strSinDate As String

        chungListCheck = False

        Dim bGubun As Boolean = False

        With sprChung.ActiveSheet
            ' Runs up to the last row holding data; hidden rows skip every check and are not
            ' counted.
            For i = 0 To .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
                strJong = ""
                strYuhyung2 = ""
                strGroup = ""
                Money = 0
                chJong = "0"
                chJungak = "0"

                If .Rows(i).Visible Then
                    ' The first two characters of the 유형 cell are turned into a number and padded
                    ' to two digits, so a cell text of "5 ..." becomes "05" and the string range
                    ' test "04" to "09" works.
                    strJong = Format(myVal(Strings.Left(.Cells(i, .Columns("유형").Index).Value, 2)), "00")
                    If Trim(strJong) < "04" Or Trim(strJong) > "09" Then
                        Msg((i + 1) & "번째 줄의 유형 입력이 잘 못되었습니다.!!")
                        .SetActiveCell(i, .Columns("유형").Index)
                        Me.Focus()
                        Exit Function
                    End If

                    ' Dashes are removed so the date compares as plain digits; formatting it as
                    ' 0000-00-00 rebuilds a dashed form only for IsDate.
                    strToym = Replace(Trim(.Cells(i, .Columns("진료시작").Index).Value), "-", "")
                    If Not IsDate(Format(myVal(strToym), "0000-00-00")) Then
                        Msg((i + 1) & "번째 줄의 진료시작일 입력이 잘 못되었습니다.!!!")
                        .SetActiveCell(i, .Columns("진료시작").Index)
                        Me.Focus()
                        Exit Function
                    End If

                    If Trim(strToym) < Trim(titR.Ibymd) Then
                        Msg((i + 1) & "번째 줄의 진료시작일이 입원일자보다 작습니다.!!")
                        .SetActiveCell(i, .Columns("진료시작").Index)
                        Me.Focus()
                        Exit Function
                    End If

                    ' An empty 진료마감 is allowed; its checks run only when it is filled.
                    strFymd = Replace(.Cells(i, .Columns("진료마감").Index).Value, "-", "")

                    If Trim(strFymd) <> "" Then
                        If Not IsDate(Format(myVal(strFymd), "0000-00-00")) Then
                            Msg((i + 1) & "번째 줄의 진료마감일 입력이 잘 못되었습니다.!!!")
                            .SetActiveCell(i, .Columns("진료마감").Index)
                            Me.Focus()
                            Exit Function
                        End If

                        If Trim(strToym) > Trim(strFymd) Then
                            Msg((i + 1) & "번째 줄의 진료시작일이 진료마감일보다 더 큽니다.!!!")
                            .SetActiveCell(i, .Columns("진료마감").Index)
                            Me.Focus()
                            Exit Function
                        End If
                    End If

                    chungGubun = Trim(Strings.Left(.Cells(i, .Columns("구분").Index).Value, 1))
                    ' 구분 is reduced to "1", "2" or "0"; only "1" matters, in the final prompt.
                    If Trim(chungGubun) <> "1" And Trim(chungGubun) <> "2" Then chungGubun = "0"

                    strTime = Trim(.Cells(i, .Columns("퇴원시간").Index).Value)

                    strYuhyung2 = Trim(.Cells(i, .Columns("협진").Index).Value)
                    ' 협진 values outside "1" to "5" become "0", which marks the row as a main row
                    ' for itSaup and sYuhyung.
                    If Not (Trim(strYuhyung2) >= "1" And Trim(strYuhyung2) <= "5") Then strYuhyung2 = "0"

                    strGroup = Strings.Left(.Cells(i, .Columns("과목").Index).Value, 2)
                    If Trim(strGroup) = "" Then
                        Msg((i + 1) & "번째 줄의 진료과목이 없습니다.!!!")
                        .SetActiveCell(i, .Columns("과목").Index)
                        Me.Focus()
                        Exit Function
                    End If

                    If IbKwamokNameSeek(strGroup) = "" Then
                        Msg((i + 1) & "번째 줄의 등록되지 않은 과목입니다.!!!")
                        .SetActiveCell(i, .Columns("과목").Index)
                        Me.Focus()
                        Exit Function
                    End If

                    strSaup = Trim(.Cells(i, .Columns("사업").Index).Value)
                    ' The string range test needs a two-digit code: "1" fails because "1" sorts
                    ' after "04", while "01" passes.
                    If Val(strSaup) < 1 OrElse Trim(strSaup) < "01" OrElse Trim(strSaup) > "04" Then
                        Msg((i + 1) & "번째 줄의 사업자를 확인하세요.!!!")
                        .SetActiveCell(i, .Columns("사업").Index)
                        Me.Focus()
                        Exit Function
                    End If
                    ' itSaup takes the 사업 of the first visible row whose 협진 is "0", provided the
                    ' caller passed it empty.
                    If Trim(strYuhyung2) = "0" And Trim(itSaup) = "" Then
                        itSaup = strSaup
                    End If

                    chJong = Strings.Left(.Cells(i, .Columns("종별").Index).Value, 1)
                    If Trim(strJong) = "05" And Trim(chJong) = "" Then
                        Msg((i + 1) & "번째 줄의 의료급여는 반드시 종별을 입력해주세요...")
                        .SetActiveCell(i, .Columns("종별").Index)
                        Me.Focus()
                        Exit Function
                    End If

                    chJungak = Strings.Left(.Cells(i, .Columns("정액").Index).Value, 1)
                    If UCase(WSREC.Setup238) = "Y" And Trim(strToym) >= "20160901" Then
                        ' An out-of-range 정액 becomes 0, which Trim later reads as "0". "9" counts
                        ' as valid only when Setup238 is "Y" and the row starts on or after the
                        ' cut-off.
                        If Not (Trim(chJungak) >= "1" And Trim(chJungak) <= "3" Or Trim(chJungak) = "9") Then chJungak = 0
                    Else
                        If Not (Trim(chJungak) >= "1" And Trim(chJungak) <= "3") Then chJungak = 0
                    End If

                    ' With Setup104 set to "Y", a 정액 "3" row whose start equals nDate hands that
                    ' start back through sDate.
                    If UCase(WSREC.Setup104) = "Y" Then
                        Select Case Trim(chJungak)
                            Case "3"
                                If Trim(nDate) = Trim(strToym) Then
                                    sDate = strToym
                                End If

                            Case Else
                        End Select
                    End If

                    Money = 0
                    ' A non-numeric 대불금 leaves Money at 0, so that row skips the next check.
                    If IsNumeric(.Cells(i, .Columns("대불금").Index).Value) Then
                        Money = CSng(.Cells(i, .Columns("대불금").Index).Value)
                    End If

                    ' Only rows with 유형 "04" or "05" may carry a positive 대불금.
                    If Money > 0 AndAlso (Trim(strJong) <> "05" And Trim(strJong) <> "04") Then
                        Msg((i + 1) & "번째 줄의 대불금은 보험 또는 의료급여인 환자만 입력합니다.!!!")
                        .SetActiveCell(i, .Columns("대불금").Index)
                        Me.Focus()
                        Exit Function
                    End If

                    ' WKSREC is indexed by the 사업 string. When its kSetup11 is "Y" the 과목 code
                    ' must be "80" or above; otherwise it must be below "80".
                    If UCase(WKSREC(strSaup).kSetup11) = "Y" Then
                        If Trim(strGroup) >= "80" Then
                        Else
                            MsgBox((i + 1) & "번째 줄의 과목과 사업자가 맞지 않습니다.!!" & vbCrLf & "양방은 양방사업자을 입력하세요.!!", MsgBoxStyle.Information, "예시상사 (주)")
                            .SetActiveCell(i, .Columns("사업").Index)
                            Me.Focus()
                            Exit Function
                        End If
                    Else
                        If Trim(strGroup) >= "80" Then
                            MsgBox((i + 1) & "번째 줄의 과목과 사업자가 맞지 않습니다.!!" & vbCrLf & "한방은 한방사업자을 입력하세요.!!", MsgBoxStyle.Information, "예시상사 (주)")
                            .SetActiveCell(i, .Columns("사업").Index)
                            Me.Focus()
                            Exit Function
                        End If
                    End If

                    ' Etc12 ends up as the earliest start among qualifying rows: 정액 "9" when
                    ' Setup104 is "Y", otherwise 정액 "1". For example, if Etc12 is empty and two
                    ' such rows start on A and then on an earlier B, Etc12 ends as B.
                    If UCase(WSREC.Setup238) = "Y" And Trim(strToym) >= "20150715" Then
                        If UCase(WSREC.Setup104) = "Y" Then
                            If Trim(chJungak) = "9" Then
                                If Trim(titR.Etc12) = "" Or Trim(titR.Etc12) > Trim(strToym) Then
                                    titR.Etc12 = strToym
                                End If
                            End If
                        Else
                            If Trim(chJungak) = "1" Then
                                If Trim(titR.Etc12) = "" Or Trim(titR.Etc12) > Trim(strToym) Then
                                    titR.Etc12 = strToym
                                End If
                            End If
                        End If
                    End If

                    ' Today's date is read on each row, in the same yyyyMMdd form as the row
                    ' dates.
                    strSinDate = Format(Date.Now, "yyyyMMdd")

                    ' An empty 진료마감 sorts below any date and never prompts. A future end date only
                    ' asks the user; answering No aborts with the 퇴원시간 cell active.
                    If Trim(strFymd) > Trim(strSinDate) Then
                        If Msg((i + 1) & "번째 줄의 진료마감일자(" & Format(myVal(strFymd), "0000-00-00") & ")가 현재일자(" & Format(myVal(strSinDate), "0000-00-00") & ")보다 큽니다. 저장하시겠습니까?",
                               MessageBoxButtons.YesNo) = DialogResult.No Then
                            .SetActiveCell(i, .Columns("퇴원시간").Index)
                            Me.Focus()
                            Exit Function
                        End If
                    End If
                    ' Set only after a visible row has passed every check.
                    bGubun = True
                End If

                ' Only visible rows with 협진 "0" pass this test. The last such row sets sYuhyung and the 구분
                ' that decides the final prompt.
                If .Rows(i).Visible AndAlso Trim(strYuhyung2) < "1" Then
                    sYuhyung = strJong
                    strLastGubun = chungGubun
                End If
            Next i

        End With

        ' Three outcomes: no valid rows fails; a last main row with 구분 "1" asks the user, with No
        ' as the default button; anything else passes.
        If Not bGubun Then
            Msg("청구관리내역이 없습니다.!!")
            chungListCheck = False
        ElseIf Trim(strLastGubun) = "1" Then
            If MsgBox("계속으로 등록된 데이터가 없습니다.!!" & vbCrLf & "그래도, 계속하시겠습니까?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "예시상사 (주)") = vbNo Then
                chungListCheck = False
            Else
                chungListCheck = True
            End If
        Else
            chungListCheck = True
        End If
    End Function

    ''' <summary>
    ''' Fills the row's 사업 cell with the distinct doctor_saup values of doctor rows active on that
    ''' row's 진료시작 date. A row counts as active when doctor_jungji is empty and doctor_ymd is on or
    ''' before the date, or when the date falls between doctor_ymd and doctor_jungji inclusive.
    ''' </summary>
    Public Sub chungSaupAdd(ByVal Row As Integer)
        Dim RdoRs As DataTable = Nothing
        Dim SQL As String = ""
        Dim strDoctor As String
        Dim nCol As Integer


        Dim Combo1 As New FarPoint.Win.Spread.CellType.ComboBoxCellType()

        Dim strChart As String = Trim(txtChart.Text)

        Dim strSijak As String
        With sprChung.ActiveSheet
            strSijak = Trim(.Cells(Row, .Columns("진료시작").Index).Value)
        End With

        ' Without a chart number or a start date the cell keeps its current type.
        If Trim(strChart) = "" Or Trim(strSijak) = "" Then Exit Sub

        Try
            ' The start value is escaped with MySqlHelper.EscapeString before it is placed in the
            ' query text.
            Dim strSijakSql As String = MySqlHelper.EscapeString(strSijak)
            SQL = " SELECT DISTINCT doctor_saup FROM doctor "
            SQL = SQL & " WHERE (( doctor_jungji = '' AND doctor_ymd <= '" & strSijakSql & "' ) "
            SQL = SQL & " OR ( doctor_jungji <> '' AND doctor_ymd <= '" & strSijakSql & "' AND doctor_jungji >= '" & strSijakSql & "' )) "
            SQL = SQL & " ORDER BY doctor_saup ASC "
            RdoRs = My_SELECT(myCon, SQL, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(SQL)
            Exit Sub
        End Try
        ' An empty result also leaves the cell's existing type in place.
        If RdoRs.Rows.Count = 0 Then
            RdoRs.Dispose() : RdoRs = Nothing
            Exit Sub
        End If

        Dim Arrs(0) As String

        nCol = 0
        Dim spr As SheetView = sprChung.ActiveSheet

        For Each tempRow As DataRow In RdoRs.Rows
            strDoctor = Trim(tempRow("doctor_saup") & "")

            ' The array grows by one slot per result row, so its length equals the row count; the
            ' initial single slot is overwritten by the first row.
            ReDim Preserve Arrs(nCol)
            Arrs(nCol) = strDoctor

            nCol = nCol + 1
        Next tempRow
        RdoRs.Dispose() : RdoRs = Nothing

        Combo1.Editable = True
        Combo1.Items = Arrs
        Combo1.ListWidth = 80
        Combo1.AutoSearch = FarPoint.Win.AutoSearch.None

        ' Only this one cell gets the new combo; other rows keep their own types.
        sprChung.ActiveSheet.Cells(Row, sprChung.ActiveSheet.Columns("사업").Index).CellType = Combo1
    End Sub

    ''' <summary>
    ''' Fills the row's 유형 cell with the distinct bh_yuhyung codes recorded for the current chart.
    ''' </summary>
    Public Sub chungYuhyungAdd(ByVal Row As Integer)
        Dim RdoRs As DataTable = Nothing
        Dim SQL As String = ""
        Dim strYuhyung As String
        Dim nCol As Integer

        Dim Combo1 As New FarPoint.Win.Spread.CellType.ComboBoxCellType()

        Dim strChart As String = Trim(txtChart.Text)

        ' Without a chart number there is nothing to query, so the cell is left alone.
        If Trim(strChart) = "" Then Exit Sub

        Try
            SQL = " SELECT DISTINCT bh_yuhyung FROM bh "
            SQL = SQL & " WHERE bh_chart = '" & MySqlHelper.EscapeString(strChart) & "' "
            SQL = SQL & " ORDER BY bh_chymd DESC "
            RdoRs = My_SELECT(myCon, SQL, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(SQL)
            Exit Sub
        End Try
        ' An empty result keeps the existing cell type.
        If RdoRs.Rows.Count = 0 Then
            RdoRs.Dispose() : RdoRs = Nothing
            Exit Sub
        End If

        Dim Arrs(0) As String

        nCol = 0

        For Each tempRow As DataRow In RdoRs.Rows
            strYuhyung = Trim(tempRow("bh_yuhyung") & "")

            ReDim Preserve Arrs(nCol)
            ' Each item is the code, a space and its name, such as "05 name"; chungListCheck reads
            ' only the first two characters of this text.
            Arrs(nCol) = strYuhyung & " " & YuhyungNameSeek(strYuhyung)

            nCol = nCol + 1
        Next tempRow
        RdoRs.Dispose() : RdoRs = Nothing

        Combo1.Editable = True
        Combo1.Items = Arrs
        Combo1.ListWidth = 80
        Combo1.AutoSearch = FarPoint.Win.AutoSearch.None

        ' Only the 유형 cell of this row gets the new combo.
        sprChung.ActiveSheet.Cells(Row, sprChung.ActiveSheet.Columns("유형").Index).CellType = Combo1
    End Sub

    ''' <summary>
    ''' Returns the form to a blank new-entry state: text fields emptied, read-only and disabled
    ''' fields reopened, dates set to today, grids emptied.
    ''' </summary>
    Public Sub Clear()

        With txtChart
            .Text = ""
            .ReadOnly = False
        End With
        dtpYmd.Text = Format(Date.Now, "yyyy-MM-dd")
        IbDateInput.Text = Format(Date.Now, "yyyy-MM-dd")
        txtTime1.Text = ""
        txtTime2.Text = ""
        txtName.Text = ""
        txtName.BackColor = Color.White
        mskJumin.Text = "       -        "
        cmbJin.Text = ""
        cmbJin.Enabled = True
        txtPiboname.Text = ""
        txtTel.Text = ""
        txtJuso.Text = ""
        ' Setting RowCount to 0 before 10 throws away the old rows and their contents, leaving 10
        ' blank rows.
        With sprBohoja.Sheets(0)
            .RowCount = 0
            .RowCount = 10
        End With
        txtChamgo.Text = ""
        txtItChamgo.Text = ""
        cmbSjGubun.Text = ""
        txtIlsu.Text = ""
        txtJungIlsu.Text = ""
        txtLBs.Text = ""
        txtLBs.ReadOnly = False
        txtMBs.Text = ""
        txtMBs.ReadOnly = False
        txtSBs.Text = ""
        txtSBs.ReadOnly = False
        cmbChojae.Text = ""
        cmbDo.Text = ""
        cmbIB.Text = ""
        IbYuhyungComboBox.Text = ""
        cmbIbYuhyung2.Text = ""
        TeYuhyungComboBox.Text = ""
        cmbAfterPlace.Text = ""
        chkDeath.Checked = False
        txtCha.Text = ""
        txtSik.Text = ""
        txtSik1.Text = ""
        txtDrg.Text = ""
        cmbGongsang.Text = ""
        cmbGroup.Text = ""
        cmbSangGubun.Text = ""
        txtPrevKumak.Text = ""
        cmbDayIndex.Text = ""
        cmbTermIndex.Text = ""
        cmbIndex.Text = ""
        EtcComboBox.Text = ""
        cmbIbIndex.Text = ""
        cmbTeIndex.Text = ""
        chkEnd.Checked = False
        chkSanjae.Checked = False
        LtcDrgCheckBox.Checked = False
        chkDuty.Checked = False
        cmdSunap.Enabled = True
        cmdSave.Enabled = True
        cmdDelete.Enabled = True
        ' The 명세 buttons start disabled while save, delete and 수납 are enabled.
        cmdBsh.Enabled = False
        cmdBs.Enabled = False
        lblIb.Text = ""

        ' sprChung gets 100 fresh blank rows for new billing entries; chungListCheck checks only
        ' rows up to the last one holding data.
        With sprChung.ActiveSheet
            .RowCount = 0
            .RowCount = 100
        End With

        With sprSunap.ActiveSheet
            ' Contents are cleared before the row count drops to zero, leaving the grid empty.
            .ClearRange(0, 0, .RowCount, .ColumnCount, True)
            .RowCount = 0
        End With


        With sprIb.ActiveSheet
            .ClearRange(0, 0, .RowCount, .ColumnCount, True)
            .RowCount = 0
        End With

        txtSunap.Text = 0

        dtpWFirstYmd.Text = ""
        WYoyangkihoTextBox.Text = ""

        EtcGroupPanel.Visible = False
        chkHighRisk.Checked = False
        txtPrevIlsu.Text = "0"
        cmbIntroducer.Text = ""
        cmbResult.EditValue = Nothing

        ' The billing record is reset along with the controls, so no values from the previous
        ' patient remain in it.
        _billingRecord.Initialize()

    End Sub
End Class
