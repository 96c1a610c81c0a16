' Runs the search filters of a payment ledger form. They decide which items each combo box holds,
' which result sheets and filter panels show, and how a chart number is picked. Choosing a report
' in cmbItem runs FormSet. FormSet shows only that report's sheets through SprVisible and one
' panel through PnlVisible, may reload ReasonCombo through ComboSet, and then clears every sheet.
' Several ComboSet branches query the database with values read from the date pickers and option
' buttons, so those controls must be set first. The option-button handlers do nothing while
' Searching is true. Both chart lookup paths end in WJBHResult.
Imports pelnodexModCommon
Imports DevComponents.DotNetBar.Controls

Partial Public Class PaymentForm
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Clears the items first, then picks the list by matching the control's Name. A combo matching
    ''' no branch is left empty. A Selectedidx of -1 keeps whatever selection the branch made. A
    ''' larger index is applied only if the list is long enough: 7 on the six-item cmbItem list is
    ''' ignored.
    ''' </summary>
    Private Sub ComboSet(CmbObj As ComboBoxEx, Optional Selectedidx As Integer = -1)
        With CmbObj
            .Items.Clear()
            Dim Ndx As String = .Name
            ' The start and end combos get the same three items in the same order, so an index
            ' means the same thing in both.
            If Ndx = cmbSMagam.Name Then
                .Items.AddRange({"1.심야2", "2.정 상", "3.심야1"})
            ElseIf Ndx = cmbEMagam.Name Then
                .Items.AddRange({"1.심야2", "2.정 상", "3.심야1"})
            ElseIf Ndx = CategoryCombo.Name Then
                .Items.AddRange({"   전    체", "00 유형별전체", "04 보    험", "05 의료급여", "06 일    반", "07 자    보", "08 산    재", "09 보험100%"})
                .SelectedIndex = 0
            ElseIf Ndx = cmbItem.Name Then
                .Items.AddRange({"수납대장", "유형별현황", "미수금대장", "현미수금", "사유별", "통장수납대장"})
                .SelectedIndex = 0
            ElseIf Ndx = cmbAlign.Name Then
                .Items.AddRange({"수납일자", "현금", "현금영수증", "카드", "비급여", "할인금액", "미수발생"})
                .SelectedIndex = 0
            ElseIf Ndx = cmbDuty.Name Then
                .Items.AddRange({"전체", "과세", "비과세"})
                .SelectedIndex = 0
            ElseIf Ndx = cmbUser.Name Then
                Dim Qry As String, ds As DataTable
                ' The staff list depends on the start date. Only users whose user_jungji is on or
                ' after dtiSymd, formatted as yyyyMMdd, are listed, so this must run again after
                ' the start date changes.
                Dim strYmd As String = Format(dtiSymd.Value, "yyyyMMdd")
                Qry = " SELECT user_name, user_id FROM member "
                Qry += " WHERE user_bu = '07' "
                Qry += " AND user_jungji >= '" & strYmd & "' "
                Qry += " ORDER BY user_name ASC "
                ds = modCommon.My_SELECT(modCommon.myCon, Qry, modCommon.WSREC.DBDir)
                ' The all entry is added before the rows, so index 0 always means every user, even
                ' when the query returns nothing.
                .Items.Add("전   체")
                If ds.Rows.Count > 0 Then
                    For Each dr As DataRow In ds.Rows
                        Dim strUser As String = Trim(dr("user_name") & "")
                        ' The name is padded with spaces to 50 characters before the id is
                        ' appended. A 4-character name gets 46 spaces, so the id starts at
                        ' character 51.
                        .Items.Add(strUser & Space(50 - Len(strUser)) & Trim(dr("user_id") & ""))
                    Next
                End If
            ElseIf Ndx = cmbGubun.Name Then
                ' With optSaup checked, cmbGubun lists the distinct doctor_saup values. Otherwise
                ' the doctor list goes into cmbJinchal, and the two combos swap visibility.
                If optSaup.Checked Then
                    cmbJinchal.Visible = False
                    cmbGubun.Visible = True
                    .Items.Add("00 전체사업자")
                    Dim Qry As String, ds As DataTable
                    Qry = " SELECT DISTINCT doctor_saup FROM doctor "
                    Qry += " ORDER BY doctor_saup ASC "
                    ds = modCommon.My_SELECT(modCommon.myCon, Qry, modCommon.WSREC.DBDir)
                    If ds.Rows.Count > 0 Then
                        For Each dr As DataRow In ds.Rows
                            .Items.Add(dr("doctor_saup") & " 사업자")
                        Next
                    Else
                        ' With no business rows the combo is disabled and the Sub leaves early, so
                        ' Selectedidx is not applied.
                        .Enabled = False
                        Exit Sub
                    End If
                Else
                    ' In this branch cmbGubun stays empty after the clear above, and cmbJinchal is
                    ' rebuilt instead.
                    JinchalComboSet()
                End If
            ElseIf Ndx = ReasonCombo.Name Then
                Dim Qry As String, ds As DataTable
                Dim strmagam As String
                ' The first two characters of kt_code pick the reason group: "24" when optMisuSayu
                ' is checked, else "23". Characters three and four become the reason number. Rows
                ' with "00" there are excluded because "00" is already the all entry.
                If optMisuSayu.Checked Then
                    strmagam = "24"
                Else
                    strmagam = "23"
                End If
                .Items.Add("00 전   체")
                Qry = " SELECT MID(kt_code, 3, 2) AS sayu, kt_myung FROM kt "
                Qry += " WHERE LEFT(kt_code, 2) = '" & strmagam & "' "
                Qry += " AND MID(kt_code, 3, 2) <> '00' "
                Qry += " ORDER BY kt_code ASC "
                ds = modCommon.My_SELECT(modCommon.myCon, Qry, modCommon.WSREC.DBDir)
                If ds.Rows.Count > 0 Then
                    For Each dr As DataRow In ds.Rows
                        .Items.Add(Trim(dr("sayu") & " " & Trim(dr("kt_myung"))))
                    Next
                End If
            ElseIf Ndx = cmbIbWesnGu.Name Then
                cmbIbWesnGu.Items.Clear()
                ' Four item sets depend on the kiosk flag, Setup199, and the claim company name
                ' and use flag. The last item appears only when the name is non-blank, Setup199 is
                ' "Y" and CIUse is "1". If no branch matches, the list stays empty.
                If WSREC.Kiosk And BaseListR.실손보험청구.CIcorpName <> "" And
                        WSREC.Setup199 = "Y" And BaseListR.실손보험청구.CIUse = "1" Then
                    cmbIbWesnGu.Items.Add("전체수납")
                    cmbIbWesnGu.Items.Add("원무과수납")
                    cmbIbWesnGu.Items.Add("키오스크수납")
                    cmbIbWesnGu.Items.Add("메디홈중간수납")
                ElseIf Not WSREC.Kiosk And BaseListR.실손보험청구.CIcorpName <> "" And
                        WSREC.Setup199 = "Y" And BaseListR.실손보험청구.CIUse = "1" Then
                    cmbIbWesnGu.Items.Add("전체수납")
                    cmbIbWesnGu.Items.Add("원무과수납")
                    cmbIbWesnGu.Items.Add("메디홈중간수납")
                ElseIf WSREC.Kiosk And (WSREC.Setup199 = "Y" Or
                        (BaseListR.실손보험청구.CIcorpName = "" Or BaseListR.실손보험청구.CIUse <> "1")) Then
                    cmbIbWesnGu.Items.Add("전체수납")
                    cmbIbWesnGu.Items.Add("원무과수납")
                    cmbIbWesnGu.Items.Add("키오스크수납")
                ElseIf WSREC.Kiosk And optWe.Checked And WSREC.KioskGubun = "2" Then
                    cmbIbWesnGu.Items.Add("전체수납")
                    cmbIbWesnGu.Items.Add("원무과수납")
                    cmbIbWesnGu.Items.Add("키오스크수납")
                End If


            End If
            If Selectedidx > -1 AndAlso .Items.Count > Selectedidx Then .SelectedIndex = Selectedidx
        End With
    End Sub

    Private Sub cmbItem_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbItem.SelectedIndexChanged
        ' Changes during form load are ignored. While a search runs, the change is refused with a
        ' message, and the sheets are left untouched.
        If FormLoadChk = False Then Exit Sub
        If Searching Then
            modCommon.Msg(" 조회중입니다!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If
        ' The same visibility rule for cmbIbWesnGu is repeated in optIb_CheckedChanged, so the two
        ' must be changed together.
        If optIb.Checked Then
            If cmbItem.SelectedIndex = 0 And ((WSREC.Kiosk And WSREC.Setup199 = "Y") Or (BaseListR.실손보험청구.CIcorpName <> "" And
                                                                                          BaseListR.실손보험청구.CIUse = "1")) Then
                cmbIbWesnGu.Visible = True
            Else
                cmbIbWesnGu.Visible = False
            End If
        ElseIf optWe.Checked Then
            If (cmbItem.SelectedIndex = 0) And WSREC.Kiosk And WSREC.KioskGubun = "2" Then
                cmbIbWesnGu.Visible = True
            Else
                cmbIbWesnGu.Visible = False
            End If
        End If
        FormSet(cmbItem.SelectedIndex)
    End Sub
    Private Sub FormSet(GubunIndex As Integer)
        ' Both check boxes are reset and the alignment controls hidden first. Only the first
        ' report turns the alignment controls back on, and only the second disables optJinchal and
        ' ChkChartFilter.
        ChkChartFilter.Checked = False
        ChkAuto.Checked = False
        lblAlign.Visible = False : cmbAlign.Visible = False : ChkAuto.Visible = False
        ChkChartFilter.Enabled = True : optJinchal.Enabled = True
        Select Case GubunIndex
            Case 0
                SprVisible(0)
                PnlVisible(pnlSunap)
                Me.Text = "수납대장"
                lblAlign.Visible = True : cmbAlign.Visible = True : ChkAuto.Visible = True
                Me.pnlMisuSelect.Visible = False
            Case 1
                SprVisible(1)
                PnlVisible(pnlYuhyung)
                Me.Text = "유형별수납현황"
                optJinchal.Enabled = False : ChkChartFilter.Enabled = False
                optSaup.Checked = True
                Me.pnlMisuSelect.Visible = False
            Case 2
                ' This report shows sheets 2 and 3 together but makes sheet 2 the active one.
                SprVisible(2, 3)
                PnlVisible(pnlMisu)
                ResultSheet.ActiveSheetIndex = 2
                Me.Text = "미수금대장"
                Me.pnlMisuSelect.Visible = True
            Case 3
                SprVisible(4)
                ' Passing Nothing hides all four filter panels.
                PnlVisible(Nothing)
                ResultSheet.ActiveSheetIndex = 4
                Me.Text = "현미수금 대장"
                Me.pnlMisuSelect.Visible = True
            Case 4
                SprVisible(5)
                PnlVisible(SayuPanel)
                ' The reason list is reloaded each time this report is chosen, with the all entry
                ' selected. That way it follows the current optMisuSayu state.
                ComboSet(ReasonCombo, 0)
                ResultSheet.ActiveSheetIndex = 5
                Me.Text = "사유별수납대장"
                Me.pnlMisuSelect.Visible = False
            Case 5
                SprVisible(6)
                PnlVisible(Nothing)
                ResultSheet.ActiveSheetIndex = 6
                Me.Text = "통장수납대장"
                Me.pnlMisuSelect.Visible = False
        End Select
        ' Every sheet is cleared, hidden ones included, so switching reports never shows rows from
        ' an earlier search.
        For i As Integer = 0 To ResultSheet.Sheets.Count - 1
            SprClear(i)
        Next

    End Sub
    Private Sub SprVisible(ParamArray Index() As Integer)
        For intS As Integer = 0 To ResultSheet.Sheets.Count - 1
            ' Sheets not named in Index are hidden. SprVisible(2, 3) leaves only sheets 2 and 3
            ' visible.
            If Index.Contains(intS) Then
                ResultSheet.Sheets(intS).Visible = True
            Else
                ResultSheet.Sheets(intS).Visible = False
            End If
        Next
    End Sub
    Private Sub PnlVisible(PnlObj As Object)
        Dim pnObj As Object
        For Each pnObj In {pnlSunap, pnlYuhyung, pnlMisu, SayuPanel}
            ' Panels are matched by Name. Passing Nothing hides every panel.
            If PnlObj Is Nothing OrElse pnObj.Name <> PnlObj.Name Then
                pnObj.Visible = False
            Else
                pnObj.Visible = True
            End If
        Next
    End Sub
    ''' <summary>
    ''' Only the total labels and sheet 0 are cleared here, not the other sheets.
    ''' </summary>
    Private Sub Clear()
        With Me
            lblChongCard.Text = "" : lblChongCash.Text = ""
            lblChongSunapKumak.Text = "" : lblCount1.Text = ""
            lblChongCashYong.Text = ""
        End With
        SprClear(0)
    End Sub
    Private Sub SprClear(ParamArray nSheet() As Integer)
        For i As Integer = 0 To UBound(nSheet)
            With ResultSheet.Sheets(nSheet(i))
                ' Clears the full row and column range of each listed sheet.
                .ClearRange(0, 0, .RowCount, .ColumnCount, False)
            End With
        Next
    End Sub
    Private Sub optSaup_CheckedChanged(sender As Object, e As EventArgs) Handles optSaup.CheckedChanged
        If Searching Then
            modCommon.Msg(" 조회중입니다!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If
        Clear()
        If optSaup.Checked Then
            ' With optSaup checked, index 1 selects the first business entry after the all entry.
            ' Otherwise ComboSet fills cmbJinchal instead, so cmbGubun stays empty and no index is
            ' set.
            ComboSet(cmbGubun, 1)
        Else
            ComboSet(cmbGubun, 0)
        End If
        ' Sheet 0's header must be updated after the option changes, because the meaning of its
        ' grouping column follows optJinchal.
        spreadSetting()
    End Sub
    Private Sub spreadSetting()
        With ResultSheet.Sheets(0)

            ' Columns are looked up by key, so sheet 0 must have columns keyed "진료실" and "진". The
            ' header text of "진" switches between 진료 and 사업.
            If optJinchal.Checked Then
                .Columns("진료실").Visible = False
                .ColumnHeader.Cells(0, .Columns("진").Index).Value = "진료"
            Else
                .Columns("진료실").Visible = True
                .ColumnHeader.Cells(0, .Columns("진").Index).Value = "사업"
            End If
        End With
    End Sub
    Private Sub JinchalComboSet()
        cmbJinchal.Items.Clear()
        cmbJinchal.Visible = True
        cmbGubun.Visible = False
        Dim INITDOCTOR As String = ""
        ' A doctor is listed if their doctor_ymd is on or before the end date and their
        ' doctor_jungji is blank or on or after the start date.
        Dim strSymd As String = String.Format("{0:yyyyMMdd}", dtiSymd.Value)
        Dim strEymd As String = String.Format("{0:yyyyMMdd}", EndDate.Value)
        Dim Qry As String = vbCrLf & "SELECT doctor_code, doctor_myung FROM doctor " & vbCrLf &
                            $"WHERE doctor_ymd <= '{strEymd}' " & vbCrLf &
                            $"AND (doctor_jungji = '' OR doctor_jungji >= '{strSymd}')" & vbCrLf &
                            "ORDER BY doctor_code ASC, doctor_ymd DESC "

        Dim ds As DataTable = modCommon.My_SELECT(modCommon.myCon, Qry, modCommon.WSREC.DBDir)

        If ds.Rows.Count > 0 Then
            Dim PreCode As String = ""
            ' Rows are sorted by code and then newest doctor_ymd first, so the first row for each
            ' code holds the latest name. PreCode skips the older rows. A code with two rows adds
            ' only the newer name.
            For Each dr As DataRow In ds.Rows
                Dim Code As String = Trim(dr("doctor_code") & "")
                Dim Item As String = Trim(dr("doctor_myung") & "")
                ' INITDOCTOR keeps the first code in sort order, and that entry is preselected
                ' below.
                If INITDOCTOR = "" Then INITDOCTOR = Code

                If PreCode <> Code Then
                    cmbJinchal.Items.Add(Code & " " & Item, {Code})
                    PreCode = Code
                End If
            Next
        End If
        ds.Dispose() : ds = Nothing

        If cmbJinchal.Items.Count() > 0 Then
            cmbJinchal.SelectedArr(, False, INITDOCTOR) = True
            cmbJinchal.TextSet()
        End If
    End Sub
    Private Sub optIb_CheckedChanged(sender As Object, e As EventArgs) Handles optIb.CheckedChanged
        If Searching Then
            modCommon.Msg(" 조회중입니다!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If
        Clear()
        If optIb.Checked Then
            ' Criteria.Weibgu is set to "1" for optIb and "2" for the other option, before the
            ' visibility check.
            Criteria.Weibgu = "1"
            If cmbItem.SelectedIndex = 0 And
                ((WSREC.Kiosk And WSREC.Setup199 = "Y") Or (BaseListR.실손보험청구.CIcorpName <> "" And
                                                              BaseListR.실손보험청구.CIUse = "1")) Then
                cmbIbWesnGu.Visible = True
            Else
                cmbIbWesnGu.Visible = False
            End If
        Else
            Criteria.Weibgu = "2"
            If (cmbItem.SelectedIndex = 0) And WSREC.Kiosk And WSREC.KioskGubun = "2" Then
                cmbIbWesnGu.Visible = True
            Else
                cmbIbWesnGu.Visible = False
            End If
        End If
    End Sub

    Private Sub cmdSearch_Click(sender As Object, e As EventArgs) Handles cmdSearch.Click
        ' The search class is loaded by reflection and called late-bound. InjukSearch fills rtn,
        ' and a blank rtn means nothing was chosen.
        Dim strCall As Object = modCommon.DllReflection("pelnodexSeek.dll", "clsSeek")
        Dim rtn As String = ""

        strCall.InjukSearch(WSREC, myCon, "차트", rtn)

        If Trim(rtn) <> "" Then WJBHResult(rtn)
    End Sub
    Private Function WJBHResult(Recode As String) As Boolean
        If Trim(Recode) <> "" Then
            ' The first eight characters go through myVal and are formatted as eight zero-padded
            ' digits, so a value of 123 shows as 00000123.
            txtChart.Text = Format(modCommon.myVal(Strings.Left(Recode, 8)), "00000000")

            ' The lookup counts as successful only when SunameSeek returns a non-blank name. A
            ' blank name makes the caller keep focus on the chart box.
            txtSuname.Text = SunameSeek(txtChart.Text)
            If Trim(txtSuname.Text) = "" Then
                Return False
            Else
                Return True
            End If
        Else
            Return False
        End If
    End Function
    Private Sub txtChart_KeyDown(sender As Object, e As KeyEventArgs) Handles txtChart.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' On success, focus moves to cmdOK. Otherwise the chart text is selected for retyping.
            If WJBHResult(Trim(txtChart.Text)) Then
                cmdOK.Focus()
            Else
                txtChart.Focus() : txtChart.SelectAll()
            End If
        End If
    End Sub
    Private Sub txtChart_Leave(sender As Object, e As EventArgs) Handles txtChart.Leave
        ' Leaving the box only pads the number and does no name lookup.
        If Trim(txtChart.Text) <> "" Then txtChart.Text = Format(modCommon.myVal(txtChart.Text), "00000000")
    End Sub
    Private Sub cmbGubun_KeyDown(sender As Object, e As KeyEventArgs) Handles cmbGubun.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter clears sheets 0, 2 and 3 and then moves focus to the start date.
                SprClear(0, 2, 3)
                dtiSymd.Focus()
        End Select
    End Sub
End Class
