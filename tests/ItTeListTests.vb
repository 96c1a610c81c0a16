Imports FarPoint.Win.Spread
Imports pelnodexModCommon.modCommon
Imports pelnodexVarSetup.clsVarSetup
Imports welvaVik

' The admission/discharge list, opened through clsWonmu.ItTeList as the host opens it. Each test
' seeds business and 진료실 97 (doctor 97 내과97), ward 971 with room 0101 of two beds, and three stays in
' January 2024: 97000001 insured (04) from the 5th on, 97000002 general (06) from 2023-12-20 to the 10th,
' 97000003 aided (05, 1 종) from the 15th to the 20th, who died.
<Collection("Database")>
Public Class ItTeListTests
    Implements IDisposable

    Private ReadOnly db As DatabaseFixture
    Private ReadOnly wonmu As New clsWonmu
    ''' <summary>
    ''' aSelect and aPrint are "1" here; the rights test opens the screen with a user lacking them
    ''' and gets the `조회` refusal.
    ''' </summary>
    Private ReadOnly user As New userRecord With {.ID = "hitte", .Name = "입퇴원담당", .aSelect = "1", .aPrint = "1"}

    Public Sub New(fixture As DatabaseFixture)
        db = fixture
        ' Removes leftovers of an interrupted run before seeding.
        Dispose()
        db.Execute("INSERT INTO doctor (doctor_code, doctor_myung, doctor_saup, doctor_ymd, doctor_jungji) VALUES ('97', '내과97', '97', '20000101', '')")
        db.Execute("INSERT INTO bsbase (bsb_index, bsb_station, bsb_stationname) VALUES ('0', '971', '97병동')")
        db.Execute("INSERT INTO bs (bs_dong, bs_sil, bs_bed, bs_symd, bs_eymd) VALUES ('971', '0101', '2', '20000101', '99991231')")
        ' Bed codes split as ward, room, bed: 971010201 is shown as 971-0102-01 in the discharge
        ' list. 97000002 has been in since December, so it shows in the staying and discharged
        ' lists but not among January admissions.
        db.Execute("INSERT INTO it (it_chart, it_suname, it_sex, it_birthday, it_bscode, it_jinchal, it_ibymd, it_fymd, it_teymd, it_tetime, it_gubun, it_etc10, it_etc15) VALUES
            ('97000001', '김입원', 'M', '19600101', '971010101', '97', '20240105', '20240105', '', '', '1', '1', ''),
            ('97000002', '이퇴원', 'F', '19700202', '971010102', '97', '20231220', '20231220', '20240110', '1000', '2', '', ''),
            ('97000003', '박급여', 'F', '19800303', '971010201', '97', '20240115', '20240115', '20240120', '1100', '2', '', '4')")
        ' ch_yuhyung 04, 06 and 05 are shown as "보 험", "일 반" and "급 여"; ch_etc2 '1' on 97000003 is
        ' shown as "1 종".
        db.Execute("INSERT INTO ich (ch_chart, ch_ibymd, ch_yuhyung, ch_etc2, ch_gubun, ch_startymd, ch_endymd, ch_saup, ch_jabo) VALUES
            ('97000001', '20240105', '04', '', '0', '20240105', '', '97', '0'), ('97000002', '20231220', '06', '', '2', '20231220', '20240110', '97', '0'),
            ('97000003', '20240115', '05', '1', '2', '20240115', '20240120', '97', '0')")
        ' One ward-history row per stay, all with 진료실 97. The chkNotDuplicate tests take the 진료실
        ' from here even when it_jinchal differs.
        db.Execute("INSERT INTO bsh (bsh_chart, bsh_ibymd, bsh_ymd, bsh_bscode, bsh_jinchal) VALUES ('97000001', '20240105', '20240105', '971010101', '97'),
            ('97000002', '20231220', '20231220', '971010102', '97'), ('97000003', '20240115', '20240115', '971010201', '97')")
        db.Execute("INSERT INTO wj (wj_chart) VALUES ('97000001'), ('97000002'), ('97000003')")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        db.Connection.ChangeDatabase("cs2002") ' the screen leaves the shared connection in its scratch database "test"
        For Each form In Application.OpenForms.Cast(Of Form)().ToList()
            ' Disposes every open form from the screen's assembly, so the next Search finds its
            ' own FrmItTeList with First instead of an older one.
            If form.GetType().Assembly Is GetType(clsWonmu).Assembly Then form.Dispose()
        Next
        For Each table In {"it", "ich", "bsh", "wj"}
            ' ich names its columns with "ch", so it becomes ch_chart LIKE '970%' while the others
            ' use it_chart, bsh_chart and wj_chart; the pattern also covers 97000004, which one
            ' test adds.
            db.Execute($"DELETE FROM {table} WHERE {If(table = "ich", "ch", table)}_chart LIKE '970%'")
        Next
        db.Execute("DELETE FROM doctor WHERE doctor_code = '97'")
        db.Execute("DELETE FROM bsbase WHERE bsb_station = '971'")
        db.Execute("DELETE FROM bs WHERE bs_dong = '971'")
        ' Opening and closing the screen writes a programlog row under the user ID; the exit test
        ' reads its pl_outdate.
        db.Execute("DELETE FROM programlog WHERE pl_user = 'hitte'")
    End Sub

    Private Shared Function Sheet(form As Form, spread As String) As SheetView
        Return Find(Of FpSpread)(form, spread).Sheets(0)
    End Function

    ' The rows of a sheet as "cell|cell|…" over the given columns.
    Private Shared Function Rows(sheet As SheetView, ParamArray columns() As Integer) As String()
        ' For example, columns 0 and 1 of the first admission row give "97000001|보 험"; empty cells
        ' leave nothing between the bars.
        Return Enumerable.Range(0, sheet.RowCount).Select(Function(r) String.Join("|", columns.Select(Function(c) sheet.GetText(r, c)))).ToArray()
    End Function

    ' Opens the screen as the host does, sets January 2024, the business or 진료실 code (97) and the given check, and searches.
    Private Function Search(Optional byDepartment As Boolean = False, Optional check As String = "", Optional usr As userRecord? = Nothing, Optional code As String = "97") As Form
        ' usr is a nullable userRecord, so If falls back to the rights-holding user when none is
        ' given.
        wonmu.ItTeList(db.Connection, WSREC, If(usr, user))
        ' Lets the form open and load its combo boxes before they are looked up.
        Application.DoEvents()
        Dim form = Application.OpenForms.Cast(Of Form)().First(Function(f) f.Name = "FrmItTeList")
        Find(Of DateTimePicker)(form, "dtpSymd").Value = New Date(2024, 1, 1)
        Find(Of DateTimePicker)(form, "dtpEymd").Value = New Date(2024, 1, 31)
        If byDepartment Then Find(Of CheckBox)(form, "optJinchal").Checked = True
        If check <> "" Then Find(Of CheckBox)(form, check).Checked = True
        Dim gubun = Find(Of ComboBox)(form, "cmbGubun")
        ' Picks the first item whose first three characters are the code and a space: "97 " for
        ' code 97, "00 " for code 00. First throws when no item has that prefix.
        gubun.SelectedItem = gubun.Items.Cast(Of Object)().First(Function(i) Strings.Left(CStr(i), 3) = code & " ")
        Click(form, "cmdStart")
        Return form
    End Function

    ''' <summary>
    ''' Expected cells of columns 0–4 per stay: chart, insurance kind, 종, name, admission date.
    ''' </summary>
    Private Shared ReadOnly Listed As String() = {"97000001|보 험||김입원|2024-01-05", "97000002|일 반||이퇴원|2023-12-20", "97000003|급 여|1 종|박급여|2024-01-15"}
    ''' <summary>
    ''' Expected summary rows over columns 0–7, with the row label first; the business view leaves
    ''' some count cells empty.
    ''' </summary>
    Private Shared ReadOnly Summed As String() = {"입원환자|1|1|||||2", "재원환자|1|1|1||||3", "퇴원환자||1|1||||2", "계|1|0|0|0|0|0|1"}

    <Fact>
    Public Sub ItTeList_ListsTheStaysOfThePeriodWithTheirCounts()
        Dim form = Search()
        ' Admissions in January are 97000001 (5th) and 97000003 (15th). The footer counts the 05
        ' stay under 보호 and has four empty cells after it.
        Assert.Equal({Listed(0), Listed(2), "#보험:1  #보호:1  #일반:0  #자보:0  #산재:0  #100%:0||||"}, Rows(Sheet(form, "sprIb"), 0, 1, 2, 3, 4))
        ' All three stays are present in January, so the staying list holds every Listed row and
        ' the footer counts 일반 as 1.
        Assert.Equal(Listed.Concat({"#보험:1  #보호:1  #일반:1  #자보:0  #산재:0  #100%:0||||"}), Rows(Sheet(form, "sprJae"), 0, 1, 2, 3, 4))
        ' Only 97000002 (10th) and 97000003 (20th) leave in January.
        Assert.Equal({Listed(1), Listed(2), "#보험:0  #보호:1  #일반:1  #자보:0  #산재:0  #100%:0||||"}, Rows(Sheet(form, "sprTe"), 0, 1, 2, 3, 4))
        ' Skip(1).Take(1) keeps the second discharge row, 97000003: discharge date, doctor name,
        ' bed 971-0102-01 from code 971010201, and 진료실 97.
        Assert.Equal({"2024-01-20|내과97|971-0102-01|97"}, Rows(Sheet(form, "sprTe"), 5, 9, 10, 11).Skip(1).Take(1))
        ' Row 2 of the staying list is 97000003, the stay seeded with it_etc15 '4'.
        Assert.Equal(Color.FromArgb(223, 192, 254), Sheet(form, "sprJae").Rows(2).BackColor)
        Dim sum = Sheet(form, "sprSum")
        Assert.Equal(Summed, Rows(sum, 0, 1, 2, 3, 4, 5, 6, 7))
        ' Without the 진료실 option the summary is headed by the business code and the "사업자" label.
        Assert.Equal("97 사업자", sum.RowHeader.Cells(0, 0).Text)
    End Sub

    <Fact>
    Public Sub ItTeList_StayingFooterCountsThe산재StaysOfEvery진료실()
        ' 97000001 is 산재 (08) and its ward history names 진료실 98, which has no doctor on the list.
        db.Execute("UPDATE ich SET ch_yuhyung = '08' WHERE ch_chart = '97000001'")
        db.Execute("UPDATE bsh SET bsh_jinchal = '98' WHERE bsh_chart = '97000001'")
        ' Compared with the default staying footer, 보험 falls from 1 to 0 and 산재 rises to 1 when
        ' code 00 is chosen by 진료실.
        Assert.Equal("#보험:0  #보호:1  #일반:1  #자보:0  #산재:1  #100%:0", Rows(Sheet(Search(byDepartment:=True, code:="00"), "sprJae"), 0).Last())
    End Sub

    <Fact>
    Public Sub ItTeList_ByDepartmentCountsThe진료실AndAddsTheGrandTotal()
        Dim sum = Sheet(Search(byDepartment:=True), "sprSum")
        Assert.Equal("97 내과97", sum.RowHeader.Cells(0, 0).Text)
        ' By 진료실, the empty summary cells of the business view read "0", and a "총계" row follows
        ' the "계" row.
        Assert.Equal({"입원환자|1|1|0|0|0|0|2", "재원환자|1|1|1|0|0|0|3", "퇴원환자|0|1|1|0|0|0|2", "계|1|0|0|0|0|0|1", "총계|1|0|0|0|0|0|1"}, Rows(sum, 0, 1, 2, 3, 4, 5, 6, 7))
    End Sub

    <Fact>
    Public Sub ItTeList_WithoutConvertedPatientsListsEachStayOnceWithIts진료실()
        Dim form = Search(check:="chkNotDuplicate")
        ' The checkbox adds column 11, the 진료실, to each stay; Take(3) leaves out the footer row.
        Assert.Equal(Listed.Select(Function(r) r & "|97"), Rows(Sheet(form, "sprJae"), 0, 1, 2, 3, 4, 11).Take(3))
        ' The first four summary rows match the default search; Take(4) ignores any row after
        ' them.
        Assert.Equal(Summed, Rows(Sheet(form, "sprSum"), 0, 1, 2, 3, 4, 5, 6, 7).Take(4))
    End Sub

    <Fact>
    Public Sub ItTeList_ListsAStayWhoseNameAndDischargeDateAreNull()
        db.Execute("UPDATE it SET it_suname = NULL, it_teymd = NULL WHERE it_chart = '97000001'")
        Dim form = Search()
        ' NULL name and discharge date come out as empty cells, not as errors or literal text.
        Assert.Equal("97000001|보 험|||2024-01-05|", Rows(Sheet(form, "sprIb"), 0, 1, 2, 3, 4, 5)(0))
        Assert.Equal("97000001|보 험|||2024-01-05|", Rows(Sheet(form, "sprJae"), 0, 1, 2, 3, 4, 5)(0))
    End Sub

    <Fact>
    Public Sub ItTeList_WithoutConvertedPatientsBy진료실ListsAStayBy진료실OfItsWardHistory()
        db.Execute("UPDATE it SET it_jinchal = '98' WHERE it_chart = '97000001'") ' admitted to 98, moved to 97 (the ward history)
        Dim form = Search(byDepartment:=True, check:="chkNotDuplicate")
        ' The 진료실 listed stays 97, the value in bsh_jinchal, not 98 from it_jinchal.
        Assert.Equal(Listed.Select(Function(r) r & "|97"), Rows(Sheet(form, "sprJae"), 0, 1, 2, 3, 4, 11).Take(3))
    End Sub

    <Fact>
    Public Sub ItTeList_RefusesAUserWithoutRightsAReversedWardRangeAndAReversedPeriod()
        Using watcher As New DialogWatcher
            ' A user without the rights gets the refusal message, and the search leaves the
            ' staying list empty.
            Dim form = Search(usr:=New userRecord With {.ID = "hitte", .Name = "조회불가"})
            Assert.Equal(0, Sheet(form, "sprJae").RowCount)
            ' Start ward 972 after end ward 971 produces the second message.
            Find(Of ComboBox)(form, "cmbSBs").Text = "972"
            Find(Of ComboBox)(form, "cmbEBs").Text = "971"
            ' Puts the rights-holding user into the form's private field, so the next searches
            ' pass the rights check and reach the range checks.
            form.GetType().GetField("_userRecord", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(form, user)
            Click(form, "cmdStart")
            Find(Of CheckBox)(form, "chkNotDuplicate").Checked = True
            Find(Of ComboBox)(form, "cmbSBs").Text = ""
            ' Clearing the start ward removes the ward error; a start date of February 1 after the
            ' end date of January 31 produces the third message.
            Find(Of DateTimePicker)(form, "dtpSymd").Value = New Date(2024, 2, 1)
            Click(form, "cmdStart")
            ' The messages must come in this order, one for each refused search.
            Assert.Equal({"조회불가님은 `조회`권한이 없습니다.!!" & vbCrLf & vbCrLf & "권한관리자에게 문의하세요.!!", "시작병동이 종료병동보다 더 큽니다.!!", "기간 입력이 잘 못되었습니다.!!"}, watcher.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub ItTeList_PrintsSavesTheListsAndExits()
        ' Printing is counted by files added to the PDF folder in the user profile; before holds
        ' the count ahead of any printing.
        Dim form = Search(), pdf = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        ' printed returns 0 while the folder does not exist yet.
        Dim printed = Function() If(IO.Directory.Exists(pdf), IO.Directory.GetFiles(pdf).Length, 0), before = printed()
        Using watcher As New DialogWatcher
            Click(form, "cmdPrint")
            ' The watcher answers the confirmation with its default answers, and the completion
            ' notice follows.
            Assert.Equal({"출력하시겠습니까?", "출력이 완료되었습니다."}, watcher.Messages)
        End Using
        Dim folder = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "hitte")).FullName
        ' Each save dialog is answered from its own title: "입퇴원현황_입원환자 저장" becomes 입퇴원현황_입원환자.xlsx
        ' in the temp folder.
        Using New DialogWatcher(Sub(dlg) Save(dlg, IO.Path.Combine(folder, dlg.Text.Replace(" 저장", "") & ".xlsx")))
            Click(form, "cmdExcel")
        End Using
        ' OrderBy gives the three files in name order, whatever order the dialogs came in.
        Assert.Equal({"입퇴원현황_입원환자.xlsx", "입퇴원현황_재원환자.xlsx", "입퇴원현황_퇴원환자.xlsx"}, IO.Directory.GetFiles(folder).Select(Function(f) IO.Path.GetFileName(f)).OrderBy(Function(f) f))
        IO.Directory.Delete(folder, True)
        Click(form, "cmdExit")
        Assert.DoesNotContain(form, Application.OpenForms.Cast(Of Form)())
        ' Closing the screen fills pl_outdate on the programlog row of this user.
        Assert.NotEqual("", db.Scalar("SELECT pl_outdate FROM programlog WHERE pl_user = 'hitte'"))
        ' Polls up to 300 × 100 ms, 30 seconds, because the PDF files can appear after the print
        ' calls return.
        For i = 1 To 300
            If printed() >= before + 4 Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.True(printed() >= before + 4) ' the three lists and the summary, on the PDF printer
    End Sub

    ' Answers a save dialog with path.
    Private Shared Sub Save(dlg As Form, path As String)
        ' The file-name box is the combo box of exactly type ComboBox whose text has no "*"; that
        ' leaves out the file-type box with its "*" pattern.
        dlg.Controls.OfType(Of ComboBox)().First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso Not c.Text.Contains("*")).Text = path
        dlg.Controls.OfType(Of Button)().First(Function(b) b.Text = "Save").PerformClick()
    End Sub

    <Fact>
    Public Sub ItTeList_WardPanelCountsTheListsPerWardPrintsAndCloses()
        ' The ward panel runs with DBEtc "3"; Finally puts back the old value so other tests see
        ' it unchanged.
        Dim etc = WSREC.DBEtc
        WSREC.DBEtc = "3"
        Try
            Dim form = Search()
            Find(Of CheckBox)(form, "chkBs").Checked = True
            Assert.True(Find(Of Control)(form, "BsPan").Visible)
            Dim wards = Rows(Sheet(form, "sprBs"), 0, 1, 2, 3, 4)
            Assert.Contains("971|2|3|2|1", wards)
            ' The panel's last row is the total, labelled "계===>".
            Assert.Equal("계===>", wards.Last().Split("|"c)(0))
            Using watcher As New DialogWatcher
                Click(form, "cmdBsPrint")
                Assert.Equal({"출력하시겠습니까?"}, watcher.Messages)
            End Using
            Click(form, "cmdEnd")
            Assert.False(Find(Of Control)(form, "BsPan").Visible)
        Finally
            WSREC.DBEtc = etc
        End Try
    End Sub

    <Fact>
    Public Sub ItTeList_StatisticsTabCountsTheMonthOfTheWardDayByDay()
        wonmu.ItTeList(db.Connection, WSREC, user)
        Application.DoEvents()
        Dim form = Application.OpenForms.Cast(Of Form)().First(Function(f) f.Name = "FrmItTeList")
        ' Tab 1 is the statistics tab, where pnlDisplay is expected to be hidden.
        Find(Of TabControl)(form, "tabList").SelectedIndex = 1
        Assert.False(Find(Of Control)(form, "pnlDisplay").Visible)
        Find(Of DateTimePicker)(form, "dtpYm").Value = New Date(2024, 1, 1)
        Find(Of ComboBox)(form, "cmbWard").Text = "971 97병동"
        Click(form, "cmdStart")
        ' Columns are found by name, so each index follows the sheet's own layout.
        Dim month = Sheet(form, "sprCust"), columns = {"일자", "병상수", "입원", "일반", "사망", "계", "재원"}.Select(Function(c) month.Columns(c).Index).ToArray()
        ' The indexed Where keeps row 4, the 5th of the month, and row 31, the total after the 31
        ' days. The 병상수 total of 62 equals 2 beds × 31 days.
        Assert.Equal({"05|2|1|0|0|0|2", "합계|62|2|1|1|2|41"}, Rows(month, columns).Where(Function(r, i) i = 4 OrElse i = 31))
        ' The rows from 33 on, in columns 일반 and 재원, end with 66.13, which matches 41 / 62 × 100 =
        ' 66.129 rounded to two places.
        Assert.Equal({"1|3", "2|1", "2|41", "1|2", "1|66.13"}, Rows(month, columns(3), columns(6)).Skip(33))
        Assert.Equal("당월(2024년 01월) 입원환자수", Find(Of Label)(form, "lblCustTitle").Text)
        Using watcher As New DialogWatcher
            Click(form, "cmdPrint")
            Assert.Equal({"출력하시겠습니까?"}, watcher.Messages)
        End Using
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), "hitte_stat.xlsx")
        ' File.Delete does nothing when the file is absent, and deleting first means Exists below
        ' proves this save wrote the file.
        IO.File.Delete(path)
        Using New DialogWatcher(Sub(dlg) Save(dlg, path))
            Click(form, "cmdExcel")
        End Using
        Assert.True(IO.File.Exists(path))
        IO.File.Delete(path)
        Assert.True(Find(Of FpSpread)(form, "sprPrint").Sheets(0).Visible)
    End Sub

    <Fact>
    Public Sub ItTeList_StatisticsCarryOverAStayDischargedOnTheFirstOnce()
        ' 97000004 (admission kind it_etc10 not set) leaves on January 1st; 97000002 stays on.
        db.Execute("INSERT INTO it (it_chart, it_suname, it_sex, it_birthday, it_bscode, it_jinchal, it_ibymd, it_fymd, it_teymd, it_tetime, it_gubun, it_etc10, it_etc15) VALUES
            ('97000004', '최퇴원', 'M', '19500505', '971010202', '97', '20231215', '20231215', '20240101', '1000', '2', NULL, '')")
        ' The ward-history row puts 97000004 on ward 971, the ward the month is counted for.
        db.Execute("INSERT INTO bsh (bsh_chart, bsh_ibymd, bsh_ymd, bsh_bscode, bsh_jinchal) VALUES ('97000004', '20231215', '20231215', '971010202', '97')")
        wonmu.ItTeList(db.Connection, WSREC, user)
        Application.DoEvents()
        Dim form = Application.OpenForms.Cast(Of Form)().First(Function(f) f.Name = "FrmItTeList")
        Find(Of TabControl)(form, "tabList").SelectedIndex = 1
        ' The box that includes discharge days is ticked before the search, so the stay leaving on
        ' the 1st is counted.
        Find(Of CheckBox)(form, "chk퇴원일수포함").Checked = True
        Find(Of DateTimePicker)(form, "dtpYm").Value = New Date(2024, 1, 1)
        Find(Of ComboBox)(form, "cmbWard").Text = "971 97병동"
        Click(form, "cmdStart")
        Dim month = Sheet(form, "sprCust")
        Assert.Equal("2", month.GetText(month.Rows("T1").Index, month.Columns("일반").Index)) ' 전월이월
    End Sub
End Class
