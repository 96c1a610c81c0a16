Imports FarPoint.Win.Spread
Imports pelnodexModCommon.modCommon
Imports pelnodexVarSetup.clsVarSetup
Imports welvaVik

' The ward statistics and the smaller screens, each opened through its clsWonmu entry as the
' host opens it. Each test seeds ward 961 of station 96, with room 0101 of two beds (2인실) and room 0102
' of one (1인실), and two inpatients in room 0101: 96100001 from two days ago until today, and 96100002
' from yesterday on.
<Collection("Database")>
Public Class StatisticsTests
    Implements IDisposable

    Private ReadOnly db As DatabaseFixture
    ''' <summary>
    ''' The entry object through which every test opens its screen; xUnit builds a new instance of
    ''' this class for each test, so each test gets its own.
    ''' </summary>
    Private ReadOnly wonmu As New clsWonmu
    ''' <summary>
    ''' The ID "hstat" is what the tests expect to find in pg_inuser, pg_upuser and the wait list's
    ''' title.
    ''' </summary>
    Private ReadOnly user As New userRecord With {.ID = "hstat", .Name = "통계담당"}
    ''' <summary>
    ''' Today, yesterday and two days ago, in the same yyyyMMdd form as the date columns the SQL
    ''' seeds and the sheets show.
    ''' </summary>
    Private ReadOnly d0 As String = Format(Today, "yyyyMMdd"), d1 As String = Format(Today.AddDays(-1), "yyyyMMdd"), d2 As String = Format(Today.AddDays(-2), "yyyyMMdd")

    ''' <summary>
    ''' Dispose runs before seeding, so forms and rows left by a run that stopped early are removed
    ''' and the INSERTs below don't add a second copy.
    ''' </summary>
    Public Sub New(fixture As DatabaseFixture)
        db = fixture
        Dispose()
        ' The two rooms hold 2 + 1 = 3 beds, which is the bed total in the ward and station rows.
        ' bs_gubun 2 and 1 are the room types 2인실 and 1인실, and the validity range covers any test
        ' day.
        db.Execute("INSERT INTO bs (bs_dong, bs_sil, bs_bed, bs_gubun, bs_symd, bs_eymd) VALUES ('961', '0101', '2', '2', '20000101', '99991231'), ('961', '0102', '1', '1', '20000101', '99991231')")
        ' Puts ward 961 under station 96, so the station grouping has something to list.
        db.Execute("INSERT INTO bsbase (bsb_index, bsb_station, bsb_ward) VALUES ('2', '96', '961')")
        ' it_bscode is ward, room and bed run together: 961010101 is 961-0101-01. Patient 1 stays
        ' from d2 to d0 and patient 2 from d1 with no end, so the occupied counts are 1 on d2, 2
        ' on d1 and 1 on d0. The end day itself is not counted.
        db.Execute("INSERT INTO it (it_chart, it_suname, it_sex, it_birthday, it_bscode, it_jinchal, it_ibymd, it_teymd, it_dc) VALUES ('96100001', '통계환자일', 'M', '19800101', '961010101', '96', @p0, @p1, '0'), ('96100002', '통계환자이', 'F', '19900101', '961010102', '96', @p2, '', '0')", d2, d0, d1)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' ToList takes a snapshot because disposing a form removes it from OpenForms during the
        ' loop. Only forms from clsWonmu's assembly are closed, so the test host's own windows
        ' stay open.
        For Each form In Application.OpenForms.Cast(Of Form)().ToList()
            If form.GetType().Assembly Is GetType(clsWonmu).Assembly Then form.Dispose()
        Next
        ' Every delete is keyed on ward 961, chart numbers starting with 961, or the seeded codes,
        ' so rows outside these tests are left alone.
        db.Execute("DELETE FROM bs WHERE bs_dong = '961'")
        db.Execute("DELETE FROM bsbase WHERE bsb_ward = '961'")
        For Each table In {"it", "bsh", "ich", "wj", "patientgroup", "sjc", "jd"}
            ' The chart column's prefix is the table name except in two tables: "bsh" gives
            ' bsh_chart, "ich" gives ch_chart and "patientgroup" gives pg_chart.
            Dim prefix = If(table = "ich", "ch", If(table = "patientgroup", "pg", table))
            db.Execute($"DELETE FROM {table} WHERE {prefix}_chart LIKE '961%'")
        Next
        ' The groupbase row comes from OpenGroups and the doctor rows from the wait list tests.
        ' Doctors are deleted only by code and name together.
        db.Execute("DELETE FROM groupbase WHERE gb_gubun = '96'")
        db.Execute("DELETE FROM doctor WHERE doctor_code IN ('94', 'W1') AND doctor_myung IN ('대기의사', '이전의사')")
    End Sub

    ' The rows of a sheet as "cell|cell|…" over the given columns.
    Private Shared Function Rows(sheet As SheetView, ParamArray columns() As Integer) As String()
        ' Reads the displayed text, not the raw values. With columns 1 to 5 of the ward sheet, a
        ' row reads like "date|961|3|1|33.33%".
        Return Enumerable.Range(0, sheet.RowCount).Select(Function(r) String.Join("|", columns.Select(Function(c) sheet.GetText(r, c)))).ToArray()
    End Function

    ' Opens the occupancy screen, picks the grouping and the way, checks only the given items and searches from two days ago.
    Private Function SearchRates(gubun As Integer, way As Integer, ParamArray items() As String) As Form
        ' Opened pumps pending messages first and then throws from First if no form has that name.
        wonmu.BsOpRate()
        Dim form = Opened("frmBsRmain")
        ' The tests use groupings 0 (rooms of a ward, which also needs ward 961 picked), 1 (ward),
        ' 3 (station detail) and 4 (room type). Each result lands on the sheet of the same index.
        ' Way 0 is daily and way 1 monthly.
        Find(Of ComboBox)(form, "cmbSearchGubun").SelectedIndex = gubun
        If gubun = 0 Then Find(Of ComboBox)(form, "cmbbsGubun").SelectedItem = "961"
        Find(Of ComboBox)(form, "cmbSearchWay").SelectedIndex = way
        ' Starting at d2 covers all three seeded days; the tests expect rows up to today.
        Find(Of DateTimePicker)(form, "dtpSYmd").Value = Today.AddDays(-2)
        Dim box = Find(Of CheckedListBox)(form, "clbBox")
        For i = 0 To box.Items.Count - 1
            ' Items are matched by their text. Every item not listed is unchecked, and listed
            ' names with no item are ignored.
            box.SetItemChecked(i, items.Contains(CStr(box.Items(i))))
        Next
        ' Click pumps messages after the press, so the sheets are filled before the form is
        ' returned.
        Click(form, "btnSearch")
        Return form
    End Function

    Private Shared Function Sheet(form As Form, spread As String, index As Integer) As SheetView
        Return Find(Of FpSpread)(form, spread).Sheets(index)
    End Function

    <Fact>
    Public Sub BsOpRate_CountsBedsAndInpatientsPerWardAndDay()
        Dim form = SearchRates(1, 0, "961")
        ' Each day has 3 beds. Occupied 1, 2 and 1 give 1/3 = 33.33%, 2/3 = 66.67% and 33.33%.
        Assert.Equal({d2 & "|961|3|1|33.33%", d1 & "|961|3|2|66.67%", d0 & "|961|3|1|33.33%"}, Rows(Sheet(form, "sprBs", 1), 1, 2, 3, 4, 5))
        ' After the search, the spread shows the sheet of the chosen grouping, ward = 1.
        Assert.Equal(1, Find(Of FpSpread)(form, "sprBs").ActiveSheetIndex)
    End Sub
    ' Presses the print button of each print preview (to the PDF printer here) and closes the preview.
    Private Shared Function Printing() As DialogWatcher
        ' The watcher runs this for each dialog shown. ToolBar.OnButtonClick is protected, so
        ' reflection raises the same event a click on the first (print) button would.
        Return New DialogWatcher(Sub(dlg)
                                     Dim bar = dlg.Controls.OfType(Of ToolBar)().First()
                                     GetType(ToolBar).GetMethod("OnButtonClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(bar, {New ToolBarButtonClickEventArgs(bar.Buttons(0))})
                                     ' Closing the preview ends its modal loop, so the button
                                     ' click that opened it can return.
                                     dlg.Close()
                                 End Sub)
    End Function

    ' Answers the save dialog with path.
    Private Shared Function Saving(path As String) As DialogWatcher
        Return New DialogWatcher(Sub(dlg)
                                     ' The exact ComboBox type, whose text holds no "*", is taken
                                     ' as the file name box; the file-type box shows a pattern
                                     ' with "*".
                                     dlg.Controls.OfType(Of ComboBox)().First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso Not c.Text.Contains("*")).Text = path
                                     dlg.Controls.OfType(Of Button)().First(Function(b) b.Text = "Save").PerformClick()
                                 End Sub)
    End Function

    <Fact>
    Public Sub BsOpRate_GraphDrawsTheWardRatesAndPrintsThem()
        Click(SearchRates(1, 0, "961"), "btnGraph")
        ' Sheet 1 of the graph form holds the ward series, and its column 2 is labelled with the
        ' ward.
        Dim graph = Opened("frmBsrGraph"), wards = Sheet(graph, "sprBST", 1)
        Assert.Equal("961", wards.Columns(2).Label)
        ' The cells hold bare numbers without "%". Formatting them to two decimals makes them
        ' comparable to the sheet's rates.
        Assert.Equal({"33.33", "66.67", "33.33"}, Enumerable.Range(0, 3).Select(Function(r) Format(wards.Cells(r, 2).Value, "0.00")))
        ' Substring(6) keeps the last two digits of yyyyMMdd, the day of the month, which is what
        ' the chart's categories show.
        Assert.Equal({d2, d1, d0}.Select(Function(d) d.Substring(6)), wards.Charts.Last().Model.PlotAreas(0).Series(0).CategoryNames.Select(Function(v) CStr(v)))
        Using Printing()
            ' Printed counts the files in the PDF folder of the user profile and waits up to 10
            ' seconds for one more.
            Printed(Sub() Click(graph, "btnPrint"))
        End Using
    End Sub

    <Fact>
    Public Sub BsOpRate_PrintsTheSheetAndSavesItAsAWorkbook()
        Dim form = SearchRates(1, 0, "961"), path = IO.Path.Combine(IO.Path.GetTempPath(), "hstat_rates.xlsx")
        Using Printing()
            Printed(Sub() Click(form, "btnPrint"))
        End Using
        ' Deleting the file first means it can only exist afterwards if this save wrote it;
        ' File.Delete does not throw when the file is missing.
        IO.File.Delete(path)
        Using watcher = Saving(path)
            Click(form, "btnExcel")
            ' The confirmation box is shown while the watcher is still in scope, so its text is
            ' among the collected messages.
            Assert.Contains("저장되었습니다.", watcher.Messages)
        End Using
        Assert.True(IO.File.Exists(path))
    End Sub

    <Fact>
    Public Sub BsOpRate_RefusesAnEndAfterToday()
        wonmu.BsOpRate()
        Dim form = Opened("frmBsRmain")
        Find(Of ComboBox)(form, "cmbSearchGubun").SelectedIndex = 1
        Find(Of ComboBox)(form, "cmbSearchWay").SelectedIndex = 0
        ' An end date of tomorrow must be refused before any search runs.
        Find(Of DateTimePicker)(form, "dtpEYmd").Value = Today.AddDays(1)
        Using watcher As New DialogWatcher
            Click(form, "btnSearch")
            Assert.Equal({"종료날짜를 오늘 이후로 할 수 없습니다!"}, watcher.Messages)
        End Using
        ' The refused search leaves the result spread hidden.
        Assert.False(Find(Of FpSpread)(form, "sprBs").Visible)
    End Sub

    <Fact>
    Public Sub BsOpRate_RoomTypesEndEachDayWithATotal()
        Dim types = Sheet(SearchRates(4, 0, "2인실", "1인실"), "sprBs", 4)
        ' Each day lists 1인실 first, then 2인실, then 총계, and the date appears only on the day's
        ' first row. On d2: 1 bed with 0 used is 0.00%, 2 beds with 1 used is 50.00%, and the
        ' total is 3 beds with 1 used, 33.33%.
        Assert.Equal({d2 & "|1인실|1|0|0.00%", "|2인실|2|1|50.00%", "|총계|3|1|33.33%"}, Rows(types, 1, 2, 3, 4, 5).Take(3))
        ' Three days of three rows each make 9 rows.
        Assert.Equal(9, types.RowCount)
    End Sub

    <Fact>
    Public Sub BsOpRate_MonthlySumsTheDaysOfTheChosenRoomsOfTheWard()
        Dim rooms = Sheet(SearchRates(0, 1, "0101"), "sprBs", 0)
        ' Room 0101 alone has 2 beds, so each month's bed total is 2 times its day count. The
        ' month key is the first 7 characters of Dtrim's text. If all three days fall in one
        ' month, the row ends "|6|4". If d2 is in the month before, the rows end "|2|1" and
        ' "|4|3".
        Dim expected = {d2, d1, d0}.Zip({1, 2, 1}, Function(d, used) New With {.Month = Dtrim(d).Substring(0, 7), used}).GroupBy(Function(x) x.Month).
            Select(Function(g) $"{g.Key}|{2 * g.Count()}|{g.Sum(Function(x) x.used)}")
        Assert.Equal(expected, Rows(rooms, 1, 2, 3))
    End Sub

    <Fact>
    Public Sub BsOpRate_StationDetailListsEachRoomOfTheStation()
        Dim detail = Sheet(SearchRates(3, 0, "96"), "sprBs", 3)
        ' The station rows on d2 read station, ward and room, then beds and occupied: 0101 has 2
        ' beds with 1 used, 0102 has 1 bed with none.
        Assert.Equal({d2 & "|96|961|0101|2|1", d2 & "|96|961|0102|1|0"}, Rows(detail, 1, 2, 3, 4, 5, 6).Take(2))
    End Sub

    <Fact>
    Public Sub BsOpRate_ResetClearsTheSearch()
        Dim form = SearchRates(1, 0, "961")
        Click(form, "btnReset")
        Assert.False(Find(Of FpSpread)(form, "sprBs").Visible)
        ' Reset empties the item list itself, not just its checks.
        Assert.Empty(Find(Of CheckedListBox)(form, "clbBox").Items)
    End Sub

    ' Seeds a move of 96100002 today from bed 961-0102-01 to 961-0101-02 and from doctor 98 to 96.
    Private Sub SeedTransfer()
        ' INSERT…SELECT copies it_auto and it_ibymd so the move belongs to the seeded admission.
        ' The new bed 961010102 shows as 961-0101-02, the old bed 961010201 as 961-0102-01, and
        ' the doctor moves from 98 to 96.
        db.Execute("INSERT INTO bsh (bsh_itauto, bsh_chart, bsh_ibymd, bsh_ymd, bsh_bscode, bsh_frombscode, bsh_jinchal, bsh_fromjinchal, bsh_sayu) SELECT it_auto, it_chart, it_ibymd, @p0, '961010102', '961010201', '96', '98', '병실이동' FROM it WHERE it_chart = '96100002'", d0)
    End Sub

    Private Function SearchHistory(kind As Integer) As Form
        ' Kind 0 lists bed moves and kind 1 lists doctor changes, as the two tests below expect.
        wonmu.BshHistory(user, False, kind)
        Dim form = Opened("frmBsHistory")
        Dim wards = Find(Of ComboBox)(form, "cmbBD2")
        wards.SelectedValue = "'961'"
        Click(form, "btnSearch")
        Return form
    End Function

    <Fact>
    Public Sub BshHistory_ListsTheMovesOfTheDayAndSavesThem()
        SeedTransfer()
        Dim form = SearchHistory(0), list = Sheet(form, "sprList", 0)
        ' Columns are found by their header labels, so the check does not depend on column order.
        ' Dates show in Dtrim's form.
        Assert.Equal({Dtrim(d0) & "|96100002|통계환자이|961-0102-01|961-0101-02|병실이동"}, Rows(list, list.Columns("일자").Index, list.Columns("차트번호").Index, list.Columns("수진자명").Index, list.Columns("이전병실").Index, list.Columns("병실").Index, list.Columns("사유").Index))
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), "hstat_moves.xlsx")
        IO.File.Delete(path)
        Using Saving(path)
            Click(form, "btnExcel")
        End Using
        Assert.True(IO.File.Exists(path))
        Click(form, "btnPrint")
    End Sub

    <Fact>
    Public Sub BshHistory_DepartmentKindListsTheDoctorChangeUnderItsOwnHeader()
        SeedTransfer()
        Dim list = Sheet(SearchHistory(1), "sprList", 0)
        ' With kind 1, the previous-room column is relabelled for the previous doctor.
        Assert.Equal("이전진료실", list.ColumnHeader.Cells(0, list.Columns("이전병실").Index).Value)
        ' The cell's text carries a trailing space after the code.
        Assert.Equal("98 ", list.GetText(0, list.Columns("이전병실").Index))
    End Sub

    <Fact>
    Public Sub BshHistory_TellsWhenNoOneMoved()
        Using watcher As New DialogWatcher
            ' No bsh row is seeded, so the search finds no one.
            SearchHistory(0)
            Assert.Equal({"해당일자에 전동/전실 환자가 없습니다!"}, watcher.Messages)
        End Using
    End Sub
    ' Seeds 96100002's claim period of this month (type 06, 일반) with its patient register row.
    <Fact>
    Public Sub BshHistory_EmptiesTheListWhenTheNextSearchFindsNoOne()
        SeedTransfer()
        Dim form = SearchHistory(0)
        ' An end date of yesterday leaves today's move outside the range. The list must then be
        ' emptied rather than keep the earlier search's row; the watcher absorbs the message.
        Find(Of DateTimePicker)(form, "dtpeYmd").Value = Today.AddDays(-1)
        Using New DialogWatcher
            Click(form, "btnSearch")
        End Using
        Assert.Equal(0, Sheet(form, "sprList", 0).RowCount)
    End Sub

    Private Sub SeedClaim()
        ' Gives 96100002 a resident number and it_fymd before the claim row and the register row
        ' are added.
        db.Execute("UPDATE it SET it_jumin = '9001012000000', it_fymd = it_ibymd WHERE it_chart = '96100002'")
        db.Execute("INSERT INTO ich (ch_itauto, ch_chart, ch_ibymd, ch_yuhyung, ch_startymd, ch_endymd, ch_jabo, ch_gubun) SELECT it_auto, it_chart, it_ibymd, '06', it_ibymd, @p0, '0', '0' FROM it WHERE it_chart = '96100002'", d0)
        db.Execute("INSERT INTO wj (wj_chart, wj_csuname) VALUES ('96100002', '통계환자이')")
    End Sub

    Private Shared Function ClaimRow(list As SheetView, ParamArray columns() As String) As String
        ' Other rows may be listed, so the row is found by chart number; First throws if it is
        ' missing.
        Dim row = Enumerable.Range(0, list.RowCount).First(Function(r) list.GetText(r, list.Columns("차트번호").Index) = "96100002")
        Return String.Join("|", columns.Select(Function(c) list.GetText(row, list.Columns(c).Index)))
    End Function

    <Fact>
    Public Sub JagukSeek_ListsThisMonthsClaimsPrintsAndSavesThem()
        SeedClaim()
        wonmu.JagukSeek()
        Dim form = Opened("frmJagukSeek"), path = IO.Path.Combine(IO.Path.GetTempPath(), "hstat_claims.xlsx")
        Click(form, "btnMyungDanSearch")
        ' Type 06 shows as 일반. The claim runs from the admission (d1) to d0, and an empty it_teymd
        ' shows as 계속.
        Assert.Equal("일반|통계환자이|9001012000000|" & Dtrim(d1) & "|" & Dtrim(d0) & "|계속", ClaimRow(Sheet(form, "sprMyungdan", 0), "유형", "수진자명", "주민번호", "청구시작일", "청구종료일", "입원상태"))
        IO.File.Delete(path)
        Using Saving(path)
            Click(form, "btnExcel")
        End Using
        Assert.True(IO.File.Exists(path))
        Click(form, "btnMyungDanPrint")
    End Sub

    <Fact>
    Public Sub JagukSeek_CheckMarksAClaimWithoutTheInsurersAnswer()
        SeedClaim()
        ' These are shared settings; non-empty values let the check go past its setup message.
        ' Finally empties them again so the next test sees them blank.
        WSREC.Setup62 = "id" : WSREC.Setup63 = "pw" : WSREC.Setup159 = "127.0.0.1" : WSREC.Setup160 = "9001011000000"
        Try
            wonmu.JagukSeek()
            Dim form = Opened("frmJagukSeek")
            Click(form, "btnJaguk")
            ' "1|" means the row is marked changed and 유형2 stays empty.
            Assert.Equal("1|", ClaimRow(Sheet(form, "sprMyungdan", 0), "변경", "유형2"))
        Finally
            WSREC.Setup62 = "" : WSREC.Setup63 = "" : WSREC.Setup159 = "" : WSREC.Setup160 = ""
        End Try
    End Sub

    <Fact>
    Public Sub JagukSeek_CheckAsksForTheServerSetupFirst()
        wonmu.JagukSeek()
        Using watcher As New DialogWatcher
            Click(Opened("frmJagukSeek"), "btnJaguk")
            ' This test depends on the settings being empty, which the Finally above ensures.
            Assert.Equal({"Server Setup(79번,80번) 의 요양기관ID와 PassWord를 입력해주세요.!!!"}, watcher.Messages)
        End Using
    End Sub

    ' Opens the patient groups of classification 96 with group 961 chosen.
    Private Function OpenGroups() As Form
        ' Creates group 961 under classification 96 so the group combo has an item to pick.
        db.Execute("INSERT INTO groupbase (gb_section, gb_gubun, gb_index, gb_group, gb_groupname) VALUES ('20', '96', '0', '961', '통계그룹')")
        wonmu.PatientGroup(user, "96", "통계")
        Dim form = Opened("frmPatientGroup"), groups = Find(Of ComboBox)(form, "cmbGroup")
        groups.Focus()
        Application.DoEvents()
        ' The item text is the group and its name around "   |   ", with three spaces on each
        ' side.
        groups.SelectedIndex = groups.FindStringExact("961   |   통계그룹")
        Return form
    End Function

    Private Shared Function Charts(list As SheetView) As String()
        ' Only charts starting with 961 are kept, so other patients in the same lists don't affect
        ' the checks.
        Return Enumerable.Range(0, list.RowCount).Select(Function(r) list.GetText(r, list.Columns("차트번호").Index)).Where(Function(c) c.StartsWith("961")).ToArray()
    End Function

    <Fact>
    Public Sub PatientGroup_AddsTheCheckedPatientsToTheGroup()
        Dim form = OpenGroups(), waiting = Sheet(form, "sprList0", 0)
        ' Finds the row of 96100002 in the waiting list and sets its column 0 check box.
        waiting.Cells(Array.IndexOf(Enumerable.Range(0, waiting.RowCount).Select(Function(r) waiting.GetText(r, waiting.Columns("차트번호").Index)).ToArray(), "96100002"), 0).Value = True
        Click(form, "btnAdd")
        ' The new membership records the group, its name, pg_dc 0, classification 96 and the user.
        Assert.Equal("961|통계그룹|0|96|hstat", db.Scalar("SELECT CONCAT_WS('|', pg_group, pg_groupname, pg_dc, pg_psygubun, pg_inuser) FROM patientgroup WHERE pg_chart = '96100002'"))
        Assert.Equal({"96100002"}, Charts(Sheet(form, "sprList1", 0)))
        Assert.Equal({"96100001"}, Charts(Sheet(form, "sprList0", 0)))
    End Sub

    <Fact>
    Public Sub PatientGroup_DeleteReleasesTheGroupsPatientsAndCancelClears()
        ' Seeds an existing membership (pg_dc 0) so the screen opens with 96100002 already in the
        ' group.
        db.Execute("INSERT INTO patientgroup (pg_itauto, pg_chart, pg_ibymd, pg_psygubun, pg_ymd, pg_group, pg_dc) SELECT it_auto, it_chart, it_ibymd, '96', @p0, '961', '0' FROM it WHERE it_chart = '96100002'", d1)
        Dim form = OpenGroups()
        Assert.Equal({"96100002"}, Charts(Sheet(form, "sprList1", 0)))
        Using New DialogWatcher
            Click(form, "btnDelete")
        End Using
        ' Delete keeps the row but sets pg_dc to 1 and records the user.
        Assert.Equal("1|hstat", db.Scalar("SELECT CONCAT_WS('|', pg_dc, pg_upuser) FROM patientgroup WHERE pg_chart = '96100002'"))
        Assert.Equal("", Find(Of ComboBox)(form, "cmbGroup").Text)
        Click(form, "btnCancel")
        Assert.Equal(0, Sheet(form, "sprList1", 0).RowCount)
    End Sub

    <Fact>
    Public Sub PatientGroup_AddAsksForAGroupFirst()
        wonmu.PatientGroup(user, "96", "통계")
        Using watcher As New DialogWatcher
            Click(Opened("frmPatientGroup"), "btnAdd")
            Assert.Equal({"환자그룹을 선택하시고, 추가하세요.!!"}, watcher.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub LimitList_ShowsTheClaimsOfTheCapYearWithRunningTotals()
        ' Two claim months for one admission. The running totals go 100,000 then 150,000, and
        ' 5,000 then 5,000, because an empty ch_etc1 shows and counts as 0.
        db.Execute("INSERT INTO ich (ch_chart, ch_ibymd, ch_yuhyung, ch_gubun, ch_jabo, ch_startymd, ch_endymd, ch_bonkumak, ch_etc1, ch_sang) VALUES ('96100001', '20240301', '04', '1', '0', '20240301', '20240331', 100000, '5000', '1'), ('96100001', '20240301', '04', '2', '0', '20240401', '20240430', 50000, '', '0')")
        wonmu.LimitList("96100001", "20240301", "20240401", "20240430", "통계환자일")
        Dim form = Opened("frmLimitList")
        Assert.Equal({"2024-03-01|2024-03-31|100,000|5,000|1|100,000|5,000", "2024-04-01|2024-04-30|50,000|0|0|150,000|5,000"}, Rows(Sheet(form, "sprList", 0), 0, 1, 4, 5, 6, 7, 8))
        ' The label shows the first claim's start date.
        Assert.Equal("2024-03-01", Find(Of Control)(form, "lblSixymd").Text)
    End Sub

    <Fact>
    Public Sub LimitList_ShowsNothingWithoutClaims()
        wonmu.LimitList("96100001", "20240301", "20240401", "20240430", "통계환자일")
        Application.DoEvents()
        ' With no ich rows, the form is not left open.
        Assert.DoesNotContain(Application.OpenForms.Cast(Of Form)(), Function(f) f.Name = "frmLimitList")
    End Sub

    <Fact>
    Public Sub ShowJdWaitList_ShowsTheDaysWaitingPatientsOfTheChosenRoom()
        ' Two rooms valid today: the first two of the four combos start on them, the other two on none.
        db.Execute("INSERT INTO doctor (doctor_code, doctor_myung, doctor_ymd, doctor_jungji) VALUES ('94', '대기의사', '20000101', ''), ('W1', '대기의사', '20000101', '')")
        ' Only patient 1 is expected in the list; patient 2 is seeded with jd_check '1'. jd_nai
        ' '045' shows as 45세 and jd_time 093000 as 09:30.
        db.Execute("INSERT INTO jd (jd_chart, jd_ymd, jd_jinchal, jd_check, jd_time, jd_boryu, jd_yuhyung, jd_suname, jd_nai, jd_sayu) VALUES ('96100001', @p0, '94', '0', '093000', '0', '04', '통계환자일', '045', '재진'), ('96100002', @p0, '94', '1', '091000', '0', '04', '통계환자이', '035', '')", d0)
        wonmu.ShowJdWaitList(user)
        ' The four combos are numbered from 1, so rooms(2) is ArrivalTimeCombo3, and its list is
        ' PatientSpread3.
        Dim form = Opened("frmJdWaitlist"), rooms = Enumerable.Range(1, 4).Select(Function(i) Find(Of DevExpress.XtraEditors.ComboBoxEdit)(form, "ArrivalTimeCombo" & i)).ToList()
        Assert.Equal({"94 대기의사", "W1 대기의사", "", ""}, rooms.Select(Function(c) c.Text))
        rooms(2).SelectedIndex = 0
        Application.DoEvents()
        Dim list = Sheet(form, "PatientSpread3", 0)
        Assert.Equal({"96100001|통계환자일|45세|09:30|재진"}, Rows(list, list.Columns("차트번호").Index, list.Columns("수진자명").Index, list.Columns("나이").Index, list.Columns("시간").Index, list.Columns("내원사유").Index))
        ' The title carries the user's ID.
        Assert.Equal("진료대기현황[hstat]", form.Text)
    End Sub

    <Fact>
    Public Sub ShowJdWaitList_NamesTheRoomByTheDoctorOfToday()
        ' Both rows have code 94 and start dates before today; the later one, 대기의사, is the name
        ' expected.
        db.Execute("INSERT INTO doctor (doctor_code, doctor_myung, doctor_ymd, doctor_jungji) VALUES ('94', '이전의사', '20000101', ''), ('94', '대기의사', '20100101', '')")
        wonmu.ShowJdWaitList(user)
        Assert.Equal("94 대기의사", Find(Of DevExpress.XtraEditors.ComboBoxEdit)(Opened("frmJdWaitlist"), "ArrivalTimeCombo1").Text)
    End Sub

    <Fact>
    Public Sub ShowJdWaitList_ListsAPatientWithoutAnAge()
        db.Execute("INSERT INTO doctor (doctor_code, doctor_myung, doctor_ymd, doctor_jungji) VALUES ('94', '대기의사', '20000101', '')")
        ' An empty jd_nai must not keep the patient off the list.
        db.Execute("INSERT INTO jd (jd_chart, jd_ymd, jd_jinchal, jd_check, jd_time, jd_boryu, jd_yuhyung, jd_suname, jd_nai, jd_sayu) VALUES ('96100001', @p0, '94', '0', '093000', '0', '04', '통계환자일', '', '재진')", d0)
        wonmu.ShowJdWaitList(user)
        Dim list = Sheet(Opened("frmJdWaitlist"), "PatientSpread1", 0)
        Assert.Equal({"96100001"}, Rows(list, list.Columns("차트번호").Index))
    End Sub

    ' Answers FrmPatStatus: chooses the grade starting with grade, writes status and presses 확인, or presses 종료 when grade is Nothing.
    Private Shared Function Answering(grade As String, status As String, Optional shown As List(Of String) = Nothing) As DialogWatcher
        Return New DialogWatcher(Sub(dlg)
                                     Dim grades = Find(Of ComboBox)(dlg, "cmbEsGrade")
                                     ' Records the dialog's prefilled grade and status before
                                     ' anything is changed.
                                     shown?.Add(grades.Text & "|" & Find(Of Control)(dlg, "txtPatStatus").Text)
                                     If grade IsNot Nothing Then
                                         ' FindString matches by prefix, so "B" picks the grade
                                         ' item beginning with B.
                                         grades.SelectedIndex = grades.FindString(grade)
                                         Find(Of Control)(dlg, "txtPatStatus").Text = status
                                     End If
                                     ' 확인 saves the answers; 종료 leaves without them.
                                     Find(Of Button)(dlg, If(grade Is Nothing, "cmdExit", "cmdWhakin")).PerformClick()
                                 End Sub)
    End Function

    <Fact>
    Public Sub NameBandSend_SavesAndHandsBackTheGradeAndStatus()
        Dim grade = "", status = ""
        Using Answering("B", "휠체어 이동")
            wonmu.NameBandSend("96100001", grade, status)
        End Using
        Assert.Equal({"B", "휠체어 이동"}, {grade, status})
        ' The grade is saved as sjc_index 2 and the status as index 3.
        Assert.Equal("2:B|3:휠체어 이동", db.Scalar("SELECT GROUP_CONCAT(CONCAT(sjc_index, ':', sjc_jc) ORDER BY sjc_index SEPARATOR '|') FROM sjc WHERE sjc_chart = '96100001'"))
    End Sub

    <Fact>
    Public Sub NameBandSend_ShowsTheSavedValuesAndExitHandsBackNothing()
        db.Execute("INSERT INTO sjc (sjc_index, sjc_chart, sjc_jc) VALUES ('2', '96100001', 'C'), ('3', '96100001', '독립보행')")
        Dim grade = "x", status = "x", shown As New List(Of String)
        Using Answering(Nothing, Nothing, shown)
            wonmu.NameBandSend("96100001", grade, status)
        End Using
        ' Saved rows are shown on opening: grade C appears with its full item text.
        Assert.Equal({"C 독립보행이 가능한 환자|독립보행"}, shown)
        ' Leaving with 종료 sets both ByRef outputs to empty strings, replacing the "x" values.
        Assert.Equal({"", ""}, {grade, status})
    End Sub

    <Fact>
    Public Sub Mycolor_AddsItsButtonColoursOnce()
        ' A new renderer starts from a colour table free of earlier runs, so calling mycolor twice
        ' must leave exactly one MyColors1 entry.
        DevComponents.DotNetBar.Rendering.GlobalManager.Renderer = New DevComponents.DotNetBar.Rendering.Office2007Renderer()
        wonmu.mycolor()
        wonmu.mycolor()
        Dim renderer = CType(DevComponents.DotNetBar.Rendering.GlobalManager.Renderer, DevComponents.DotNetBar.Rendering.Office2007Renderer)
        Assert.Single(renderer.ColorTable.ButtonItemColors, Function(t) t.Name = "MyColors1")
    End Sub
End Class
