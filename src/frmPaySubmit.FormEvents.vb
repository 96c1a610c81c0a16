' Runs the tabbed payment-submission form: Load centres the window, fills the site combo and, only
' if that succeeds, creates the three working tables when missing, fills the round and year combos
' and checks the contact phone. The Save, Delete and Cancel buttons each branch on the selected
' tab's text, so every tab gets its own behaviour, and the tab click handlers reset grids and
' reload site totals before that tab is used. cmdButton_Click runs payMove between a start and an
' end row in paysubmitlog, linked by the row key that SunapMoveLogSave passes back.
' paRecordSetting turns one joined data row into a payAddedRecord.
Imports MySql.Data.MySqlClient
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports pelnodexModCommon
Imports pelnodexModComSpread

Partial Public Class frmPaySubmit
    Inherits DevComponents.DotNetBar.OfficeForm

    Private Sub frmPaySubmit_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call modComSpread.SpreadSetCursor(Me)
        Call New clsWonmu().mycolor()

        panelmain.SelectedTabIndex = 2

        Dim Ymd As String
        Dim area As Rectangle = Screen.AllScreens(0).WorkingArea
        ' The form is centred on the first screen's working area; for example, an area height of
        ' 1040 and a form height of 600 give Top = 220.
        Top = (area.Height - Height) / 2
        Left = (area.Width - Width) / 2

        ' If the site combo cannot be filled, the rest of Load is skipped: no tables are created,
        ' the combos stay empty and firstCheck is not set.
        If SaupComboAdd1(cmbSaup, "") = False Then
            cmbSaup.Enabled = False
            Exit Sub
        Else
            cmbSaup.SelectedIndex = 0
            ' With a single site there is nothing to choose, so the combo is locked on item 0.
            If cmbSaup.Items.Count < 2 Then
                cmbSaup.Enabled = False
            End If
        End If
        Dim SaupNo As String = Microsoft.VisualBasic.Right(cmbSaup.Text, 2)

        Ymd = Microsoft.VisualBasic.Format(Date.Now, "yyyyMMdd")
        ' Today's yyyyMMdd string goes through Val and the "0000-00-00" mask, which splits the
        ' eight digits 4-2-2 with dashes so the picker gets a dashed date.
        PaymentDatePicker.Text = Microsoft.VisualBasic.Format(Val(Ymd), "0000-00-00")


        '제출할 DB가 존재하지 않으면 생성한다.
        If TableExist(myCon, "", WSREC.DBDir, "payslist", False) = False Then
            Call TableCreate(myCon, "", WSREC.DBDir, "payslist")
        End If
        '제출완료한 내역을 담는 DB
        If TableExist(myCon, "", WSREC.DBDir, "payadded", False) = False Then
            Call TableCreate(myCon, "", WSREC.DBDir, "payadded")
        End If

        '자료연계 전송내역(ymd별로 관리)
        If TableExist(myCon, "", WSREC.DBDir, "paysubmit", False) = False Then
            Call TableCreate(myCon, "", WSREC.DBDir, "paysubmit")
        End If

        Call MakeDir()
        Call ChasuComboAdd(cmbChasu)
        ' The year combo is seeded from the first four characters of the picker's value read as
        ' text.
        Call YearComboAdd(Microsoft.VisualBasic.Left(PaymentDatePicker.Value, 4), YearSelector)
        chkBoHeom.Checked = True
        '이건 계속 체크상태를 유지해야하는 사항이므로 체크표시를 감추어 버린다.
        chkBoHeom.Visible = False

        ' In Load this only warns and focuses the field; the same check in BtnSave_Click aborts
        ' the save.
        If Microsoft.VisualBasic.Left(lblDamdangTel.Text, 1) <> "0" Then
            Call modCommon.Msg("담당자 전화번호를 지역번호 포함하여 입력하십시오!", MessageBoxButtons.OK, 1, "")
            lblDamdangTel.Focus()
        End If

        ' And binds tighter than Or, so this reads (not 02 and fourth char neither digit nor '-')
        ' Or (02 and third char neither digit nor '-'); "031-123" passes, "031.123" and "02.1234"
        ' raise the message.
        If Microsoft.VisualBasic.Left(lblDamdangTel.Text, 2) <> "02" And Not IsNumeric(Microsoft.VisualBasic.Mid(lblDamdangTel.Text, 4, 1)) And (Microsoft.VisualBasic.Mid(lblDamdangTel.Text, 4, 1) <> "-") Or (Microsoft.VisualBasic.Left(lblDamdangTel.Text, 2) = "02" And Not IsNumeric(Microsoft.VisualBasic.Mid(lblDamdangTel.Text, 3, 1)) And (Microsoft.VisualBasic.Mid(lblDamdangTel.Text, 3, 1) <> "-")) Then
            Call modCommon.Msg("전화번호와 지역번호를 구분하는 기호는 '-'로만 사용할 수 있습니다.", MessageBoxButtons.OK, 1, "")
        End If

        IncludeRegionalCheck.Checked = True
        '화면 Security
        pusrR.plogAuto = LoginLogInsert(pusrR, "소득공제자료제출")
        firstCheck = True
    End Sub


    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        ' The branch depends on the tab's text matching these labels exactly; on "수납이동" and "자료제출"
        ' Save does nothing.
        Select Case panelmain.SelectedTab.ToString()
            Case "수납이동" '이동/복구 과정을 거침
            Case "자료입력"
                If TabPayAdd.SelectedTabIndex = 0 Then
                    Call PayAddSave(0)   '패드에 자료추가
                Else
                    Call PayAddSave(1)   '차트에 자료추가
                End If
            Case "자료집계"
                If Microsoft.VisualBasic.Left(lblDamdangTel.Text, 1) <> "0" Then
                    Call modCommon.Msg("담당자 전화번호를 지역번호 포함하여 입력하십시오!", MessageBoxButtons.OK, 1, "")
                    lblDamdangTel.Focus()
                    Exit Sub
                End If

                If Microsoft.VisualBasic.Left(lblDamdangTel.Text, 2) <> "02" And Not IsNumeric(Microsoft.VisualBasic.Mid(lblDamdangTel.Text, 4, 1)) And (Microsoft.VisualBasic.Mid(lblDamdangTel.Text, 4, 1) <> "-") Or (Microsoft.VisualBasic.Left(lblDamdangTel.Text, 2) = "02" And Not IsNumeric(Microsoft.VisualBasic.Mid(lblDamdangTel.Text, 3, 1)) And (Microsoft.VisualBasic.Mid(lblDamdangTel.Text, 3, 1) <> "-")) Then
                    Call modCommon.Msg("전화번호와 지역번호를 구분하는 기호는 '-'로만 사용할수 있습니다", MessageBoxButtons.OK, 1, "")
                    Exit Sub
                End If

                ' The label totals are copied into form-level fields before DataSave runs. Clear
                ' runs only when DataSave returns True, so a failed save leaves the entries on
                ' screen.
                AllGunsu = lblGunsu.Text
                AllSunapHap = lblSunap.Text
                AllBigupHap = lblBigupChong.Text

                If DataSave("0") = True Then
                    Call Clear()
                End If
            Case "자료제출"
        End Select
    End Sub

    Private Sub BtnDelete_Click(sender As Object, e As EventArgs) Handles BtnDelete.Click
        Dim payAdd As payAddpage
        payAdd = New payAddpage

        ' The site combo text is read by fixed positions: characters 1-12 give the site number,
        ' 16-23 the care-institution code and 27-28 the site code, so the combo text format must
        ' not shift.
        payAdd.Saup = Microsoft.VisualBasic.Mid(cmbSaup.Text, 27, 2)
        payAdd.SaupNO = NumericConcat(Microsoft.VisualBasic.Left(cmbSaup.Text, 12))
        payAdd.Yoyangkiho = NumericConcat(Microsoft.VisualBasic.Mid(cmbSaup.Text, 16, 8))
        payAdd.Yy = Microsoft.VisualBasic.Left(YearSelector.Text, 4)

        Select Case panelmain.SelectedTab.ToString()
            Case "수납이동"
            Case "자료입력"
                If TabPayAdd.SelectedTabIndex = 0 Then  'pad에서 
                    payAdd.Ymd = Microsoft.VisualBasic.Format(dtpYmd.Value, "yyyyMMdd")                        '해당날짜에 대한 자료만 삭제
                    With sprPaySList.ActiveSheet
                        ' When the list has rows, the active row's column 2 (dashes removed) must
                        ' equal the picker date. This stops a delete for a date that was not
                        ' picked by double-click. An empty list skips the check.
                        If .RowCount > 0 Then
                            If Replace(.Cells(.ActiveRowIndex, 2).Value, "-", "") <> payAdd.Ymd Then
                                Call modCommon.Msg("더블 클릭하여 날짜를 선택한 후 삭제해 주십시오.!!", MessageBoxButtons.OK, 1, "")
                                Exit Sub
                            End If
                        End If
                    End With
                    Call DeleteSunap(payAdd.Saup, payAdd.Yy, payAdd.Ymd, payAdd.SaupNO, payAdd.Yoyangkiho)  '해당날짜에 대한 복구
                Else
                    Dim strChart As String

                    strChart = Microsoft.VisualBasic.Trim(lblChart.Text)
                    ' A blank chart label deletes nothing and also skips ClearPA.
                    If Microsoft.VisualBasic.Trim(strChart) <> "" Then
                        Call DeleteChart(payAdd.Saup, payAdd.Yy, strChart, payAdd.SaupNO, payAdd.Yoyangkiho)
                    Else
                        Exit Sub
                    End If
                End If

                Call ClearPA("1")

            Case "자료집계"
                Call Delete()
                Call Clear()
            Case "자료제출"
        End Select
    End Sub

    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        Select Case panelmain.SelectedTab.ToString()
            Case "수납이동"
            Case "자료입력"
                Call ClearPA("1")
            Case "자료집계"
                Call Clear()
                ' Cancelling on the count tab also resets SubmitChange and hides lblReTotal.
                SubmitChange = False
                lblReTotal.Visible = False
            Case "자료제출"
                Call ClearSm()
        End Select
    End Sub

    Private Sub TabDataMove_Click(sender As Object, e As EventArgs) Handles TabDataMove.Click
        cmbSaup.Enabled = False
        optAll.Checked = True
        ' This tab uses SaupComboAdd on cmbSaup1 instead of SaupComboAdd1. If that fails, the exit
        ' leaves the date pickers and grids as they were.
        If SaupComboAdd(cmbSaup1) = False Then
            cmbSaup1.Enabled = False
            Exit Sub
        Else
            cmbSaup1.SelectedIndex = 0
            If cmbSaup1.Items.Count < 2 Then
                cmbSaup1.Enabled = False
            End If
        End If
        Dim SaupNo As String = Microsoft.VisualBasic.Mid(cmbSaup1.Text, 27, 2)
        Dim Ymd As String = Microsoft.VisualBasic.Format(Date.Now, "yyyyMMdd")
        ' The move range is copied from the start and end pickers each time the tab is opened.
        dtpSymd.Value = StartDatePicker.Value
        dtpEymd.Value = EndDatePicker.Value
        sprPaySubmit1.Sheets(0).RowCount = 0
        sprPaySubmit2.Sheets(0).RowCount = 0
        lblError.Text = ""
        gbDetail.Visible = False
    End Sub

    Private Sub TabDataInput_Click(sender As Object, e As EventArgs) Handles TabDataInput.Click
        cmbSaup.Enabled = True '사업장을 활성화
        If cmbSaup.Items.Count < 2 Then
            cmbSaup.Enabled = False
        End If
        Dim SaupNo As String = Microsoft.VisualBasic.Right(cmbSaup.Text, 2)
        Dim Ymd1 As String = Replace(StartDatePicker.Value, "-", "")
        dtpYmd.Value = StartDatePicker.Value

        ' DataLoad and SaupLoad both run on every click of this tab, so the entry grid and the
        ' site totals are reloaded each time.
        Call DataLoad() '입력자료 화면에 내용 뿌려준다.
        Call SaupLoad(SaupNo) '사업장별 합계 화면에 내용 뿌려준다.

        sprPaySubmit1.Sheets(0).RowCount = 0
        sprPaySubmit2.Sheets(0).RowCount = 0
        lblError.Text = ""
        gbDetail.Visible = False
    End Sub

    Private Sub TabDataCount_Click(sender As Object, e As EventArgs) Handles TabDataCount.Click
        Dim SaupNo As String = Microsoft.VisualBasic.Right(cmbSaup.Text, 2) '사업장번호 추출
        If cmbSaup.Items.Count < 2 Then
            cmbSaup.Enabled = False
        Else
            cmbSaup.Enabled = True
        End If
        Call SaupLoad(SaupNo)

        ' Only the second grid is cleared here; the first keeps its rows.
        sprPaySubmit2.Sheets(0).RowCount = 0
    End Sub

    Private Sub TabDataSend_Click(sender As Object, e As EventArgs) Handles TabDataSend.Click
        Dim SaupNo As String
        Dim symd As String

        cmbSaup.Enabled = True '사업장을 활성화
        If cmbSaup.Items.Count < 2 Then
            cmbSaup.Enabled = False
        End If
        SaupNo = Microsoft.VisualBasic.Right(cmbSaup.Text, 2)
        symd = Replace(StartDatePicker.Value, "-", "")
        Call SaupLoad(SaupNo) '사업장별 합계 화면에 내용 뿌려준다.
        ' The submit-round combo is refilled on each visit to this tab.
        Call ChasuComboAdd(cmbSmChasu)

        sprPaySubmit1.Sheets(0).RowCount = 0

        lblError.Text = ""
        gbDetail.Visible = False
    End Sub



    Private Sub cmdButton_Click(sender As Object, e As EventArgs) Handles cmdButton.Click
        Dim LogAuto As Integer
        ' Application.DoEvents lets queued clicks run, so _isSearching together with the disabled
        ' button keeps payMove from being started twice.
        If _isSearching = False Then
            _isSearching = True
            cmdButton.Enabled = False
            Application.DoEvents()

            ' LogAuto starts at 0, so the "s" call inserts a row and gets its key back by
            ' reference. The "e" call then updates that row; if the key comes back 0, the end call
            ' inserts a second row instead.
            Call SunapMoveLogSave("s", LogAuto)

            Call payMove()

            cmdButton.Enabled = True
            _isSearching = False

            Call SunapMoveLogSave("e", LogAuto)
        End If
    End Sub

    ''' <summary>
    ''' Auto decides the action: 0 inserts a start row, and any other value stamps the end date and
    ''' time on row ps_auto = Auto. Gubun is not read.
    ''' </summary>
    Private Sub SunapMoveLogSave(ByVal Gubun As String, Optional ByRef Auto As Integer = 0)
        Dim StSql As String

        If TableExist(myCon, "", WSREC.DBDir, "paysubmitlog", False) = False Then
            Call TableCreate(myCon, "", WSREC.DBDir, "paysubmitlog")
        End If

        Dim compName = My.Computer.Name
        If Auto = 0 Then
            ' The computer name and user ID go through MySqlHelper.EscapeString. Dates and times
            ' come from the server's Now(), so they follow the database clock, not the local PC.
            StSql = String.Format(" INSERT INTO paysubmitlog (ps_auto, ps_computer, ps_symd, ps_stime, ps_eymd, ps_etime, ps_user, ps_etc1, ps_etc2, ps_etc3) 
               VALUES ('', '{0}',  DATE_FORMAT(Now(),'%Y%m%d'), DATE_FORMAT(now(),'%H%i%s'), '', '', '{1}', '', '', '') ",
               MySqlHelper.EscapeString(compName), MySqlHelper.EscapeString(pusrR.ID))

            Call My_EXECUTE(myCon, StSql, WSREC.DBDir, Auto)
        Else
            StSql = String.Format(" UPDATE paysubmitlog SET ps_eymd = DATE_FORMAT(Now(),'%Y%m%d'), ps_etime = DATE_FORMAT(now(),'%H%i%s')
               WHERE ps_auto = {0}", Auto)

            Call My_EXECUTE(myCon, StSql, WSREC.DBDir)
        End If
    End Sub

    ''' <summary>
    ''' Text columns are joined with "" before Trim so that DBNull becomes an empty string. The
    ''' cash, card and cashyong columns are converted with CDbl, and aSunap is their sum (10000 +
    ''' 5000 + 2000 = 17000).
    ''' </summary>
    Private Function paRecordSetting(dR As DataRow) As payAddedRecord
        Dim paR As payAddedRecord

        paR = New payAddedRecord
        paR.No = 0
        paR.Saup = Trim(dR("sn_saup") & "")
        paR.Ymd = Trim(dR("sn_ymd") & "")
        paR.Chart = Trim(dR("sn_chart") & "")
        paR.Suname = Trim(dR("wj_csuname") & "")
        paR.encType = Trim(dR("wj_enctype") & "")
        ' The resident number is stored encrypted, and the value in wj_enctype selects how
        ' DecryptValue reads it.
        paR.Jumin = DecryptValue(Trim(dR("wj_jumin") & ""), paR.encType)
        paR.Sunapgu = Trim(dR("sn_sunapgu") & "")
        paR.Yuhyung = Trim(dR("sn_yuhyung") & "")
        paR.motherJumin = Replace(Trim(dR("wj_etc3") & ""), "-", "")
        paR.Fymd = Trim(dR("sn_fymd") & "")
        paR.Jiyeok = "0"
        paR.snType = Trim(dR("sn_etc7") & "")
        paR.Cash = CDbl(dR("cash"))
        paR.Card = CDbl(dR("card"))
        paR.CashYong = CDbl(dR("cashyong"))
        paR.aSunap = paR.Cash + paR.Card + paR.CashYong
        paR.Bigup = CDbl(dR("bigup"))
        paR.Status = ""
        paR.Etc1 = ""
        ' Etc2 and Etc3 come from the WKSREC entry chosen by the row's site code, stripped to
        ' digits.
        paR.Etc2 = NumericConcat(WKSREC(paR.Saup).SaupNo)
        paR.Etc3 = NumericConcat(WKSREC(paR.Saup).Yoyangno)
        paR.Etc4 = ""
        paR.Etc5 = ""
        paR.SnKumak1 = Trim(dR("sn_kumak1") & "")


        ' The "0" set earlier is always overwritten: type "04" is looked up through jiyeokSeek,
        ' "05" gives "0" and anything else gives "2".
        Select Case Trim(paR.Yuhyung)
            Case "04"
                paR.Jiyeok = jiyeokSeek(paR.Chart, paR.Yuhyung, paR.Fymd)
            Case "05"
                paR.Jiyeok = "0"
            Case Else
                paR.Jiyeok = "2"
        End Select

        ' When babyCheck returns "1", the mother's number (dashes removed above) replaces the
        ' patient's number for the checks below.
        paR.Baby = babyCheck(paR.Jumin)
        If Trim(paR.Baby) = "1" Then
            paR.Jumin = paR.motherJumin
        End If

        ' A seventh character of 5 to 8 sends the number to IsForeignerNum, any other to
        ' IsJuminNum. A number that fails its check is flagged with Etc4 = "1" and is not
        ' rejected.
        Select Case Mid(paR.Jumin, 7, 1)
            Case "5", "6", "7", "8"
                If Not IsForeignerNum(paR.Jumin) Then
                    paR.Etc4 = "1"
                End If
            Case Else
                If Not IsJuminNum(paR.Jumin) Then
                    paR.Etc4 = "1"
                End If
        End Select


        paR.Gubun = Trim(dR("sn_etc6") & "")
        paR.Num1 = Trim(dR("sn_num1") & "")
        paR.Num2 = Trim(dR("sn_num2") & "")
        ' kiSunp adds the three ki columns before CDbl, giving one total separate from aSunap.
        paR.kiSunp = CDbl(dR("kicash") + dR("kicashyong") + dR("kicard"))

        Return paR
    End Function

End Class
