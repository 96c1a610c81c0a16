' Handles the chart-number lookup, the submission-round and year selectors, and loading a saved
' submission list entry into the form. Changing the year runs ChasuSetting and DataLoad, then
' clears or refills whichever grid belongs to the selected tab. Changing the round runs
' ChasuSetting only after ChasuFirstChk is True, and ChasuSetting sets that flag only when it runs
' to its end. Double-clicking a row in sprPaySList1 disables the buttons, builds a PaySList from
' that row's cells, and fills the labels and pickers through PaysListDisp. It then fills
' sprPaySubmit1 through PaySubmitLoad and re-enables the buttons.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread
Imports System.Math
Imports pelnodexModels.TryModel
Imports pelnodexModCommon

Partial Public Class frmPaySubmit
    Inherits DevComponents.DotNetBar.OfficeForm

    Private Sub txtChart_KeyDown(sender As Object, e As KeyEventArgs) Handles txtChart.KeyDown

        Dim tmpChart As String = ""

        ' Only Enter is handled; a non-numeric entry is left as typed with no lookup, and a blank
        ' entry just keeps focus on the box.
        Select Case e.KeyCode
            Case Keys.Enter
                If Trim(txtChart.Text) <> "" Then
                    If IsNumeric(txtChart.Text) = True Then
                        ' Pads the number to eight digits before the lookup, e.g. 123 becomes
                        ' 00000123, so it matches the stored chart format.
                        txtChart.Text = Format(Val(txtChart.Text), "00000000")
                        tmpChart = txtChart.Text
                        SuNameQuery(tmpChart)
                    End If
                Else
                    txtChart.Focus()
                End If
        End Select
    End Sub

    Private Sub SuNameQuery(chart As String)
        Dim mySet As DataTable = Nothing
        Dim mySql As String = ""

        ' Only the first matching row is used; if no row matches, txtName keeps its previous text.
        mySql = " SELECT wj_suname FROM wj WHERE wj_chart = '" & Global.MySql.Data.MySqlClient.MySqlHelper.EscapeString(chart) & "' "

        mySet = My_SELECT(myCon, mySql, WSREC.DBDir)
        If mySet.Rows.Count <> 0 Then
            txtName.Text = Trim(mySet.Rows(0).Item("wj_suname"))
        End If

        mySet.Dispose()
        mySet = Nothing

    End Sub

    Private Sub comJo_Click(sender As Object, e As EventArgs) Handles comJo.Click

        Dim seekForm = DllReflection("cspSeek.dll", "clsSeek")
        Dim tmpChart As String = ""
        Dim tmpSuname As String = ""

        Dim hei As Integer
        Dim wid As Integer

        ' Puts the search window horizontally centred and a third of the way down the primary
        ' screen's working area, then offsets it by 40 and 60 pixels.
        hei = (System.Windows.Forms.Screen.AllScreens(0).WorkingArea.Height - Me.Height) / 3
        wid = (System.Windows.Forms.Screen.AllScreens(0).WorkingArea.Width - Me.Width) / 2

        seekForm.InjukSearch2(WSREC, myCon, "차트번호", tmpChart, "", New System.Drawing.Point(wid + 40, hei + 60))

        ' The chart is taken from tmpChart after the search call; when it is non-empty, only its
        ' first eight characters are kept before the name lookup.
        If Trim(tmpChart) <> "" Then
            txtChart.Text = VB.Left(tmpChart, 8)
            tmpChart = txtChart.Text
            SuNameQuery(tmpChart)
        End If

    End Sub

    Private Sub cmbChasu_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbChasu.SelectedValueChanged
        ' The handler does nothing until ChasuSetting has completed once; this keeps early value
        ' changes from running the round check.
        If ChasuFirstChk = True Then
            ChasuSetting()
        End If
    End Sub

    Private Sub ChasuSetting()
        Dim Chasu As String = ""
        Dim Yy As String = ""
        Dim mySql As String = ""
        Dim mySet As DataTable = Nothing
        Dim tmpSaupNO As String = ""
        Dim tmpSaup As String = ""

        ' cmbSaup text carries the business code in its last two characters and the registration
        ' number in its first twelve. NumericConcat processes the number before it is used in the
        ' query.
        tmpSaup = Microsoft.VisualBasic.Right(cmbSaup.Text, 2)
        tmpSaupNO = NumericConcat(Microsoft.VisualBasic.Left(cmbSaup.Text, 12))

        '차수 1,2 만 입력해야 함.
        Chasu = Microsoft.VisualBasic.Left(cmbChasu.Text, 1)
        ' Only round 1 or 2 is accepted; any other value shows a message and returns before
        ' ChasuFirstChk is set.
        If IsNumeric(Chasu) = False Then
            Msg("차수 입력이 잘못되었습니다.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        ElseIf CInt(Chasu) < 1 Or CInt(Chasu) > 2 Then
            Msg("차수 입력이 잘못되었습니다.!!" & vbCrLf &
                       "차수는 1, 2차만 입력할 수 있습니다.", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        Yy = Microsoft.VisualBasic.Left(YearSelector.Text, 4)

        ' Round 1 spans the whole selected year. Round 2 is derived from the round-1 record stored
        ' for the same year, business number and business code.
        Select Case Trim(Chasu)
            Case "1"
                StartDatePicker.Value = CDate(Yy & "-01-01")
                EndDatePicker.Value = CDate(Yy & "-12-31")
            Case "2"
                mySql = " SELECT psl_symd, psl_eymd from payslist"
                mySql = mySql & " WHERE psl_year = '" & Global.MySql.Data.MySqlClient.MySqlHelper.EscapeString(Yy) & "' "
                mySql = mySql & " AND psl_chasu = '1' "
                mySql = mySql & " AND psl_saupno = '" & Global.MySql.Data.MySqlClient.MySqlHelper.EscapeString(tmpSaupNO) & "' "
                mySql = mySql & " AND psl_saup = '" & Global.MySql.Data.MySqlClient.MySqlHelper.EscapeString(tmpSaup) & "' "

                mySet = My_SELECT(myCon, mySql, WSREC.DBDir)
                ' If no round-1 record exists, the pickers keep their current values.
                If mySet.Rows.Count <> 0 Then
                    ' A round-1 period ending on 20081231 gets only the fixed notice, and the
                    ' pickers are left unchanged.
                    If Trim(mySet.Rows(0).Item("psl_eymd") & "") = "20081231" Then
                        Msg("2008년도 소득공제 자료제출 기간이 2008년 12월 31일까지입니다." & vbCrLf & vbCrLf &
                                "1차 제출분에 누락건이 있다면 1차를 다시 작성하여 제출하시기 바랍니다.", MessageBoxButtons.OK, 1, "")
                    Else
                        With sprPaySList1.Sheets(0)
                            ' If the list grid already shows a row whose round column is "2 차",
                            ' the method returns with no message or date change and leaves
                            ' ChasuFirstChk as it was.
                            For tmpIndex As Integer = 0 To .RowCount - 1
                                If .Cells(tmpIndex, 1).Value = "2 차" Then
                                    Exit Sub
                                End If
                            Next
                        End With

                        Msg("1차 제출자료와 기간이 중복되지 않게 설정하세요!!" & vbCrLf &
                                "1차 제출 기간 : " & mySet.Rows(0).Item("psl_symd") & " ~ " & mySet.Rows(0).Item("psl_eymd"), MessageBoxButtons.OK, 1, "")

                        Dim e1 As String = "", Symd1 As Date
                        ' Converts the stored yyyymmdd end date into a parsable date, then starts
                        ' round 2 on the next day. For example, 20230630 becomes 2023-06-30,
                        ' giving a start of 2023-07-01 and an end of 2023-12-31.
                        e1 = Microsoft.VisualBasic.Format(Val(mySet.Rows(0).Item("psl_eymd")), "0000-00-00")
                        Symd1 = DateAdd("d", 1, e1)

                        StartDatePicker.Value = Symd1
                        EndDatePicker.Value = CDate(Format(Symd1, "yyyy") & "-12-31")
                    End If
                End If

                mySet.Dispose()
                mySet = Nothing

        End Select

        ' Reached only when no earlier Exit Sub was taken; after this, round-combo changes also
        ' trigger this method.
        ChasuFirstChk = True

    End Sub

    Private Sub cmbYy_SelectedValueChanged(sender As Object, e As EventArgs) Handles YearSelector.SelectedValueChanged
        Dim Yy As String = ""
        Dim Saup As String = ""

        Yy = Microsoft.VisualBasic.Left(YearSelector.Text, 4)
        ' A year whose first four characters are not numeric clears the selector and skips the
        ' round and data reload.
        If IsNumeric(Yy) = True Then
            ChasuSetting()
            ' Saup is set only when the year is numeric; otherwise SaupLoad in the 자료집계 tab
            ' receives an empty string.
            Saup = Microsoft.VisualBasic.Right(cmbSaup.Text, 2)
            DataLoad()
        Else
            YearSelector.Text = ""
        End If

        ' The tab caption decides which grid is cleared. Only 수납이동 resets its own date range, and
        ' only 자료집계 reloads business data.
        Select Case panelmain.SelectedTab.ToString
            Case "수납이동"
                If IsNumeric(Yy) = True Then
                    dtpSymd.Value = CDate(Yy & "-01-01")
                    dtpEymd.Value = CDate(Yy & "-12-31")
                End If
            Case "자료입력"
                If TabPayAdd.SelectedTabIndex = 0 Then
                    sprPaySubmit.Sheets(0).RowCount = 0
                ElseIf TabPayAdd.SelectedTabIndex = 1 Then
                    sprPayYmd.Sheets(0).RowCount = 0
                End If
            Case "자료집계"
                sprPaySubmit1.Sheets(0).RowCount = 0
                SaupLoad(Saup)
            Case "자료제출"
                sprPaySubmit2.Sheets(0).RowCount = 0
        End Select

    End Sub

    Private Sub sprPaySList1_CellDoubleClick(sender As Object, e As CellClickEventArgs) Handles sprPaySList1.CellDoubleClick
        Dim psl As PaySList
        Dim mysheet As SheetView = Nothing

        ' Mode "2" disables every button ButtonsEnabled controls while the row is being loaded.
        ' They are re-enabled only when the row has a nonzero list number, so clicking a row
        ' without one leaves them disabled.
        ButtonsEnabled(False, "2")

        mysheet = sprPaySList1.ActiveSheet

        If mysheet.RowCount <> 0 Then
            psl.No = 0
            ' Column 12 holds the list number that keys the detail rows; non-numeric or empty
            ' values leave it 0, and nothing further is read.
            If IsNumeric(mysheet.Cells(mysheet.ActiveRowIndex, 12).Value) Then
                psl.No = mysheet.Cells(mysheet.ActiveRowIndex, 12).Value
            End If

            If psl.No <> 0 Then
                psl.Saup = Trim(mysheet.Cells(mysheet.ActiveRowIndex, 11).Value)
                psl.Yy = Trim(mysheet.Cells(mysheet.ActiveRowIndex, 19).Value)        '연도
                ' Only the first character of the round column is kept, e.g. "2 차" gives "2".
                psl.Chasu = VB.Left(mysheet.Cells(mysheet.ActiveRowIndex, 1).Value, 1) '차수 
                psl.ChasuIlyun = 1
                If IsNumeric(mysheet.Cells(mysheet.ActiveRowIndex, 2).Value) Then
                    psl.ChasuIlyun = mysheet.Cells(mysheet.ActiveRowIndex, 2).Value
                End If
                psl.AddChasu = Trim(mysheet.Cells(mysheet.ActiveRowIndex, 3).Value)
                ' Date columns are shown with dashes; stripping them gives the yyyymmdd form that
                ' PaysListDisp reformats.
                psl.Ymd = Replace(mysheet.Cells(mysheet.ActiveRowIndex, 4).Value, "-", "")
                psl.Symd = Replace(mysheet.Cells(mysheet.ActiveRowIndex, 5).Value, "-", "")
                psl.Eymd = Replace(mysheet.Cells(mysheet.ActiveRowIndex, 6).Value, "-", "")
                psl.SaupNO = Trim(mysheet.Cells(mysheet.ActiveRowIndex, 7).Value)
                psl.Yoyangkiho = Trim(mysheet.Cells(mysheet.ActiveRowIndex, 8).Value)
                psl.Sangho = Trim(mysheet.Cells(mysheet.ActiveRowIndex, 9).Value)
                psl.Daepyo = Trim(mysheet.Cells(mysheet.ActiveRowIndex, 10).Value)

                psl.Tel = Trim(mysheet.Cells(mysheet.ActiveRowIndex, 13).Value)
                psl.Buseo = Trim(mysheet.Cells(mysheet.ActiveRowIndex, 14).Value)
                psl.Damdang = Trim(mysheet.Cells(mysheet.ActiveRowIndex, 15).Value)
                psl.DamdangTel = Trim(mysheet.Cells(mysheet.ActiveRowIndex, 16).Value)
                psl.Gunsu = 0
                If IsNumeric(mysheet.Cells(mysheet.ActiveRowIndex, 17).Value) Then
                    psl.Gunsu = mysheet.Cells(mysheet.ActiveRowIndex, 17).Value
                End If
                psl.Sunap = 0
                If IsNumeric(mysheet.Cells(mysheet.ActiveRowIndex, 18).Value) Then
                    psl.Sunap = mysheet.Cells(mysheet.ActiveRowIndex, 18).Value
                End If

                psl.Fymd = Replace(mysheet.Cells(mysheet.ActiveRowIndex, 20).Value, "-", "")
                psl.Lymd = Replace(mysheet.Cells(mysheet.ActiveRowIndex, 21).Value, "-", "")
                psl.Jaryo = Trim(mysheet.Cells(mysheet.ActiveRowIndex, 22).Value)
                psl.Jiyeok = Trim(mysheet.Cells(mysheet.ActiveRowIndex, 23).Value)
                psl.notBigup = Trim(mysheet.Cells(mysheet.ActiveRowIndex, 24).Value)
                ' Any value other than "1" is normalised to "0", so the flag is always one of the
                ' two.
                If Trim(psl.notBigup) <> "1" Then
                    psl.notBigup = "0"
                End If

                psl.BigupChong = 0
                If IsNumeric(mysheet.Cells(mysheet.ActiveRowIndex, 25).Value) Then
                    psl.BigupChong = mysheet.Cells(mysheet.ActiveRowIndex, 25).Value
                End If

                mysheet = Nothing

                ' Display must come before PaySubmitLoad, which reads lblBigupChong to decide
                ' whether to recompute the total.
                PaysListDisp(psl)

                PaySubmitLoad(psl)

                ButtonsEnabled(True, "2")

            End If
        End If

    End Sub

    Private Sub PaysListDisp(psl As PaySList)

        YearSelector.Text = psl.Yy
        ' The round is shown in the same "n 차" form that ChasuSetting and the list grid use.
        cmbChasu.Text = psl.Chasu & " 차"
        txtChasuIlyun.Text = psl.ChasuIlyun
        ' Each yyyymmdd string is formatted as 0000-00-00 before CDate; for example, 20230701
        ' becomes 2023-07-01.
        StartDatePicker.Value = CDate(Format(Val(psl.Symd), "0000-00-00"))
        EndDatePicker.Value = CDate(Format(Val(psl.Eymd), "0000-00-00"))
        PaymentDatePicker.Value = CDate(Format(Val(psl.Ymd), "0000-00-00"))

        lblSaupNO.Text = psl.SaupNO
        lblYoyangKiho.Text = psl.Yoyangkiho
        lblSangho.Text = psl.Sangho
        RepresentativeBox.Text = psl.Daepyo
        PhoneBox.Text = psl.Tel
        lblBuseo.Text = psl.Buseo
        lblDamdang.Text = psl.Damdang
        lblDamdangTel.Text = psl.DamdangTel
        ' Counts and amounts are shown with thousands separators, e.g. 1234567 becomes 1,234,567.
        lblGunsu.Text = Format(Val(psl.Gunsu), "#,##0")
        lblSunap.Text = Format(Val(psl.Sunap), "#,##0")
        lblBigupChong.Text = Format(Val(psl.BigupChong), "#,##0")

        If Trim(psl.Jaryo) = "1" Then
            chkBoHeom.Checked = True
        Else
            chkBoHeom.Checked = False
        End If
        If Trim(psl.Jiyeok) = "1" Then
            IncludeRegionalCheck.Checked = True
        Else
            IncludeRegionalCheck.Checked = False
        End If

        If Trim(psl.notBigup) = "1" Then
            chkNotBigup.Checked = True
        Else
            chkNotBigup.Checked = False
        End If

    End Sub

    ''' <summary>
    ''' Reads every paysubmit row for the list number, ordered by date then sequence, and writes one
    ''' grid row per record. It updates the progress bar and, when the displayed total is zero, sums
    ''' the ps_bigup values into that label.
    ''' </summary>
    Private Sub PaySubmitLoad(psl As PaySList)
        Dim mytotal As Double = 0
        Bar1.Visible = True
        Bar1.Value = 0
        Dim mySet As DataTable
        ' ps_jumin is decrypted in the query through Decryptsql and then again per row with
        ' DecryptValue, using the row's ps_enctype.
        Dim mySql As String = " SELECT ps_pslno, ps_no, ps_ilyun, ps_ymd, ps_chart, ps_suname, " &
                Decryptsql("ps_jumin", "ps_jumin") & ", ps_sunap, ps_bigup, ps_etc1, ps_jiyeok, ps_enctype "
        Dim DataCount As Integer
        Dim i As Integer = 0, j As Integer = 0
        Dim tmpno As Double
        Dim tmpilyun As Integer
        Dim tmpymd As String, tmpchart As String, tmpsuname As String, tmpjumin As String
        Dim tmpSunap As Double, tmpbigup As Double


        mySql = mySql & " FROM paysubmit "
        mySql = mySql & " WHERE ps_pslno = " & psl.No & " "
        mySql = mySql & " ORDER BY ps_ymd, ps_ilyun ASC "

        mySet = My_SELECT(myCon, mySql, WSREC.DBDir)

        ' With no detail rows, the grid keeps its previous contents and the bar is hidden.
        If mySet.Rows.Count = 0 Then
            mySet.Dispose()
            mySet = Nothing
            Bar1.Visible = False
            Exit Sub
        End If

        With sprPaySubmit1.Sheets(0)
            DataCount = mySet.Rows.Count
            .RowCount = DataCount

            ' i counts processed rows for the progress bar, while j is the zero-based grid row;
            ' both advance once per record.
            For Each mRow1 As DataRow In mySet.Rows
                ' DoEvents lets the form repaint the progress bar during long loads.
                Application.DoEvents()

                i = i + 1

                tmpno = mRow1("ps_no")
                tmpilyun = mRow1("ps_ilyun")
                tmpymd = Trim(mRow1("ps_ymd") & "")
                tmpchart = Trim(mRow1("ps_chart") & "")
                tmpsuname = Trim(mRow1("ps_suname") & "")
                tmpjumin = DecryptValue(Trim(mRow1("ps_jumin") & ""), Trim(mRow1("ps_enctype") & ""))
                tmpSunap = mRow1("ps_sunap")
                tmpbigup = mRow1("ps_bigup")

                .Cells(j, 0).Value = Microsoft.VisualBasic.Format(Val(tmpymd), "0000-00-00")
                .Cells(j, 1).Value = tmpchart
                .Cells(j, 2).Value = tmpsuname

                ' The seventh character of the decrypted value decides the suffix: odd digits give
                ' 남 and even digits give 여, e.g. "900101" plus "1" gives "900101/남". If that
                ' character is missing or not a digit, column 3 is left unset.
                Select Case Mid(tmpjumin, 7, 1)
                    Case "1", "3", "5", "7", "9"
                        .Cells(j, 3).Value = Microsoft.VisualBasic.Left(tmpjumin, 6) & "/남"
                    Case "2", "4", "6", "8", "0"
                        .Cells(j, 3).Value = Microsoft.VisualBasic.Left(tmpjumin, 6) & "/여"
                End Select

                ' A region flag of "1" shows ○, "0" shows blank, and any other value shows △.
                If Trim(mRow1("ps_jiyeok")) = "1" Then
                    .Cells(j, 4).Value = "○"
                ElseIf Trim(mRow1("ps_jiyeok")) = "0" Then
                    .Cells(j, 4).Value = ""
                Else
                    .Cells(j, 4).Value = "△"
                End If

                .Cells(j, 5).Value = Format(Val(tmpSunap), "#,###")
                .Cells(j, 6).Value = Format(Val(tmpbigup), "#,###")
                .Cells(j, 7).Value = tmpilyun
                ' Columns 7 to 10 keep the sequence number, record number, list number and full
                ' decrypted value for later use by other handlers.
                .Cells(j, 8).Value = tmpno
                .Cells(j, 9).Value = psl.No

                ' The sum is built only when the displayed total is zero, so a total already
                ' stored on the list row is kept as shown.
                If CDbl(lblBigupChong.Text) = 0 Then
                    mytotal = mytotal + tmpbigup
                End If

                .Cells(j, 5).BackColor = Color.FromArgb(242, 254, 233)
                .Cells(j, 5).Font = New Font("돋움", 10, FontStyle.Bold)
                .Cells(j, 6).BackColor = Color.FromArgb(230, 242, 255)
                .Cells(j, 6).Font = New Font("돋움", 10, FontStyle.Bold)

                .Cells(j, 10).Value = tmpjumin

                j = j + 1
                ' Progress is the share of rows done, e.g. the third of four rows sets the bar to
                ' 75.
                Bar1.Value = CInt((i / DataCount) * 100)
            Next

        End With

        mySet.Dispose()
        mySet = Nothing

        If CDbl(lblBigupChong.Text) = 0 Then
            lblBigupChong.Text = Format(Val(mytotal), "#,###")
        End If

        Bar1.Visible = False

    End Sub

    ''' <summary>
    ''' All buttons follow TF, except two. BtnDataCount changes only for modes "1" and "2", and
    ''' BtnCountMake changes only for modes "0" and "2". Any other mode leaves both unchanged.
    ''' </summary>
    Private Sub ButtonsEnabled(TF As Boolean, Gubun As String)

        BtnSave.Enabled = TF

        If Gubun = "1" Or Gubun = "2" Then
            BtnDataCount.Enabled = TF
        End If

        BtnDelete.Enabled = TF
        BtnCancel.Enabled = TF

        If Gubun = "0" Or Gubun = "2" Then
            BtnCountMake.Enabled = TF
        End If

        BtnHelpMake.Enabled = TF
        BtnHelpSend.Enabled = TF
        BtnGoHomeTex.Enabled = TF

    End Sub

End Class
