Imports System.Reflection
Imports FarPoint.Win.Spread
Imports pelnodexModCommon.modCommon
Imports pelnodexVarSetup.clsVarSetup
Imports welvaVik

' The inpatient and discharged lists (FrmRenraTia) with the ward lists, opened through clsWonmu.RenraTia and
' clsWonmu.TeMyung as the host opens them. Each test seeds business 92 (doctor 92, a 03 department), ward 921
' and three stays: 92100001 (male, 04) from 130 days ago, 92100002 (female, 05 class 1) from 5 days ago, both
' still in, and 92100003 (male, 06) from 20 days ago, discharged 3 days ago at 11:00.
<Collection("Database")>
Public Class RenraTiaTests
    Implements IDisposable

    ''' <summary>
    ''' Fixture shared by the "Database" xUnit collection, so these tests run one at a time against
    ''' the same cs2002 schema; every seed, query and cleanup in this class goes through it.
    ''' </summary>
    Private ReadOnly db As DatabaseFixture
    ''' <summary>
    ''' Collects the text of each message box the forms show, and runs OnDialog on each dialog so a
    ''' test can fill it in and answer it; tests clear Messages before the action whose messages
    ''' they check.
    ''' </summary>
    Private ReadOnly watcher As New DialogWatcher
    ''' <summary>
    ''' aSelect "1" is the search right; one test sets it to "0" and expects a refusal naming this
    ''' user. xUnit builds a new instance per test, so that change stays in that one test.
    ''' </summary>
    Private user As New userRecord With {.ID = "hrenra", .Name = "명부담당", .aSelect = "1", .aPrint = "1"}

    ''' <summary>
    ''' Returns the day daysAgo days before today as yyyyMMdd, the format the stay tables store;
    ''' D(0) is today. Every seeded date is relative, so the expected day counts hold whichever day
    ''' the tests run.
    ''' </summary>
    Private Shared Function D(daysAgo As Integer) As String
        Return Format(Today.AddDays(-daysAgo), "yyyyMMdd")
    End Function

    ''' <summary>
    ''' Runs before each test: it clears first, so rows or forms left by an aborted run cannot
    ''' double the seeded stays, then seeds the doctor, the ward station, one bed and the three
    ''' stays.
    ''' </summary>
    Public Sub New(fixture As DatabaseFixture)
        db = fixture
        Cleanup()
        db.Execute("INSERT INTO cs2002.doctor (doctor_code, doctor_myung, doctor_saup, doctor_kwamok, doctor_ymd, doctor_jungji) VALUES ('92', '명부의사', '92', '03', '20000101', '')")
        db.Execute("INSERT INTO cs2002.bsbase (bsb_index, bsb_station, bsb_stationname, bsb_ward) VALUES ('0', '921', '명부병동', '921')")
        ' The bed row is valid from 20000101 to 99991231, so every seeded admission date falls
        ' inside it.
        db.Execute("INSERT INTO cs2002.bs (bs_dong, bs_sil, bs_bed, bs_symd, bs_eymd) VALUES ('921', '0101', '2', '20000101', '99991231')")
        Stay("92100001", "명부환자일", "M", "04", "", D(130), "", "921010101")
        Stay("92100002", "명부환자이", "F", "05", "1", D(5), "", "921010102")
        Stay("92100003", "명부환자삼", "M", "06", "", D(20), D(3), "921010101")
    End Sub

    ''' <summary>
    ''' Seeds one stay across it, ich, wj and bsh; an empty teymd means the patient is still in. The
    ''' it row is inserted first because its generated it_auto is read back and stored as ch_itauto
    ''' and bsh_itauto to link the other rows to it.
    ''' </summary>
    Private Sub Stay(chart As String, name As String, sex As String, yuhyung As String, jongbl As String, ibymd As String, teymd As String, bsCode As String)
        ' Only a discharged stay gets a discharge time; the 11:00 given to 92100003 is what the
        ' first-day cut test measures against.
        Dim teTime = If(teymd = "", "", "1100")
        ' it_gubun is "1" for a stay still in and "2" for a discharged one, and the admission date
        ' is stored both as it_ibymd and it_fymd.
        db.Execute("INSERT INTO cs2002.it (it_chart, it_suname, it_sex, it_birthday, it_ibymd, it_fymd, it_ibtime, it_teymd, it_tetime, it_gubun, it_dc, it_jinchal, it_bscode, it_chojae, it_etc2, it_saup) VALUES (@p0, @p1, @p2, '19800101', @p3, @p3, '1000', @p4, @p5, @p6, '0', '92', @p7, '1', '1', '92')", chart, name, sex, ibymd, teymd, teTime, If(teymd = "", "1", "2"), bsCode)
        ' Looks the key up by chart alone, so each chart must appear once in it; the cleanup of
        ' charts starting 921 keeps that true between tests.
        Dim auto = db.Scalar("SELECT it_auto FROM cs2002.it WHERE it_chart = @p0", chart)
        ' ch_gubun follows the same split ("0" still in, "2" discharged) and ch_etc2 takes the
        ' class given for the stay, empty for all but 92100002 and 92100005.
        db.Execute("INSERT INTO cs2002.ich (ch_chart, ch_ibymd, ch_startymd, ch_endymd, ch_tetime, ch_gubun, ch_yuhyung, ch_etc2, ch_saup, ch_jabo, ch_itauto, ch_etc4, ch_dc) VALUES (@p0, @p1, @p1, @p2, @p3, @p4, @p5, @p6, '92', '0', @p7, '0', '0')", chart, ibymd, teymd, teTime, If(teymd = "", "0", "2"), yuhyung, jongbl, auto)
        db.Execute("INSERT INTO cs2002.wj (wj_chart, wj_suname, wj_jumin, wj_black) VALUES (@p0, @p1, '8001011234567', '0')", chart, name)
        db.Execute("INSERT INTO cs2002.bsh (bsh_chart, bsh_ibymd, bsh_ymd, bsh_jinchal, bsh_bscode, bsh_itauto) VALUES (@p0, @p1, @p1, '92', @p2, @p3)", chart, ibymd, bsCode, auto)
    End Sub

    ''' <summary>
    ''' Runs after each test: closes the forms and removes the rows, then disposes the watcher.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Cleanup()
        watcher.Dispose()
    End Sub

    Private Sub Cleanup()
        ' Disposes only forms from the assembly of clsWonmu. ToList takes a copy first because
        ' disposing a form removes it from OpenForms while the loop is running.
        For Each form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Assembly Is GetType(clsWonmu).Assembly).ToList()
            form.Dispose()
        Next
        For Each table In {"it", "ich", "wj", "bsh"}
            ' Every seeded chart starts with 921, so one LIKE per table removes them all; ich
            ' names its columns ch_ rather than ich_, hence the If.
            db.Execute($"DELETE FROM cs2002.{table} WHERE {If(table = "ich", "ch", table)}_chart LIKE '921%'")
        Next
        db.Execute("DELETE FROM cs2002.doctor WHERE doctor_code = '92' AND doctor_saup = '92'")
        db.Execute("DELETE FROM cs2002.bsbase WHERE bsb_station = '921'")
        db.Execute("DELETE FROM cs2002.bs WHERE bs_dong = '921'")
        ' Resets the saved day colour ranges, so a range saved by one test does not change the
        ' defaults that the next test reads back.
        DayColorRepository.Delete()
    End Sub

    ''' <summary>
    ''' Searches all nested controls by name and casts the first match; a missing name throws in
    ''' First and a wrong type throws in CType, so the test fails at the lookup.
    ''' </summary>
    Private Shared Function C(Of T As Control)(owner As Control, name As String) As T
        Return CType(owner.Controls.Find(name, True).First(), T)
    End Function

    Private Shared Function Opened(name As String) As Form
        ' Pumps pending messages first so a form shown by the last action is listed; returns
        ' Nothing when no form has that name, which the exit checks rely on.
        Application.DoEvents()
        Return Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Name = name)
    End Function

    Private Shared Function Sheet(owner As Control, spread As String) As SheetView
        Return C(Of FpSpread)(owner, spread).ActiveSheet
    End Function

    ' Row r of the sheet as "cell|cell|…" over the given columns.
    Private Shared Function Row(sheet As SheetView, r As Integer, ParamArray columns() As Integer) As String
        ' An empty cell adds nothing between its bars, so "남|1||1|2" means the third listed column
        ' is blank.
        Return String.Join("|", columns.Select(Function(c) sheet.GetText(r, c)))
    End Function

    ' Raises the spread's CellDoubleClick on a data cell, as a double click there does.
    Private Shared Sub DoubleClick(owner As Control, spread As String, r As Integer, column As Integer)
        Dim grid = C(Of FpSpread)(owner, spread)
        ' The spread offers no public way to raise CellDoubleClick, so the event's private
        ' delegate field is read by reflection and invoked directly with the handlers the form
        ' attached.
        Dim handlers = CType(GetType(FpSpread).GetField("CellDoubleClickEvent", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(grid), [Delegate])
        handlers.DynamicInvoke(grid, New CellClickEventArgs(grid.ActiveSheet, r, column, 0, 0, MouseButtons.Left, False, False))
        Application.DoEvents()
    End Sub

    Private Shared Sub Click(owner As Control, name As String)
        Dim button = C(Of Control)(owner, name)
        ' PerformClick is found by reflection, so the same helper works for any control type that
        ' has that method, whatever class it derives from.
        button.GetType().GetMethod("PerformClick").Invoke(button, Nothing)
        Application.DoEvents()
    End Sub

    ' Opens the list through its entry, as the host does, for business 92.
    Private Function Open(discharged As Boolean) As Form
        Dim wonmu As New clsWonmu
        ' TeMyung opens the discharged list and RenraTia the inpatient list; both get the fixture
        ' connection, WSREC and the test user.
        If discharged Then wonmu.TeMyung(db.Connection, WSREC, user) Else wonmu.RenraTia(db.Connection, WSREC, user)
        Dim form = Opened("FrmRenraTia")
        Dim gubun = C(Of ComboBox)(form, "cmbGubun")
        ' Picks the first business entry whose text starts with "92", the seeded business; the
        ' searches then cover only it.
        gubun.SelectedIndex = gubun.Items.Cast(Of Object)().ToList().FindIndex(Function(x) x.ToString().StartsWith("92"))
        Return form
    End Function

    ' Shows the tab, searches from daysAgo days ago until today and returns the messages shown.
    Private Function Search(form As Form, tab As Integer, Optional daysAgo As Integer = 7) As String
        ' The tab is selected before the dates are set; on tab 5 the quarter fixes the start date
        ' and disables it, so it is left alone there.
        C(Of DevComponents.DotNetBar.TabControl)(form, "TabList").SelectedTabIndex = tab
        If tab <> 5 Then C(Of DateTimePicker)(form, "StartDateInput").Value = Today.AddDays(-daysAgo)
        ' Clears earlier messages so only those raised by this search are returned, joined by " /
        ' "; an empty result means the search showed none.
        watcher.Messages.Clear()
        Click(form, "cmdStart")
        Return String.Join(" / ", watcher.Messages)
    End Function

    <Fact>
    Public Sub InpatientListShowsEachStayOfThePeriodWithItsDaysAndTheCountsPerType()
        db.Execute("UPDATE cs2002.it SET it_gongsang = '0' WHERE it_chart = '92100001'")
        Dim form = Open(False)
        Assert.Equal("", Search(form, 0))
        Dim list = Sheet(form, "sprList")
        ' chart, name, sex, age, room, admitted, discharged, days in the period, days in all
        Assert.Equal({$"92100001|명부환자일|M|{Val(AgeCalculate(D(0), "19800101"))}|921-0101-01|{Dtrim(D(130))}| |8|131",
                      $"92100002|명부환자이|F|{Val(AgeCalculate(D(0), "19800101"))}|921-0101-02|{Dtrim(D(5))}| |6|6",
                      $"92100003|명부환자삼|M|{Val(AgeCalculate(D(3), "19800101"))}|921-0101-01|{Dtrim(D(20))}|{Dtrim(D(3))}|5|18"},
                     Enumerable.Range(0, 3).Select(Function(r) Row(list, r, 0, 2, 3, 4, 7, 10, 11, 14, 16)))
        ' 유형 04 has no name here, and 공상 "0" adds no "(0)" to it.
        Assert.Equal("", list.GetText(0, 1))
        ' The total row sums the other rows: period days 8 + 6 + 5 = 19 for a period from D(7) to
        ' today, with both ends counted, and days in all 131 + 6 + 18 = 155.
        Assert.Equal("     합 계 ==============>|19|155", Row(list, 3, 9, 14, 16))
        ' Row 6 counts the stays by class; 92100002's class 1 is the one 1종.
        Assert.Equal("☞ #의급(1종:1   2종:0  행려: 0  2장애:0 )", list.GetText(6, 9))
        ' Each of the first three labels counts one of the three stays, and the last shows the
        ' total of 3.
        Assert.Equal({"1", "1", "1", "3"}, {"lblBohum", "lblBoho", "lblIlban", "lblNum"}.Select(Function(n) C(Of Control)(form, n).Text))
    End Sub

    <Fact>
    Public Sub InpatientTabsListThePlacementAndTheTotalsBySex()
        Dim form = Open(False)
        Search(form, 1)
        ' The placement rows are not in chart order: both stays in bed 921/0101/01 come before the
        ' one in 0101/02.
        Assert.Equal({"92100001|명부환자일|보험||921/0101/01|92 명부의사", "92100003|명부환자삼|일반||921/0101/01|92 명부의사", "92100002|명부환자이|의급|1종|921/0101/02|92 명부의사"},
                     Enumerable.Range(0, 3).Select(Function(r) Row(Sheet(form, "sprList1"), r, 0, 1, 2, 3, 6, 8)))
        Search(form, 2)
        ' male, female, total: 04 in column 1, 05 class 1 in column 2, 06 in column 7, all in column 11
        Dim totals = Sheet(form, "sprList2")
        ' The totals are the sheet's last three rows, whatever number of rows come before them.
        Assert.Equal({"남|1||1|2", "여||1||1", "합 계|1|1|1|3"}, Enumerable.Range(totals.RowCount - 3, 3).Select(Function(r) Row(totals, r, 0, 1, 2, 7, 11)))
    End Sub

    <Fact>
    Public Sub DischargedListShowsTheDischargesOfThePeriodAndWhetherTheyArePaid()
        ' The receipt table is named sn plus the year of D(3), so a discharge falling in the
        ' previous year is looked up in that year's table.
        Dim table = "sn" & Strings.Left(D(3), 4)
        TableExist(db.Connection, "sunap", "cs2002", table, True)
        ' One receipt row for 92100003 on its discharge day; the list marks it "O" in column 13.
        db.Execute($"INSERT INTO cs2002.{table} (sn_sunapgu, sn_saup, sn_weibgu, sn_chart, sn_jinchal, sn_yuhyung, sn_ymd) VALUES ('2', '92', '1', '92100003', '92', '06', @p0)", D(3))
        ' The receipt row is deleted in Finally because Cleanup does not touch the sn tables.
        Try
            Dim form = Open(True)
            Assert.Equal("", Search(form, 0))
            Dim list = Sheet(form, "sprList")
            Assert.Equal($"92100003|명부환자삼|{Dtrim(D(3))}|11:00|O|5", Row(list, 0, 0, 2, 11, 12, 13, 14))
            Assert.Equal("     합 계 ==============>", list.GetText(1, 9))
            ' Only the 06 stay is discharged, so the first label stays empty while the other two
            ' count it.
            Assert.Equal({"", "1", "1"}, {"lblBohum", "lblIlban", "lblNum"}.Select(Function(n) C(Of Control)(form, n).Text))
        Finally
            db.Execute($"DELETE FROM cs2002.{table} WHERE sn_chart = '92100003'")
        End Try
    End Sub

    <Fact>
    Public Sub DischargedListCutsTheFirstDayByTheDischargeTime()
        ' 92100004 comes in 3 days ago at 10:00 and leaves yesterday; 92100003 leaves 3 days ago at 11:00.
        Stay("92100004", "명부환자사", "M", "04", "", D(3), D(1), "921010101")
        Dim form = Open(True)
        ' Sets the first day's cut hour to 12: 92100003 left at 11:00 on the start day and is cut,
        ' while 92100004, leaving yesterday, is kept, so only one row comes before the total.
        C(Of Control)(form, "txtSi1").Text = "12"
        Assert.Equal("", Search(form, 0, 3))
        Dim list = Sheet(form, "sprList")
        Assert.Equal({"92100004", "     합 계 ==============>"}, {list.GetText(0, 0), list.GetText(1, 9)})
    End Sub

    <Fact>
    Public Sub ListIsPrintedToThePrinterAndSavedAsExcel()
        Dim form = Open(False)
        Search(form, 0)
        ' The print test watches the PDF folder under the user profile, where the print run leaves
        ' files; it waits up to 40 × 250 ms for two new ones.
        Dim pdf = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        Dim before = IO.Directory.GetFiles(pdf).Length
        Click(form, "cmdPrint")
        ' cmdPrint only asks for confirmation here; the printing itself is started by cmdPrinter
        ' below.
        Assert.Equal({"출력하시겠습니까?"}, watcher.Messages)
        ' From now on each dialog shown is answered with its OK button.
        watcher.OnDialog = Sub(dialog) dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
        Click(form, "cmdPrinter")
        For i = 1 To 40
            If IO.Directory.GetFiles(pdf).Length >= before + 2 Then Exit For
            Threading.Thread.Sleep(250)
        Next
        Assert.Equal(before + 2, IO.Directory.GetFiles(pdf).Length)
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), "hrenra_list.xlsx")
        IO.File.Delete(path)
        watcher.OnDialog = Sub(dialog)
                               ' The file-name box is taken as the first plain ComboBox whose text
                               ' holds no "*", which sets it apart from the file-type box listing
                               ' wildcard patterns.
                               dialog.Controls.OfType(Of ComboBox)().First(Function(x) x.GetType() Is GetType(ComboBox) AndAlso Not x.Text.Contains("*")).Text = path
                               dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = "Save").PerformClick()
                           End Sub
        watcher.Messages.Clear()
        Click(form, "cmdExcel")
        Assert.Equal({"엑셀파일로 저장하시겠습니까?", "저장되었습니다."}, watcher.Messages)
        Using book As New ClosedXML.Excel.XLWorkbook(path)
            ' The first worksheet's first column holds the chart numbers, so the saved file must
            ' list 92100001 there.
            Assert.Contains("92100001", book.Worksheet(1).Column(1).CellsUsed().Select(Function(cell) cell.GetString()))
        End Using
    End Sub

    <Fact>
    Public Sub DayColoursAreSetAndColourTheLongStays()
        Dim form = Open(False)
        C(Of CheckBox)(form, "chkNotDuplicate").Checked = True
        ' Pumps messages so the change of the check box is handled before the setting dialog
        ' opens.
        Application.DoEvents()
        watcher.OnDialog = Sub(dialog)
                               Dim ranges = C(Of DataGridView)(dialog, "grdRange")
                               ' Row 0 is the first range; its start becomes 125 and its third
                               ' cell's colour Orange, and the dialog is then saved.
                               ranges.Rows(0).Cells(0).Value = "125"
                               ranges.Rows(0).Cells(2).Style.BackColor = Color.Orange
                               Click(dialog, "btnSave")
                           End Sub
        Click(C(Of Control)(form, "dayRangeCtrl"), "btnSetting")
        ' Only the first range changed, from 120 to 125; the other two keep their bounds and
        ' colours.
        Assert.Equal("125-150:Orange,151-180:Pink,0-20:DeepPink", String.Join(",", DayColorRepository.GetModels().Select(Function(m) $"{m.OrMore}-{m.OrLess}:{m.Color.Name}")))
        Assert.Equal("125~150일", C(Of Control)(form, "stPnl").Controls(0).Text)
        Search(form, 0)
        ' 131 days under the 03 department fall in 125–150; 6 days are under 120 and stay uncoloured.
        Dim list = Sheet(form, "sprList")
        Assert.Equal({"92100001", "92100002"}, {0, 1}.Select(Function(r) list.GetText(r, 0)))
        ' 92100001's stay falls in the 125–150 range, so cell (0, 5) takes the range's Orange.
        Assert.Equal(Color.Orange.ToArgb(), list.Cells(0, 5).BackColor.ToArgb())
        Assert.True(list.Cells(1, 5).BackColor.IsEmpty OrElse list.Cells(1, 5).BackColor.A = 0)
    End Sub

    <Fact>
    Public Sub DayCountOpensTheDetailsOfTheDayAndTheNext()
        Dim form = Open(False)
        Search(form, 3)
        Dim counts = Sheet(form, "sprList3")
        ' The day 92100002 came in: one 04 stay kept (column 1), one 05 admission (column 10).
        Dim day = Enumerable.Range(0, counts.RowCount).First(Function(r) counts.GetText(r, 0) = Dtrim(D(5)))
        Assert.Equal("1|1", Row(counts, day, 1, 10))
        ' Double-clicking column 1 on that row opens the detail form for that day and the next, as
        ' the two date labels show.
        DoubleClick(form, "sprList3", day, 1)
        Dim details = Opened("frmCountSubList")
        Assert.Equal({Format(Today.AddDays(-5), "yyyy년 MM월 dd일"), Format(Today.AddDays(-4), "yyyy년 MM월 dd일")}, {"lblYmd0", "lblYmd1"}.Select(Function(n) C(Of Control)(details, n).Text))
        ' 92100002 is the one marked in column 8 rather than 5 on the day it came in.
        Assert.Equal({"92100001|√|", "92100002||√", "92100003|√|"}, Enumerable.Range(0, 3).Select(Function(r) Row(Sheet(details, "sprList0"), r, 0, 5, 8)))
        Assert.Equal("2|1|3", Row(Sheet(details, "sprCount0"), 0, 0, 3, 5))
        DoubleClick(details, "sprList0", 2, 0)
        ' Double-clicking a row of the first day's list makes the same row index active in the
        ' next day's list.
        Assert.Equal(2, Sheet(details, "sprList1").ActiveRowIndex)
    End Sub

    <Fact>
    Public Sub WardListsOpenTheDayAndThePeriodWithTheirSearchExcelAndExit()
        Dim form = Open(False)
        Search(form, 5)
        ' Tab 5 hosts FrmBDList inside FrmRenraTia, so it is found among that form's controls
        ' rather than among the open forms.
        Dim ward = Opened("FrmRenraTia").Controls.Find("FrmBDList", True).First()
        Dim days = Sheet(ward, "sprList1")
        Assert.Equal("명부병동", Sheet(ward, "sprList0").GetText(2, 2))
        Assert.Equal(Sheet(ward, "sprList0").GetText(2, 3), Sheet(ward, "sprList0").GetText(3, 3)) ' 소계's 계 sums its row as the ward's does
        DoubleClick(ward, "sprList1", 2, 1)
        Dim dayList = Opened("FrmDayBDLIst")
        ' The day list opens on the date of the clicked row, shown there as yyyy-MM-dd.
        Assert.Equal(days.GetText(2, 1), Format(C(Of DateTimePicker)(dayList, "dtpYmd").Value, "yyyy-MM-dd"))
        Click(dayList, "btnSearch")
        Dim patients = Sheet(dayList, "sprList")
        Assert.Contains("92100001|명부환자일|921/0101/01", Enumerable.Range(0, patients.RowCount).Select(Function(r) Row(patients, r, 0, 2, 7)))
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), "hrenra_day.xls")
        IO.File.Delete(path)
        watcher.OnDialog = Sub(dialog)
                               dialog.Controls.OfType(Of ComboBox)().First(Function(x) x.GetType() Is GetType(ComboBox) AndAlso Not x.Text.Contains("*")).Text = path
                               dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = "Save").PerformClick()
                           End Sub
        Click(dayList, "btnExcel")
        Assert.True(IO.File.Exists(path))
        Click(dayList, "btnExit")
        ' Opened returns Nothing once btnExit has closed the day list.
        Assert.Null(Opened("FrmDayBDLIst"))
        Dim total = Enumerable.Range(0, days.RowCount).First(Function(r) days.GetText(r, 1) = "합계")
        DoubleClick(ward, "sprList1", total, 1)
        Dim period = Opened("FrmMonBDList")
        ' The total row's Tag holds the period as two yyyyMMdd values separated by a comma, and
        ' the period list opens with exactly those bounds.
        Dim bounds = CStr(days.Cells(total, 1).Tag).Split(","c)
        Assert.Equal(bounds, {"dtpSYmd", "dtpEYmd"}.Select(Function(n) Format(C(Of DateTimePicker)(period, n).Value, "yyyyMMdd")))
        Dim stays = Sheet(period, "sprList")
        Assert.Contains("92100001|명부환자일", Enumerable.Range(0, stays.RowCount).Select(Function(r) Row(stays, r, 1, 3)))
        Click(period, "btnExit")
        Assert.Null(Opened("FrmMonBDList"))
    End Sub

    ' Searches the 4th quarter of 2024 (20240915-20241214) on the ward tab, with 92100004 (04) in from 20240920
    ' to 20241020 and 92100005 (05) from 20241120, and returns the ward list.
    Private Function Quarter2024(form As Form, Optional setPart As Action = Nothing) As Control
        ' Fixed dates keep the month boundaries known; 92100005 stays past the quarter's end, so
        ' the quarter counts it to the last day.
        Stay("92100004", "명부환자사", "M", "04", "", "20240920", "20241020", "921010101")
        Stay("92100005", "명부환자오", "F", "05", "1", "20241120", "20241231", "921010102")
        C(Of DevComponents.DotNetBar.TabControl)(form, "TabList").SelectedTabIndex = 5
        C(Of DateTimePicker)(form, "dtpYear").Value = New Date(2024, 1, 1)
        C(Of ComboBox)(form, "cmbBungi").Text = "4/4분기"
        ' The part of the quarter is set after the year and quarter, which set the dates
        ' themselves, and before the search.
        If setPart IsNot Nothing Then setPart()
        Search(form, 5)
        Return form.Controls.Find("FrmBDList", True).First()
    End Function

    <Fact>
    Public Sub QuarterWardListSumsEachMonthOverItsOwnDays()
        Dim ward = Quarter2024(Open(False))
        ' The third month starts with no one in; its total takes the 25 days from 20241120 alone.
        Assert.Equal({"25 명", " 명", "25 명"}, {"lbMon1", "lbMon2", "lbMon3"}.Select(Function(n) C(Of Control)(ward, n).Text))
        Dim days = Sheet(ward, "sprList1")
        ' Last takes the final 합계 row, since the quarter's sheet can show more than one.
        Dim total = Enumerable.Range(0, days.RowCount).Last(Function(r) days.GetText(r, 1) = "합계")
        DoubleClick(ward, "sprList1", total, 1)
        Dim period = Opened("FrmMonBDList")
        Assert.Equal("25일|92100005", Row(Sheet(period, "sprList"), 0, 0, 1))
        C(Of DateTimePicker)(period, "dtpSYmd").Value = New Date(2024, 11, 1)
        C(Of DateTimePicker)(period, "dtpEYmd").Value = New Date(2024, 11, 10)
        Click(period, "btnSearch")
        ' From 1 to 10 November 92100004 has already left and 92100005 is not yet in, so the
        ' period list comes back empty.
        Assert.Equal(0, Sheet(period, "sprList").RowCount)
    End Sub

    <Fact>
    Public Sub QuarterTabTakesAPartOfTheQuarterAndRefusesOneThatRunsBackwards()
        Dim form = Open(False)
        Dim ward = Quarter2024(form, Sub()
                                          C(Of CheckBox)(form, "chkTerm").Checked = True
                                          C(Of DateTimePicker)(form, "dtpQEymd").Value = New Date(2024, 10, 10)
                                      End Sub)
        ' Only the first month is searched: 92100004's days from 20240920 to 20241010.
        Dim wards = Sheet(ward, "sprList0")
        ' 21 is 92100004's days from 20 September to 10 October, both ends counted (11 + 10),
        ' found in the column named 건강보험1.
        Assert.Equal("명부병동|21", Row(wards, 2, 2, wards.Columns("건강보험1").Index))
        C(Of DateTimePicker)(form, "dtpQSymd").Value = New Date(2024, 11, 1)
        ' A part start after its end is refused before any search.
        Assert.Equal("기간 입력이 잘 못되었습니다.!!", Search(form, 5))
    End Sub

    <Fact>
    Public Sub SearchRefusesAUserWithoutTheRightAReversedPeriodAndAnEmptyPeriod()
        user.aSelect = "0"
        Dim form = Open(False)
        Assert.Equal("명부담당님은 `조회`권한이 없습니다.!!" & vbCrLf & vbCrLf & "권한관리자에게 문의하세요.!!", Search(form, 0))
        ' The first form is disposed so Opened finds the new one; otherwise FirstOrDefault would
        ' return the old form of the same name.
        form.Dispose()
        user.aSelect = "1"
        form = Open(False)
        ' The end is put before the start set by Search seven days back, so the period runs
        ' backwards.
        C(Of DateTimePicker)(form, "dtpEymd").Value = Today.AddDays(-10)
        Assert.Equal("기간 입력이 잘 못되었습니다.!!", Search(form, 0))
        C(Of DateTimePicker)(form, "dtpEymd").Value = Today.AddDays(-200)
        ' From 210 to 200 days ago is before the earliest admission, 130 days ago, so no stay
        ' matches and the sheet is emptied.
        Assert.Equal("해당하는 기간에 입원환자가 없습니다.!!!", Search(form, 0, 210))
        Assert.Equal(0, Sheet(form, "sprList").RowCount)
    End Sub

    <Fact>
    Public Sub QuarterTabLocksTheInputsToTheQuarterChosen()
        Dim form = Open(False)
        C(Of DevComponents.DotNetBar.TabControl)(form, "TabList").SelectedTabIndex = 5
        Dim year = C(Of DateTimePicker)(form, "dtpYear").Value.Year
        C(Of ComboBox)(form, "cmbBungi").Text = "1/4분기"
        Application.DoEvents()
        Dim start = C(Of DateTimePicker)(form, "StartDateInput")
        ' Quarter 1 runs from 15 December of the previous year to 14 March, and the start input is
        ' disabled while it is chosen.
        Assert.Equal({New Date(year - 1, 12, 15), New Date(year, 3, 14)}, {start.Value.Date, C(Of DateTimePicker)(form, "dtpEymd").Value.Date})
        Assert.False(start.Enabled)
        C(Of DevComponents.DotNetBar.TabControl)(form, "TabList").SelectedTabIndex = 0
        ' Leaving the quarter tab sets the start back to today and enables it again.
        Assert.Equal(Today, start.Value.Date)
        Assert.True(start.Enabled)
    End Sub

    <Fact>
    Public Sub DayColourSettingRefusesARangeThatRunsBackwards()
        Dim form = Open(False)
        C(Of CheckBox)(form, "chkNotDuplicate").Checked = True
        Application.DoEvents()
        watcher.OnDialog = Sub(dialog)
                               ' Row 1's start becomes 190 while its end stays 180, so the second
                               ' line runs backwards.
                               C(Of DataGridView)(dialog, "grdRange").Rows(1).Cells(0).Value = "190"
                               ' Saved after the watcher's turn, so that it can answer the message the save shows.
                               dialog.BeginInvoke(Sub()
                                                      Click(dialog, "btnSave")
                                                      ' The dialog is closed after the refused save, so
                                                      ' the setting click can return.
                                                      dialog.Close()
                                                  End Sub)
                           End Sub
        Click(C(Of Control)(form, "dayRangeCtrl"), "btnSetting")
        Assert.Equal({"2번째 줄의 일수를 확인하세요.!!"}, watcher.Messages)
        ' The refused save leaves the default ranges as they were.
        Assert.Equal("120-150,151-180,0-20", String.Join(",", DayColorRepository.GetModels().Select(Function(m) $"{m.OrMore}-{m.OrLess}")))
    End Sub

    <Fact>
    Public Sub DayCountsTellAdmissionsDischargesAndStaysPerType()
        Dim total As New DateCountRecord, dayCount As Integer
        ' Counts business 92 per day from D(5) to D(3), both ends counted, keyed by yyyyMMdd;
        ' dayCount is 3 and total gathers the sums.
        Dim days = YoyangCountManager.GetDateCountDict("92", D(5), D(3), dayCount, total)
        Assert.Equal(3, dayCount)
        ' 05 came in on the first day; 06 (counted under 9) left on the last day with a time, and is still a stay that day.
        Dim first = days(D(5)), last = days(D(3))
        Assert.Equal({1.0, 1.0, 0.0}, {first.YuhyungCounts(4).prevCount, first.YuhyungCounts(5).ibCount, first.YuhyungCounts(5).prevCount})
        Assert.Equal({1.0, 1.0, 1.0}, {last.YuhyungCounts(9).teCount, last.YuhyungCounts(9).prevCount, last.YuhyungCounts(5).prevCount})
        ' With no more admissions than discharges, the day ends at its stays (3).
        Assert.Equal(3.0, last.TotalCount.curCount)
        ' Stays before each day: 2 on the first (04 and 06, the 05 coming in), 3 on the second and
        ' 3 on the last, giving 8; one admission and one discharge in all.
        Assert.Equal({8.0, 1.0, 1.0}, {total.TotalCount.prevCount, total.TotalCount.ibCount, total.TotalCount.teCount})
    End Sub
End Class
