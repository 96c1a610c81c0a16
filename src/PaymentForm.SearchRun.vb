' Runs a payment search for the form and shows its totals. cmdOK_Click checks the user's
' permission and the inputs through PrintSetup, which fills Criteria. It then clears the sheets
' and total labels and branches on cmbItem.SelectedIndex to MisuTotal, SunapSayuList or
' YearGaesan. YearGaesan walks each year from the start year to the end year, uses Set_FLymd to
' clip the date range and magam codes to that year, and calls the query routine for the selected
' item. The shared flags SearchCancel and Searching let a second click or the chart filter
' checkbox interact with a running search, and ChongR collects the figures shown at the end.
Imports FarPoint.Win.Spread
Imports pelnodexModCommon
Imports pelnodexModCommon.modCommon
Imports DevComponents.DotNetBar
Imports pelnodexControls
Imports pelnodexVarSetup
Imports pelnodexModComSpread
Imports MySql.Data.MySqlClient

Partial Public Class PaymentForm
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' The same button both starts and cancels a search. If cmdOK.Checked is true when clicked, a
    ''' run begins and the button is relabelled 취소. Otherwise SearchCancel is raised so YearGaesan
    ''' stops before its next year, and the handler returns at once.
    ''' </summary>
    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        Dim i As Integer
        Dim SayuJinChalPowerPoint As String
        Dim 버튼초기화 As New GubunHandler(Of String)(
        Sub(Gubun As String)
            Select Case Gubun
                Case "시작"
                    cmdOK.Text = Gubun + " &S"
                    cmdOK.Symbol = ChrW(&HF01D)
                    cmdOK.Checked = False
                Case "취소"
                    cmdOK.Text = Gubun + " &C"
                    cmdOK.Symbol = ChrW(&HF01E)
            End Select
        End Sub)

        ' The permission check comes before any button state changes, so a refused user leaves the
        ' button as it was.
        If _currentUser.aSelect <> "1" Then
            Msg("해당 사용자(" + _currentUser.ID + ")는 조회 권한이 없습니다." + vbCr +
                "관리자에게 문의하십시오.", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        현금통장수납분리 = clsBaseList.Exists("수납대장", "통장수납분리표시")

        If cmdOK.Checked Then
            SearchCancel = False
            버튼초기화.Invoke("취소")
        Else
            SearchCancel = True
            버튼초기화.Invoke("시작")
            Exit Sub
        End If

        If ChkChartFilter.Checked = True And Trim(txtChart.Text) = "" Then
            Msg("차트번호를 선택하세요.!!!", MessageBoxButtons.OK, 1, "")
            버튼초기화.Invoke("시작")
            txtChart.Focus()
            Exit Sub
        End If

        ' PrintSetup must succeed first because the table names and year ranges below are all
        ' derived from the Criteria dates it writes.
        If Not PrintSetup() Then
            버튼초기화.Invoke("시작")
            Exit Sub
        End If
        ' Only the start year table and, if different, the end year table are passed here.
        ' YearGaesan checks every year in between itself and skips years whose table is absent.
        Call TableExist(myCon, "sunap", WSREC.DBDir, "sn" + Strings.Left(Criteria.StartYmd, 4), True)
        If Strings.Left(Criteria.StartYmd, 4) <> Strings.Left(Criteria.EndYmd, 4) Then
            Call TableExist(myCon, "sunap", WSREC.DBDir, "sn" + Strings.Left(Criteria.EndYmd, 4), True)
        End If
        Call TableExist(myCon, "", WSREC.DBDir, "tongjang", True)

        Call SprClear({0, 1, 2, 3, 4, 5, 6})

        lblChongCard.Text = ""
        lblChongCash.Text = ""
        lblCount1.Text = ""
        lblChongSunapKumak.Text = ""
        lblChongCashYong.Text = ""
        lblChongTong.Text = ""
        ' A fresh ChongR is created so totals from the previous search do not leak into this one.
        ChongR = New ChongRecord

        Select Case cmbItem.SelectedIndex
            Case 3 '미수
                Searching = True
                Call MisuTotal()
                Bar.Visible = False
                Searching = False
                버튼초기화.Invoke("시작")
                Exit Sub

            Case 4 '사유별 집계
                Searching = True
                SayuJinChalPowerPoint = Strings.Left(CategoryCombo.Text, 2)
                ' This is a plain string comparison on the two character prefix. Blank or out of
                ' range codes such as "10" (greater than "09") fall back to "00".
                If Trim(SayuJinChalPowerPoint) = "" Or (Trim(SayuJinChalPowerPoint) < "01" Or Trim(SayuJinChalPowerPoint) > "09") Then
                    SayuJinChalPowerPoint = "00"
                End If
                Call SunapSayuList(Criteria.StartYmd, Criteria.EndYmd, SayuJinChalPowerPoint)
                Bar.Visible = False
                Searching = False
                버튼초기화.Invoke("시작")
                Exit Sub

            Case Else
                ' Prefix "00" runs YearGaesan once for each code 4 through 9, each formatted with
                ' "00". A blank prefix passes an empty type, and any other prefix is normalised to
                ' two digits.
                If Trim(Strings.Left(CategoryCombo.Text, 2)) = "00" Then '일부보험
                    For i = 4 To 9
                        SayuJinChalPowerPoint = CStr(i)
                        SayuJinChalPowerPoint = Format(myVal(SayuJinChalPowerPoint), "00")
                        Call YearGaesan(Criteria.StartYmd, Criteria.EndYmd, SayuJinChalPowerPoint)
                    Next
                Else
                    If Trim(Strings.Left(CategoryCombo.Text, 2)) = "" Then
                        Call YearGaesan(Criteria.StartYmd, Criteria.EndYmd, "")
                    Else
                        SayuJinChalPowerPoint = Format(myVal(Strings.Left(CategoryCombo.Text, 2)), "00")
                        Call YearGaesan(Criteria.StartYmd, Criteria.EndYmd, SayuJinChalPowerPoint)
                    End If
                End If

                Bar.Visible = False

                ' On cancel the result sheet is emptied and the handler returns before any total
                ' labels are filled.
                If SearchCancel = True Then
                    SearchCancel = False
                    ResultSheet.ActiveSheet.RowCount = 0
                    Msg("검색이 취소되었습니다.", MessageBoxButtons.OK, 1, "")
                    Exit Sub
                End If

                버튼초기화.Invoke("시작")

        End Select

        Select Case cmbItem.SelectedIndex
            Case 0  '총괄
                Dim sh As SheetView = ResultSheet.Sheets(0)
                Dim r As Integer

                ' Totals are read from the last data row only when a chart number is entered. In
                ' that row the "NO" column supplies the count and the "차트번호" column supplies the
                ' amount. Non-numeric cells leave the fresh ChongR values untouched.
                If Trim(txtChart.Text) <> "" And sh.GetLastNonEmptyRow(NonEmptyItemFlag.Data) > -1 Then
                    r = sh.GetLastNonEmptyRow(NonEmptyItemFlag.Data)
                    If IsNumeric(CellX(sh, r, "현금수납").Value) Then ChongR.CashGaesan = CellX(sh, r, "현금수납").Value
                    If IsNumeric(CellX(sh, r, "현금영수증").Value) Then ChongR.CashYongGaesan = CellX(sh, r, "현금영수증").Value
                    If IsNumeric(CellX(sh, r, "카드수납").Value) Then ChongR.CardGaesan = CellX(sh, r, "카드수납").Value
                    If IsNumeric(CellX(sh, r, "통장입금").Value) Then ChongR.TongJangGaesan = CellX(sh, r, "통장입금").Value
                    If IsNumeric(CellX(sh, r, "NO").Value) Then ChongR.SuGaesan = CellX(sh, r, "NO").Value
                    If IsNumeric(CellX(sh, r, "차트번호").Value) Then ChongR.KumakGaesan = CellX(sh, r, "차트번호").Value
                End If
                ' Each label shows amount, then count, for example 12345 and 3 become "12,345/ 3".
                lblChongCard.Text = Format(ChongR.CardGaesan, "#,##0") + "/ " + Format(ChongR.CardCnt, "#,##0")
                lblChongCash.Text = Format(ChongR.CashGaesan, "#,##0") + "/ " + Format(ChongR.CashCnt, "#,##0")
                lblChongCashYong.Text = Format(ChongR.CashYongGaesan, "#,##0") + "/ " + Format(ChongR.CashYongCnt, "#,##0")
                lblChongTong.Text = Format(ChongR.TongJangGaesan, "#,##0") + "/ " + Format(ChongR.TongJangCnt, "#,##0")
                lblCount1.Text = CStr(ChongR.SuGaesan)
                lblChongSunapKumak.Text = Format(ChongR.KumakGaesan, "#,##0 ")
                sh = Nothing
            Case 2   '미수총괄
                ' The "#,###" format renders zero as an empty label rather than "0".
                lblMsCard.Text = Format(ChongR.CardGaesan, "#,###")
                lblMsCash.Text = Format(ChongR.CashGaesan, "#,###")
                lblMsCashyong.Text = Format(ChongR.CashYongGaesan, "#,###")
                lblMsTong.Text = Format(ChongR.TongJangGaesan, "#,###")
                lblMsCount.Text = CStr(ChongR.MsCount)
                lblMsSunapCount.Text = CStr(ChongR.MisuCount)
                lblMsSunap.Text = Format(ChongR.KumakGaesan, "#,###")
                lblMisuBalKum.Text = Format(ChongR.MisuKumak, "#,###")
        End Select

        If ResultSheet.ActiveSheet.GetLastNonEmptyRow(NonEmptyItemFlag.Data) = -1 Then
            Msg("자료가 없습니다.!!!", MessageBoxButtons.OK, 1, "")
        End If

    End Sub

    ''' <summary>
    ''' Clips the overall range to one year and picks the magam codes for its ends. With a range of
    ''' 20230315 to 20240210, year 2023 gives 20230315 to 20231231 with SMagam from cmbSMagam and
    ''' EMagam "3". Year 2024 gives 20240101 to 20240210 with SMagam "1" and EMagam from cmbEMagam.
    ''' Middle years get the full year with "1" and "3".
    ''' </summary>
    Private Sub Set_FLymd(ByRef Fymd As String, ByRef Lymd As String,
                            ByRef SMagam As String, ByRef EMagam As String,
                            StartYmd As String, EndYmd As String, LoopYear As String)
        Fymd = "" : Lymd = ""
        If LoopYear = Strings.Left(StartYmd, 4) Then
            Fymd = Trim(StartYmd)
            SMagam = Strings.Left(cmbSMagam.Text, 1)
        Else
            Fymd = Trim(LoopYear) & "0101"
            SMagam = "1"
        End If
        If LoopYear = Strings.Left(EndYmd, 4) Then
            Lymd = Trim(EndYmd)
            EMagam = Strings.Left(cmbEMagam.Text, 1)
        Else
            Lymd = Trim(LoopYear) & "1231"
            EMagam = "3"
        End If
    End Sub

    Public Sub YearGaesan(StartYmd As String, EndYmd As String, Yuhyung As String, Optional Auto As Boolean = False)
        Dim i As Integer
        Dim Fymd As String, Lymd As String, SMagam As String, EMagam As String
        Dim SYear As String, EYear As String, iWeibGu As String
        Dim sYear_int As Integer

        SYear = Strings.Left(StartYmd, 4)
        EYear = Strings.Left(EndYmd, 4)

        ' Yuhyung is normalised to two characters so the "07" and "08" checks and the downstream
        ' queries see a consistent code.
        Yuhyung = Format(myVal(Yuhyung), "00")
        iWeibGu = "0"
        If Trim(Yuhyung) = "07" Or Trim(Yuhyung) = "08" Then
            iWeibGu = csCombo.SelectedValue(SubCategoryCombo, 0)
            If Trim(iWeibGu) < "1" Or Trim(iWeibGu) > "2" Then iWeibGu = "0" '1 외래 2 입원 '0 모두
        End If

        ' y accumulates across all years and is passed into SnQuery each year, so one total row
        ' can be inserted after the loop.
        Dim y As New snTotalRecord
        y.Initialize()

        sYear_int = CInt(Val(SYear))
        For i = sYear_int To CInt(Val(EYear))
            Fymd = "" : Lymd = "" : SMagam = "" : EMagam = ""
            ' Cancellation is only noticed between years. Exiting here also skips the final total
            ' insertion.
            If SearchCancel Then Exit Sub

            Searching = True
            ' The False argument is used only to test for the table, and years without a table are
            ' skipped silently.
            If TableExist(myCon, "sunap", WSREC.DBDir, "sn" & CStr(i), False) Then
                Call Set_FLymd(Fymd, Lymd, SMagam, EMagam, StartYmd, EndYmd, CStr(i))
                Select Case cmbItem.SelectedIndex
                    'TYPE 총괄 (0)
                    Case 0
                        If Auto Then
                            Call SumQuery(CStr(i), Fymd, Lymd, SMagam, EMagam, Yuhyung)
                        Else
                            Call SnQuery(CStr(i), Fymd, Lymd, SMagam, EMagam, Yuhyung, iWeibGu, y)
                        End If
                    Case 1  '요양사업자
                        Call SumQuery(CStr(i), Fymd, Lymd, SMagam, EMagam, Yuhyung)
                    'TYPE 미수 (2)
                    Case 2
                        Call MsQuery_misu(CStr(i), StartYmd, EndYmd, Fymd, Lymd, SMagam, EMagam, CStr(SnChart), Yuhyung)
                        Call MsQuery_sunap(CStr(i), StartYmd, EndYmd, Fymd, Lymd, SMagam, EMagam, CStr(SnChart), Yuhyung)
                        ' The miss view is forced onto sheet index 2 after each year's two
                        ' queries.
                        ResultSheet.ActiveSheetIndex = 2
                    Case 5
                        Call TongQuery(CStr(i), Fymd, Lymd, SMagam, EMagam, Yuhyung)
                End Select
                Searching = False
            End If

        Next

        ' The total row is written only for item 0 in a manual (non-Auto) run, matching the years
        ' in which SnQuery fed y.
        Select Case cmbItem.SelectedIndex
            Case 0
                If Not Auto Then Call spreadInsertWithTotal("t", y)
        End Select

    End Sub

    ''' <summary>
    ''' Validates the dialog and fills Criteria. On a False return, Criteria may already be partly
    ''' updated with Saup or JinArr, but its dates are written only on success.
    ''' </summary>
    Private Function PrintSetup() As Boolean
        If Not IsDate(EndDate.Value) Then
            Msg("마지막일자를 확인하세요.!!!", MessageBoxButtons.OK, 1, "")
            EndDate.Focus()
            Return False
        End If

        ' Only the selected option's field is validated. If neither optSaup nor optJinchal is
        ' checked, no business or room filter is required.
        If optSaup.Checked Then
            Criteria.Saup = Strings.Left(cmbGubun.Text, 2)
            If Trim(Criteria.Saup) = "" Then
                Msg("사업자를 확인하세요.", MessageBoxButtons.OK, 1, "")
                cmbGubun.Focus()
                Return False
            End If
        ElseIf optJinchal.Checked Then
            Criteria.JinArr = cmbJinchal.SelectedArr(0, False)
            If Criteria.JinArr Is Nothing OrElse Criteria.JinArr.Length = 0 Then
                Msg("진찰실을 확인하세요.", MessageBoxButtons.OK, 1, "")
                cmbGubun.Focus()
                Return False
            End If
        End If

        ' Weibgu is "1" when optIb is checked and "2" in every other case.
        If optIb.Checked Then
            Criteria.Weibgu = "1"
        Else
            Criteria.Weibgu = "2"
        End If
        ' Dates are stored as yyyyMMdd strings, so Strings.Left(…, 4) elsewhere yields the year.
        Criteria.StartYmd = Format(dtiSymd.Value, "yyyyMMdd")
        Criteria.EndYmd = Format(EndDate.Value, "yyyyMMdd")
        Return True

    End Function

    ''' <summary>
    ''' Looks up the name for a chart number, returning "" when no wj row matches. Appending ""
    ''' converts a DBNull column into an empty string before Trim. Only the first matching row is
    ''' used.
    ''' </summary>
    Private Function SunameSeek(Chart As String) As String
        Dim s As String
        Dim Dt As DataTable

        s = " SELECT wj_suname FROM wj "
        ' The chart value is escaped, and Nothing is turned into "" before escaping.
        s = s & " WHERE wj_chart = '" & MySqlHelper.EscapeString(If(Chart, "")) & "' "
        Dt = My_SELECT(myCon, s, WSREC.DBDir)
        If Dt.Rows.Count = 0 Then
            SunameSeek = ""
        Else
            SunameSeek = Trim(Dt.Rows(0)("wj_suname") & "")
        End If
        Dt.Dispose() : Dt = Nothing
    End Function

    ''' <summary>
    ''' CheckedChanged fires for both the option being cleared and the one being set. Acting only on
    ''' the checked sender refills ReasonCombo once per switch, and nothing happens while the form
    ''' is still loading.
    ''' </summary>
    Private Sub optSayu_CheckedChanged(sender As Object, e As EventArgs) Handles optDcSayu.CheckedChanged, optMisuSayu.CheckedChanged
        If FormLoadChk = True Then
            If sender.Checked = False Then Exit Sub

            ComboSet(ReasonCombo, 0)
        End If

    End Sub

    ''' <summary>
    ''' Toggling the filter is refused during a search because it clears sheet 0 and the chart
    ''' inputs that the running search reads.
    ''' </summary>
    Private Sub chkWj_CheckedChanged(sender As Object, e As EventArgs) Handles ChkChartFilter.CheckedChanged
        If Searching Then
            Msg(" 조회중입니다!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        Call SprClear({0})
        txtChart.Text = ""
        txtSuname.Text = ""

        ' The chart search controls are shown only while filtering by chart is on. Focus moves to
        ' txtChart so the number can be typed straight away.
        If ChkChartFilter.Checked = True Then
            cmdSearch.Visible = True
            txtChart.Visible = True
            txtSuname.Visible = True
            txtChart.Focus()
        Else
            cmdSearch.Visible = False
            txtChart.Visible = False
            txtSuname.Visible = False
        End If

    End Sub
End Class
