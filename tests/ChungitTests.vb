Imports System.Reflection
Imports FarPoint.Win.Spread
Imports pelnodexModCommon.modCommon
Imports pelnodexVarSetup.clsVarSetup
Imports welvaVik

' The inpatient charge entry, opened through clsWonmu.ChungItShow as the host opens it. Each test
' seeds 진료실 82 (내과82: department 82 of business 01) and chart 08200001 (김청구, insured 04, no stay yet).
<Collection("Database")>
Public Class ChungitTests
    Implements IDisposable

    Private ReadOnly db As DatabaseFixture
    Private ReadOnly user As New userRecord With {.ID = "hchung", .Name = "청구담당", .Part = "1"}
    ''' <summary>
    ''' Today as yyyyMMdd, the date every loaded new stay and line starts on.
    ''' </summary>
    Private ReadOnly today As String = Format(Now, "yyyyMMdd")
    ''' <summary>
    ''' The receipt table is named sn followed by the current four-digit year.
    ''' </summary>
    Private ReadOnly sn As String = "sn" & Format(Now, "yyyy")
    ''' <summary>
    ''' Created before the form opens so it catches every message of the test; Dispose releases it.
    ''' </summary>
    Private ReadOnly watcher As DialogWatcher
    Private ReadOnly form As Form

    Public Sub New(fixture As DatabaseFixture)
        db = fixture
        ' Clean runs first so rows and forms left by an earlier run cannot disturb the seeds.
        Clean()
        db.Execute("INSERT INTO doctor (doctor_code, doctor_myung, doctor_saup, doctor_kwamok, doctor_ymd, doctor_jungji) VALUES ('82', '내과82', '01', '82', '20000101', '')")
        db.Execute("INSERT INTO kt (kt_code, kt_myung) VALUES ('1682', '내과82')")
        db.Execute("INSERT INTO wj (wj_chart, wj_suname, wj_jumin, wj_jinchal) VALUES ('08200001', '김청구', '8001011234567', '82')")
        ' Insurance type 04, which a newly loaded stay takes for its first claim line.
        db.Execute("INSERT INTO bh (bh_chart, bh_chymd, bh_yuhyung) VALUES ('08200001', '20000101', '04')")
        watcher = New DialogWatcher
        Call New clsWonmu().ChungItShow(user)
        Application.DoEvents()
        ' First throws if the entry form did not open.
        form = Application.OpenForms.Cast(Of Form)().First(Function(f) f.Name = "frmChungit")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        watcher.Dispose()
        Clean()
    End Sub

    Private Sub Clean()
        ' The statements here name tables without a schema, so they run against cs2002.
        db.Connection.ChangeDatabase("cs2002")
        For Each open In Application.OpenForms.Cast(Of Form)().ToList()
            ' Disposes every open form from clsWonmu's assembly, dialogs included, so no window
            ' outlives a test.
            If open.GetType().Assembly Is GetType(clsWonmu).Assembly Then open.Dispose()
        Next
        For Each table In {"it", "itlog", "bsh", "bshlog", "wj", "bh"}
            ' Removing "log" maps itlog to it_chart and bshlog to bsh_chart; the LIKE covers every
            ' chart the tests use, such as 08200001, 08200002 and 08209999.
            db.Execute($"DELETE FROM {table} WHERE {table.Replace("log", "")}_chart LIKE '0820%'")
        Next
        ' ich and ichlog use the ch_ prefix, which the loop's name mapping cannot produce.
        db.Execute("DELETE FROM ich WHERE ch_chart LIKE '0820%'")
        db.Execute("DELETE FROM ichlog WHERE ch_chart LIKE '0820%'")
        db.Execute("DELETE FROM consult WHERE con_chart LIKE '0820%'")
        db.Execute("DELETE FROM doctor WHERE doctor_code = '82'")
        db.Execute("DELETE FROM kt WHERE kt_code = '1682'")
        ' Ward 082 and fee code S8201 are seeded only by some tests but removed after every one.
        db.Execute("DELETE FROM bs WHERE bs_dong = '082'")
        db.Execute("DELETE FROM ys WHERE ys_code = 'S8201'")
    End Sub

    Private Function C(Of T)(name As String) As T
        ' Boxing through CObj lets CType convert the found control to the generic T.
        Return CType(CObj(form.Controls.Find(name, True).First()), T)
    End Function

    Private Sub Invoke(handler As String, ParamArray args() As Object)
        ' Calls a non-public handler of the form by name with the given arguments, then pumps
        ' messages so its effects show before asserting.
        form.GetType().GetMethod(handler, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(form, args)
        Application.DoEvents()
    End Sub

    ' Types a chart number and Enter, as the user loads an inpatient.
    Private Sub Load(Optional chart As String = "08200001")
        C(Of TextBox)("txtChart").Text = chart
        Key(C(Of TextBox)("txtChart"), Keys.Enter)
    End Sub

    Private Sub Click(button As String)
        C(Of Button)(button).PerformClick()
        Application.DoEvents()
    End Sub

    Private Function Lines() As SheetView
        Return C(Of FpSpread)("sprChung").ActiveSheet
    End Function

    Private Shared Function Row(sheet As SheetView, r As Integer, ParamArray columns() As Integer) As String
        Return String.Join("|", columns.Select(Function(c) sheet.GetText(r, c)))
    End Function

    Private Function Value(sql As String) As String
        ' Appending "" turns a Nothing result into an empty string.
        Return CStr(db.Scalar(sql) & "")
    End Function

    ' The claim lines of the chart as type:start:end:state, by start.
    Private Function ClaimLines() As String
        ' An empty end date stays as nothing between colons, e.g.
        ' 04:20240105:20240131:1,04:20240201::0.
        Return Value("SELECT GROUP_CONCAT(CONCAT_WS(':', ch_yuhyung, ch_startymd, ch_endymd, ch_gubun) ORDER BY ch_startymd, ch_yuhyung) FROM ich WHERE ch_chart = '08200001'")
    End Function

    Private Sub SetLine(r As Integer, ParamArray cells() As String)
        ' Cells come in column/value pairs: SetLine(0, 2, today, 3, "1.분리") sets column 2 to today
        ' and column 3 to 1.분리.
        For i = 0 To cells.Length - 1 Step 2
            Lines.Cells(r, CInt(cells(i))).Value = cells(i + 1)
        Next
    End Sub

    ' Seeds a stay of the chart from ibymd with its claim lines (type, start, end, state).
    Private Sub SeedStay(ibymd As String, teymd As String, gubun As String, ParamArray lines()() As String)
        ' The stay's first-admission date equals its admission date.
        db.Execute("INSERT INTO it (it_chart, it_suname, it_jumin, it_ibymd, it_fymd, it_teymd, it_gubun, it_jinchal, it_saup, it_chojae) VALUES ('08200001', '김청구', '8001011234567', @p0, @p0, @p1, @p2, '82', '01', '1')", ibymd, teymd, gubun)
        For Each line In lines
            ' Each claim line is tied to the stay through it_auto, read back from the row just
            ' inserted; line holds type, start, end and state.
            db.Execute("INSERT INTO ich (ch_itauto, ch_chart, ch_ibymd, ch_yuhyung, ch_startymd, ch_endymd, ch_gubun, ch_kwamok, ch_saup, ch_jabo) SELECT it_auto, '08200001', @p0, @p1, @p2, @p3, @p4, '82', '01', '0' FROM it WHERE it_chart = '08200001' AND it_ibymd = @p0", ibymd, line(0), line(1), line(2), line(3))
        Next
    End Sub

    <Fact>
    Public Sub ChungIt_SavesChangesAndDeletesTheStayWithItsClaimLines()
        Load()
        ' A chart with no stay loads one default line: type 04, start today, doctor 82 내과82,
        ' business 01.
        Assert.Equal("04 |" & today & "|82 내과82|01", Row(Lines, 0, 0, 1, 6, 7))
        Click("btnSave")
        ' One stay row for today, with doctor, business and state 0 filled from the loaded
        ' defaults.
        Assert.Equal("1|82|01|0", Value("SELECT CONCAT_WS('|', COUNT(*), MAX(it_jinchal), MAX(it_saup), MAX(it_gubun)) FROM it WHERE it_chart = '08200001' AND it_ibymd = '" & today & "'"))
        Assert.Equal($"04:{today}::0", ClaimLines())
        ' Saving a new stay also writes one room-history row.
        Assert.Equal("1", Value("SELECT COUNT(*) FROM bsh WHERE bsh_chart = '08200001'"))
        Load() ' closes the line as separated and adds a general (06) line
        SetLine(0, 2, today, 3, "1.분리")
        SetLine(1, 0, "06 일반", 1, today, 6, "82", 7, "01")
        Click("btnSave")
        Assert.Equal($"04:{today}:{today}:1,06:{today}::0", ClaimLines())
        Load() ' Delete in the type column hides the 06 line; saving deletes it and cancels its log
        Lines.SetActiveCell(1, 0)
        Invoke("sprChung_DialogKey", C(Of FpSpread)("sprChung"), New DialogKeyEventArgs(Keys.Delete))
        Click("btnSave")
        Assert.Equal($"04:{today}:{today}:1", ClaimLines())
        ' The deleted line's log row is marked deleted by the saving user.
        Assert.Equal("1:hchung", Value("SELECT CONCAT(ch_dc, ':', ch_dcuser) FROM ichlog WHERE ch_chart = '08200001' AND ch_yuhyung = '06'"))
        Load()
        Click("btnDelete")
        ' Single proves the delete confirmation was the only message of the whole test.
        Assert.Equal("입퇴원을 삭제하시겠습니까?", watcher.Messages.Single())
        ' "000" is the three counts (stays, claim lines, room history) each zero.
        Assert.Equal("000", Value("SELECT CONCAT((SELECT COUNT(*) FROM it WHERE it_chart = '08200001'), (SELECT COUNT(*) FROM ich WHERE ch_chart = '08200001'), (SELECT COUNT(*) FROM bsh WHERE bsh_chart = '08200001'))"))
        ' Every log row of the stay is flagged it_dc 1.
        Assert.Equal("1", Value("SELECT GROUP_CONCAT(DISTINCT it_dc) FROM itlog WHERE it_chart = '08200001'"))
    End Sub

    <Fact>
    Public Sub ChungIt_BedBoxesBuildTheBedCodeAndRefuseATakenOrMissingBed()
        ' Room 0102 of ward 082 has two beds.
        db.Execute("INSERT INTO bs (bs_dong, bs_sil, bs_bed, bs_symd, bs_eymd) VALUES ('082', '0102', '2', '20000101', '99991231')")
        ' Another inpatient holds bed 01 of that room.
        db.Execute("INSERT INTO it (it_chart, it_suname, it_ibymd, it_bscode, it_gubun, it_jinchal, it_dc, it_teymd) VALUES ('08200002', '이병상', '20200101', '082010201', '0', '82', '0', '')")
        Load()
        Dim ward = C(Of TextBox)("txtLBs"), room = C(Of TextBox)("txtMBs"), bed = C(Of TextBox)("txtSBs")
        ward.Text = "82" : Key(ward, Keys.Enter)
        room.Text = "102" : Key(room, Keys.Enter)
        ' The boxes pad what was typed: 82 becomes 082 and 102 becomes 0102.
        Assert.Equal("082/0102", ward.Text & "/" & room.Text)
        ' Bed 1 is taken and bed 3 exceeds the room's two beds; only 2 is accepted.
        For Each typed In {"1", "3", "2"} ' Enter leaves the bed box, which checks the bed
            bed.Focus() : bed.Text = typed : Key(bed, Keys.Enter)
        Next
        Assert.Equal({"이미 등록된 병상입니다. 다른 병상을 선택해주세요.!!!", "등록된 병상을 초과하였습니다.!!!"}, watcher.Messages)
        ' The accepted bed is shown padded to two digits.
        Assert.Equal("02", bed.Text)
        ward.Text = "" : room.Text = "" : bed.Text = "" ' a double click picks the empty bed on the bed board
        Dim offered As String() = Nothing
        ' On the bed board each row's Tag is a bed code; the free bed 082010202 is selected and
        ' confirmed.
        watcher.OnDialog = Sub(dlg) dlg.BeginInvoke(Sub()
                                                         Dim board = CType(dlg.Controls.Find("sprBs", True).First(), FpSpread).Sheets(0)
                                                         Dim beds = Enumerable.Range(0, board.RowCount).Select(Function(r) CStr(board.Rows(r).Tag)).ToList()
                                                         offered = beds.Where(Function(t) t.StartsWith("082")).ToArray()
                                                         board.SetActiveCell(beds.IndexOf("082010202"), 0)
                                                         CType(dlg.Controls.Find("btnOk", True).First(), Button).PerformClick()
                                                     End Sub)
        ' OnDoubleClick is invoked through reflection as a user's double click on the ward box.
        ward.GetType().GetMethod("OnDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(ward, {EventArgs.Empty})
        ' Bed 01 is taken, so the board offers only bed 02 in ward 082.
        Assert.Equal({"082010202"}, offered)
        Assert.Equal("082/0102/02", ward.Text & "/" & room.Text & "/" & bed.Text)
        Click("btnSave")
        ' Both the stay and its room history carry the chosen bed.
        Assert.Equal("082010202|082010202", Value("SELECT CONCAT(it_bscode, '|', bsh_bscode) FROM it, bsh WHERE it_chart = '08200001' AND bsh_chart = it_chart"))
        Load() ' a saved stay's bed is locked; 변경 shows the stored bed and 진료실 again
        Assert.True(ward.ReadOnly AndAlso C(Of Button)("btnBs").Enabled)
        ' Altered values that btnBs must overwrite with the stored ones.
        room.Text = "0999" : C(Of ComboBox)("JinCombo").Text = ""
        Click("btnBs")
        Assert.Equal("082/0102/02|82   내과82", ward.Text & "/" & room.Text & "/" & bed.Text & "|" & C(Of ComboBox)("JinCombo").Text)
    End Sub

    <Fact>
    Public Sub ChungIt_PrintsTheMonthsListAndReissuesTheReceipt()
        ' Creates this year's receipt table from the template when it is missing.
        db.Execute($"CREATE TABLE IF NOT EXISTS {sn} LIKE tabletemplate.sunap_sn")
        db.Execute($"INSERT INTO {sn} (sn_weibgu, sn_chart, sn_fymd, sn_lymd, sn_ymd, sn_yuhyung, sn_sunapgu, sn_cash, sn_card, sn_jinchal, sn_username) VALUES ('1', '08200001', @p0, @p0, @p0, '04', '1', 10000, 5000, '82', '수납82')", today)
        Dim receipt = Value($"SELECT MAX(sn_auto) FROM {sn} WHERE sn_chart = '08200001'")
        Dim basePathBefore = BasePath, pdf = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        ' The loader's launch is observed through the prjLoading.log file it writes in BasePath.
        BasePath = IO.Path.GetDirectoryName(Me.GetType().Assembly.Location) ' where the loader stand-in is built
        Dim log = IO.Path.Combine(BasePath, "prjLoading.log")
        ' Deleted first so a non-empty log proves this run started the loader.
        IO.File.Delete(log)
        Try
            Load() ' a stay discharged today stands on the month's claim list (sheet 0)
            SetLine(0, 2, today, 3, "2.퇴원", 4, "10:00")
            Click("btnSave")
            Dim list = C(Of FpSpread)("ItemSheet").Sheets(0)
            ' Columns 0, 2, 3 and 11 of the list: chart, name, discharge date and the 퇴 mark.
            Assert.Contains("08200001|김청구|" & Format(Now, "yyyy-MM-dd") & "|퇴", Enumerable.Range(0, list.RowCount).Select(Function(r) Row(list, r, 0, 2, 3, 11)))
            ' Printing is measured by a new file in the PDF folder under the user profile.
            Dim before = IO.Directory.GetFiles(pdf).Length
            Click("btnPrint")
            Assert.Equal("출력하시겠습니까?", watcher.Messages.Last())
            Assert.True(SpinUntil(Function() IO.Directory.GetFiles(pdf).Length > before), "no PDF printed")
            Load() ' the stay's receipts, and the reissue of one through its menu
            Dim receipts = C(Of FpSpread)("sprSunap")
            ' Cash 10,000 and card 5,000 add up to the 15,000 total in column 6.
            Assert.Equal($"{today}|04 |10,000|5,000|15,000|수납82", Row(receipts.ActiveSheet, 0, 0, 1, 3, 5, 6, 8))
            Assert.Equal("15,000", C(Of TextBox)("txtSunap").Text)
            ' A right click on the first receipt is raised through the form's handler before its
            ' context menu is used.
            Invoke("SprSunap_CellClick", receipts, New CellClickEventArgs(receipts.ActiveSheet, 0, 0, 0, 0, MouseButtons.Right, False, False))
            receipts.ContextMenuStrip.Items(0).PerformClick() ' 영수증 재발행
            Assert.True(SpinUntil(Function() IO.File.Exists(log) AndAlso New IO.FileInfo(log).Length > 0), "the loader was not started")
            ' The loader is expected to receive program name, user, receipt number, today, True
            ' and the base path, comma-separated.
            Assert.Equal($"영수증재발행,hchung,{receipt},{today},True,{BasePath}", IO.File.ReadAllText(log).Trim())
        Finally
            ' BasePath and the receipt rows are restored even when an assertion fails.
            BasePath = basePathBefore
            db.Execute($"DELETE FROM {sn} WHERE sn_chart = '08200001'")
        End Try
    End Sub

    Private Shared Function SpinUntil(condition As Func(Of Boolean)) As Boolean
        ' Waits up to 15 seconds and returns False if the condition never held.
        Return Threading.SpinWait.SpinUntil(condition, 15000)
    End Function

    <Theory>
    <InlineData(0, "03", "0번째 줄의 유형 입력이 잘 못되었습니다.!!")>
    <InlineData(1, "99999999", "0번째 줄의 진료시작일 입력이 잘 못되었습니다.!!!")>
    <InlineData(1, "20000101", "0번째 줄의 진료시작일이 입원일자보다 작습니다.!!")>
    <InlineData(2, "20000101", "0번째 줄의 진료시작일이 진료마감일보다 더 큽니다.!!!")>
    <InlineData(6, "", "진료과목이 없습니다.!!!")>
    <InlineData(6, "99 없는과", "등록되지 않은 과목입니다.!!!")>
    <InlineData(0, "05 의료급여", "의료급여는 반드시 종별을 입력해주세요...")>
    Public Sub ChungIt_SaveRefusesALineThatBreaksARule(column As Integer, text As String, message As String)
        Load()
        SetLine(0, CStr(column), text)
        Click("btnSave")
        Assert.Equal(message, watcher.Messages.Single())
        ' A refused save writes no stay at all.
        Assert.Equal("0", Value("SELECT COUNT(*) FROM it WHERE it_chart = '08200001'"))
    End Sub

    <Fact>
    Public Sub ChungIt_SavesTheStartOfTheFirstLineWithCode1AsTheStaysEtc12()
        ' Setup238 is a shared setting, so it is switched on only for this test and restored in
        ' Finally.
        Dim setup238 = WSREC.Setup238
        WSREC.Setup238 = "Y"
        Try
            Load()
            ' Code 1 in column 9 makes the first line's start, today, the stay's it_etc12.
            SetLine(0, 9, "1")
            Click("btnSave")
            Assert.Equal(today, Value("SELECT it_etc12 FROM it WHERE it_chart = '08200001'"))
        Finally
            WSREC.Setup238 = setup238
        End Try
    End Sub

    <Fact>
    Public Sub ChungIt_SaveRefusesWithoutChartDoctorOrLinesOrWithTheFirstAdmissionAfterTheAdmission()
        Load()
        Click("btnCancel")
        ' Cancel empties the chart box, the name and the lines, so the save that follows has no
        ' chart.
        Assert.Equal("||", C(Of TextBox)("txtChart").Text & "|" & C(Of TextBox)("txtName").Text & "|" & Lines.GetText(0, 0))
        Click("btnSave")
        Load()
        C(Of ComboBox)("JinCombo").Text = ""
        Click("btnSave")
        Load()
        C(Of DateTimePicker)("dtpFymd").Value = Now.AddDays(1)
        Click("btnSave")
        Load()
        ' Clears every column of row 0, data only, leaving no line to save.
        Lines.ClearRange(0, 0, 1, Lines.ColumnCount, True)
        Click("btnSave")
        ' One refusal for each of the four saves, in the order they were made.
        Assert.Equal({"차트번호가 없습니다.!!!", "진찰실(주치의)가 없습니다.!!!", "최초입원일자가 입원일자보다 큽니다.!!!", "청구관리 유형과 진료시작일자를 입력하세요.!!!"}, watcher.Messages)
        Assert.Equal("0", Value("SELECT COUNT(*) FROM it WHERE it_chart = '08200001'"))
    End Sub

    <Fact>
    Public Sub ChungIt_SavesALineEndingAfterTodayOnlyWhenConfirmed()
        Dim tomorrow = Format(Now.AddDays(1), "yyyyMMdd")
        Load()
        SetLine(0, 2, tomorrow)
        ' The first save is answered No, so nothing may be written.
        watcher.Answers = {DialogResult.Cancel} ' Mono's message box gives its No button DialogResult Cancel
        Click("btnSave")
        Assert.Equal("0", Value("SELECT COUNT(*) FROM it WHERE it_chart = '08200001'"))
        Load()
        SetLine(0, 2, tomorrow)
        watcher.Answers = {DialogResult.Yes}
        Click("btnSave")
        Assert.Equal($"04:{today}:{tomorrow}:0", ClaimLines())
        ' Distinct().Single() shows both saves asked the same question, naming tomorrow and today.
        Assert.Equal($"0번째 줄의 진료마감일자({Format(Now.AddDays(1), "yyyy-MM-dd")})가 현재일자({Format(Now, "yyyy-MM-dd")})보다 큽니다. 저장하시겠습니까?", watcher.Messages.Distinct().Single())
    End Sub

    <Fact>
    Public Sub ChungIt_SavesTheLinesAmountsAsTyped()
        Load()
        ' 16777217 is 2^24 + 1, which a single-precision float cannot hold exactly, so an exact
        ' match shows the amount kept every digit.
        SetLine(0, 15, "16777217", 16, "20000001") ' 대불금 and 본인금액
        Click("btnSave")
        Assert.Equal("16777217|20000001", Value("SELECT CONCAT_WS('|', ch_etc1, ch_bonkumak) FROM ich WHERE ch_chart = '08200001'"))
    End Sub

    <Fact>
    Public Sub ChungIt_ADischargeLineDischargesTheStayAndEndsItsConsults()
        ' An open consult of the stay, ending far in the future.
        db.Execute("INSERT INTO consult (con_chart, con_ibymd, con_endymd, con_end) VALUES ('08200001', @p0, '99991231', '0')", today)
        Load()
        SetLine(0, 2, today, 3, "2.퇴원", 4, "10:30")
        Click("btnSave")
        ' The discharge time 10:30 is stored without its colon as 1030.
        Assert.Equal($"2|{today}|1030", Value("SELECT CONCAT_WS('|', it_gubun, it_teymd, it_tetime) FROM it WHERE it_chart = '08200001'"))
        Assert.Equal($"1|{today}", Value("SELECT CONCAT_WS('|', con_end, con_endymd) FROM consult WHERE con_chart = '08200001'"))
        Load() ' discharged today still counts as in hospital
        Assert.Equal(" ☆ 입원중인 환자입니다.!!", C(Of Control)("InpatientStatusLabel").Text)
        Assert.Equal("2.퇴원|10:30", Row(Lines, 0, 3, 4))
    End Sub

    <Fact>
    Public Sub ChungIt_LoadsAPastStayFromTheHistoryAndRefusesAnUnknownChart()
        ' A past stay, 5 to 10 January 2024, discharged with one closed 04 line.
        SeedStay("20240105", "20240110", "2", {"04", "20240105", "20240110", "2"})
        Load() ' no stay today: a new one from the patient's insurance
        Assert.Equal(" ☆ 미 입원중인 환자입니다.!!", C(Of Control)("InpatientStatusLabel").Text)
        Dim history = C(Of FpSpread)("sprIb")
        Assert.Equal("20240105|20240105|20240110|82", Row(history.ActiveSheet, 0, 0, 1, 2, 3))
        ' A double click on the first history row loads that stay.
        Invoke("sprIb_CellDoubleClick", history, New CellClickEventArgs(history.ActiveSheet, 0, 1, 0, 0, MouseButtons.Left, False, False))
        Assert.Equal(" ☆ 퇴원완료된 환자입니다.!!", C(Of Control)("InpatientStatusLabel").Text)
        Assert.Equal("04 |20240105|20240110|2.퇴원", Row(Lines, 0, 0, 1, 2, 3))
        ' Counting both ends, 5 to 10 January is 10 − 5 + 1 = 6 days.
        Assert.Equal("6", C(Of TextBox)("txtIlsu").Text)
        Load("08209999")
        ' Single shows the unknown chart raised only this message.
        Assert.Equal("인적사항을 확인하세요.!!", watcher.Messages.Single())
    End Sub

    <Fact>
    Public Sub ChungIt_SavingALoadedStayKeepsItsDetails()
        SeedStay(today, "", "0", {"04", today, "", "0"})
        Dim details = "20240101|12345678|101210|1|5|2|01"
        ' Stores the stay's extra details that the save must write back unchanged.
        db.Execute("UPDATE it SET it_etc13 = '20240101', it_etc14 = '12345678', it_etc3 = '101210', it_doload = '1', it_etc5 = '5', it_etc7 = '2', it_etc8 = '01' WHERE it_chart = '08200001'")
        Load()
        Click("btnEtc") ' the 기타 panel shows the first care day (a hidden date box reads "" under Mono)
        Assert.True(C(Of Control)("grpEtc").Visible)
        ' Each detail is expected in its box: the date, then the coded choices with their labels.
        Assert.Equal("2024-01-01|1 자의입원|1 자가|21 보호입원|01 일", String.Join("|", {"dtpWFirstYmd", "cmbIbYuhyung", "cmbAfterPlace", "cmbIbYuhyung2", "cmbTermIndex"}.Select(Function(n) C(Of Control)(n).Text)))
        Click("btnSave")
        Assert.Equal(details, Value("SELECT CONCAT_WS('|', it_etc13, it_etc14, it_etc3, it_doload, it_etc5, it_etc7, it_etc8) FROM it WHERE it_chart = '08200001'"))
    End Sub
    <Fact>
    Public Sub ChungIt_DeleteAnsweredNoKeepsTheStay()
        SeedStay(today, "", "0", {"04", today, "", "0"})
        Load()
        watcher.Answers = {DialogResult.Cancel} ' Mono's message box gives its No button DialogResult Cancel
        Click("btnDelete")
        Assert.Equal("입퇴원을 삭제하시겠습니까?", watcher.Messages.Single())
        ' "11" is one stay and one claim line, both kept.
        Assert.Equal("11", Value("SELECT CONCAT((SELECT COUNT(*) FROM it WHERE it_chart = '08200001'), (SELECT COUNT(*) FROM ich WHERE ch_chart = '08200001'))"))
    End Sub

    <Fact>
    Public Sub ChungIt_EnterInTheLinesChecksEachCellAndMovesOn()
        Load()
        Dim spread = C(Of FpSpread)("sprChung")
        ' Types a cell, presses Enter on it through the spread's key handler and returns where the
        ' active cell moved, as row,col.
        Dim enter = Function(r As Integer, column As Integer, text As String) As String
                        If text IsNot Nothing Then Lines.Cells(r, column).Value = text
                        Lines.SetActiveCell(r, column)
                        Invoke("sprChung_DialogKey", spread, New DialogKeyEventArgs(Keys.Enter))
                        Return Lines.ActiveRowIndex & "," & Lines.ActiveColumnIndex
                    End Function
        ' Type 03 is refused and the cursor stays on the type cell.
        Assert.Equal("1,0", enter(1, 0, "03"))
        Assert.Equal("1,1", enter(1, 0, "06 일반")) ' a blank start takes the admission date
        Assert.Equal(today, Lines.GetText(1, 1))
        Assert.Equal("1,2", enter(1, 1, Nothing))
        ' An empty end skips to column 5 and sets the state to 0. 계속.
        Assert.Equal("1,5", enter(1, 2, Nothing)) ' no end: the stay goes on
        Assert.Equal("0. 계속", Lines.GetText(1, 3))
        ' Department 99 is refused; 82 moves on to the business column.
        Assert.Equal("1,6", enter(1, 6, "99"))
        Assert.Equal("1,7", enter(1, 6, "82"))
        ' An empty business is refused and the cursor stays.
        Assert.Equal("1,7", enter(1, 7, ""))
        Assert.Equal("2,0", enter(1, 7, "01")) ' a line that is not 05 ends at the business
        Assert.Equal({"유형을 잘 못 입력하였습니다.!!", "과목입력이 잘 못 되었습니다.!!", "사업자를 선택하세요.!!"}, watcher.Messages)
        Lines.SetActiveCell(1, 0)
        ' Insert adds an empty line above row 1, pushing the 06 line to row 2.
        Invoke("sprChung_DialogKey", spread, New DialogKeyEventArgs(Keys.Insert))
        Assert.Equal("04 ||06 일반", Lines.GetText(0, 0) & "|" & Lines.GetText(1, 0) & "|" & Lines.GetText(2, 0))
    End Sub

    ' The rows of the chart's stays on a list sheet over the given columns.
    Private Shared Function Mine(sheet As SheetView, ParamArray columns() As Integer) As String()
        ' Keeps only rows whose chart in column 0 starts with 0820.
        Return Enumerable.Range(0, sheet.RowCount).Where(Function(r) sheet.GetText(r, 0).StartsWith("0820")).Select(Function(r) Row(sheet, r, columns)).ToArray()
    End Function

    <Fact>
    Public Sub ChungIt_ListsTheMonthsStaysBySheetTypeAndChart()
        Dim first = Format(Now, "yyyyMM") & "01", shown = Function(ymd As String) Dtrim(ymd)
        ' One stay from the first of the month: a 04 line closed today with state 1 and an open 06
        ' line.
        SeedStay(first, "", "0", {"04", first, today, "1"}, {"06", today, "", "0"})
        Click("btnRefresh") ' 청구명단: the lines ending this month
        Dim list = C(Of FpSpread)("ItemSheet")
        ' Sheet 0 lists only the 04 line, the one ending this month, marked 분.
        Assert.Equal({$"08200001|김청구|{shown(first)}|{shown(today)}|분"}, Mine(list.Sheets(0), 0, 2, 4, 5, 11))
        list.ActiveSheetIndex = 1 ' 재원명단: also the lines going on
        Assert.Equal({$"{shown(first)}|{shown(today)}|82", $"{shown(today)}||82"}, Mine(list.Sheets(1), 4, 5, 6))
        Dim search = C(Of TextBox)("txtSchart")
        search.Text = "8200001" : Key(search, Keys.Enter)
        ' The chart search keeps both lines of the chart on sheet 1.
        Assert.Equal(2, list.Sheets(1).RowCount)
        Assert.Equal("1|0|1|0|0|0|2", String.Join("|", Enumerable.Range(0, 7).Select(Function(col) Trim(C(Of FpSpread)("sprTotal").Sheets(0).GetText(1, col))))) ' department 82: 한방
        C(Of ComboBox)("InsuranceTypeCombo").SelectedIndex = 3 ' 06 일반
        Invoke("cmbYuhyung_Click")
        ' Filtering to 06 leaves only the open 06 line.
        Assert.Equal({$"{shown(today)}||82"}, Mine(list.Sheets(1), 4, 5, 6))
    End Sub

    <Fact>
    Public Sub ChungIt_FeePickersSeparationAndTheBedBoardOpenTheirDialogs()
        ' Fee code S8201 is the item the pickers' search must find.
        db.Execute("INSERT INTO ys (ys_code, ys_hmcode, ys_jungji) VALUES ('S8201', '0290', '')")
        Load()
        Dim shown As New List(Of String)
        watcher.OnDialog = Sub(dlg) dlg.BeginInvoke(Sub()
                                                         ' Records each dialog's type name, adding the user
                                                         ' handed to the separation form.
                                                         shown.Add(dlg.GetType().Name & If(TypeOf dlg Is frmChSeparation, ":" & CType(dlg, frmChSeparation).sepUsr.ID, ""))
                                                         ' Every dialog other than the search is closed at
                                                         ' once; the search types S82, searches by code and
                                                         ' picks.
                                                         If dlg.GetType().Name <> "SeekDialog" Then dlg.Close() : Return
                                                         dlg.Controls.Find("SeekText", True).First().Text = "S82"
                                                         CType(dlg.Controls.Find("FieldCombo", True).First(), ComboBox).SelectedIndex = 1 ' by code
                                                         CType(dlg.Controls.Find("PickButton", True).First(), Button).PerformClick()
                                                     End Sub)
        For Each picker In {"cmdCha", "cmdSik", "cmdSik1"}
            Click(picker)
        Next
        ' Each of the three pickers fills its box with the picked code.
        Assert.Equal("S8201|S8201|S8201", C(Of TextBox)("txtCha").Text & "|" & C(Of TextBox)("txtSik").Text & "|" & C(Of TextBox)("txtSik1").Text)
        Click("btnSeparation")
        ' The bed-board handler is called with no sender.
        Invoke("btnBSLoad_Click", Nothing, EventArgs.Empty)
        Assert.Equal({"SeekDialog", "SeekDialog", "SeekDialog", "frmChSeparation:hchung", "FrmBsState"}, shown)
    End Sub

    ' A claim line whose insert (new line) or update (saved line) the server refuses: the save
    ' reports failure and writes no log row.
    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub ChungIt_AClaimLineWriteThatFailsIsReportedAndNotLogged(saved As Boolean)
        ' With saved False the record has no Auto, so the write is an insert; with True it gets
        ' the Auto of the row below, so the write is an update.
        Dim line As New pelnodexCalculateStructure.clsCalculateStructure.ichRecord With {.Chart = "08200001", .Ibymd = today, .Startymd = today, .Yuhyung = "04", .Gubun = "0"}
        If saved Then
            db.Execute("INSERT INTO ich (ch_chart, ch_ibymd, ch_startymd) VALUES ('08200001', @p0, @p0)", today)
            line.Auto = CInt(Value("SELECT MAX(ch_auto) FROM ich WHERE ch_chart = '08200001'"))
        End If
        ' The trigger fails every insert or every update on ich, depending on the case.
        db.Execute($"CREATE TRIGGER ich_refused BEFORE {If(saved, "UPDATE", "INSERT")} ON ich FOR EACH ROW SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'refused'")
        Try
            Assert.False(ichRepository.ichInsertTable(line, user.ID, True))
        Finally
            ' Dropped in Finally so the trigger cannot outlive the test.
            db.Execute("DROP TRIGGER IF EXISTS ich_refused")
        End Try
        ' A failed write leaves no row in ichlog.
        Assert.Equal("0", Value("SELECT COUNT(*) FROM ichlog WHERE ch_chart = '08200001'"))
    End Sub

    ' Opens 분리작업 on the given day and clicks one of its buttons.
    Private Sub Separate(button As String, ymd As String)
        Using sep As New frmChSeparation With {.sepUsr = user}
            sep.Show()
            Application.DoEvents()
            ' Each entry is box:value, e.g. txtYear:2024, txtMonth:01 and txtDay:31 for 20240131.
            For Each box In {"txtYear:" & ymd.Substring(0, 4), "txtMonth:" & ymd.Substring(4, 2), "txtDay:" & ymd.Substring(6)}
                sep.Controls.Find(box.Split(":"c)(0), True).First().Text = box.Split(":"c)(1)
            Next
            CType(sep.Controls.Find(button, True).First(), Button).PerformClick()
            Application.DoEvents()
        End Using
    End Sub

    <Fact>
    Public Sub ChungIt_SeparationCancelLogsTheReopenedLineAndDeleteFlagsOnlyTheRemovedLinesLogs()
        SeedStay("20240105", "", "0", {"04", "20240105", "20240131", "1"}, {"04", "20240201", "", "0"})
        ' Copies both lines into the log as not deleted, so the cancel and delete below have log
        ' rows to act on.
        db.Execute("INSERT INTO ichlog (ch_auto, ch_itauto, ch_chart, ch_ibymd, ch_startymd, ch_dc) SELECT ch_auto, ch_itauto, ch_chart, ch_ibymd, ch_startymd, '0' FROM ich WHERE ch_chart = '08200001'")
        Separate("cmdSepCancel", "20240131") ' 분리취소 reopens the line ending on that day
        ' Cancelling the separation logs the reopened line tagged 상한제분리, with state 0 and no end
        ' date.
        Assert.Equal("0:", Value("SELECT CONCAT(ch_gubun, ':', ch_endymd) FROM ichlog WHERE ch_chart = '08200001' AND ch_etc10 = '상한제분리'"))
        Separate("cmdSepDelete", "20240229") ' 분리삭제 removes the line that the separation started
        ' Only the reopened first line is left, open again.
        Assert.Equal("20240105:0", Value("SELECT GROUP_CONCAT(CONCAT(ch_startymd, ':', ch_gubun)) FROM ich WHERE ch_chart = '08200001'"))
        ' Both log rows of the first line stay undeleted; only the removed 1 February line's log
        ' is flagged 1.
        Assert.Equal("20240105:0,20240105:0,20240201:1", Value("SELECT GROUP_CONCAT(CONCAT(ch_startymd, ':', ch_dc) ORDER BY ch_startymd, ch_dc) FROM ichlog WHERE ch_chart = '08200001'"))
    End Sub

    <Fact>
    Public Sub ChungIt_ACompletedStayIsRecordedAndHiddenFromPart0()
        ' Setup153 is a shared setting, switched on here and restored in Finally.
        Dim setup153 = WSREC.Setup153
        WSREC.Setup153 = "Y" ' 입퇴원완료 in use
        Try
            Load()
            SetLine(0, 2, today, 3, "2.퇴원", 4, "10:00")
            C(Of CheckBox)("chkEnd").Checked = True
            Click("btnSave")
            ' A completed discharge stores gubun 2 and it_ing 1.
            Assert.Equal("2|1", Value("SELECT CONCAT_WS('|', it_gubun, it_ing) FROM it WHERE it_chart = '08200001'"))
            ' The completion is also recorded in pstatus with status 0, today's date and the
            ' saving user.
            Assert.Equal($"0000|0|{today}|hchung", Value("SELECT CONCAT_WS('|', ps_index, ps_status, ps_sdate, ps_inuser) FROM pstatus WHERE ps_chart = '08200001'"))
            ' Swaps the form's current user, through reflection, for one of part 0.
            form.GetType().GetField("CurrentUser", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(form, New userRecord With {.ID = "hchung", .Part = "0"})
            Load()
            Assert.Equal("입퇴원완료된 환자를 확인할 권한이 없습니다.!!", watcher.Messages.Single())
            ' The refusal leaves the chart box and the lines empty.
            Assert.Equal("", C(Of TextBox)("txtChart").Text & Lines.GetText(0, 0))
        Finally
            WSREC.Setup153 = setup153
            ' pstatus rows are removed here, since Clean does not touch that table.
            db.Execute("DELETE FROM pstatus WHERE ps_chart LIKE '0820%'")
        End Try
    End Sub
End Class
