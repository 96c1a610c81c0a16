Imports System.Reflection
Imports FarPoint.Win.Spread
Imports pelnodexModCommon.modCommon
Imports pelnodexVarSetup.clsVarSetup
Imports welvaVik

' The admission screen (AdmissionForm) opened through clsWonmu.ItLoad as the host opens it, on patient 08100001
' (insured, 04) of doctor 81 (department 71, business 01), by a user with the rights of 입퇴원등록, that each test
' seeds; stays, their periods (ich) and beds (ward 081) are seeded where a test needs them.
<Collection("Database")>
Public Class AdmissionTests
    Implements IDisposable

    ''' <summary>
    ''' Every cleanup query matches charts by the prefix 0810, so this chart, and any other a test
    ''' seeds under that prefix, is wiped before and after each test.
    ''' </summary>
    Private Const Chart As String = "08100001"
    Private ReadOnly db As DatabaseFixture
    ''' <summary>
    ''' The ID is seeded into authnew and matched when programlog is cleared, and it appears in
    ''' expected texts such as "hadm가 퇴원" and the loader's log lines, so changing it means changing
    ''' those literals too.
    ''' </summary>
    Private ReadOnly user As New userRecord With {.ID = "hadm", .Name = "입원담당", .Part = "9"}
    ''' <summary>
    ''' Collects the text of each message box the screen shows; tests assert on Messages in the
    ''' order they appeared, and OnDialog sets how other dialogs are answered.
    ''' </summary>
    Private ReadOnly watcher As DialogWatcher
    Private form As AdmissionForm
    ''' <summary>
    ''' Taken from the globals when the instance is built, before a test edits them; Cleanup assigns
    ''' them back to WSREC and WKSREC(1).
    ''' </summary>
    Private ReadOnly settings As SuRec = WSREC, business As KwaSuRec = WKSREC(1)

    ''' <summary>
    ''' Today's date moved back daysAgo days, as yyyyMMdd: D(0) is today, D(40) is forty days
    ''' earlier, and a negative count gives a later day.
    ''' </summary>
    Private Shared Function D(daysAgo As Integer) As String
        Return Format(Today.AddDays(-daysAgo), "yyyyMMdd")
    End Function

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts from Cleanup and this
    ''' seeding: doctor 81, department 1671, patient, insurance and the user's rights.
    ''' </summary>
    Public Sub New(fixture As DatabaseFixture)
        db = fixture
        ' Under Mono a timer started before the thread's first window never ticks.
        Using first As New Form : first.Show() : End Using
        ' Built only after the window above has been shown, so that its timer ticks.
        watcher = New DialogWatcher
        ' Clears rows left by an earlier run that stopped before Dispose, so the inserts below are
        ' not doubled.
        Cleanup()
        ' An empty doctor_jungji leaves the doctor active; one test writes a past date into it.
        db.Execute("INSERT INTO cs2002.doctor (doctor_code, doctor_myung, doctor_saup, doctor_kwamok, doctor_ymd, doctor_jungji) VALUES ('81', '입원의사', '01', '71', '20000101', '')")
        ' The screen shows this name in a period row as "71 입원내과".
        db.Execute("INSERT INTO cs2002.kt (kt_code, kt_myung) VALUES ('1671', '입원내과')")
        ' The resident number begins 800101, which the name-band test checks as an age of
        ' Today.Year - 1980; the phone number is what txtTel shows.
        db.Execute("INSERT INTO cs2002.wj (wj_chart, wj_suname, wj_jumin, wj_jinchal, wj_tel) VALUES (@p0, '입원환자', '8001011234567', '81', '010-1234-5678')", Chart)
        db.Execute("INSERT INTO cs2002.bh (bh_chart, bh_chymd, bh_yuhyung, bh_piboname) VALUES (@p0, '20000101', '04', '입원환자')", Chart)
        ' Every right is '1'; the rights test deletes this row to see the screen refused.
        db.Execute("INSERT INTO cs2002.authnew (auth_promyung, auth_user, auth_select, auth_insert, auth_update, auth_delete, auth_print) VALUES ('입퇴원등록', @p0, '1', '1', '1', '1', '1')", user.ID)
    End Sub

    ''' <summary>
    ''' Closes the forms and removes the rows while the watcher still runs, then stops it.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Cleanup()
        watcher.Dispose()
    End Sub

    Private Sub Cleanup()
        ' ToList copies the open forms first, because disposing a form takes it out of
        ' Application.OpenForms during the loop; only forms from the screen's own assembly are
        ' disposed.
        For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.GetType().Assembly Is GetType(clsWonmu).Assembly).ToList()
            f.Dispose()
        Next
        ' Matching on the name as well leaves alone any other doctor with code 81.
        db.Execute("DELETE FROM cs2002.doctor WHERE doctor_code = '81' AND doctor_myung = '입원의사'")
        db.Execute("DELETE FROM cs2002.kt WHERE kt_code = '1671'")
        db.Execute("DELETE FROM cs2002.authnew WHERE auth_user = @p0", user.ID)
        ' Removes the setup rows that tests insert ('yoyang' and '217').
        db.Execute("DELETE FROM cs2002.setup WHERE su_kwamok = '00' AND su_no IN ('yoyang', '217')")
        ' The save test expects a zhrt0010 row keyed by the chart, so those rows go too.
        db.Execute("DELETE FROM cs2002.zhrt0010 WHERE emp_key LIKE '0810%'")
        ' Bed rows of ward 081 are seeded by the bed-reason tests.
        db.Execute("DELETE FROM cs2002.bs WHERE bs_dong = '081'")
        ' Each entry is "table.column prefix": "itlog.it" becomes DELETE FROM cs2002.itlog WHERE
        ' it_chart LIKE '0810%', and "odr.or" matches on or_chart.
        For Each target In {"wj.wj", "bh.bh", "it.it", "itlog.it", "ich.ch", "ichlog.ch", "bsh.bsh", "bshlog.bsh", "bohojalist.bo", "odr.or", "stayoverlist.sol", "jsd.jsd"}
            db.Execute($"DELETE FROM cs2002.{target.Split("."c)(0)} WHERE {target.Split("."c)(1)}_chart LIKE '0810%'")
        Next
        ' The yearly payment table is created only by the tests that need it, so it is cleared
        ' only when SHOW TABLES finds it.
        If db.Scalar($"SHOW TABLES FROM cs2002 LIKE 'sn{Today.Year}'") IsNot Nothing Then db.Execute($"DELETE FROM cs2002.sn{Today.Year} WHERE sn_chart LIKE '0810%'")
        ' The notices put the chart in parentheses, e.g. "입원환자(08100001)", which this pattern
        ' matches.
        db.Execute("DELETE FROM cs2002.memessage WHERE mm_text LIKE '%(0810%'")
        db.Execute("DELETE FROM cs2002.programlog WHERE pl_user = @p0", user.ID)
        ' One test turns the rights check on; it is turned back off so other tests open the screen
        ' without it.
        BaseListR.공통항목.프로그램권한체크 = False
        WSREC = settings
        WKSREC(1) = business
    End Sub

    ' A stay of the patient from ibymd (discharged on teymd when given, at 10:00) in bed 081-0101-01 with one
    ' insured period (04, department 71) whose columns get sets; the stay's it_auto.
    Private Function Stay(ibymd As String, Optional teymd As String = "", Optional sets As String = "ch_dc = '0'") As Long
        ' With teymd empty the stay is open (it_gubun '0', no discharge time); otherwise it_gubun
        ' is '2' and the time is '1000'. The bed code '081010101' is the ward, room and bed that
        ' the screen shows as 081, 0101 and 01.
        db.Execute("INSERT INTO cs2002.it (it_chart, it_suname, it_jumin, it_ibymd, it_fymd, it_ibtime, it_teymd, it_tetime, it_gubun, it_jinchal, it_saup, it_bscode, it_chojae, it_ing) " &
                   "VALUES (@p0, '입원환자', '8001011234567', @p1, @p1, '0900', @p2, IF(@p2 = '', '', '1000'), IF(@p2 = '', '0', '2'), '81', '01', '081010101', '1', '0')", Chart, ibymd, teymd)
        ' LAST_INSERT_ID gives the id of this connection's last insert, so this depends on the
        ' insert above running on the same connection.
        Dim auto = CLng(db.Scalar("SELECT LAST_INSERT_ID()"))
        ' The one period runs from ibymd to teymd, with ch_gubun '0' while open and '2' once
        ' discharged.
        db.Execute("INSERT INTO cs2002.ich (ch_itauto, ch_chart, ch_ibymd, ch_startymd, ch_endymd, ch_gubun, ch_tetime, ch_yuhyung, ch_kwamok, ch_saup, ch_jabo, ch_dc) " &
                   "VALUES (@p0, @p1, @p2, @p2, @p3, IF(@p3 = '', '0', '2'), IF(@p3 = '', '', '1000'), '04', '71', '01', '0', '0')", auto, Chart, ibymd, teymd)
        ' sets is put into the SQL text as written, not as a parameter; the default only writes
        ' ch_dc = '0' again, while callers pass e.g. "ch_bonkumak = 30000".
        db.Execute($"UPDATE cs2002.ich SET {sets} WHERE ch_itauto = @p0", auto)
        ' The bed history row starts on the admission day in the same bed.
        db.Execute("INSERT INTO cs2002.bsh (bsh_itauto, bsh_chart, bsh_ibymd, bsh_ymd, bsh_bscode, bsh_jinchal, bsh_dc) VALUES (@p0, @p1, @p2, @p2, '081010101', '81', '0')", auto, Chart, ibymd)
        Return auto
    End Function

    ' Opens the screen as the host does, on chartNumber.
    Private Function Open(Optional chartNumber As String = Chart) As AdmissionForm
        ' The last argument is empty here; one test passes an admission date there instead, and
        ' ItLoad gives Nothing when the user is refused.
        form = New clsWonmu().ItLoad(myCon, WSREC, WKSREC, chartNumber, user, "")
        ' Runs the window messages the load queued, so the screen is filled before the test reads
        ' it.
        Application.DoEvents()
        Return form
    End Function

    ' A control or item of the screen by its field.
    Private Function C(Of T)(name As String) As T
        ' Reads a non-public instance property of the form by its name; a wrong name makes
        ' GetProperty return Nothing and GetValue throw.
        Return CType(form.GetType().GetProperty(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(form), T)
    End Function

    Private Sub Click(name As String)
        Dim target As Object = C(Of Object)(name)
        ' Controls are clicked through the protected Control.OnClick; any other item is clicked
        ' through a non-public RaiseClick found on its own type.
        Dim raise = If(TypeOf target Is Control, GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic), target.GetType().GetMethod("RaiseClick", BindingFlags.Instance Or BindingFlags.NonPublic))
        ' OnClick takes one EventArgs, while RaiseClick is called with no arguments.
        raise.Invoke(target, If(TypeOf target Is Control, {EventArgs.Empty}, Nothing))
        ' Lets the dialogs and posted work that the click started finish before the test goes on.
        Application.DoEvents()
    End Sub

    Private Function Sheet(name As String) As SheetView
        Return C(Of FpSpread)(name).ActiveSheet
    End Function

    ' The texts of a sheet's row over the columns named.
    Private Function Row(name As String, r As Integer, ParamArray labels() As String) As String
        ' Each label is turned into a column index with Columns(label), and the cell texts are
        ' joined by "|", e.g. "20240101|20240110" for an admission and a discharge column.
        Return String.Join("|", labels.Select(Function(l) Sheet(name).GetText(r, Sheet(name).Columns(l).Index)))
    End Function

    ' Acts on the next dialog after the watcher's tick, so that the watcher answers the messages the action raises.
    Private Sub OnDialog(act As Action(Of Form))
        ' Assigning replaces any earlier handler; BeginInvoke posts act to the dialog's own
        ' message loop, so it runs after the watcher's handler has returned.
        watcher.OnDialog = Sub(dlg) dlg.BeginInvoke(Sub() act(dlg))
    End Sub

    Private Function Value(sql As String, ParamArray values() As Object) As String
        ' Appending "" makes a missing row come back as "" and any other value as its text, e.g. a
        ' COUNT as "0".
        Return db.Scalar(sql, values) & ""
    End Function

    <Fact>
    Public Sub Load_ShowsTheStayItsPeriodsHistoryAndPayments()
        db.Execute("INSERT INTO cs2002.setup (su_kwamok, su_no, su_value) VALUES ('00', 'yoyang', 'Y')")
        ' A stay discharged 31 days ago, which the history sheet sprIb lists.
        Stay(D(40), D(31))
        ' The current stay, whose period shows ch_etc6 '1' as "1 임종실" and ch_etc10 '5' as five
        ' days of 투약일수.
        Stay(D(0), sets:="ch_etc6 = '1', ch_etc10 = '5'")
        ' Made from the template only when this year's table is missing.
        db.Execute($"CREATE TABLE IF NOT EXISTS cs2002.sn{Today.Year} LIKE tabletemplate.sunap_sn")
        ' Cash 10000 plus card 5000 is expected as a total of 15,000, both in the row and in
        ' txtSunap.
        db.Execute($"INSERT INTO cs2002.sn{Today.Year} (sn_weibgu, sn_chart, sn_ymd, sn_fymd, sn_lymd, sn_yuhyung, sn_sunapgu, sn_cash, sn_card, sn_jinchal, sn_number) VALUES ('1', @p0, @p1, @p1, @p1, '04', '4', 10000, 5000, '81', 7)", Chart, D(0))
        Open()
        Assert.Equal(" ☆ 입원중인 환자입니다.!!", C(Of Control)("lblIb").Text)
        Assert.Equal("입원환자|010-1234-5678|081|0101|01", String.Join("|", {"txtName", "txtTel", "txtLBs", "txtMBs", "txtSBs"}.Select(Function(n) C(Of Control)(n).Text)))
        Assert.Equal($"04 보험|{D(0)}||0.계속|71 입원내과|01|5|1 임종실", Row("sprChung", 0, "유형", "진료시작", "진료마감", "구분", "과목", "사업", "투약일수", "임종실"))
        Assert.Equal($"{D(40)}|{D(31)}", Row("sprIb", 0, "입원일자", "퇴원일자"))
        ' Contains is used because sprIt may also list other patients' stays.
        Assert.Contains($"{Chart}|입원환자", Enumerable.Range(0, Sheet("sprIt").RowCount).Select(Function(r) Row("sprIt", r, "차트번호", "수진자명")))
        Assert.Equal($"{D(0)}|10,000|5,000|15,000|7", Row("sprSunap", 0, "수납일자", "현금", "카드", "수납액", "번호"))
        Assert.Equal("15,000", C(Of Control)("txtSunap").Text)
    End Sub

    <Fact>
    Public Sub Load_OnADayWithoutAnActiveDoctorOpensTheScreen()
        ' A stop date in the past makes doctor 81 inactive on the day the screen opens.
        db.Execute("UPDATE cs2002.doctor SET doctor_jungji = '20000102' WHERE doctor_code = '81'")
        Open()
        Assert.Equal(" ☆ 미 입원중인 환자입니다.!!", C(Of Control)("lblIb").Text)
        Assert.Equal("2 외  래", C(Of Control)("cmbIB").Text) ' the load ran to its end
    End Sub

    <Fact>
    Public Sub Save_RegistersTheAdmissionWithItsPeriodBedAndLogs()
        ' The setup row is read when the screen opens, so it is inserted before Open.
        db.Execute("INSERT INTO cs2002.setup (su_kwamok, su_no, su_value) VALUES ('00', '217', '2')") ' the CAPS safety interface
        Open()
        Assert.Equal(" ☆ 미 입원중인 환자입니다.!!", C(Of Control)("lblIb").Text)
        Assert.Equal($"04 보험|{D(0)}|71 입원내과|01", Row("sprChung", 0, "유형", "진료시작", "과목", "사업"))
        ' Ward, room and bed are typed into three boxes, which the save joins into the code
        ' 081010101.
        C(Of Control)("txtLBs").Text = "081" : C(Of Control)("txtMBs").Text = "0101" : C(Of Control)("txtSBs").Text = "01"
        ' Presses cmdWhakin on the dialog raised during the save.
        OnDialog(Sub(dlg) Find(Of Button)(dlg, "cmdWhakin").PerformClick()) ' the name band's grade and status
        Printed(Sub() Click("cmdSave"), 15)
        Assert.Empty(watcher.Messages)
        Assert.True(form.Enabled) ' the screen takes the next load and save
        ' The band is taken to be the newest file by write time in the PDF folder under the user
        ' profile.
        Dim band = New IO.DirectoryInfo(IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")).GetFiles().OrderBy(Function(f) f.LastWriteTime).Last().FullName
        ' Each call runs pdftotext again, and "-" makes it write the text to standard output.
        Dim bandText = Function() Diagnostics.Process.Start(New Diagnostics.ProcessStartInfo("pdftotext", $"""{band}"" -") With {.UseShellExecute = False, .RedirectStandardOutput = True}).StandardOutput.ReadToEnd()
        ' Polls for up to 10 seconds, because the file may still be being written when the save
        ' ends.
        Assert.True(Threading.SpinWait.SpinUntil(Function() bandText().Contains($"(M/{Today.Year - 1980})"), 10000), "the band has no age") ' born 1980-01-01
        ' The new stay is found by chart, today's date, doctor, bed and an open it_gubun of '0';
        ' an empty result means no stay was saved.
        Dim auto = Value("SELECT it_auto FROM cs2002.it WHERE it_chart = @p0 AND it_ibymd = @p1 AND it_jinchal = '81' AND it_bscode = '081010101' AND it_gubun = '0'", Chart, D(0))
        Assert.NotEqual("", auto)
        Assert.Equal($"04|{D(0)}|71|01", Value("SELECT CONCAT_WS('|', ch_yuhyung, ch_startymd, ch_kwamok, ch_saup) FROM cs2002.ich WHERE ch_itauto = @p0", auto))
        ' Expects the same bed code in the bed history and its log, with exactly one joined pair.
        Assert.Equal("081010101|081010101|1", Value("SELECT CONCAT_WS('|', b.bsh_bscode, l.bsh_bscode, COUNT(*)) FROM cs2002.bsh b JOIN cs2002.bshlog l ON l.bsh_auto = b.bsh_auto WHERE b.bsh_itauto = @p0", auto))
        Assert.Equal("1", Value("SELECT COUNT(*) FROM cs2002.itlog WHERE it_auto = @p0 AND it_username = 'hadm'", auto))
        Assert.Equal("1000008100001|입원환자|", Value("SELECT CONCAT_WS('|', emp_code, emp_name, emp_enddate) FROM cs2002.zhrt0010 WHERE emp_key = @p0", Chart))
        Assert.Equal("", C(Of Control)("txtChart").Text)
    End Sub

    <Fact>
    Public Sub Save_WithTheNoticesOnTellsEveryComputerOfTheAdmissionAndItsSpecialPeriod()
        ' Three setup flags that, together, make the save send the notices; Cleanup assigns WSREC
        ' back.
        WSREC.Setup153 = "Y" : WSREC.Setup174 = "1" : WSREC.Setup104 = "Y"
        Open()
        ' Column 9 of the period sheet gets "3 특정기간", so the notice gets a second line for the
        ' special period, joined by vbCrLf.
        Sheet("sprChung").Cells(0, 9).Value = "3 특정기간"
        Click("cmdSave")
        Assert.Empty(watcher.Messages)
        Assert.Equal($"입원환자({Chart})님을 {Format(Today, "yyyy년 MM월 dd일")}로 입원등록하셨습니다.!!{vbCrLf}입원환자({Chart})님을 {Format(Today, "yyyy년 MM월 dd일")}로 특정기간(폐렴,패혈증)으로 등록하셨습니다.!!",
                     Value("SELECT mm_text FROM cs2002.memessage WHERE mm_tocomputer = @p0 AND mm_text LIKE @p1", COMNAME, $"%({Chart})%"))
    End Sub

    <Fact>
    Public Sub Delete_RemovesTheStayAndMarksItsLog()
        ' An admission two days ago, plus a log row with it_dc '0' that the delete should change
        ' to '1'.
        Dim auto = Stay(D(2))
        db.Execute("INSERT INTO cs2002.itlog (it_auto, it_chart, it_ibymd, it_dc) VALUES (@p0, @p1, @p2, '0')", auto, Chart, D(2))
        Open()
        Click("cmdDelete")
        ' The confirmation is the only message, so the watcher answers it and the delete goes on.
        Assert.Equal({"입퇴원을 삭제하시겠습니까?"}, watcher.Messages)
        Assert.Equal("0|0|0|1", Value("SELECT CONCAT_WS('|', (SELECT COUNT(*) FROM cs2002.it WHERE it_auto = @p0), (SELECT COUNT(*) FROM cs2002.ich WHERE ch_itauto = @p0), " &
                                      "(SELECT COUNT(*) FROM cs2002.bsh WHERE bsh_itauto = @p0), (SELECT it_dc FROM cs2002.itlog WHERE it_auto = @p0))", auto))
    End Sub

    <Fact>
    Public Sub Save_WithoutAPatientOrWithAPeriodBeforeTheAdmissionIsRefused()
        ' With no chart loaded the save stops at the first expected message.
        Open("")
        Click("cmdSave")
        ' Opening again replaces form; the first screen stays open until Cleanup disposes it.
        Open()
        ' A period starting yesterday is earlier than today's admission date, which gives the
        ' second message, about row 1.
        Sheet("sprChung").Cells(0, 1).Value = D(1)
        Click("cmdSave")
        Assert.Equal({"차트번호가 없습니다.!!!", "1번째 줄의 진료시작일이 입원일자보다 작습니다.!!"}, watcher.Messages)
        Assert.Equal("0", Value("SELECT COUNT(*) FROM cs2002.it WHERE it_chart = @p0", Chart))
    End Sub

    <Fact>
    Public Sub Save_OnADateThatAlreadyHasAnAdmissionIsRefused()
        ' The earlier stay runs from five to two days ago; its admission date is typed in
        ' yyyy-MM-dd form.
        Dim earlier = Stay(D(5), D(2)), typed = Format(Today.AddDays(-5), "yyyy-MM-dd")
        Open() ' a new admission, its date typed over today's
        C(Of Control)("dtpYmd").Text = typed : C(Of Control)("IbDateInput").Text = typed
        Click("cmdSave")
        ' A second stay, yesterday, whose date is then changed to the earlier one; the save first
        ' asks whether to register it as a new admission and is then refused.
        Stay(D(1))
        Open() ' the stay of yesterday, its date changed to the earlier stay's
        C(Of Control)("dtpYmd").Text = typed : C(Of Control)("IbDateInput").Text = typed
        Click("cmdSave")
        Dim refused = "해당환자는 이미 입원등록 되어있습니다.!!" & vbCrLf & "확인후 입원등록하시기 바랍니다.!!"
        Assert.Equal({refused, "입원환자님의 저장된 입원일자와 수정된 입원일자가 다릅니다.!!" & vbCrLf & vbCrLf & " 새로운 입원으로 등록하시겠습니까?", refused}, watcher.Messages)
        ' The earlier stay is still the only one on its date, still discharged, with its end date
        ' and its one period.
        Assert.Equal($"1|2|{D(2)}", Value("SELECT CONCAT_WS('|', COUNT(*), MAX(it_gubun), MAX(it_teymd)) FROM cs2002.it WHERE it_chart = @p0 AND it_ibymd = @p1", Chart, D(5)))
        Assert.Equal("1", Value("SELECT COUNT(*) FROM cs2002.ich WHERE ch_itauto = @p0", earlier))
    End Sub

    <Fact>
    Public Sub ItLoad_RefusesAUserWithoutTheRightWhenRightsAreChecked()
        ' With the check on and the user's rights row deleted, ItLoad shows the refusal and
        ' returns Nothing.
        BaseListR.공통항목.프로그램권한체크 = True
        db.Execute("DELETE FROM cs2002.authnew WHERE auth_user = @p0", user.ID)
        Assert.Null(Open())
        Assert.Equal({"해당 아이디는 입퇴원등록에 대한 권한이 없습니다."}, watcher.Messages)
    End Sub

    <Fact>
    Public Sub Discharge_EndsTheStayOnItsLastPeriod()
        Dim auto = Stay(D(3))
        Open()
        With Sheet("sprChung")
            ' Column 2 takes the end date, 3 the status, 4 the time and 13 the 투약일수; the time
            ' "10:30" is stored as "1030".
            .Cells(0, 2).Value = D(0) : .Cells(0, 3).Value = "2.퇴원" : .Cells(0, 4).Value = "10:30" : .Cells(0, 13).Value = 7
        End With
        Click("cmdSave")
        Assert.Empty(watcher.Messages)
        Assert.Equal("", C(Of Control)("txtChart").Text) ' the save ran to its end and cleared the screen
        Assert.Equal($"2|{D(0)}|1030", Value("SELECT CONCAT_WS('|', it_gubun, it_teymd, it_tetime) FROM cs2002.it WHERE it_auto = @p0", auto))
        Assert.Equal($"2|{D(0)}|1030|7", Value("SELECT CONCAT_WS('|', ch_gubun, ch_endymd, ch_tetime, ch_etc10) FROM cs2002.ich WHERE ch_itauto = @p0", auto))
        Open()
        Assert.Equal(" ☆ 퇴원완료된 환자입니다.!!", C(Of Control)("lblIb").Text)
        Assert.Equal($"{D(0)}|2.퇴원|10:30|7", Row("sprChung", 0, "진료마감", "구분", "퇴원시간", "투약일수"))
    End Sub

    <Fact>
    Public Sub Discharge_OfAStayWithOnlyAConsultPeriodWritesTheDischargeSlip()
        ' A period with ch_jabo '1' makes the discharge write a jsd row with status 2 and an empty
        ' type and department.
        Stay(D(3), sets:="ch_jabo = '1'")
        Open()
        With Sheet("sprChung")
            .Cells(0, 2).Value = D(0) : .Cells(0, 3).Value = "2.퇴원" : .Cells(0, 4).Value = "10:30"
        End With
        Click("cmdSave")
        Assert.Equal("", C(Of Control)("txtChart").Text)
        Assert.Equal("2|0||", Value("SELECT CONCAT_WS('|', jsd_gubun, jsd_chk, jsd_yuhyung, jsd_kwamok) FROM cs2002.jsd WHERE jsd_chart = @p0 AND jsd_ymd = @p1", Chart, D(0)))
    End Sub

    <Fact>
    Public Sub DischargeTidy_EndsTheOpenOrdersAndLeavesOfADischargedStay()
        Stay(D(5), D(1))
        ' An order still open (end 99991231) and an unchecked leave in the discharged stay, both
        ' of which the tidy should close.
        db.Execute("INSERT INTO cs2002.odr (or_chart, or_ibymd, or_ymd, or_eymd, or_dc) VALUES (@p0, @p1, @p1, '99991231', '0')", Chart, D(5))
        db.Execute("INSERT INTO cs2002.stayoverlist (sol_chart, sol_ibymd, sol_symd, sol_check, sol_dc) VALUES (@p0, @p1, @p2, '0', '0')", Chart, D(5), D(3))
        ' Passing the earlier admission date opens that discharged stay instead of today's screen.
        form = New clsWonmu().ItLoad(myCon, WSREC, WKSREC, Chart, user, D(5))
        Click("btn퇴원환자데이터정리")
        Assert.Equal({"완료되지 않은 PRN오더나 인슐린처방이 존재합니다.!!" & vbCrLf & vbCrLf & "PRN오더나 인슐린처방을 완료하시겠습니까?",
                      "미완료된 외출/외박 리스트가 존재합니다. 퇴원처리 하시겠습니까?"}, watcher.Messages)
        Assert.Equal($"{D(1)}|hadm가 퇴원", Value("SELECT CONCAT_WS('|', or_eymd, or_etc1) FROM cs2002.odr WHERE or_chart = @p0", Chart))
        ' The leave ends as checked '2', returning on the discharge date at 100000.
        Assert.Equal($"2|{D(1)}|100000", Value("SELECT CONCAT_WS('|', sol_check, sol_rymd, sol_rtime) FROM cs2002.stayoverlist WHERE sol_chart = @p0", Chart))
    End Sub

    <Fact>
    Public Sub DischargedSearch_LoadsThePickedStay()
        Stay(D(9), D(4))
        Open("")
        OnDialog(Sub(dlg)
                     Find(Of TextBox)(dlg, "SeekText").Text = Chart
                     ' Index 1 of the field combo picks the kind of search that the chart is typed
                     ' for.
                     Find(Of ComboBox)(dlg, "FieldCombo").SelectedIndex = 1
                     Find(Of Button)(dlg, "PickButton").PerformClick()
                 End Sub)
        Click("cmdTe")
        Assert.Equal(Chart, C(Of Control)("txtChart").Text)
        Assert.Equal(" ☆ 퇴원완료된 환자입니다.!!", C(Of Control)("lblIb").Text)
        Assert.Equal(D(4), Sheet("sprChung").GetText(0, 2))
    End Sub

    <Fact>
    Public Sub Separation_EndsTheOpenPeriodsOnTheDateAndOpensTheNext()
        ' A fixed date, so that the separation month is January 2001 whatever today is.
        Dim auto = Stay("20010101")
        Open("")
        OnDialog(Sub(dlg)
                     Find(Of TextBox)(dlg, "txtYear").Text = "2001" : Find(Of TextBox)(dlg, "txtMonth").Text = "01" : Find(Of TextBox)(dlg, "txtDay").Text = "31"
                     Find(Of Button)(dlg, "cmdSepStart").PerformClick()
                     Find(Of Button)(dlg, "cmdExit").PerformClick()
                 End Sub)
        Click("cmdSeparation")
        Assert.Equal({"2001년 01월 분리 작업을 시작하시겠습니까?", "2001년 01월 분리작업이 완료되었습니다.!!!"}, watcher.Messages)
        Assert.True(form.Enabled)
        ' Expects the open period closed on 20010131 with status 1 and a new open period from
        ' 20010201, ordered by start.
        Assert.Equal("20010101-20010131-1|20010201--0", Value("SELECT GROUP_CONCAT(CONCAT_WS('-', ch_startymd, ch_endymd, ch_gubun) ORDER BY ch_startymd SEPARATOR '|') FROM cs2002.ich WHERE ch_itauto = @p0", auto))
    End Sub

    <Fact>
    Public Sub PreviousStay_GivesItsCopayAndDaysToTheNewAdmission()
        ' The earlier stay, from four to two days ago, carries a co-pay of 30000.
        Stay(D(4), D(2), "ch_bonkumak = 30000")
        Open() ' asks for the earlier co-pay at once; closed, it gives none
        Assert.Equal("", C(Of Control)("txtPrevKumak").Text)
        OnDialog(Sub(dlg) Find(Of Button)(dlg, "btnAdd").PerformClick())
        Click("lblPrevBonKumak")
        Assert.Equal("30000", C(Of Control)("txtPrevKumak").Text)
        OnDialog(Sub(dlg)
                     Dim list = Find(Of FpSpread)(dlg, "sprList")
                     ' The list's own click handler is invoked for row 0, column 0 to select the
                     ' first row before adding it.
                     dlg.GetType().GetMethod("sprList_CellClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(dlg, {list, New CellClickEventArgs(list.ActiveSheet, 0, 0, 0, 0, MouseButtons.Left, True, False)})
                     Find(Of Button)(dlg, "btnAdd").PerformClick()
                 End Sub)
        Click("lblPrevIlsu")
        ' The days handed over come from the earlier stay, which ran from four to two days ago.
        Assert.Equal("2", C(Of Control)("txtPrevIlsu").Text)
    End Sub

    <Fact>
    Public Sub NameBandAndBedState_PrintTheBandAndShowTheBeds()
        Stay(D(1))
        Open()
        Printed(Sub() Click("stiNamebandPrint"), 15)
        Dim shown As String = ""
        ' Keeps the dialog's name and closes it at once, so the click returns.
        watcher.OnDialog = Sub(dlg)
                               shown = dlg.Name
                               dlg.Close()
                           End Sub
        Click("stiBsState")
        Assert.Equal("FrmBsState", shown)
    End Sub

    <Fact>
    Public Sub BedReason_IsAskedForACarInsurancePatientInASharedRoomAndNeedsTheTreatmentReasonWritten()
        ' Turns the patient's insurance type from 04 to 07 and adds a ward 081 row for room 0101,
        ' so the save asks for the bed reason.
        db.Execute("UPDATE cs2002.bh SET bh_yuhyung = '07' WHERE bh_chart = @p0", Chart)
        db.Execute("INSERT INTO cs2002.bs (bs_dong, bs_sil, bs_bed, bs_gubun, bs_symd, bs_eymd) VALUES ('081', '0101', '2', '2', '20000101', '')")
        ' Changes a setting of business 01 that the screen reads; Cleanup assigns WKSREC(1) back.
        WKSREC(1).kSetup10 = "M"
        Open()
        C(Of Control)("txtLBs").Text = "081" : C(Of Control)("txtMBs").Text = "0101" : C(Of Control)("txtSBs").Text = "01"
        OnDialog(Sub(dlg)
                     Find(Of CheckBox)(dlg, "optBedReason0").Checked = True
                     Find(Of Button)(dlg, "cmdOk").PerformClick()
                     ' OK is refused because no reason text was written; the posted close then
                     ' leaves the save refused with the second message.
                     dlg.BeginInvoke(Sub() Find(Of Button)(dlg, "cmdClose").PerformClick())
                 End Sub)
        Click("cmdSave")
        Assert.Equal({"사유를 기재하여야 합니다.!!", "자동차보험환자가 2019년 7월 1일부터 2,3인실에 입원하는 경우 2,3인실 입원 사유를 선택하여야합니다.!!"}, watcher.Messages)
        Assert.Equal("0", Value("SELECT COUNT(*) FROM cs2002.it WHERE it_chart = @p0", Chart))
    End Sub

    <Fact>
    Public Sub BedReason_ClosedAfterARefusedOkKeepsTheAdmissionUnsaved()
        db.Execute("UPDATE cs2002.bh SET bh_yuhyung = '07' WHERE bh_chart = @p0", Chart)
        db.Execute("INSERT INTO cs2002.bs (bs_dong, bs_sil, bs_bed, bs_gubun, bs_symd, bs_eymd) VALUES ('081', '0101', '2', '2', '20000101', '')")
        WKSREC(1).kSetup10 = "M"
        Open()
        C(Of Control)("txtLBs").Text = "081" : C(Of Control)("txtMBs").Text = "0101" : C(Of Control)("txtSBs").Text = "01"
        OnDialog(Sub(dlg)
                     ' Any dialog other than the bed reason is simply closed, so only frmBedReason
                     ' is filled in.
                     If Not TypeOf dlg Is frmBedReason Then dlg.Close() : Return
                     Find(Of CheckBox)(dlg, "optBedReason0").Checked = True
                     Find(Of Button)(dlg, "cmdOk").PerformClick()
                     dlg.BeginInvoke(Sub() dlg.Close())
                 End Sub)
        Click("cmdSave")
        Assert.Equal({"사유를 기재하여야 합니다.!!", "자동차보험환자가 2019년 7월 1일부터 2,3인실에 입원하는 경우 2,3인실 입원 사유를 선택하여야합니다.!!"}, watcher.Messages)
        Assert.Equal("0", Value("SELECT COUNT(*) FROM cs2002.it WHERE it_chart = @p0", Chart))
    End Sub

    <Fact>
    Public Sub Payments_HandThePaymentAndTheReissueToTheLoader()
        db.Execute($"CREATE TABLE IF NOT EXISTS cs2002.sn{Today.Year} LIKE tabletemplate.sunap_sn")
        Stay(D(0))
        db.Execute($"INSERT INTO cs2002.sn{Today.Year} (sn_weibgu, sn_chart, sn_ymd, sn_fymd, sn_lymd, sn_yuhyung, sn_sunapgu, sn_cash, sn_jinchal) VALUES ('1', @p0, @p1, @p1, @p1, '04', '4', 10000, '81')", Chart, D(0))
        Dim receipt = Value($"SELECT sn_auto FROM cs2002.sn{Today.Year} WHERE sn_chart = @p0", Chart)
        Dim basePathBefore = BasePath
        ' The loader is started from BasePath, so pointing it at the test folder finds
        ' prjLoading.exe and its log there.
        BasePath = IO.Path.GetDirectoryName(Me.GetType().Assembly.Location) ' where the loader stand-in is
        Dim log = IO.Path.Combine(BasePath, "prjLoading.log")
        ' Deleting the log first makes its line count the number of starts in this test.
        IO.File.Delete(log)
        Try
            Open()
            Click("cmdSunap")
            ' The loader runs as its own process, so the test polls for up to 15 seconds for its
            ' first line.
            Assert.True(Threading.SpinWait.SpinUntil(Function() IO.File.Exists(log) AndAlso IO.File.ReadAllLines(log).Length = 1, 15000), "the loader was not started")
            Sheet("sprSunap").SetActiveCell(0, 0)
            ' The reissue uses the active payment row, so row 0 is made active just before.
            C(Of ToolStripMenuItem)("재발행").PerformClick()
            Assert.True(Threading.SpinWait.SpinUntil(Function() IO.File.ReadAllLines(log).Length = 2, 15000), "the loader was not started again")
            ' The payment passes user, chart, date and path; the reissue passes user, receipt key,
            ' date, False and path.
            Assert.Equal({$"입원수납,hadm,{Chart},{D(0)},{BasePath}", $"영수증재발행,hadm,{receipt},{D(0)},False,{BasePath}"}, IO.File.ReadAllLines(log))
        Finally
            ' Restored even when an assert fails, since BasePath is shared by the other tests.
            BasePath = basePathBefore
        End Try
    End Sub

    <Fact>
    Public Sub LineDelete_RemovesThePeriodOnSave()
        Dim auto = Stay(D(6))
        ' A second period, from two days ago, under the same stay.
        db.Execute("INSERT INTO cs2002.ich (ch_itauto, ch_chart, ch_ibymd, ch_startymd, ch_gubun, ch_yuhyung, ch_kwamok, ch_saup, ch_jabo, ch_dc) VALUES (@p0, @p1, @p2, @p3, '0', '04', '71', '01', '0', '0')", auto, Chart, D(6), D(2))
        ' The first period is closed three days ago with status '1', so after the delete no open
        ' period remains, which gives the second message.
        db.Execute("UPDATE cs2002.ich SET ch_endymd = @p1, ch_gubun = '1' WHERE ch_itauto = @p0 AND ch_startymd = @p2", auto, D(3), D(6))
        ' A log row for the second period, which the save should mark with ch_dc '1'.
        db.Execute("INSERT INTO cs2002.ichlog (ch_auto, ch_chart, ch_dc) SELECT ch_auto, ch_chart, '0' FROM cs2002.ich WHERE ch_itauto = @p0 AND ch_startymd = @p1", auto, D(2))
        Open()
        Sheet("sprChung").SetActiveCell(1, 0)
        C(Of ToolStripMenuItem)("줄삭제").PerformClick()
        ' The deleted row is hidden at once and removed from the database only on save.
        Assert.False(Sheet("sprChung").Rows(1).Visible)
        Click("cmdSave")
        Assert.Equal({"해당자료를 삭제하시겠습니까?", "계속으로 등록된 데이터가 없습니다.!!" & vbCrLf & "그래도, 계속하시겠습니까?"}, watcher.Messages)
        Assert.Equal(D(6), Value("SELECT GROUP_CONCAT(ch_startymd) FROM cs2002.ich WHERE ch_itauto = @p0", auto))
        Assert.Equal("1", Value("SELECT ch_dc FROM cs2002.ichlog WHERE ch_chart = @p0", Chart))
    End Sub
End Class
