Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports pelnodexModCommon
Imports pelnodexModComSpread

Public Class FrmSnSunapBigupList
    ''' <summary>
    ''' Filter values for one search, filled in ListLoad from the form's controls and passed by
    ''' value to dataTempAdd. Set_FLymd changes SMagam and EMagam through ByRef, but those writes
    ''' land only in dataTempAdd's copy.
    ''' </summary>
    Private Structure GubunRecord
        Dim Saup As String
        Dim Duty As String
        Dim Weibgu As String
        Dim Jinchal As String
        Dim Yuhyung As String
        Dim User As String
        Dim sYmd As String
        Dim eYmd As String
        Dim SMagam As String
        Dim EMagam As String
        Dim Codes As String
        Dim Gubun As String
    End Structure
    ''' <summary>
    ''' Clears the given combo and refills it according to which combo it is. Saup and Ymd are used
    ''' only for the doctor list, and Ymd only for the doctor and user lists. It returns False when
    ''' the query finds no rows, and then the combo is left with at most its leading "all" item.
    ''' </summary>
    Private Function ComboSet(Cmb As DevComponents.DotNetBar.Controls.ComboBoxEx, Optional Saup As String = "", Optional Ymd As String = "") As Boolean
        Dim bReturn As Boolean = True
        Dim Dt As DataTable
        Dim Query As String

        With Cmb
            .Items.Clear()

            ' The branch is picked by comparing control names, so only cmbSaup, cmbJinchal and
            ' cmbUser are filled; any other combo is just cleared and True is returned.
            Select Case Cmb.Name
                Case cmbSaup.Name
                    Query = " SELECT DISTINCT doctor_saup FROM doctor "
                    Query += " ORDER BY doctor_saup ASC "
                    Dt = My_SELECT(myCon, Query, WSRec.DBDir)
                    ' With no doctor_saup rows the form cannot be used, so it closes itself, and
                    ' the False result stops the rest of the Load setup.
                    If Dt.Rows.Count = 0 Then
                        cmbSaup.Enabled = False
                        Me.Close()
                        bReturn = False
                        Return bReturn
                    Else
                        For Each Dr As DataRow In Dt.Rows
                            ' Each item starts with the saup value, and callers read it back with
                            ' Strings.Left(Text, 2). This assumes the stored value is two
                            ' characters long.
                            .Items.Add(Dr("doctor_saup") & " 사업자")
                        Next
                        .SelectedIndex = 0

                        ' A single business leaves nothing to choose, so the combo is locked on
                        ' its only item.
                        If cmbSaup.Items.Count < 2 Then
                            cmbSaup.Enabled = False
                        End If
                    End If

                Case cmbJinchal.Name
                    Dim preNo As String = ""
                    Dim ItemText As String
                    Dim jinCode As String
                    Dim jinMyung As String

                    ' The current text is kept before the list is rebuilt so the user's choice
                    ' survives each refill on Enter.
                    ItemText = .Text

                    ' The leading "00" item reads back as "00" through Left(Text, 2), which
                    ' ListLoad and dataTempAdd treat as no doctor filter.
                    .Items.Add("00 전 체")

                    Query = " SELECT doctor_code, doctor_myung, doctor_jungji FROM doctor "
                    Query &= " WHERE doctor_saup = '" & Saup & "' "
                    ' Keeps doctors registered on or before Ymd who either have no doctor_jungji
                    ' value or have one that is not earlier than Ymd. For example, with Ymd
                    ' 20240115, a row with doctor_ymd 20230101 and doctor_jungji 20231231 is
                    ' excluded.
                    Query &= " AND(( doctor_jungji = '' AND doctor_ymd <= '" & Ymd & "' ) "
                    Query &= " OR ( doctor_jungji <> '' AND doctor_ymd <= '" & Ymd & "' AND doctor_jungji >= '" & Ymd & "' )) "
                    Query += " ORDER BY doctor_code ASC, doctor_ymd DESC "
                    Dt = My_SELECT(myCon, Query, WSRec.DBDir)
                    If Dt.Rows.Count = 0 Then
                        bReturn = False
                        Return bReturn
                    Else
                        For Each Dr As DataRow In Dt.Rows
                            jinCode = Trim(Dr("doctor_code") & "")
                            ' Rows are sorted by code and then by doctor_ymd descending, so the
                            ' first row of each code is its latest registration. Later rows with
                            ' the same code are skipped, which leaves one item per code.
                            If preNo <> jinCode Then
                                jinMyung = Trim(Dr("doctor_myung") & "")

                                .Items.Add(jinCode & " " & jinMyung)
                                preNo = jinCode
                            End If
                        Next

                        ' If the saved text no longer matches an item, it is still written back
                        ' into the combo's text.
                        If Trim(ItemText) <> "" Then
                            .Text = ItemText
                        Else
                            .SelectedIndex = 0
                        End If
                    End If
                Case cmbUser.Name
                    Dim ItemText As String
                    Dim uCode As String
                    Dim uName As String

                    ItemText = .Text

                    ' Mid(Text, 16) on this item gives an empty string, so ListLoad applies no
                    ' user filter.
                    .Items.Add("전 체")

                    Query = " SELECT * FROM member "
                    ' Lists only members with user_bu '07' whose user_jungji is on or after the
                    ' start date.
                    Query += " WHERE user_bu = '07' "
                    Query &= " AND user_jungji >= '" & Ymd & "' "
                    Query += " ORDER BY user_name ASC "
                    Dt = My_SELECT(myCon, Query, WSRec.DBDir)
                    If Dt.Rows.Count = 0 Then
                        bReturn = False
                        Return bReturn
                    Else
                        For Each Dr As DataRow In Dt.Rows
                            uCode = Trim(Dr("user_id") & "")
                            uName = Trim(Dr("user_name") & "")

                            ' The name is padded to 15 characters so the user_id always starts at
                            ' position 17. For example, "Lee" becomes "Lee" plus 12 spaces, then a
                            ' space, then the id. ListLoad's Mid(Text, 16) plus Trim recovers the
                            ' id, and Print's Left(Text, 15) recovers the name.
                            .Items.Add(LSet(uName, 15) & " " & uCode)
                        Next

                        If Trim(ItemText) <> "" Then
                            .Text = ItemText
                        Else
                            .SelectedIndex = 0
                        End If
                    End If
            End Select
        End With

        Return bReturn
    End Function
    ''' <summary>
    ''' Sets up the filter controls in order. The business combo must load first; if it fails, the
    ''' form has already been closed, so nothing else is set.
    ''' </summary>
    Private Sub FrmSnSunapBigupList_Load(sender As Object, e As EventArgs) Handles Me.Load
        SpreadSetCursor(Me)

        If ComboSet(cmbSaup) Then
            cmbYuhyung.SelectedIndex = 0
            cmbJinchal.SelectedIndex = 0
            cmbUser.SelectedIndex = 0
            cmbDuty.SelectedIndex = 0

            ' The closing-type combos are locked to index 1 unless Local is "M" or Setup173 is
            ' "Y". That is the same condition under which dataTempAdd adds the sn_memoment filter,
            ' so a locked choice is never used in the query.
            If UCase(WSRec.Local) <> "M" And UCase(WSRec.Setup173) <> "Y" Then
                cmbSMagam.SelectedIndex = 1
                cmbSMagam.Enabled = False
                cmbEMagam.SelectedIndex = 1
                cmbEMagam.Enabled = False
            Else
                cmbSMagam.SelectedIndex = 0
                cmbEMagam.SelectedIndex = 0
            End If

            dtpSymd.Value = Date.Now
            dtpEymd.Value = Date.Now
            ' The panel holding optHan is shown only when HanbangYn is set. ysResult and the code
            ' lookups read optHan to choose between the hyj and yj tables.
            If WSRec.HanbangYn = True Then
                If WSRec.HanLocalYn Then optHan.Checked = True
                pnlYH.Visible = True
            End If

            gubunComboSet()
        End If

    End Sub
    ''' <summary>
    ''' Each item's value is its leading digit, and dataTempAdd maps that digit to an sl_gu filter.
    ''' Value "0" adds no filter.
    ''' </summary>
    Private Sub gubunComboSet()
        cmbGubun.Items.Clear()

        csCombo.ItemsAdd(cmbGubun, "0 전체", "0")
        csCombo.ItemsAdd(cmbGubun, "1 보험100%", "1")
        csCombo.ItemsAdd(cmbGubun, "2 비급여", "2")
        csCombo.ItemsAdd(cmbGubun, "3 100/100", "3")
        csCombo.ItemsAdd(cmbGubun, "4 보험100%+비급여", "4")

        ' Both insured and non-covered lines are selected by default, which gives sl_gu IN
        ' ('1','2').
        csCombo.SelectedValue(cmbGubun) = "4"
    End Sub
    ''' <summary>
    ''' Rebuilds the doctor list on every entry so it reflects the currently selected business and
    ''' the current start date.
    ''' </summary>
    Private Sub cmbJinchal_Enter(sender As Object, e As EventArgs) Handles cmbJinchal.Enter
        Dim Saup As String
        Dim Ymd As String

        ' A business code that is blank or not numeric gives Val below 1, so the list is not
        ' loaded.
        Saup = Strings.Left(cmbSaup.Text, 2)
        If Val(Saup) < 1 Then
            Msg("사업자를 선택하세요.!!")
            Exit Sub
        End If

        Ymd = Format(dtpSymd.Value, "yyyyMMdd")

        ComboSet(cmbJinchal, Saup, Ymd)
    End Sub
    ''' <summary>
    ''' Rebuilds the user list on each entry using the current start date.
    ''' </summary>
    Private Sub cmbUser_Enter(sender As Object, e As EventArgs) Handles cmbUser.Enter
        Dim Ymd As String

        Ymd = Format(dtpSymd.Value, "yyyyMMdd")
        ComboSet(cmbUser, "", Ymd)
    End Sub
    ''' <summary>
    ''' Guard against re-entry. ListLoad calls DoEvents, which lets another click on the search
    ''' button reach this handler while a load is still running.
    ''' </summary>
    Private bListLoading As Boolean = False
    ''' <summary>
    ''' The Finally block clears the guard even if ListLoad throws, so searching is not blocked for
    ''' good.
    ''' </summary>
    Private Sub cmdSearch_Click(sender As Object, e As EventArgs) Handles cmdSearch.Click
        If bListLoading Then Exit Sub
        bListLoading = True
        Try
            ListLoad()
        Finally
            bListLoading = False
        End Try
    End Sub
    ''' <summary>
    ''' Reads every filter control into a GubunRecord, checks the business and the date order,
    ''' normalises unknown values to their "no filter" forms, and hands the record to dataTempAdd.
    ''' </summary>
    Private Sub ListLoad()
        Dim guR As New GubunRecord

        ' The grid is emptied first, so an early exit on invalid input leaves an empty list rather
        ' than the previous results.
        sprList.Sheets(0).RowCount = 0

        guR.Saup = Strings.Left(cmbSaup.Text, 2)
        If Val(guR.Saup) < 1 Then
            Msg("사업자를 선택하세요.!!")
            Exit Sub
        End If

        guR.sYmd = Format(dtpSymd.Value, "yyyyMMdd")
        guR.eYmd = Format(dtpEymd.Value, "yyyyMMdd")

        ' The dates are yyyyMMdd strings, so string comparison gives date order.
        If guR.sYmd > guR.eYmd Then
            Msg("시작일자가 종료일자보다 큽니다.!!")
            Exit Sub
        End If

        ' sn_weibgu is matched against "2" when optWe is checked and against "1" otherwise.
        If optWe.Checked Then
            guR.Weibgu = "2"
        Else
            guR.Weibgu = "1"
        End If

        ' The "00" item or any non-numeric prefix becomes "00", which means no doctor filter.
        guR.Jinchal = Strings.Left(cmbJinchal.Text, 2)
        If Val(guR.Jinchal) < 1 Then guR.Jinchal = "00"

        ' Any prefix outside 04 to 09 becomes "00", which means no type filter.
        guR.Yuhyung = Strings.Left(cmbYuhyung.Text, 2)
        Select Case Trim(guR.Yuhyung)
            Case "04" ' 보험
            Case "05" ' 의급
            Case "06" ' 일반
            Case "07" ' 자보
            Case "08" ' 산재
            Case "09" ' 100%
            Case Else
                guR.Yuhyung = "00"
        End Select

        ' Takes the user_id part of the padded item text laid out by ComboSet.
        guR.User = Trim(Mid(cmbUser.Text, 16))
        ' Only "0" and "1" map to sn_etc3 conditions in dataTempAdd; anything else is blanked to
        ' mean no filter.
        guR.Duty = Strings.Left(cmbDuty.Text, 1)

        Select Case Trim(guR.Duty)
            Case "0", "1"
            Case Else
                guR.Duty = ""
        End Select

        ' Only the first character of each closing-type item is kept. It is appended to the date
        ' in the sn_memoment range.
        guR.SMagam = Strings.Left(cmbSMagam.Text, 1)
        guR.EMagam = Strings.Left(cmbEMagam.Text, 1)
        ' Expected to be the quoted, comma-separated list built by spreadToString. It is inserted
        ' as-is into an IN (...) clause.
        guR.Codes = Trim(txtCodes.Text)
        ' csCombo's selected value, "0" to "4", which dataTempAdd maps to an sl_gu filter.
        guR.Gubun = csCombo.SelectedValue(cmbGubun)

        dataTempAdd(guR)
    End Sub
    ''' <summary>
    ''' Writes quantity, unit price and amount into the grid. With sumStr empty, they go on the last
    ''' row holding data, which is the detail row just filled. With sumStr set, a new label row is
    ''' added below that row instead.
    ''' </summary>
    Private Sub spreadAdd(Optional Toyeo As Double = 0, Optional Danga As Double = 0,
                          Optional Kumak As Double = 0,
                          Optional sumStr As String = "", Optional sumColor As System.Drawing.Color = Nothing)
        Dim yRow As Integer

        With sprList.Sheets(0)
            If sumStr <> "" Then
                ' A total row always goes one below the last data row, so it follows the rows
                ' already written.
                yRow = .GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1

                ' Rows are added in blocks of 100. dataTempAdd trims the unused ones when it
                ' finishes.
                If .RowCount <= yRow Then .RowCount += 100

                ' The label spans the first 13 columns, and the total figures sit in the columns
                ' after them.
                .AddSpanCell(yRow, 0, 1, 13)

                .Cells(yRow, 0).Value = sumStr
                .Cells(yRow, 0).HorizontalAlignment = CellHorizontalAlignment.Right
                .Cells(yRow, 0).VerticalAlignment = CellVerticalAlignment.Center
                ' Colors the whole row. Callers that pass no color leave sumColor as Nothing,
                ' which is the default Color value.
                .Cells(yRow, 0, yRow, .ColumnCount - 1).BackColor = sumColor
            Else
                yRow = .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
            End If

            ' Zero or negative values leave the cell blank instead of showing 0.
            If Toyeo > 0 Then .Cells(yRow, .Columns("투여량").Index).Value = Format(Toyeo, "#,##0")
            If Danga > 0 Then .Cells(yRow, .Columns("단가").Index).Value = Format(Danga, "#,##0")
            If Kumak > 0 Then .Cells(yRow, .Columns("금액").Index).Value = Format(Kumak, "#,##0")
        End With
    End Sub
    ''' <summary>
    ''' Works out the date range and closing types for one year of a multi-year search. For example,
    ''' with StartYmd 20230315, EndYmd 20240210 and LoopYear "2023", Fymd is 20230315 with SMagam
    ''' from the combo, and Lymd is 20231231 with EMagam "3".
    ''' </summary>
    Private Sub Set_FLymd(ByRef Fymd As String, ByRef Lymd As String,
                          ByRef SMagam As String, ByRef EMagam As String,
                          StartYmd As String, EndYmd As String,
                          LoopYear As String)
        Fymd = ""
        Lymd = ""

        ' Only the year that holds the start date keeps the user's start date and closing type;
        ' later years start on 0101 with type "1".
        If LoopYear = Strings.Left(StartYmd, 4) Then
            Fymd = Trim(StartYmd)
            SMagam = Strings.Left(cmbSMagam.Text, 1)
        Else
            Fymd = Trim(LoopYear) & "0101"
            SMagam = "1"
        End If

        ' Only the year that holds the end date keeps the user's end date and closing type;
        ' earlier years end on 1231 with type "3".
        If LoopYear = Strings.Left(EndYmd, 4) Then
            Lymd = Trim(EndYmd)
            EMagam = Strings.Left(cmbEMagam.Text, 1)
        Else
            Lymd = Trim(LoopYear) & "1231"
            EMagam = "3"
        End If
    End Sub
    ''' <summary>
    ''' Fills sprList with one block per receipt: the header fields, one row per detail line, and a
    ''' receipt total. It inserts a day total whenever the receipt date changes and at the end of
    ''' each year, and a grand total at the end. Years are read from separate sn and sl tables.
    ''' </summary>
    Private Function dataTempAdd(guR As GubunRecord) As Boolean
        Dim chk As Boolean = False
        Dim year As String
        Dim sqlStr As String
        Dim snTable As String
        Dim slTable As String
        Dim preDay As String = ""
        Dim fYmd As String = ""
        Dim lYmd As String = ""
        Dim sR As SnRecord
        Dim ToRec As slRecord
        Dim dRec As slRecord
        Dim grandRec As slRecord
        Dim dt As DataTable
        Dim dr As DataRow

        Dim dtRow As Integer
        Dim dtRowCnt As Integer = 0

        Dim jsRec As slRecord

        Dim cnt As Integer
        Dim maxCnt As Integer

        ' Set when any receipt in the current year produced detail rows, so the year's last day
        ' total is written only if there is something to close.
        Dim rFlag As Boolean = False

        year = Strings.Left(guR.sYmd, 4)
        ' Four-digit year strings compare in numeric order, so the loop runs once per calendar
        ' year from the start year to the end year.
        Do While Trim(year) <= Strings.Left(guR.eYmd, 4)
            rFlag = False
            preDay = ""

            ' SMagam and EMagam in this copy of guR are overwritten here on each pass.
            Set_FLymd(fYmd, lYmd, guR.SMagam, guR.EMagam, guR.sYmd, guR.eYmd, year)

            ' Receipt headers and detail lines are kept in per-year tables, for example sn2024 and
            ' sl2024.
            snTable = "sn" & year
            slTable = "sl" & year

            ' A year is skipped silently unless both its header table and its line table exist.
            If TableExist(myCon, "sunap", WSRec.DBDir, snTable) Then
                If TableExist(myCon, "sunap", WSRec.DBDir, slTable) Then
                    Bar.Value = 0
                    Bar.Text = ""

                    sqlStr = " SELECT sn_auto, sn_saup, sn_weibgu, sn_chart, sn_yuhyung, sn_jinchal, "
                    sqlStr &= " sn_ymd, sn_number, sn_sunapgu, sn_magamgu, sn_fymd, sn_lymd FROM " & snTable & " "
                    sqlStr &= " WHERE sn_saup = '" & guR.Saup & "' "
                    sqlStr &= " AND sn_weibgu = '" & guR.Weibgu & "' "
                    ' Each filter left at its "no filter" value ("00" or blank) adds no condition.
                    If Trim(guR.Yuhyung) <> "00" Then
                        sqlStr &= " AND sn_yuhyung = '" & guR.Yuhyung & "' "
                    End If

                    If Trim(guR.Jinchal) <> "00" Then
                        sqlStr &= " AND sn_jinchal = '" & sqlLiteral(guR.Jinchal) & "' "
                    End If

                    If Trim(guR.User) <> "" Then
                        sqlStr &= " AND sn_username = '" & guR.User & "' "
                    End If

                    If Trim(guR.Duty) <> "" Then
                        Select Case Trim(guR.Duty)
                            Case "0"
                                sqlStr &= " AND sn_etc3 <> '1' "
                            Case "1"
                                sqlStr &= " AND sn_etc3 = '1' "
                        End Select
                    End If

                    sqlStr &= " AND sn_ymd >= '" & guR.sYmd & "' "
                    sqlStr &= " AND sn_ymd <= '" & guR.eYmd & "' "

                    ' Appends the closing-type digit to the date, so the range also cuts within a
                    ' day. For example, sYmd 20240101 with SMagam "1" gives the lower bound
                    ' '202401011'.
                    If UCase(WSRec.Local) = "M" Or UCase(WSRec.Setup173) = "Y" Then
                        sqlStr &= " AND sn_memoment >= '" & guR.sYmd & guR.SMagam & "' "
                        sqlStr &= " AND sn_memoment <= '" & guR.eYmd & guR.EMagam & "' "
                    End If

                    ' Only sn_sunapgu values 1, 2 and 3 are listed.
                    sqlStr &= " AND sn_sunapgu IN ( '1', '2', '3' )"

                    ' Sorting by date first keeps all receipts of a day together, which the
                    ' day-total logic below depends on.
                    sqlStr &= " ORDER BY sn_ymd , sn_chart, sn_auto , sn_number "
                    dt = My_SELECT(myCon, sqlStr, WSRec.DBDir)
                    ' The message is shown once for each year that has no matching receipts.
                    If dt.Rows.Count = 0 Then
                        Msg("데이터가 존재하지 않습니다")
                    Else
                        cnt = 0
                        maxCnt = dt.Rows.Count

                        ' Each row is one receipt header. Its detail lines are fetched by sn_auto,
                        ' and rows are written only when that fetch returns lines.
                        For Each dr In dt.Rows
                            sR = New SnRecord

                            sR.Saup = Trim(dr("sn_saup") & "")
                            sR.Weibgu = Trim(dr("sn_weibgu") & "")
                            sR.Chart = Trim(dr("sn_chart") & "")
                            sR.Yuhyung = Trim(dr("sn_yuhyung") & "")
                            sR.Jinchal = Trim(dr("sn_jinchal") & "")
                            sR.Ymd = Trim(dr("sn_ymd") & "")
                            sR.Auto = dr("sn_auto")
                            sR.Number = dr("sn_number")
                            sR.SunapGu = Trim(dr("sn_sunapgu") & "")
                            sR.MagamGu = Trim(dr("sn_magamgu") & "")
                            sR.Fymd = Trim(dr("sn_fymd") & "")
                            sR.Lymd = Trim(dr("sn_lymd") & "")

                            ' Fills sR.Suname from wj by chart number. The name stays empty when
                            ' no wj row exists.
                            injukSeek(sR.Chart, sR.Suname, "")

                            With sprList.Sheets(0)
                                sqlStr = " SELECT * FROM " & slTable & " "
                                sqlStr &= " WHERE sl_snauto = " & sR.Auto & " "

                                ' Gubun "0" or any other value adds no sl_gu condition.
                                Select Case Trim(guR.Gubun)
                                    Case "1"
                                        sqlStr &= " AND sl_gu IN ( '1' ) "
                                    Case "2"
                                        sqlStr &= " AND sl_gu IN ( '2' ) "
                                    Case "3"
                                        sqlStr &= " AND sl_gu IN ( '3' ) "
                                    Case "4"
                                        sqlStr &= " AND sl_gu IN ( '1', '2' ) "
                                End Select

                                ' The code list is already quoted and escaped by spreadToString.
                                If Trim(guR.Codes) <> "" Then
                                    sqlStr &= " AND sl_yscode IN ( " & guR.Codes & " ) "
                                End If
                                sqlStr &= " ORDER BY sl_seq ASC "

                                Dim dtList As DataTable = My_SELECT(myCon, sqlStr, WSRec.DBDir)
                                ' A receipt with no matching lines writes nothing, so it affects
                                ' neither the totals nor the date tracking.
                                If dtList.Rows.Count <> 0 Then
                                    rFlag = True

                                    ' preDay holds the date of the last receipt written. A
                                    ' different date means the previous day ended.
                                    If Trim(preDay) <> Trim(sR.Ymd) Then
                                        ' An empty preDay marks the first written receipt of the
                                        ' year, and no previous day exists to total.
                                        If Trim(preDay) <> "" Then
                                            spreadAdd(ToRec.Toyeo, 0, ToRec.Kumak, "일     계  ====> ", System.Drawing.Color.FromArgb(255, 255, 192))

                                            dtRowCnt += 1

                                            If .RowCount <= dtRowCnt Then .RowCount += 100
                                        End If
                                        ' The day accumulator restarts for the new date.
                                        ToRec = New slRecord
                                    End If

                                    dRec = New slRecord
                                    ' The receipt's first row goes one below the last row holding
                                    ' data. That is right after any day total just added.
                                    dtRowCnt = .GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1
                                    If .RowCount <= dtRowCnt Then .RowCount += 100

                                    ' With chkDup unchecked, the date is shown only on the first
                                    ' receipt of each day, and the header fields only on the
                                    ' receipt's first line.
                                    If chkDup.CheckState = CheckState.Unchecked Then
                                        If Trim(preDay) <> Trim(sR.Ymd) Then
                                            .Cells(dtRowCnt, .Columns("수납일자").Index).Value = Format(myVal(sR.Ymd), "0000-00-00")
                                            preDay = Trim(sR.Ymd)
                                        End If
                                    End If

                                    If chkDup.CheckState = CheckState.Unchecked Then
                                        .Cells(dtRowCnt, .Columns("차트번호").Index).Value = sR.Chart
                                        .Cells(dtRowCnt, .Columns("유형").Index).Value = sR.Yuhyung
                                        .Cells(dtRowCnt, .Columns("성명").Index).Value = sR.Suname
                                        .Cells(dtRowCnt, .Columns("수납기간1").Index).Value = Format(myVal(sR.Fymd), "0000-00-00")
                                        .Cells(dtRowCnt, .Columns("수납기간2").Index).Value = Format(myVal(sR.Lymd), "0000-00-00")
                                    End If

                                    ' One grid row per detail line. dtRowCnt moves down one row
                                    ' for each line.
                                    For dtRow = 0 To dtList.Rows.Count - 1
                                        jsRec = New slRecord

                                        ' With chkDup checked, the date and header fields are
                                        ' repeated on every line row.
                                        If chkDup.CheckState = CheckState.Checked Then
                                            .Cells(dtRowCnt, .Columns("수납일자").Index).Value = Format(myVal(sR.Ymd), "0000-00-00")
                                            If Trim(preDay) <> Trim(sR.Ymd) Then
                                                preDay = Trim(sR.Ymd)
                                            End If

                                            .Cells(dtRowCnt, .Columns("차트번호").Index).Value = sR.Chart
                                            .Cells(dtRowCnt, .Columns("유형").Index).Value = sR.Yuhyung
                                            .Cells(dtRowCnt, .Columns("성명").Index).Value = sR.Suname
                                            .Cells(dtRowCnt, .Columns("수납기간1").Index).Value = Format(myVal(sR.Fymd), "0000-00-00")
                                            .Cells(dtRowCnt, .Columns("수납기간2").Index).Value = Format(myVal(sR.Lymd), "0000-00-00")
                                        End If

                                        dr = dtList.Rows(dtRow)

                                        jsRec.YsCode = Trim(dr("sl_yscode") & "")
                                        jsRec.YsMyung = Trim(dr("sl_ysmyung") & "")
                                        jsRec.Gu = Trim(dr("sl_gu") & "")
                                        jsRec.WeCode = Trim(dr("sl_wecode") & "")
                                        jsRec.ilto = dr("sl_ilto")
                                        jsRec.Haesu = dr("sl_haesu")
                                        jsRec.Chongto = dr("sl_chongto")
                                        ' Quantity is the daily dose times the total count. For
                                        ' example, ilto 2 and Chongto 5 give Toyeo 10.
                                        jsRec.Toyeo = jsRec.ilto * jsRec.Chongto
                                        jsRec.Danga = dr("sl_danga")
                                        jsRec.Kumak = dr("sl_kumak")

                                        With sprList.Sheets(0)
                                            ' Grows the grid in blocks of 100 before writing, so
                                            ' the row index never falls outside RowCount.
                                            If .RowCount <= dtRowCnt Then .RowCount += 100

                                            .Cells(dtRowCnt, .Columns("코드").Index).Value = jsRec.YsCode
                                            .Cells(dtRowCnt, .Columns("약수가명칭").Index).Value = jsRec.YsMyung
                                            .Cells(dtRowCnt, .Columns("g").Index).Value = jsRec.Gu
                                            .Cells(dtRowCnt, .Columns("예").Index).Value = jsRec.WeCode

                                            If jsRec.ilto > 0 Then .Cells(dtRowCnt, .Columns("일투").Index).Value = Format(jsRec.ilto, "#,##0.00##")
                                            If jsRec.Haesu > 0 Then .Cells(dtRowCnt, .Columns("d").Index).Value = Format(jsRec.Haesu, "#,##0")
                                            If jsRec.Chongto > 0 Then .Cells(dtRowCnt, .Columns("총투").Index).Value = Format(jsRec.Chongto, "#,##0")
                                        End With

                                        ' The code cell was just written, so GetLastNonEmptyRow
                                        ' inside spreadAdd points at this row and the amounts land
                                        ' beside it.
                                        spreadAdd(jsRec.Toyeo, jsRec.Danga, jsRec.Kumak)

                                        ' Line values are added into the receipt total, which is
                                        ' then added into the day total and the grand total below.
                                        dRec.Toyeo += jsRec.Toyeo
                                        dRec.Kumak += jsRec.Kumak

                                        dtRowCnt += 1
                                        If .RowCount <= dtRowCnt Then .RowCount += 100
                                        DoEvents(30)
                                    Next
                                    dtList = Nothing

                                    ' The receipt total has no color and writes no unit price.
                                    spreadAdd(dRec.Toyeo, 0, dRec.Kumak, "계  ====> ")

                                    ToRec.Toyeo += dRec.Toyeo
                                    ToRec.Kumak += dRec.Kumak

                                    grandRec.Toyeo += dRec.Toyeo
                                    grandRec.Kumak += dRec.Kumak
                                End If
                            End With

                            cnt += 1
                            ' Progress by receipts read, including those with no lines. For
                            ' example, 3 of 8 gives Int(37.5) = 37.
                            Bar.Value = Int(cnt / maxCnt * 100)
                            Bar.Text = Strings.Left(year, 4) & "년 ( " & Bar.Value & "% )"
                            DoEvents(30)
                        Next

                        ' Closes the year's last day. The next year restarts with preDay empty, so
                        ' that day is not totalled again.
                        If rFlag Then
                            spreadAdd(ToRec.Toyeo, 0, ToRec.Kumak, "일     계  ====> ", System.Drawing.Color.FromArgb(255, 255, 192))
                        End If
                    End If
                End If
            End If

            ' Adds one to the year string numerically and formats it back to four digits, for
            ' example "2023" to "2024".
            year = Format(myVal(year + 1), "0000")
        Loop

        With sprList.Sheets(0)
            ' The grand total is written only if some row holds data. It covers every year in the
            ' range.
            If .GetLastNonEmptyRow(NonEmptyItemFlag.Data) > -1 Then
                spreadAdd(grandRec.Toyeo, 0, grandRec.Kumak, "총     계  ====> ", System.Drawing.Color.FromArgb(255, 192, 128))
            End If

            ' Drops the unused spare rows from the 100-row blocks. An empty grid gives -1 + 1 = 0
            ' rows.
            .RowCount = .GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1
        End With

        Return chk
    End Function
    ''' <summary>
    ''' Returns sb_auto from the first row matching the date and receipt number in the given table,
    ''' or 0 when none matches.
    ''' </summary>
    Private Function sbAutoSeek(sbTable As String, Ymd As String, snAuto As Double) As Double
        Dim sqlStr As String
        Dim dt As DataTable

        sqlStr = " SELECT sb_auto FROM " & sbTable & " "
        sqlStr &= " WHERE sb_ymd = '" & Ymd & "' "
        sqlStr &= " AND sb_snauto = " & snAuto & " "

        dt = My_SELECT(myCon, sqlStr, "test")
        If dt.Rows.Count = 0 Then
            sbAutoSeek = 0
        Else
            sbAutoSeek = dt.Rows(0)("sb_auto")
        End If
        dt.Dispose()
        dt = Nothing
    End Function
    ''' <summary>
    ''' Loads the insured and non-covered lines (sl_gu 1 or 2) of one receipt into slR in sl_seq
    ''' order. It returns False and leaves slR unchanged when there are none.
    ''' </summary>
    Private Function slReadFromAuto(slTable As String, snAuto As Double, ByRef slR() As slRecord) As Boolean
        Dim sqlStr As String
        Dim dt As DataTable
        Dim rowCnt As Long = 0
        Dim dr As DataRow

        slReadFromAuto = False

        sqlStr = " SELECT * FROM " & slTable & " "
        sqlStr &= " WHERE sl_snauto = " & snAuto & " "
        sqlStr &= " AND sl_gu IN ( '1', '2' ) "
        sqlStr &= " ORDER BY sl_seq ASC "
        dt = My_SELECT(myCon, sqlStr, WSRec.DBDir)
        If dt.Rows.Count = 0 Then
            slReadFromAuto = False
            Exit Function
        End If
        For Each dr In dt.Rows
            ' The array grows by one element per row while keeping earlier elements.
            ReDim Preserve slR(rowCnt)

            With slR(rowCnt)
                .SnAuto = 0
                ' Seq is the zero-based position in this result, not the stored sl_seq, and SnAuto
                ' is set to 0.
                .Seq = rowCnt
                .YsCode = Trim(dr("sl_yscode") & "")
                .YCode = Trim(dr("sl_ycode") & "")
                .YsMyung = Trim(dr("sl_ysmyung") & "")
                .Yakgu = Trim(dr("sl_yakgu") & "")
                .HCode = Trim(dr("sl_hcode") & "")
                .MCode = Trim(dr("sl_mcode") & "")
                .Gasan = Trim(dr("sl_gasan") & "")
                .YsGu = Trim(dr("sl_ysgu") & "")
                .Gu = Trim(dr("sl_gu") & "")
                .WeCode = Trim(dr("sl_wecode") & "")
                .ilto = dr("sl_ilto")
                .Haesu = dr("sl_haesu")
                .Chongto = dr("sl_chongto")
                .HToyak = dr("sl_htoyak")
                .Toyeo = .ilto * .Chongto
                .Danga = dr("sl_danga")
                .Kumak = dr("sl_kumak")
                .MDanga = dr("sl_mdanga")
                .CDanga = dr("sl_cdanga")
                .DrugMargin = dr("sl_drugmargin")
            End With
            rowCnt += 1
        Next
        dt.Dispose()
        dt = Nothing

        slReadFromAuto = True
    End Function
    ''' <summary>
    ''' Looks up the name and resident number for a chart in wj. The resident number is read through
    ''' Decryptsql under the alias wj_jumin, so it is read by that column name.
    ''' </summary>
    Private Sub injukSeek(Chart As String, ByRef Suname As String, ByRef Jumin As String)
        Dim dr As DataRow
        Dim dt As DataTable
        Dim sqlStr As String

        sqlStr = " SELECT wj_suname, " & Decryptsql("wj_jumin", "wj_jumin") & " FROM wj "
        sqlStr &= " WHERE wj_chart = '" & Chart & "' "
        dt = My_SELECT(myCon, sqlStr, WSRec.DBDir)
        ' A missing chart clears both outputs instead of keeping earlier values.
        If dt.Rows.Count = 0 Then
            Suname = ""
            Jumin = ""
        Else
            dr = dt.Rows(0)

            Suname = Trim(dr("wj_suname") & "")
            Jumin = Trim(dr("wj_jumin") & "")
        End If
        dt.Dispose()
        dt = Nothing
    End Sub
    ''' <summary>
    ''' One handler serves both buttons. The settings button is the only one that shows the print
    ''' dialog.
    ''' </summary>
    Private Sub cmdPrint_Click(sender As Object, e As EventArgs) Handles cmdPrint.Click, cmdPrintSet.Click
        Select Case sender.Name
            Case cmdPrint.Name
                Print()
            Case cmdPrintSet.Name
                Print(True)
        End Select
    End Sub
    ''' <summary>
    ''' Builds a two-part page header from the current filter texts, sets smart-print rules and
    ''' prints sheet 0. The grid contents themselves are not changed.
    ''' </summary>
    Private Sub Print(Optional pDialog As Boolean = False)
        Dim p_n, p_u, p_c, p_r As String
        ' Produces the FarPoint header code that sets font size i and starts a new line, so it
        ' separates the header lines.
        Dim SUBREPORT_DETAIL As New Func(Of Integer, String)(Function(i) "/l/fz""" & i & """ /n")
        Dim gubun As String

        ' Drops the leading value digit from the item text, which leaves the label.
        gubun = Trim(Mid(cmbGubun.Text, 2))

        Dim s_ymd As String = Format(Date.Now, "yyyy-MM-dd")
        Dim grpDate As String = Format(dtpSymd.Value, "yyyy년 MM월 dd일") & " " & Trim(Mid(cmbSMagam.Text, 3)) & " ~ " & Format(dtpEymd.Value, "yyyy년 MM월 dd일") & " " & Trim(Mid(cmbEMagam.Text, 3))
        Dim grpUnion As String = "수납 코드 리스트 출력 ( " & gubun & " ) "
        Dim grpSaup As String = Trim(Mid(cmbSaup.Text, 2))
        Dim grpWeibgu As String
        Dim grpJinchal As String = Trim(Mid(cmbJinchal.Text, 3))
        Dim grpYuhyung As String = Trim(Mid(cmbYuhyung.Text, 3))
        Dim grpUser As String = Trim(Strings.Left(cmbUser.Text, 15))
        Dim grpDuty As String = Trim(Mid(cmbDuty.Text, 3))

        If optWe.Checked Then
            grpWeibgu = "외래"
        Else
            grpWeibgu = "입원"
        End If

        With sprList.Sheets(0).PrintInfo
            .ShowBorder = True
            .ShowGrid = True
            .ShowColor = False
            .ShowShadows = False
            .UseMax = True
            .UseSmartPrint = True

            .Margin.Left = 10
            .Margin.Right = 1
            .Margin.Top = 30
            .Margin.Bottom = 10

            Dim RuleCollection As New SmartPrintRulesCollection()
            RuleCollection.Add(New LandscapeRule(ResetOption.None))
            ' The sheet is printed in landscape and may shrink from 100% down to 60% in steps of
            ' 1% to fit.
            RuleCollection.Add(New ScaleRule(ResetOption.Current, 1.0F, 0.6F, 0.01F))

            .SmartPrintRules = RuleCollection
            ' One page wide, with up to 1000 pages down.
            .SmartPrintPagesWide = 1
            .SmartPrintPagesTall = 1000

            p_n = "/fn""돋움""/fz""16""/fb1/fi0/fu1/fk0/fs1"
            p_u = "/fn""돋움""/fz""10""/fb1/fi0/fu0/fk0/fs2"

            ' The first header line is the centered title, using the bold 16-point underlined
            ' style.
            p_c = "/f1/c" & p_n & grpUnion & SUBREPORT_DETAIL(20)
            ' A 10-point line with the print date on the left, the period and business in the
            ' center, and page number and page count on the right. The next line adds the
            ' remaining filters.
            p_r = p_u & "/f2/l출력일자 : " & s_ymd & "/c" & p_u & "       기간 : " & grpDate & "        사업자 : " & grpSaup & "/r" & p_u & "Page: /p///pc" & SUBREPORT_DETAIL(15)
            p_r = p_r & p_u & "/f2/l외래/입원 : " & grpWeibgu & "/c" & p_u & "진료실 : " & grpJinchal & "      유형 : " & grpYuhyung & "      사용자 : " & grpUser & "      과세 : " & grpDuty & SUBREPORT_DETAIL(13)

            .Header = p_c & p_r
            .PrintType = PrintType.All
            .ShowPrintDialog = pDialog
        End With

        sprList.PrintSheet(0)
    End Sub
    Private Sub cmdExcel_Click(sender As Object, e As EventArgs) Handles cmdExcel.Click
        Dim gubun As String

        gubun = Trim(Mid(cmbGubun.Text, 2))

        ' The label can contain "/", as in "100/100", which is replaced because a file name cannot
        ' contain it.
        modComSpread.SaveExcel("수납코드리스트출력(" & Replace(gubun, "/", "_") & ")", sprList, True)
    End Sub
    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Returns the jk_kormyung value for a code from the given table. It shows a message and
    ''' returns an empty string when the code is not found, and InputYSAdd treats that as a
    ''' rejection.
    ''' </summary>
    Private Function ysMyungSeek(yjTable As String, ysCode As String) As String
        Dim dt As New DataTable
        Dim sqlStr As String = ""

        sqlStr &= vbLf & " SELECT jk_kormyung, ys_hcode, ys_mcode "
        sqlStr &= vbLf & " FROM " & yjTable & " "
        ' Doubles backslashes and single quotes, the same escaping sqlLiteral uses.
        sqlStr &= vbLf & " WHERE ys_code = '" & Replace(Replace(ysCode, "\", "\\"), "'", "''") & "' "

        dt = My_SELECT(myCon, sqlStr, WSRec.DBDir)
        If dt.Rows.Count = 0 Then
            Msg("등록된 코드가 아닙니다.!!")
            ysMyungSeek = ""
        Else
            ysMyungSeek = Trim(dt.Rows(0)("jk_kormyung") & "")
        End If
        dt.Dispose()
        dt = Nothing
    End Function
    ''' <summary>
    ''' Appends the code and its name as a new row in CodeSheet after checking the code exists and
    ''' is not already in column 0. It returns False on either failure.
    ''' </summary>
    Public Function InputYSAdd(ysCode As String, CodeSheet As Object, yjTable As String, Optional HMVisible As Boolean = True) As Boolean
        Dim ysMyung As String = ysMyungSeek(yjTable, ysCode)
        Dim PreRow As Integer
        Dim lastRow As Integer

        If Trim(ysMyung) = "" Then
            InputYSAdd = False
            Exit Function
        End If

        With CodeSheet
            ' The duplicate check scans rows 0 to the last row holding data. It compares trimmed
            ' text only.
            lastRow = .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
            For PreRow = 0 To lastRow Step 1
                If Trim(.Cells(PreRow, 0).Text) = Trim(ysCode) Then
                    Msg("이미 추가된 코드입니다.!!")
                    InputYSAdd = False
                    Exit Function
                End If
            Next

            ' The new code goes right after the last data row, and RowCount is cut to fit. For
            ' example, an empty sheet gives last row -1, so the code goes in row 0 and RowCount
            ' becomes 1.
            lastRow += 1

            .RowCount = lastRow + 1
            .Cells(lastRow, 0).Text = ysCode
            .Cells(lastRow, 1).Text = ysMyung
        End With

        InputYSAdd = True
    End Function
    Private Sub ysResult(ysCode As String)
        Dim yjTable As String

        ' The code is normalised by NumFormat before lookup and before the duplicate check, so
        ' both use the same form.
        ysCode = NumFormat(ysCode)
        If optHan.Checked Then
            yjTable = "hyj"
        Else
            yjTable = "yj"
        End If
        ' On failure, the input is cleared and refocused for the next entry. On success, the text
        ' stays, and it is selected again on the next focus.
        If InputYSAdd(ysCode, sprCode.Sheets(0), yjTable) = False Then
            txtInput.Text = ""
            txtInput.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Selects all existing text so typing replaces it.
    ''' </summary>
    Private Sub txtInput_Enter(sender As Object, e As EventArgs) Handles txtInput.Enter
        txtInput.SelectionStart = 0
        txtInput.SelectionLength = Len(txtInput.Text)
    End Sub
    ''' <summary>
    ''' A blank entry just clears the box; a non-blank entry is trimmed and then added.
    ''' </summary>
    Private Sub txtInput_KeyDown(sender As Object, e As KeyEventArgs) Handles txtInput.KeyDown
        Dim strKey As String

        If e.KeyCode = Keys.Enter Then
            strKey = Trim(txtInput.Text)
            If Trim(strKey) = "" Then
                txtInput.Text = ""
                Exit Sub
            End If
            ysResult(strKey)
        End If
    End Sub
    Private Sub txtInput_ButtonCustomClick(sender As Object, e As EventArgs) Handles txtInput.ButtonCustomClick
        Dim cSeek As Object = DllReflection("cspSeek.dll", "clsSeek")
        Dim strKey As String = ""
        ' The search dialog is loaded at run time from cspSeek.dll and late-bound. A selection
        ' comes back through strKey, and the "H" flag follows optHan.
        cSeek.YsSearch(WSRec, myCon, "", "", strKey, If(optHan.Checked, "H", ""))
        If Trim(strKey) <> "" Then
            ysResult(strKey)
        End If
    End Sub
    ''' <summary>
    ''' Opens the code panel and rebuilds its grid from txtCodes, showing each code beside its
    ''' looked-up name.
    ''' </summary>
    Private Sub txtCodes_ButtonCustomClick(sender As Object, e As EventArgs) Handles txtCodes.ButtonCustomClick
        pnlCode.Visible = True

        ' Quotes are removed from the list written by spreadToString. For example, "'AB1','CD2'"
        ' splits into AB1 and CD2.
        Dim strTemp As String = Replace(txtCodes.Text, "'", "")
        Dim strArray() As String = Split(strTemp, ",")
        Dim i As Integer

        With sprCode.ActiveSheet
            ' The grid is always emptied first, so a blank txtCodes opens an empty panel.
            If .RowCount > 0 Then .RemoveRows(0, .RowCount)
            .RowCount = 0
        End With

        If Trim(txtCodes.Text) = "" Or Not IsArray(strArray) Then
            Exit Sub
        End If

        i = -1

        With sprCode.ActiveSheet
            ' One row per code. Each lookup may show its own not-found message and leave that
            ' code's name blank.
            .RowCount = strArray.Count
            For Ni As Integer = 0 To UBound(strArray)
                i += 1
                .Cells(i, 0).Value = strArray(Ni)
                .Cells(i, 1).Value = ysMyungSeek(If(optHan.Checked, "hyj", "yj"), strArray(Ni))
            Next
        End With
    End Sub
    ''' <summary>
    ''' Cancel removes the code filter entirely rather than keeping the previous list.
    ''' </summary>
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        txtCodes.Text = ""
        pnlCode.Visible = False
    End Sub
    ''' <summary>
    ''' Joins column 0 of the code grid, up to the last data row, into a quoted, escaped,
    ''' comma-separated list. For example, rows AB1 and CD2 give 'AB1','CD2', and a blank grid gives
    ''' an empty string, which means no code filter.
    ''' </summary>
    Private Function spreadToString() As String
        Dim i As Integer = 0
        Dim strTemp As String = ""

        With sprCode.ActiveSheet
            For i = 0 To .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
                ' A comma is added before every item except the first.
                strTemp &= If(Trim(strTemp) = "", "", ",") & "'" & sqlLiteral(Trim(.Cells(i, 0).Value)) & "'"
            Next
        End With

        Return strTemp
    End Function
    ''' <summary>
    ''' Doubles backslashes and single quotes so the value fits inside a quoted SQL string. For
    ''' example, O'K becomes O''K.
    ''' </summary>
    Private Function sqlLiteral(value As String) As String
        Return Replace(Replace(value & "", "\", "\\"), "'", "''")
    End Function
    ''' <summary>
    ''' The joined list is stored in txtCodes, where ListLoad reads it for the next search.
    ''' </summary>
    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click

        Dim s As String = spreadToString()

        txtCodes.Text = s
        pnlCode.Visible = False
    End Sub
    ''' <summary>
    ''' Delete removes the active row from the code grid.
    ''' </summary>
    Private Sub sprCode_KeyDown(sender As Object, e As KeyEventArgs) Handles sprCode.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Delete
                With sprCode.Sheets(0)
                    If .RowCount > 0 Then
                        ' Rows with a blank code cell are not removed.
                        If Trim(.Cells(.ActiveRowIndex, 0).Text) <> "" Then
                            .RemoveRows(.ActiveRowIndex, 1)
                        End If
                    End If
                End With
        End Select
    End Sub
End Class
