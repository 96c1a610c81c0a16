Imports System.Reflection
Imports pelnodexModCommon.modCommon
Imports pelnodexVarSetup.clsVarSetup
Imports welvaVik
Imports FarPoint.Win.Spread

' The medical-expense deduction submission (frmPaySubmit) opened through clsWonmu.PaySubmitLoad as the host opens it, for
' business 01 (123-45-67890, care number 12345678) whose contact settings 028 to 030 are set, with patients 95000011
' and 95000012, their receipts of 2024 (sn2024) and the entries (payadded), lists (payslist, paysubmit) that each test
' seeds or makes and removes.
<Collection("Database")>
Public Class PaySubmitTests
    Implements IDisposable

    ''' <summary>
    ''' The fixture holds the database connection that every statement of this class runs through,
    ''' and it is shared by all classes in the "Database" collection.
    ''' </summary>
    Private ReadOnly db As DatabaseFixture
    ''' <summary>
    ''' Tests read the message texts it gathers through Messages, in the order they appeared, and
    ''' set OnDialog to act on a dialog it sees.
    ''' </summary>
    Private ReadOnly watcher As New DialogWatcher
    ''' <summary>
    ''' The constructor deletes and recreates this folder, so a test that reads a file from it finds
    ''' only what its own run wrote.
    ''' </summary>
    Private ReadOnly folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "hpaysub")
    ''' <summary>
    ''' Set by Open. C, Click and Invoke default to it, so they fail until Open has run.
    ''' </summary>
    Private form As Form

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this setup runs before every test. It cleans
    ''' before seeding, so rows left by an aborted run cannot collide with the inserts below.
    ''' </summary>
    Public Sub New(fixture As DatabaseFixture)
        db = fixture
        ' The 2024 receipt table may not exist in a fresh database. LIKE copies the template's
        ' columns and indexes without its rows.
        db.Execute("CREATE TABLE IF NOT EXISTS cs2002.sn2024 LIKE tabletemplate.sunap_sn")
        Clean()
        db.Execute("INSERT INTO cs2002.doctor (doctor_code, doctor_saup, doctor_kwamok, doctor_ymd, doctor_jungji) VALUES ('hps2', '01', '01', '20000101', '')")
        db.Execute("INSERT INTO cs2002.setup (su_kwamok, su_no, su_value) VALUES ('01', '028', '원무과'), ('01', '029', '홍담당'), ('01', '030', '02-123-4567')")
        db.Execute("INSERT INTO cs2002.wj (wj_chart, wj_suname, wj_csuname, wj_jumin) VALUES ('95000011', '제출일', '제출일', '8001011234560'), ('95000012', '제출이', '제출이', '8001011234567')")
        ' The two charts differ in type (04 with number 1234, 05 with none). In the tests, only
        ' entries of 95000011 carry jiyeok 1, which the grids show as ○.
        db.Execute("INSERT INTO cs2002.bh (bh_chart, bh_chymd, bh_yuhyung, bh_jungno) VALUES ('95000011', '20240101', '04', '1234'), ('95000012', '20240101', '05', '')")
        ' The folder is deleted with its contents and made again, leaving it empty.
        If IO.Directory.Exists(folder) Then IO.Directory.Delete(folder, True)
        IO.Directory.CreateDirectory(folder)
    End Sub

    ''' <summary>
    ''' Closes windows that an earlier test left open, so lookups by form name find this test's
    ''' windows, and then deletes the seeded rows.
    ''' </summary>
    Private Sub Clean()
        ' ToList takes a copy first, because closing a form removes it from OpenForms while the
        ' loop would still be enumerating it.
        For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) {"frmPaySubmit", "frmPayError", "frmHelp1", "frmHelp2"}.Contains(x.Name)).ToList()
            f.Close()
        Next
        ' Each text is appended to "DELETE FROM cs2002.". paysubmit comes before payslist because
        ' its condition looks up psl_no in payslist, and those payslist rows must still exist when
        ' it runs.
        For Each target In {"paysubmit WHERE ps_yoyangkiho = '12345678' OR ps_pslno IN (SELECT psl_no FROM cs2002.payslist WHERE psl_yoyangkiho = '12345678')",
                         "payslist WHERE psl_yoyangkiho = '12345678'", "payadded WHERE pa_etc3 = '12345678' OR pa_chart LIKE '950000%'", "doctor WHERE doctor_code = 'hps2'",
                         "setup WHERE su_kwamok = '01' AND su_no IN ('028', '029', '030')", "wj WHERE wj_chart LIKE '950000%'", "bh WHERE bh_chart LIKE '950000%'", "sn2024 WHERE sn_chart LIKE '950000%'", "paysubmitlog WHERE ps_user = 'hps'", "programlog WHERE pl_user = 'hps'"}
            db.Execute("DELETE FROM cs2002." & target)
        Next
    End Sub

    ''' <summary>
    ''' xUnit calls this after each test. It cleans again and then stops the watcher.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Clean()
        watcher.Dispose()
    End Sub

    ''' <summary>
    ''' Reads a member by name through reflection, including non-public ones. VB exposes WithEvents
    ''' controls as properties, so GetProperty finds them. An unknown name makes GetProperty return
    ''' Nothing, and GetValue then throws. The Object result is used late-bound by callers.
    ''' </summary>
    Private Function C(name As String, Optional owner As Form = Nothing) As Object
        owner = If(owner, form)
        Return owner.GetType().GetProperty(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(owner)
    End Function

    ''' <summary>
    ''' The CType throws if the named member is not a Button. PerformClick runs the Click handlers
    ''' synchronously, so the effects can be asserted on the next line.
    ''' </summary>
    Private Sub Click(name As String, Optional owner As Form = Nothing)
        CType(C(name, owner), Button).PerformClick()
    End Sub

    ''' <summary>
    ''' Calls a handler of the form by name with the given arguments in order. Tests pass Nothing
    ''' for senders or event arguments that the handler does not read. An exception inside the
    ''' handler arrives wrapped in a TargetInvocationException.
    ''' </summary>
    Private Function Invoke(name As String, ParamArray args() As Object) As Object
        Return form.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(form, args)
    End Function

    ' Opens the submission screen as the host does and chooses the year 2024.
    Private Sub Open()
        ' The user ID "hps" is what Clean uses to remove the log rows that the form writes.
        Call New clsWonmu().PaySubmitLoad(myCon, WSREC, WKSREC, New userRecord With {.ID = "hps"})
        ' DoEvents processes pending window messages, so the new form has finished loading before
        ' it is looked up.
        Application.DoEvents()
        ' Last picks the newest window of that name if an older one is still open.
        form = Application.OpenForms.Cast(Of Form)().Last(Function(f) f.Name = "frmPaySubmit")
        C("YearSelector").Text = "2024"
    End Sub

    ' Chooses a tab of panelmain (0 수납이동, 1 자료입력, 2 자료집계, 3 자료제출) as a click on it does.
    Private Sub Tab(index As Integer)
        ' Setting SelectedTabIndex alone only switches the page. Raising the item's non-public
        ' RaiseClick also runs the click handlers hooked to that tab.
        C("panelmain").SelectedTabIndex = index
        Dim item = C("panelmain").Tabs(index)
        item.GetType().GetMethod("RaiseClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(item, Nothing)
    End Sub

    ' Types text into a cell of a grid and presses Enter there.
    Private Sub Enter(spread As String, row As Integer, column As Integer, text As String)
        ' The active cell is set first, so a handler that reads the active row and column works on
        ' this cell.
        Dim sheet As SheetView = C(spread).Sheets(0)
        sheet.SetActiveCell(row, column)
        sheet.Cells(row, column).Value = text
        ' The handler name is the grid name plus "_DialogKey", for example sprPaySubmit_DialogKey.
        Invoke(spread & "_DialogKey", C(spread), New DialogKeyEventArgs(Keys.Enter))
    End Sub

    ' The rows of a sheet, their cells from column first to last joined by "|", the rows by ";".
    Private Shared Function Rows(sheet As SheetView, first As Integer, last As Integer) As String
        ' Uses Text, not Value, so amounts come out formatted. For example, 30000 reads "30,000".
        ' Columns first..last are inclusive: 0 to 5 gives six cells per row. A sheet with no rows
        ' gives "".
        Return String.Join(";", Enumerable.Range(0, sheet.RowCount).Select(Function(r) String.Join("|", Enumerable.Range(first, last - first + 1).Select(Function(c) sheet.Cells(r, c).Text))))
    End Function

    ' A receipt of business 01 on ymd of 2024 for chart (insurance type 04 unless yuhyung says otherwise).
    Private Sub Receipt(chart As String, ymd As String, cash As Double, card As Double, bigup As Double, Optional yuhyung As String = "04", Optional sets As String = "sn_etc6 = ''")
        ' Parameters are positional: @p0 ymd, @p1 chart, @p2 yuhyung, @p3 cash, @p4 card, @p5
        ' bigup. The receipt's date, first date and last date are all set to ymd.
        db.Execute("INSERT INTO cs2002.sn2024 (sn_saup, sn_weibgu, sn_sunapgu, sn_ymd, sn_fymd, sn_lymd, sn_chart, sn_yuhyung, sn_cash, sn_card, sn_bigupkumak) " &
                   "VALUES ('01', '2', '1', @p0, @p0, @p0, @p1, @p2, @p3, @p4, @p5)", ymd, chart, yuhyung, cash, card, bigup)
        ' sets is spliced into the SQL as text. LAST_INSERT_ID() is tracked per connection, so
        ' this update must run on the fixture's connection straight after the insert to hit the
        ' row just made.
        db.Execute($"UPDATE cs2002.sn2024 SET {sets} WHERE sn_auto = LAST_INSERT_ID()")
    End Sub

    ' An entry (payadded) of business 01 for chart on ymd of 2024; etc4 "1" marks a wrong resident number.
    Private Sub Entry(chart As String, ymd As String, sunap As Double, bigup As Double, jiyeok As String, Optional etc4 As String = "", Optional jumin As String = "8001011234560")
        ' The VALUES list uses the parameters out of order: @p0 ymd, @p1 chart, @p2 sunap, @p3
        ' bigup, @p4 jiyeok, @p5 etc4, @p6 jumin. The name is copied from wj. etc3 holds the care
        ' number 12345678 that Added and Clean filter on.
        db.Execute("INSERT INTO cs2002.payadded (pa_saup, pa_ymd, pa_chart, pa_suname, pa_jumin, pa_jiyeok, pa_sunap, pa_bigup, pa_etc1, pa_etc2, pa_etc3, pa_etc4) " &
                   "VALUES ('01', @p0, @p1, (SELECT wj_suname FROM cs2002.wj WHERE wj_chart = @p1), @p6, @p4, @p2, @p3, '', '1234567890', '12345678', @p5)", ymd, chart, sunap, bigup, jiyeok, etc4, jumin)
    End Sub

    ' The saved round 1 of 2024 (payslist) with its two entries (paysubmit).
    Private Sub Round()
        ' The row is round '1', sequence 1, for 2024-01-01 to 2024-06-30, with 2 entries.
        ' psl_sunap 40000 is the sum of both entries' paid and bigup amounts: 28,000 + 5,000 +
        ' 7,000 + 0.
        db.Execute("INSERT INTO cs2002.payslist (psl_saup, psl_year, psl_chasu, psl_chasuilyun, psl_saupno, psl_yoyangkiho, psl_sangho, psl_daepyo, psl_tel, psl_ymd, psl_buseo, " &
                   "psl_damdang, psl_damdangtel, psl_symd, psl_eymd, psl_fymd, psl_lymd, psl_gunsu, psl_sunap, psl_jaryo, psl_jiyeok) VALUES ('01', '2024', '1', 1, '1234567890', " &
                   "'12345678', '웰바병원', '김대표', '02-123-4567', '20250110', '원무과', '홍담당', '02-123-4567', '20240101', '20240630', '20240310', '20240320', 2, 40000, '1', '1')")
        ' Both rows read LAST_INSERT_ID() inside one statement, so both link to the payslist row
        ' just inserted.
        db.Execute("INSERT INTO cs2002.paysubmit (ps_pslno, ps_no, ps_ilyun, ps_yoyangkiho, ps_chart, ps_suname, ps_jumin, ps_ymd, ps_jiyeok, ps_sunap, ps_bigup) VALUES " &
                   "(LAST_INSERT_ID(), 1, 1, '12345678', '95000011', '제출일', '8001011234560', '20240310', '1', 28000, 5000), " &
                   "(LAST_INSERT_ID(), 2, 2, '12345678', '95000012', '제출이', '8001011234567', '20240320', '0', 7000, 0)")
    End Sub

    ' A second round 1 of 2024 under the sequence number 2, with one entry.
    Private Sub SecondSequence()
        ' Same year and round as Round, but psl_chasuilyun 2, one entry of 9,000 on 2024-04-05.
        db.Execute("INSERT INTO cs2002.payslist (psl_saup, psl_year, psl_chasu, psl_chasuilyun, psl_saupno, psl_yoyangkiho, psl_sangho, psl_daepyo, psl_tel, psl_ymd, psl_buseo, " &
                   "psl_damdang, psl_damdangtel, psl_symd, psl_eymd, psl_fymd, psl_lymd, psl_gunsu, psl_sunap, psl_jaryo, psl_jiyeok) VALUES ('01', '2024', '1', 2, '1234567890', " &
                   "'12345678', '웰바병원', '김대표', '02-123-4567', '20250110', '원무과', '홍담당', '02-123-4567', '20240101', '20240630', '20240405', '20240405', 1, 9000, '1', '1')")
        db.Execute("INSERT INTO cs2002.paysubmit (ps_pslno, ps_no, ps_ilyun, ps_yoyangkiho, ps_chart, ps_suname, ps_jumin, ps_ymd, ps_jiyeok, ps_sunap, ps_bigup) VALUES " &
                   "(LAST_INSERT_ID(), 1, 1, '12345678', '95000012', '제출이', '8001011234567', '20240405', '0', 9000, 0)")
    End Sub

    ' Answers the next folder dialog with the test folder and OK.
    Private Sub ChooseFolder()
        ' The dialog window holds its FolderBrowserDialog in a private field named "owner".
        ' SelectedPath is set through that field before OK is pressed.
        watcher.OnDialog = Sub(dlg)
                               CType(dlg.GetType().GetField("owner", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(dlg), FolderBrowserDialog).SelectedPath = folder
                               dlg.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
                           End Sub
    End Sub

    ''' <summary>
    ''' Fills a DataTable over the fixture's connection. Values are joined through their default
    ''' ToString, so numbers appear unformatted (40000) and NULLs as "". An empty result gives "".
    ''' </summary>
    Private Function Table(sql As String) As String
        Dim dt As New DataTable
        Using adapter As New MySqlDataAdapter(sql, db.Connection)
            adapter.Fill(dt)
        End Using
        Return String.Join(";", dt.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)))
    End Function

    ''' <summary>
    ''' Ordered by date and then chart, so multi-row expectations compare in a fixed order.
    ''' </summary>
    Private Function Added() As String
        Return Table("SELECT pa_ymd, pa_chart, pa_suname, pa_jiyeok, pa_sunap, pa_bigup, pa_etc4 FROM cs2002.payadded WHERE pa_etc3 = '12345678' ORDER BY pa_ymd, pa_chart")
    End Function

    <Fact>
    Public Sub PaySubmitLoad_EntersAndChangesThePaymentsOfADay()
        Open()
        Tab(1)
        ' The chosen date becomes pa_ymd of the saved entries (20240310).
        C("dtpYmd").Value = #3/10/2024#
        Click("AddData0")
        ' Entering a known chart fills in the name, the birth/sex column and the ○ mark, as the
        ' assertion below checks.
        Enter("sprPaySubmit", 0, 0, "95000011")
        Enter("sprPaySubmit", 0, 4, "30000")
        Enter("sprPaySubmit", 0, 5, "5000")
        ' Only the first row is compared, since the grid may hold further empty rows.
        Assert.Equal("95000011|제출일|800101/남|○|30,000|5,000", Rows(C("sprPaySubmit").Sheets(0), 0, 5).Split(";"c)(0))
        Click("BtnSave")
        Assert.Equal("20240310|95000011|제출일|1|30000|5000|", Added())
        ' nextNext and then nextTest bring the saved day back. Row 0 then holds the saved entry,
        ' and the second save changes that one row rather than adding another.
        Click("nextNext")
        Click("nextTest")
        Enter("sprPaySubmit", 0, 4, "40000")
        Click("BtnSave")
        Assert.Equal("20240310|95000011|제출일|1|40000|5000|", Added())
        ' One completion message for each save.
        Assert.Equal({"저장이 완료되었습니다.", "저장이 완료되었습니다."}, watcher.Messages)
    End Sub

    <Fact>
    Public Sub DataInput_EntersAPatientsPaymentsOfTheYearAndDeletesThem()
        Open()
        Tab(1)
        ' Page 1 of TabPayAdd is the per-patient entry. optChart makes the search field take a
        ' chart number.
        C("TabPayAdd").SelectedTabIndex = 1
        C("optChart").Checked = True
        C("txtSeekCode").Text = "95000012"
        Invoke("txtSeekCode_KeyDown", C("txtSeekCode"), New KeyEventArgs(Keys.Enter))
        ' The resident number is shown with a hyphen after its sixth digit.
        Assert.Equal({"95000012", "제출이", "800101-1234567"}, {C("lblChart").Text, C("txtSuname").Text, C("txtJumin").Text})
        Click("AddData1")
        ' In this grid, column 2 is the paid amount and column 3 is the bigup.
        Enter("sprPayYmd", 0, 0, "20240315")
        Enter("sprPayYmd", 0, 2, "12000")
        Enter("sprPayYmd", 0, 3, "3000")
        Click("BtnSave")
        ' The entry is saved with jiyeok 0 and etc4 "1" for this patient, although the test
        ' entered neither.
        Assert.Equal("20240315|95000012|제출이|0|12000|3000|1", Added())
        ' The list page lists the charts that have entries, and a double-click on one reloads its
        ' rows into sprPayYmd.
        Invoke("SuperTabItem2_Click", Nothing, EventArgs.Empty)
        C("sprChartList").Sheets(0).SetActiveCell(0, 0)
        Invoke("sprChartList_CellDoubleClick", Nothing, Nothing)
        ' Five cells joined make four separators. The appended "|" gives the expected string, so a
        ' blank fifth cell and a blank second cell are both checked.
        Assert.Equal("2024-03-15||12,000|3,000||", Rows(C("sprPayYmd").Sheets(0), 0, 4) & "|")
        Click("BtnDelete")
        ' The entry is gone after the confirmation question, so the question was answered with
        ' consent.
        Assert.Equal("", Added())
        Assert.Equal({"저장이 완료되었습니다.", "차트번호: 95000012번 자료를 삭제하시겠습니까?"}, watcher.Messages)
    End Sub

    <Fact>
    Public Sub DayEntry_KeepsAnAmountThatIsEnteredAgainWithItsCommas()
        Open()
        Tab(1)
        C("dtpYmd").Value = #3/10/2024#
        Click("AddData0")
        Enter("sprPaySubmit", 0, 0, "95000011")
        Enter("sprPaySubmit", 0, 4, "1234567")
        ' The same amount entered again with thousands separators must still save as 1234567, and
        ' "5,000" below saves as 5000.
        Enter("sprPaySubmit", 0, 4, "1,234,567")
        Enter("sprPaySubmit", 0, 5, "5,000")
        Click("BtnSave")
        Assert.Equal("20240310|95000011|제출일|1|1234567|5000|", Added())
    End Sub

    <Fact>
    Public Sub DataMove_MovesTheReceiptsOfThePeriodOncePerDayAndChart()
        ' Two receipts of one day and chart. Cash plus card over both is 20,000 + 10,000 + 3,000 =
        ' 33,000, and the expected entry has 28,000 paid (33,000 − 5,000) and 5,000 bigup.
        Receipt("95000011", "20240310", 20000, 10000, 5000, sets:="sn_num1 = '1', sn_num2 = '1'")
        Receipt("95000011", "20240310", 3000, 0, 0, sets:="sn_num1 = '1', sn_num2 = '2'")
        Receipt("95000012", "20240320", 7000, 0, 0, "05")
        ' The expected entries contain no row for this type 01 receipt of 03-21.
        Receipt("95000012", "20240321", 9000, 0, 0, "01")
        Open()
        Tab(0)
        C("dtpSymd").Value = #1/1/2024#
        C("dtpEymd").Value = #12/31/2024#
        ' The second click must be refused with the "already moved" message and must leave the
        ' entries unchanged, not doubled.
        For i = 1 To 2
            Click("cmdButton")
            Assert.Equal("20240310|95000011|제출일|1|28000|5000|;20240320|95000012|제출이|0|7000|0|1", Added())
        Next
        Assert.Equal(" 수납자료 이동이 완료되었습니다.!!", watcher.Messages(0))
        Assert.StartsWith("해당기간( 2024-01-01~2024-12-31 )동안 이미 이동 된 수납자료가 존재합니다.!", watcher.Messages(1))
        ' Both runs write a log row with an end time, including the refused one.
        Assert.Equal(2L, db.Scalar("SELECT COUNT(*) FROM cs2002.paysubmitlog WHERE ps_user = 'hps' AND ps_etime <> ''"))
    End Sub

    <Fact>
    Public Sub DataCount_CountsTheEntriesOfTheRoundSavesItsListAndRefusesItTwice()
        Entry("95000011", "20240310", 28000, 5000, "1")
        Entry("95000012", "20240320", 7000, 0, "0")
        Open()
        Click("BtnDataCount")
        ' Column 4 shows ○ for jiyeok 1 and blank for 0. The count takes the entries within the
        ' round's period.
        Assert.Equal("2024-03-10|95000011|제출일|800101/남|○|28,000|5,000;2024-03-20|95000012|제출이|800101/남||7,000|", Rows(C("sprPaySubmit1").Sheets(0), 0, 6))
        ' The count is 2 entries. The total 40,000 is 28,000 + 5,000 + 7,000 + 0, which includes
        ' the bigup, and the bigup total is 5,000.
        Assert.Equal({"2", "40,000", "5,000"}, {C("lblGunsu").Text, C("lblSunap").Text, C("lblBigupChong").Text})
        Click("BtnSave")
        Assert.Equal("2024|1|2|40000|20240310|20240320", Table("SELECT psl_year, psl_chasu, psl_gunsu, psl_sunap, psl_fymd, psl_lymd FROM cs2002.payslist WHERE psl_yoyangkiho = '12345678'"))
        ' The saved entries are numbered 1 and 2 in date order.
        Assert.Equal("1|95000011|제출일|20240310|1|28000|5000;2|95000012|제출이|20240320|0|7000|0",
                     Table("SELECT ps_ilyun, ps_chart, ps_suname, ps_ymd, ps_jiyeok, ps_sunap, ps_bigup FROM cs2002.paysubmit WHERE ps_yoyangkiho = '12345678' ORDER BY ps_ilyun"))
        Click("BtnDataCount")
        ' A second count of the same year and round is refused once round 1 is saved.
        Assert.StartsWith("2024년 1차수는 이미 존재합니다.!!", watcher.Messages.Last())
    End Sub

    <Fact>
    Public Sub CountMake_SavesTheRoundAndWritesItsSubmissionFile()
        Entry("95000011", "20240310", 28000, 5000, "1")
        Entry("95000012", "20240320", 7000, 0, "0")
        Open()
        ChooseFolder()
        Click("BtnCountMake")
        ' The file is read in code page 949. The header is fixed at 300 bytes and each entry at
        ' 100, measured in bytes, because Korean characters take two bytes each in that code page.
        Dim lines = IO.File.ReadAllLines(IO.Path.Combine(folder, "2024", "G0003_12345678901234567820240310.D001"), Text.Encoding.GetEncoding(949))
        Assert.Equal({300, 100, 100}, lines.Select(Function(l) Text.Encoding.GetEncoding(949).GetByteCount(l)))
        Assert.StartsWith("1234567890웰바병원", lines(0))
        Assert.Contains("원무과", lines(0))
        Assert.StartsWith("0000000112345678제출일", lines(1))
        ' With spaces removed, the record holds the resident number, the date and the amount
        ' 33,000 (28,000 paid plus 5,000 bigup), zero-padded.
        Assert.Contains("800101123456020240310000000000033000", lines(1).Replace(" ", ""))
        ' Making the file also saves the round with its count and total.
        Assert.Equal("2|40000", Table("SELECT psl_gunsu, psl_sunap FROM cs2002.payslist WHERE psl_yoyangkiho = '12345678'"))
        Assert.Equal("[ " & folder & " ] 경로에 " & vbCrLf & "의료비 소득공제 증빙자료가 생성되었습니다.!!", watcher.Messages.Last())
    End Sub

    <Fact>
    Public Sub Submission_CreatesTheRoundsFilePrintsItAndSavesItForExcel()
        Round()
        Open()
        Tab(3)
        Click("BtnSmCreate")
        ' The amount column shows paid plus bigup: 33,000 for the first entry and 7,000 for the
        ' second.
        Assert.Equal("00000001|12345678|95000011|제출일|800101/남|2024-03-10| 33,000;00000002|12345678|95000012|제출이|800101/남|2024-03-20| 7,000", Rows(C("sprPaySubmit2").Sheets(0), 0, 6))
        Dim made = IO.Path.Combine(Application.StartupPath, "PAYSUB", "2024", "G0003_12345678901234567820240310.D001")
        Assert.Equal(3, IO.File.ReadAllLines(made).Length)
        ' The file is created under the application folder rather than the test folder, so it is
        ' removed here to keep it from being seen by a later run.
        IO.File.Delete(made)
        Printed(Sub() Click("BtnSmPrint"))
        ' Answers the print setup dialog with OK.
        watcher.OnDialog = Sub(dlg) dlg.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
        Printed(Sub() Click("BtnSmSetup"))
        ChooseFolder()
        Click("BtnSmExcel")
        ' The workbook name is built from the business name, business code, year and round. It is
        ' read as tab-separated text in code page 949.
        Dim lines = IO.File.ReadAllLines(IO.Path.Combine(folder, "[웰바병원] 01 사업자의료비수납내역 2024년 1차.xls"), Text.Encoding.GetEncoding(949))
        Assert.Equal({"123-45-67890", "웰바병원", "12345678"}, lines(1).Split(vbTab).Take(3))
        Assert.Equal("00000002|12345678|95000012|제출이|800101-1******|2024-03-20|7,000", lines(5).Replace(vbTab, "|"))
        Assert.Equal("엑셀 파일로 저장 되었습니다.", watcher.Messages.Last())
    End Sub

    <Fact>
    Public Sub Submission_CreatesTheFileOfTheEnteredSequenceNumber()
        Round()
        SecondSequence()
        Open()
        Tab(3)
        ' The sequence number selects which saved round 1 of 2024 is turned into a file. Here it
        ' is the second, with its single entry of 04-05.
        C("txtChasuIlyun").Text = "2"
        Click("BtnSmCreate")
        Assert.Equal("00000001|12345678|95000012|제출이|800101/남|2024-04-05| 9,000", Rows(C("sprPaySubmit2").Sheets(0), 0, 6))
        Dim made = IO.Path.Combine(Application.StartupPath, "PAYSUB", "2024", "G0003_12345678901234567820240405.D001")
        Dim lines = IO.File.ReadAllLines(made, Text.Encoding.GetEncoding(949))
        IO.File.Delete(made)
        ' One header line and one entry line.
        Assert.Equal(2, lines.Length)
        Assert.StartsWith("0000000112345678제출이", lines(1))
    End Sub

    <Fact>
    Public Sub ErrorCheck_ListsTheWrongNumberSavesItsCorrectionAndCountsAgain()
        Entry("95000011", "20240310", 28000, 5000, "1")
        ' This entry carries etc4 "1", so the count lists it as an error and leaves it out of the
        ' counted rows.
        Entry("95000012", "20240320", 7000, 0, "0", "1", "8001011234567")
        Open()
        Click("BtnDataCount")
        Assert.Equal({"1", "1"}, {CStr(C("sprPaySubmit1").Sheets(0).RowCount), C("lblError").Text})
        Assert.StartsWith("오류건수가 1 건 존재합니다.", watcher.Messages.Last())
        Click("comError")
        Dim errors = Application.OpenForms.Cast(Of Form)().First(Function(f) f.Name = "frmPayError")
        Dim sheet As SheetView = C("sprError", errors).Sheets(0)
        ' The error grid shows the full resident number in column 3, and that cell is where the
        ' correction is typed.
        Assert.Equal("2024-03-20|95000012|제출이|8001011234567||7,000|", Rows(sheet, 0, 6))
        sheet.Cells(0, 3).Value = "8001011234560"
        Click("BtnSave", errors)
        ' Saving the corrected number clears etc4 on 95000012's entry.
        Assert.Equal("20240310|95000011|제출일|1|28000|5000|;20240320|95000012|제출이|0|7000|0|", Added())
        Click("BtnClose", errors)
        ' Closing the error window recounts: both entries are counted, no error remains, and the
        ' window is hidden.
        Assert.Equal({"2", "0", "False"}, {CStr(C("sprPaySubmit1").Sheets(0).RowCount), C("lblError").Text, CStr(errors.Visible)})
        Assert.Equal("저장되었습니다.", watcher.Messages.Last())
    End Sub

    <Fact>
    Public Sub ErrorList_PreviewsAndDeletesTheWrongEntries()
        For i = 1 To 3
            ' Entries on 03-21, 03-22 and 03-23 with 1,000, 2,000 and 3,000, each flagged as a
            ' wrong resident number.
            Entry("95000012", "2024032" & i, 1000 * i, 0, "0", "1", "8001011234567")
        Next
        Open()
        Click("BtnDataCount")
        Click("comError")
        Dim errors = Application.OpenForms.Cast(Of Form)().First(Function(f) f.Name = "frmPayError")
        Dim shown As String = ""
        ' The preview dialog is recorded by its type name and closed.
        watcher.OnDialog = Sub(dlg)
                               shown = dlg.GetType().Name
                               dlg.Close()
                           End Sub
        Click("BtnPrint", errors)
        Assert.Equal("PrintPreviewDialog", shown)
        Dim sheet As SheetView = C("sprError", errors).Sheets(0)
        ' The active row decides which entry the menu deletes. Row 1 is 03-22, as the confirmation
        ' text shows.
        sheet.SetActiveCell(1, 3)
        C("삭제ToolStripMenuItem", errors).PerformClick()
        ' Rows joins rows with ";", so the Replace turns the two remaining dates into one
        ' "|"-joined string.
        Assert.Equal("2024-03-21|2024-03-23", Rows(sheet, 0, 0).Replace(";", "|"))
        C("전체삭제ToolStripMenuItem", errors).PerformClick()
        Assert.Equal({"0", ""}, {CStr(sheet.RowCount), Added()})
        ' Only the last five messages are compared, because the count and the print step add
        ' messages before them.
        Assert.Equal({"에러리스트를 출력하시겠습니까?", "2024-03-22의 자료를 삭제하시겠습니까?", "삭제되었습니다.", "자료를 모두 삭제하시겠습니까?", "삭제되었습니다."}, watcher.Messages.Skip(watcher.Messages.Count - 5))
    End Sub

    <Fact>
    Public Sub Help_ShowsTheMakingAndSendingSheetsPageByPage()
        Open()
        ' The making guide has 9 further pages and the sending guide 10. Paging to the end hides
        ' Next, and paging back to the start hides Prev.
        For Each item In {"BtnHelpMake", "BtnHelpSend"}
            Click(item)
            ' The help window just opened is the newest open form.
            Dim help = Application.OpenForms.Cast(Of Form)().Last()
            Dim pages = If(item = "BtnHelpMake", 9, 10)
            For i = 1 To pages
                Click("BtnNext", help)
            Next
            Assert.Equal({"False", "True"}, {CStr(C("BtnNext", help).Visible), CStr(C("BtnPrev", help).Visible)})
            For i = 1 To pages
                Click("BtnPrev", help)
            Next
            Assert.Equal({"True", "False"}, {CStr(C("BtnNext", help).Visible), CStr(C("BtnPrev", help).Visible)})
        Next
        ' Both guide windows are still open, in the order they were opened.
        Assert.Equal({"frmHelp1", "frmHelp2"}, Application.OpenForms.Cast(Of Form)().Select(Function(f) f.Name).Where(Function(n) n.StartsWith("frmHelp")))
    End Sub

    <Fact>
    Public Sub DayEntry_ClearsAnUnknownChartAndRefusesTheSameChartTwice()
        Open()
        Tab(1)
        C("dtpYmd").Value = #3/10/2024#
        Click("AddData0")
        Enter("sprPaySubmit", 0, 0, "95009999")
        ' An unknown chart number is cleared from the cell.
        Assert.Equal("", C("sprPaySubmit").Sheets(0).Cells(0, 0).Text)
        Enter("sprPaySubmit", 0, 0, "95000011")
        Enter("sprPaySubmit", 0, 4, "1000")
        Enter("sprPaySubmit", 0, 5, "0")
        Enter("sprPaySubmit", 1, 0, "95000011")
        Enter("sprPaySubmit", 1, 4, "2000")
        Click("BtnSave")
        ' The same chart on two rows makes the save refuse with a message naming rows 1 and 2, and
        ' nothing is saved.
        Assert.Equal({"", "1 줄과 2 줄의 차트번호가 같습니다. 두 줄의 합계금액을 입력하시기 바랍니다."}, {Added(), watcher.Messages.Last()})
        C("sprPaySubmit").Sheets(0).SetActiveCell(1, 0)
        ' The Delete key on the active row removes row 1, after which the save succeeds with the
        ' first row's amounts.
        Invoke("sprPaySubmit_DialogKey", C("sprPaySubmit"), New DialogKeyEventArgs(Keys.Delete))
        Click("BtnSave")
        Assert.Equal("20240310|95000011|제출일|1|1000|0|", Added())
    End Sub

    <Fact>
    Public Sub DataMove_OfOnePatientTakesARefundOffAndSkipsADayThatNetsToNothing()
        Receipt("95000011", "20240310", 10000, 0, 0)
        ' sunapgu '5' makes this receipt a refund, which is moved as a negative amount (−4,000).
        Receipt("95000011", "20240311", 4000, 0, 0, sets:="sn_sunapgu = '5'")
        ' A day whose amounts are all zero is expected to produce no entry.
        Receipt("95000011", "20240312", 0, 0, 0)
        Receipt("95000012", "20240312", 5000, 0, 0)
        Open()
        Tab(0)
        C("dtpSymd").Value = #1/1/2024#
        ' optGain moves the receipts of one patient. Without a chart number, the click is refused
        ' with a message.
        C("optGain").Checked = True
        Click("cmdButton")
        Assert.Equal("환자를 선택하세요.!!", watcher.Messages.Last())
        C("txtChart").Text = "95000011"
        Click("cmdButton")
        ' 95000012's receipt of 03-12 is not moved, because another patient was chosen.
        Assert.Equal("20240310|95000011|제출일|1|10000|0|;20240311|95000011|제출일|1|-4000|0|", Added())
    End Sub

    <Fact>
    Public Sub DataCount_LeavesOutRegionalMembersWhenAskedAndRefusesAReversedPeriod()
        Entry("95000011", "20240310", 28000, 5000, "1")
        Entry("95000012", "20240320", 7000, 0, "0")
        Open()
        C("IncludeRegionalCheck").Checked = False
        Click("BtnDataCount")
        ' With regional members left out, the jiyeok 1 entry of 95000011 is not counted.
        Assert.Equal("2024-03-20|95000012", Rows(C("sprPaySubmit1").Sheets(0), 0, 1))
        C("StartDatePicker").Value = #12/31/2024#
        C("EndDatePicker").Value = #1/1/2024#
        Click("BtnDataCount")
        ' The first message is the notice, shown on the first count, that regional members are
        ' left out.
        Assert.StartsWith("지역가입자를 포함하지 않고 집계됩니다.", watcher.Messages(0))
        Assert.Equal("시작일자가 종료일자보다 큽니다.!!", watcher.Messages.Last())
    End Sub

    <Fact>
    Public Sub CountDetail_ChangesTheAmountsOfAnEntryAndAsksForANewCount()
        Entry("95000011", "20240310", 28000, 5000, "1")
        Open()
        Click("BtnDataCount")
        Dim counted As SheetView = C("sprPaySubmit1").Sheets(0)
        ' Both passes change the paid amount to 30,000 in the detail grid. cmbDCancel must discard
        ' the change and cmbDInsert must write it. Both hide the detail group.
        For Each button In {"cmbDCancel", "cmbDInsert"}
            counted.SetActiveCell(0, 0)
            ' The double-click handler reads the clicked cell from the event arguments, so a full
            ' CellClickEventArgs is built here.
            Invoke("sprPaySubmit1_CellDoubleClick", C("sprPaySubmit1"), New CellClickEventArgs(counted, 0, 0, 10, 10, MouseButtons.Left, False, False))
            Assert.Equal("2024-03-10|28000|5000", Rows(C("sprDetail").Sheets(0), 0, 2).Replace(",", ""))
            C("sprDetail").Sheets(0).Cells(0, 1).Value = "30000"
            Click(button)
            Assert.False(C("gbDetail").Visible)
        Next
        ' After a change, the counted row shows the new amount, a notice to count again appears,
        ' and saving is disabled until a new count.
        Assert.Equal({"20240310|95000011|제출일|1|30000|5000|", "30,000", "True", "False"}, {Added(), counted.Cells(0, 5).Text, CStr(C("lblReTotal").Visible), CStr(C("BtnSave").Enabled)})
        Click("BtnCancel")
        ' Cancelling drops the count and its notice.
        Assert.Equal({"False", "0"}, {CStr(C("lblReTotal").Visible), CStr(counted.RowCount)})
    End Sub

    <Fact>
    Public Sub CountDetail_WritesNoAmountWhileOneOfTheDaysAmountsIsBlank()
        Entry("95000011", "20240310", 28000, 5000, "1")
        ' Two entries of the same day and chart both appear in the detail grid, one row each.
        Entry("95000011", "20240310", 2000, 0, "1")
        Open()
        Click("BtnDataCount")
        Dim counted As SheetView = C("sprPaySubmit1").Sheets(0)
        counted.SetActiveCell(0, 0)
        Invoke("sprPaySubmit1_CellDoubleClick", C("sprPaySubmit1"), New CellClickEventArgs(counted, 0, 0, 10, 10, MouseButtons.Left, False, False))
        C("sprDetail").Sheets(0).Cells(0, 1).Value = "30000"
        C("sprDetail").Sheets(0).Cells(1, 1).Value = ""
        Click("cmbDInsert")
        ' With one amount blank, neither entry is written, and the user is told to check the
        ' amounts.
        Assert.Equal({"20240310|95000011|제출일|1|28000|5000|;20240310|95000011|제출일|1|2000|0|", "금액을 확인하십시오."}, {Added(), watcher.Messages.Last()})
    End Sub

    <Fact>
    Public Sub Rounds_SecondStartsAfterTheFirstAndASavedRoundShowsItsEntriesAndIsDeleted()
        Round()
        Open()
        ' Index 1 picks round 2. Its period starts the day after round 1 ends (06-30) and runs to
        ' the end of the year, with a warning not to overlap round 1.
        C("cmbChasu").SelectedIndex = 1
        Assert.Equal({#7/1/2024#, #12/31/2024#}, {C("StartDatePicker").Value, C("EndDatePicker").Value})
        Assert.StartsWith("1차 제출자료와 기간이 중복되지 않게 설정하세요!!", watcher.Messages.Last())
        Dim rounds As SheetView = C("sprPaySList1").Sheets(0)
        ' The saved round is listed with its year, round, sequence number, an empty fourth column,
        ' its date and its period.
        Assert.Equal("2024|1 차|1||2025-01-10|2024-01-01|2024-06-30", Rows(rounds, 0, 6))
        rounds.SetActiveCell(0, 0)
        Invoke("sprPaySList1_CellDoubleClick", Nothing, Nothing)
        Assert.Equal({"2024-03-10|95000011|제출일|800101/남|○|28,000|5,000;2024-03-20|95000012|제출이|800101/남||7,000|", "2", "40,000"},
                     {Rows(C("sprPaySubmit1").Sheets(0), 0, 6), C("lblGunsu").Text, C("lblSunap").Text})
        ' The Delete key removes the round from the list together with its paysubmit entries.
        Invoke("sprPaySList1_KeyDown", Nothing, New KeyEventArgs(Keys.Delete))
        Assert.Equal({"0", ""}, {CStr(rounds.RowCount), Table("SELECT ps_no FROM cs2002.paysubmit WHERE ps_yoyangkiho = '12345678'")})
    End Sub

    <Fact>
    Public Sub Rounds_DeletingTheFirstOfTwoKeepsTheSecondListed()
        Round()
        SecondSequence()
        Open()
        Dim rounds As SheetView = C("sprPaySList1").Sheets(0)
        rounds.SetActiveCell(0, 0)
        Invoke("sprPaySList1_KeyDown", Nothing, New KeyEventArgs(Keys.Delete))
        ' The remaining row is round 1 with sequence number 2, and its year cell is empty.
        Assert.Equal("|1 차|2", Rows(rounds, 0, 2))
    End Sub
End Class
