' Resets the inpatient entry form, deletes one admission, and checks the claim lines before a
' save. Clear empties every input, the sprChung, sprSunap and sprIb grids and CurrentInpatient; it
' is called directly, through InitGo, and at the end of DeleteGo. DeleteGo first stamps the
' admission's rows in itlog, ichlog and bshlog as cancelled by this computer and user, then
' removes the matching rows of it, ich and bsh. chungListCheck walks the visible sprChung rows and
' stops at the first bad cell with a message. Through its ByRef arguments it hands back a date in
' titR.Etc12, a matching start date in sDate, and a type in sYuhyung.
Imports pelnodexCalculateStructure.clsCalculateStructure
Imports pelnodexVarSetup
Imports pelnodexModCommon
Imports MySql.Data.MySqlClient
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win

Partial Public Class frmChungit
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Leaves the form ready for a new entry: the chart and bed text boxes can be edited, both date
    ''' pickers show today, save and delete are enabled, and the two bed buttons are disabled.
    ''' </summary>
    Public Sub Clear()
        lblJinryoyu.Text = ""

        txtChart.Text = ""
        txtChart.ReadOnly = False

        dtpFymd.Value = Format(Date.Now(), "yyyy-MM-dd")
        dtpIbYmd.Value = Format(Date.Now(), "yyyy-MM-dd")

        txtTime1.Text = ""
        txtTime2.Text = ""

        txtName.Text = ""

        mskJumin.Text = "       -        "

        JinCombo.Text = ""

        txtPiboname.Text = ""
        txtTel.Text = ""
        txtJuso.Text = ""

        cmbGuardianName.Text = ""
        txtGuardianTel.Text = ""

        cmbGuardianName2.Text = ""
        txtGuardianTel2.Text = ""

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
        cmbIbYuhyung.Text = ""
        cmbIbYuhyung2.Text = ""
        cmbTeYuhyung.Text = ""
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
        cmbEtc.Text = ""
        cmbIbIndex.Text = ""
        cmbTeIndex.Text = ""

        chkEnd.Checked = False
        chkSanjae.Checked = False
        LtcDrgCheck.Checked = False
        chkDuty.Checked = False

        dtpWFirstYmd.Text = ""
        txtWYoyangkiho.Text = ""

        grpEtc.Visible = False

        chkHighRisk.Checked = False
        btnSave.Enabled = True

        btnDelete.Enabled = True

        btnBsh.Enabled = False

        btnBs.Enabled = False

        InpatientStatusLabel.Text = ""

        ' A sheet that has rows is emptied and then grown back to 9999 blank rows. A sheet that is
        ' already at zero rows stays at zero.
        Dim sView As SheetView = sprChung.ActiveSheet

        If sView.RowCount > 0 Then
            sView.RemoveRows(0, sView.RowCount)
            sView.RowCount = 9999
        End If

        ' Repaints the whole sheet white, then gives column 0 (the type) and column 6 (the
        ' department read by chungListCheck) their own colours.
        sView.Cells(0, 0, sView.RowCount - 1, sView.ColumnCount - 1).BackColor = Color.White

        sView.Cells(0, 0, sView.RowCount - 1, 0).BackColor = Color.FromArgb(215, 242, 255)
        sView.Cells(0, 6, sView.RowCount - 1, 6).BackColor = Color.FromArgb(222, 222, 239)

        sView = Nothing

        Dim sView1 As SheetView = sprSunap.ActiveSheet

        If sView1.RowCount > 0 Then
            sView1.RemoveRows(0, sView1.RowCount)
        End If

        sView1 = Nothing

        Dim sView2 As SheetView = sprIb.ActiveSheet

        If sView2.RowCount > 0 Then
            sView2.RemoveRows(0, sView2.RowCount)
        End If

        sView2 = Nothing

        txtSunap.Text = 0

        cmbResult.EditValue = Nothing

        ' The held admission is reset after the controls. DeleteGo matches log rows on its Auto,
        ' so this reset must stay in Clear.
        CurrentInpatient.Initialize()
    End Sub

    Public Sub InitGo()
        Call Clear()
    End Sub

    ''' <summary>
    ''' Loads clsSeek from pelnodexSeek.dll by reflection and calls it late-bound for codes of kind
    ''' 02. A non-empty result goes into txtCha and focus moves on to txtSik; an empty result leaves
    ''' txtCha unchanged.
    ''' </summary>
    Private Sub cmdCha_Click(sender As Object, e As EventArgs) Handles cmdCha.Click
        Dim vVarData As String
        Dim objYs As Object

        vVarData = ""

        objYs = DllReflection("pelnodexSeek.dll", "clsSeek")

        objYs.YsSearch(WSREC, myCon, "항코드", "02", vVarData)

        If vVarData <> "" Then
            txtCha.Text = vVarData
            txtSik.Focus()
        End If

        vVarData = ""
    End Sub

    Private Sub DeleteGo()
        Dim vSql As String
        Dim vChart As String
        Dim vIbYmd As String

        vSql = ""

        ' Nothing runs without a chart number or when the user answers No.
        If Trim(txtChart.Text) = "" Then Exit Sub
        If Msg("입퇴원을 삭제하시겠습니까?", MessageBoxButtons.YesNo, 2, "") = DialogResult.No Then Exit Sub

        ' The chart is escaped before it is pasted into the SQL text. The admission date is the
        ' picker text with its dashes removed, so a yyyy-MM-dd display becomes the yyyyMMdd form
        ' compared with the ibymd columns.
        vChart = MySqlHelper.EscapeString(Trim(txtChart.Text))
        vIbYmd = Replace(dtpIbYmd.Text, "-", "")

        ' Each statement has its own Try. A failure writes its SQL to the error log, and the next
        ' statement still runs, so a failed log stamp never blocks the deletes.
        Try
            vSql = " UPDATE itlog SET "
            vSql = vSql & " it_etc15 = '" & COMNAME & "' , "
            vSql = vSql & " it_dc = '1' , "
            ' The server stamps the cancel time in yyyyMMddHHmmss form.
            vSql = vSql & " it_dcdate = DATE_FORMAT(now(),'%Y%m%d%H%i%s') , "
            vSql = vSql & " it_dcuser = '" & CurrentUser.ID & "' "
            ' Log rows are matched on the held admission's Auto as well as on chart and date. Only
            ' log entries of the loaded admission are stamped.
            vSql = vSql & " WHERE it_auto = " & CurrentInpatient.Auto & " "
            vSql = vSql & " AND it_chart = '" & vChart & "' "
            vSql = vSql & " AND it_ibymd = '" & vIbYmd & "' "

            My_EXECUTE(myCon, vSql, WSREC.DBDir)
        Catch ex As Exception
            Call ErrLog2(vSql, True)
        End Try

        Try
            vSql = " UPDATE ichlog SET "
            vSql = vSql & " ch_etc15 = '" & COMNAME & "' , "
            vSql = vSql & " ch_dc = '1' , "
            vSql = vSql & " ch_dcdate = DATE_FORMAT(now(),'%Y%m%d%H%i%s') , "
            vSql = vSql & " ch_dcuser = '" & CurrentUser.ID & "' "
            vSql = vSql & " WHERE ch_itauto = " & CurrentInpatient.Auto & " "
            vSql = vSql & " AND ch_chart = '" & vChart & "' "
            vSql = vSql & " AND ch_ibymd = '" & vIbYmd & "' "

            My_EXECUTE(myCon, vSql, WSREC.DBDir)
        Catch ex As Exception
            Call ErrLog2(vSql, True)
        End Try

        Try
            vSql = " UPDATE bshlog SET "
            vSql = vSql & " bsh_etc5 = '" & COMNAME & "' , "
            vSql = vSql & " bsh_dc = '1' , "
            vSql = vSql & " bsh_dcdate = DATE_FORMAT(now(),'%Y%m%d%H%i%s') , "
            vSql = vSql & " bsh_dcuser = '" & CurrentUser.ID & "' "
            vSql = vSql & " WHERE bsh_itauto = " & CurrentInpatient.Auto & " "
            vSql = vSql & " AND bsh_chart = '" & vChart & "' "
            vSql = vSql & " AND bsh_ibymd = '" & vIbYmd & "' "

            My_EXECUTE(myCon, vSql, WSREC.DBDir)
        Catch ex As Exception
            Call ErrLog2(vSql, True)
        End Try

        ' Live rows are matched on chart and admission date only, so every it, ich and bsh row for
        ' that pair is removed, whatever its Auto.
        Try
            vSql = " DELETE FROM it "
            vSql = vSql & " WHERE it_chart = '" & vChart & "' "
            vSql = vSql & " AND it_ibymd = '" & vIbYmd & "' "

            My_EXECUTE(myCon, vSql, WSREC.DBDir)
        Catch ex As Exception
            Call ErrLog2(vSql, True)
        End Try

        Try
            vSql = " DELETE FROM ich "
            vSql = vSql & " WHERE ch_chart = '" & vChart & "' "
            vSql = vSql & " AND ch_ibymd = '" & vIbYmd & "' "

            My_EXECUTE(myCon, vSql, WSREC.DBDir)
        Catch ex As Exception
            Call ErrLog2(vSql, True)
        End Try

        Try
            vSql = " DELETE FROM bsh "
            vSql = vSql & " WHERE bsh_chart = '" & vChart & "' "
            vSql = vSql & " AND bsh_ibymd = '" & vIbYmd & "' "

            My_EXECUTE(myCon, vSql, WSREC.DBDir)
        Catch ex As Exception
            Call ErrLog2(vSql, True)
        End Try

        ' The form is emptied even when some statements failed.
        Call Clear()

    End Sub

    ''' <summary>
    ''' Checks each visible row of sprChung up to the last row with data; hidden rows are skipped.
    ''' It returns False at the first bad row after a message, with the offending cell made active.
    ''' sDate and titR.Etc12 are reset at the start and filled as the rows below decide.
    ''' </summary>
    Private Function chungListCheck(ByRef titR As itRecord, ByVal nDate As String, ByRef sDate As String, ByRef sYuhyung As String) As Boolean
        Dim sCode As String
        Dim sFromDate As String
        Dim sToDate As String
        Dim sGubun As String
        Dim sUyk As String
        Dim sLineYuhyung As String
        Dim sMoney As Double
        Dim sYoyang As String
        Dim sErYn As String
        Dim sDaeyn As String
        Dim sNowDate As String
        Dim sYdaeyn As String

        sYdaeyn = ""

        sDate = ""
        titR.Etc12 = ""

        ' When option 238 is on and both dates are at or after the cut-off, a Fymd that differs
        ' from Ibymd lets firstWDRGDateSeek supply Etc12 first. The rows below can only replace it
        ' with an earlier date.
        If UCase(WSREC.Setup238) = "Y" And Trim(titR.Ibymd) >= "20150715" And Trim(titR.Fymd) >= "20150715" Then
            If Trim(titR.Fymd) <> Trim(titR.Ibymd) Then
                titR.Etc12 = firstWDRGDateSeek(titR.Chart, titR.Fymd, titR.Ibymd)
            End If
        End If

        Dim sView As SheetView = sprChung.ActiveSheet

        For i As Integer = 0 To sView.GetLastNonEmptyRow(NonEmptyItemFlag.Data)
            sCode = ""
            sLineYuhyung = ""
            sYoyang = ""
            sMoney = 0
            sErYn = "0"
            sDaeyn = "0"

            If sView.Rows(i).Visible = True Then
                ' The type is the first two characters read as a number. A leading 5 followed by
                ' text gives Val 5, which formats as 05. Text with no leading digit gives 00,
                ' which fails the 04 to 09 range.
                sCode = Format(Val(Microsoft.VisualBasic.Left(sView.Cells(i, 0).Value, 2)), "00")

                If Trim(sCode) < "04" Or Trim(sCode) > "09" Then
                    Msg(i & "번째 줄의 유형 입력이 잘 못되었습니다.!!", MessageBoxButtons.OK, 1, "")
                    sView.SetActiveCell(i, 0)
                    Me.Focus()
                    Return False
                End If

                sFromDate = Trim(sView.Cells(i, 1).Value)

                ' The start date must be eight digits. Format turns yyyyMMdd into yyyy-MM-dd for
                ' IsDate, while a dashed entry stops Val at the first dash and fails the check.
                If IsDate(Format(Val(sFromDate), "0000-00-00")) = False Then
                    Msg(i & "번째 줄의 진료시작일 입력이 잘 못되었습니다.!!!", MessageBoxButtons.OK, 1, "")
                    sView.SetActiveCell(i, 1)
                    Me.Focus()
                    Return False
                End If

                ' Dates are compared as yyyyMMdd strings, where string order is the same as date
                ' order.
                If Trim(sFromDate) < Trim(titR.Ibymd) Then
                    Msg(i & "번째 줄의 진료시작일이 입원일자보다 작습니다.!!", MessageBoxButtons.OK, 1, "")
                    sView.SetActiveCell(i, 1)
                    Me.Focus()
                    Return False
                End If

                sToDate = sView.Cells(i, 2).Value

                ' An empty end date is allowed and skips both end checks. It also never triggers
                ' the future-date prompt further down, because an empty string sorts before today.
                If Trim(sToDate) <> "" Then
                    If IsDate(Format(Val(sToDate), "0000-00-00")) = False Then
                        Msg(i & "번째 줄의 진료마감일 입력이 잘 못되었습니다.!!!", MessageBoxButtons.OK, 1, "")
                        sView.SetActiveCell(i, 2)
                        Me.Focus()
                        Return False
                    End If

                    If Trim(sFromDate) > Trim(sToDate) Then
                        Msg(i & "번째 줄의 진료시작일이 진료마감일보다 더 큽니다.!!!", MessageBoxButtons.OK, 1, "")
                        sView.SetActiveCell(i, 2)
                        Me.Focus()
                        Return False
                    End If
                End If

                sGubun = Trim(Microsoft.VisualBasic.Left(sView.Cells(i, 3).Value, 1))
                If Trim(sGubun) <> "1" And Trim(sGubun) <> "2" Then sGubun = "0"
                sUyk = Trim(sView.Cells(i, 4).Value)
                sLineYuhyung = Trim(sView.Cells(i, 5).Value)
                ' Any line type outside 1 to 5, including an empty one, becomes 0. Rows with type
                ' 0 feed sYuhyung at the end of the loop.
                If Trim(sLineYuhyung) < "1" Or Trim(sLineYuhyung) > "5" Then
                    sLineYuhyung = "0"
                End If

                sYoyang = Microsoft.VisualBasic.Left(sView.Cells(i, 6).Value, 2)
                If Trim(sYoyang) = "" Then
                    Msg("진료과목이 없습니다.!!!", MessageBoxButtons.OK, 1, "")
                    sView.SetActiveCell(i, 6)
                    Me.Focus()
                    Return False
                End If
                ' The department needs a name from KwamokNameSeek; an empty name counts as
                ' unregistered.
                If KwamokNameSeek(myCon, sYoyang) = "" Then
                    Msg("등록되지 않은 과목입니다.!!!", MessageBoxButtons.OK, 1, "")
                    sView.SetActiveCell(i, 6)
                    Me.Focus()
                    Return False
                End If

                If Trim(sLineYuhyung) = "0" And Trim(sYdaeyn) = "" Then
                    sYdaeyn = Trim(sView.Cells(i, 7).Value)
                End If

                sErYn = Microsoft.VisualBasic.Left(sView.Cells(i, 8).Value, 1)

                ' Type 05 rows cannot be saved without a value in column 8.
                If Trim(sCode) = "05" And Trim(sErYn) = "" Then
                    Msg("의료급여는 반드시 종별을 입력해주세요...", MessageBoxButtons.OK, 1, "")
                    sView.SetActiveCell(i, 8)
                    Me.Focus()
                    Return False
                End If

                sDaeyn = Microsoft.VisualBasic.Left(sView.Cells(i, 9).Value, 1)

                ' Column 9 accepts 1 to 3, plus 9 when option 238 is on and the start date is at
                ' or after the later cut-off. Anything else becomes 0. And binds tighter than Or,
                ' so 9 is accepted on its own.
                If UCase(WSREC.Setup238) = "Y" And Trim(sFromDate) >= "20160901" Then
                    If Not (Trim(sDaeyn) >= "1" And Trim(sDaeyn) <= "3" Or Trim(sDaeyn) = "9") Then
                        sDaeyn = "0"
                    End If
                Else
                    If Not (Trim(sDaeyn) >= "1" And Trim(sDaeyn) <= "3") Then
                        sDaeyn = "0"
                    End If
                End If

                ' Every match starts on nDate, so sDate ends as nDate when any such row is marked
                ' 3, and stays empty otherwise.
                If UCase(WSREC.Setup104) = "Y" Then
                    Select Case Trim(sDaeyn)
                        Case "3"
                            If Trim(nDate) = Trim(sFromDate) Then
                                sDate = sFromDate
                            End If
                    End Select
                End If

                sMoney = 0

                ' A non-numeric amount counts as 0. A positive amount is only allowed for types 04
                ' and 05.
                If IsNumeric(sView.Cells(i, 15).Value) = True Then
                    sMoney = CSng(sView.Cells(i, 15).Value)
                End If

                If sMoney > 0 And Trim(sCode) <> "05" And Trim(sCode) <> "04" Then
                    Msg(i & "번째 줄의 대불금은 보험 또는 의료급여인 환자만 입력합니다.!!!", MessageBoxButtons.OK, 1, "")
                    sView.SetActiveCell(i, 15)
                    Me.Focus()
                    Return False
                End If

                ' Etc12 keeps the earliest start among rows marked 9 when option 104 is on, or
                ' marked 1 when it is off. For example, a row starting on day A followed by one
                ' starting on an earlier day B leaves B.
                If UCase(WSREC.Setup238) = "Y" And Trim(sFromDate) >= "20150715" Then
                    If UCase(WSREC.Setup104) = "Y" And Trim(sDaeyn) = "9" Then
                        If (Trim(titR.Etc12) = "" Or Trim(titR.Etc12) > Trim(sFromDate)) Then
                            titR.Etc12 = sFromDate
                        End If
                    ElseIf UCase(WSREC.Setup104) <> "Y" And Trim(sDaeyn) = "1" Then
                        If (Trim(titR.Etc12) = "" Or Trim(titR.Etc12) > Trim(sFromDate)) Then
                            titR.Etc12 = sFromDate
                        End If
                    End If
                End If

                sNowDate = Format(Date.Now(), "yyyyMMdd")

                ' An end date later than today needs confirmation; answering No stops the check on
                ' that cell.
                If Trim(sToDate) > Trim(sNowDate) Then
                    If Msg(i & "번째 줄의 진료마감일자(" & Format(Val(sToDate), "0000-00-00") & ")가 현재일자(" & Format(Val(sNowDate), "0000-00-00") & ")보다 큽니다. 저장하시겠습니까?", MessageBoxButtons.YesNo, 1, "") = DialogResult.No Then
                        sView.SetActiveCell(i, 2)
                        Me.Focus()
                        Return False
                    End If
                End If

            End If

            ' Each visible row whose line type ended as 0 overwrites sYuhyung with its type, so
            ' the last such row wins. With no such row, sYuhyung keeps the value the caller passed
            ' in.
            If sView.Rows(i).Visible = True And Trim(sLineYuhyung) < "1" Then
                sYuhyung = sCode
            End If

        Next

        sView = Nothing

        Return True
    End Function

End Class
