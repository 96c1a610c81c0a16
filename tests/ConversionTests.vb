Imports pelnodexModCommon.modCommon
Imports pelnodexVarSetup.clsVarSetup
Imports welvaVik

' The insurance-type conversion (frmYuhyungConv), the code conversion (frmCodeConv) and the chart data
' move (frmChartExchange, frmChartExLog), opened through clsWonmu as the host opens them, on one
' outpatient visit of January 2024 (type 04, room 71, one order and one diagnosis) that each test seeds.
<Collection("Database")>
Public Class ConversionTests
    Implements IDisposable

    ''' <summary>
    ''' Chart is the seeded patient; NewChart is a second chart with the same name and resident
    ''' number but empty first and last visit dates, used as the target of the chart move. Ymd falls
    ''' in January 2024, so every seeded row lands in the 202401 month tables.
    ''' </summary>
    Private Const Chart As String = "91800001", NewChart As String = "91800002", Name As String = "변환환자", Ymd As String = "20240115"
    ''' <summary>
    ''' Joins the visit's outpatient/inpatient flag, type, room, first-visit flag and chart into one
    ''' string, so that a single assertion covers both conversions and chart moves. The seeded row
    ''' reads "2|04|71|2|91800001". ExecuteScalar returns only the first row, and the seed puts one
    ''' jr row under the two charts.
    ''' </summary>
    Private Const Visit As String = "SELECT CONCAT_WS('|', jr_weibgu, jr_yuhyung, jr_jinchal, jr_chojae, jr_chart) FROM jinryo01.jr202401 WHERE jr_chart IN ('91800001', '91800002')"
    Private ReadOnly db As DatabaseFixture
    Private ReadOnly wonmu As New clsWonmu
    ''' <summary>
    ''' The user's insert and update flags are set, but whether a screen opens depends on the
    ''' authnew rows that a test inserts.
    ''' </summary>
    Private ReadOnly user As New userRecord With {.ID = "hconv", .Name = "변환담당", .aInsert = "1", .aUpdate = "1"}
    ''' <summary>
    ''' Tests read the texts of shown messages from watcher.Messages and steer each screen that
    ''' opens through watcher.OnDialog.
    ''' </summary>
    Private ReadOnly watcher As New DialogWatcher

    ''' <summary>
    ''' Runs before every test: it first clears leftovers from an earlier run, then creates the
    ''' month tables from their templates. It then seeds doctors 71 and 72, the two patients, and
    ''' one outpatient visit with one order and one diagnosis.
    ''' </summary>
    Public Sub New(fixture As DatabaseFixture)
        db = fixture
        Cleanup()
        For Each table In {"jr", "js", "jc", "jy", "jn", "kb"}
            ' Table names are concatenated from the fixed list because identifiers cannot be
            ' passed as parameters. The sy table is not created here, but Cleanup still empties it
            ' when it exists.
            db.Execute("CREATE TABLE IF NOT EXISTS jinryo01." & table & "202401 LIKE tabletemplate.jinryo_" & table)
        Next
        db.Execute("INSERT INTO cs2002.doctor (doctor_code, doctor_myung, doctor_kwamok, doctor_saup, doctor_ymd) VALUES ('71', '변환1', '01', '01', '20000101'), ('72', '변환2', '01', '01', '20000101')")
        db.Execute("INSERT INTO cs2002.wj (wj_chart, wj_suname, wj_jumin, wj_mansung, wj_fymd, wj_lymd) VALUES (@p0, @p2, '8001011000000', '0', @p3, @p3), (@p1, @p2, '8001011000000', '0', '', '')", Chart, NewChart, Name, Ymd)
        db.Execute("INSERT INTO jinryo01.jr202401 (jr_saup, jr_weibgu, jr_chart, jr_yuhyung, jr_jinchal, jr_ymd, jr_suname, jr_chojae) VALUES ('01', '2', @p0, '04', '71', @p1, @p2, '2')", Chart, Ymd, Name)
        ' The new visit's jr_auto is read back through MAX. This depends on no other insert
        ' landing in between, which the fixture's disabled parallelization provides.
        Dim auto = db.Scalar("SELECT MAX(jr_auto) FROM jinryo01.jr202401")
        ' The order and the diagnosis point at the visit through jr_auto. The order code ZZ9001 is
        ' the one the code conversion tests rewrite.
        db.Execute("INSERT INTO jinryo01.jy202401 (jy_jrauto, jy_saup, jy_weibgu, jy_chart, jy_yuhyung, jy_jinchal, jy_ymd, jy_dup, jy_milto, jy_yscode, jy_myung) VALUES (@p0, '01', '2', @p1, '04', '71', @p2, 1, 1, 'ZZ9001', '변환검사')", auto, Chart, Ymd)
        db.Execute("INSERT INTO jinryo01.js202401 (js_jrauto, js_saup, js_weibgu, js_chart, js_yuhyung, js_jinchal, js_ymd, js_dup, js_skcode) VALUES (@p0, '01', '2', @p1, '04', '71', @p2, 1, 'Z999')", auto, Chart, Ymd)
    End Sub

    ''' <summary>
    ''' The watcher is disposed before the data is removed, so no late dialog is acted on while the
    ''' rows are deleted.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        watcher.Dispose()
        Cleanup()
    End Sub

    Private Sub Cleanup()
        For Each table In {"jr", "js", "jc", "jy", "jn", "kb", "sy"}
            ' Checks that the table exists first, because Cleanup also runs at the start of the
            ' constructor, before the month tables are created, and a DELETE on a missing table
            ' would fail.
            If CLng(db.Scalar("SELECT COUNT(*) FROM information_schema.tables WHERE table_schema = 'jinryo01' AND table_name = @p0", table & "202401")) > 0 Then
                ' Each table's chart column carries the table's prefix, for example jr_chart or
                ' kb_chart.
                db.Execute("DELETE FROM jinryo01." & table & "202401 WHERE " & table & "_chart IN (@p0, @p1)", Chart, NewChart)
            End If
        Next
        ' The history table that the type conversion test reads is dropped whole rather than
        ' emptied.
        db.Execute("DROP TABLE IF EXISTS cs2002.d91801000")
        ' Only the test's own doctors are removed: they match both on code and on the name prefix,
        ' so other rows with codes 71 or 72 stay.
        db.Execute("DELETE FROM cs2002.doctor WHERE doctor_code IN ('71', '72') AND doctor_myung LIKE '변환%'")
        db.Execute("DELETE FROM cs2002.wj WHERE wj_chart IN (@p0, @p1)", Chart, NewChart)
        db.Execute("DELETE FROM cs2002.bh WHERE bh_chart = @p0", Chart)
        db.Execute("DELETE FROM cs2002.it WHERE it_chart = @p0", Chart)
        db.Execute("DELETE FROM cs2002.nmessage4 WHERE msg4_chart = @p0", Chart)
        ' Rights rows and the ys/jk code rows are inserted by single tests, so they are removed
        ' here whatever test ran.
        db.Execute("DELETE FROM cs2002.authnew WHERE auth_user = @p0", user.ID)
        db.Execute("DELETE FROM cs2002log.chartmovinglog WHERE cml_ochart = @p0", Chart)
        db.Execute("DELETE FROM cs2002.ys WHERE ys_code = 'ZZ9001'")
        db.Execute("DELETE FROM cs2002.jk WHERE jk_code = 'ZZ9001'")
    End Sub

    Private Shared Function Find(form As Control, name As String) As Control
        ' Searches nested controls too. First throws when nothing matches, which fails the test at
        ' the missing control.
        Return form.Controls.Find(name, True).First()
    End Function

    Private Shared Function Sheet(form As Control, name As String) As FarPoint.Win.Spread.SheetView
        Return CType(Find(form, name), FarPoint.Win.Spread.FpSpread).ActiveSheet
    End Function

    Private Shared Sub Click(form As Control, name As String)
        CType(Find(form, name), Button).PerformClick()
    End Sub

    ' Acts on the next screen the entry opens once that screen's own loop runs (the watcher's tick has returned).
    Private Sub OnScreen(action As Action(Of Form))
        ' Replaces any earlier handler, so one handler must serve every screen a test opens.
        ' BeginInvoke posts the action to the new screen's message queue, so it runs inside that
        ' screen's loop after the watcher has returned.
        watcher.OnDialog = Sub(form) form.BeginInvoke(Sub() action(form))
    End Sub

    ' Chooses the after-side type and room on the open conversion screen, presses 변환 and closes it.
    Private Shared Sub Convert(form As Form, yuhyung As String, jinchal As String)
        ' Setting Text selects the combo item with that text. The refusal test passes bare codes
        ' such as "05".
        Find(form, "cmbYuhyung_A").Text = yuhyung
        Find(form, "cmbJinchal_A").Text = jinchal
        Click(form, "cmdChange")
        ' Closing the modal screen lets the load call return to the test.
        form.Close()
    End Sub

    <Fact>
    Public Sub YuhyungConvLoad_ConvertsTheVisitWithItsOrdersAndHistory()
        db.Execute("INSERT INTO cs2002.authnew (auth_promyung, auth_user, auth_insert, auth_update) VALUES ('유형변환', @p0, '1', '1')", user.ID)
        ' A jn row for the visit, so the test can see that the conversion also rewrites it.
        db.Execute("INSERT INTO jinryo01.jn202401 (jn_saup, jn_weibgu, jn_chart, jn_yuhyung, jn_jinchal) VALUES ('01', '2', @p0, '04', '71')", Chart)
        OnScreen(Sub(form) Convert(form, "05 의료급여", "72 변환2"))
        Assert.True(wonmu.yuhyungConvLoad(user, "1", "01", "2", Chart, "04", "71", Name, Ymd))
        Assert.Contains("유형변환이 완료되었습니다.!!", watcher.Messages)
        ' The type and room change to 05 and 72, while the outpatient flag (2) and the first-visit
        ' flag (2) are kept.
        Assert.Equal("2|05|72|2|" & Chart, db.Scalar(Visit))
        Assert.Equal("05|72", db.Scalar("SELECT CONCAT(jy_yuhyung, '|', jy_jinchal) FROM jinryo01.jy202401 WHERE jy_chart = @p0", Chart))
        Assert.Equal("05", db.Scalar("SELECT jn_yuhyung FROM jinryo01.jn202401 WHERE jn_chart = @p0", Chart))
        ' The history rows for the new type and room, ordered by dd_dup, must read "B,C".
        Assert.Equal("B,C", db.Scalar("SELECT GROUP_CONCAT(dd_gubun ORDER BY dd_dup) FROM cs2002.d91801000 WHERE dd_chart = @p0 AND dd_yuhyung = '05' AND dd_jinchal = '72'", Chart))
    End Sub

    <Fact>
    Public Sub YuhyungConvLoad_FetchesThePatientPickedInTheSearch()
        ' Only the select right is given here; no insert or update right.
        db.Execute("INSERT INTO cs2002.authnew (auth_promyung, auth_user, auth_select) VALUES ('유형변환', @p0, '1')", user.ID)
        ' The bh row supplies the type 04 that the conversion screen shows on its before-side
        ' after the fetch.
        db.Execute("INSERT INTO cs2002.bh (bh_chart, bh_chymd, bh_yuhyung) VALUES (@p0, '20240101', '04')", Chart)
        Dim fetched = ""
        ' Serves two screens. First the conversion screen, whose cmdInjuk opens the search screen
        ' modally. The handler then runs again for the search screen (the Else branch), picks the
        ' chart, and control returns to the conversion screen to read the fetched fields.
        OnScreen(Sub(form)
                     If form.Name = "frmYuhyungConv" Then
                         Click(form, "cmdInjuk")
                         fetched = Find(form, "txtChart").Text & "|" & Find(form, "txtSuname").Text & "|" & Find(form, "cmbYuhyung_B").Text
                         form.Close()
                     Else
                         Find(form, "SeekText").Text = Chart
                         CType(Find(form, "FieldCombo"), ComboBox).SelectedIndex = 1
                         Click(form, "PickButton")
                     End If
                 End Sub)
        ' The before-side is left empty, so the patient can only come from the search.
        Assert.True(wonmu.yuhyungConvLoad(user, "1", "", "", "", "", "", "", Ymd))
        ' StartsWith leaves room for further text after the type code in the combo.
        Assert.StartsWith(Chart & "|" & Name & "|04", fetched)
    End Sub

    <Fact>
    Public Sub YuhyungConvLoad_WithoutTheRightOpensNothing()
        ' No authnew row exists, so the call returns False and no handler is needed.
        Assert.False(wonmu.yuhyungConvLoad(user, "1", "01", "2", Chart, "04", "71", Name, Ymd))
    End Sub

    <Fact>
    Public Sub Conversion_RefusesAStartAfterItsEnd()
        db.Execute("INSERT INTO cs2002.authnew (auth_promyung, auth_user, auth_select) VALUES ('유형변환', @p0, '1')", user.ID)
        OnScreen(Sub(form)
                     ' The start date is moved past the period's end, so the conversion is
                     ' refused.
                     CType(Find(form, "dtpSymd"), DateTimePicker).Value = #2024-01-20#
                     Convert(form, "05", "72")
                 End Sub)
        wonmu.yuhyungConvLoad(user, "1", "01", "2", Chart, "04", "71", Name, Ymd)
        Assert.Contains("시작일자가 종료일자보다 큽니다.!!", watcher.Messages)
        ' The unchanged visit shows that nothing was written.
        Assert.Equal("2|04|71|2|" & Chart, db.Scalar(Visit))
    End Sub

    <Fact>
    Public Sub JinchalExchange_MovesThePeriodToAnotherRoomSilently()
        ' No screen and no user are involved. The period from 20240101 to 20240131 covers the
        ' visit on the 15th, which moves from room 71 to 72.
        Assert.True(wonmu.jinchalExchange("01", "71", "01", "2", Chart, "04", "72", Name, "20240101", "20240131"))
        Assert.Equal("2|04|72|2|" & Chart, db.Scalar(Visit))
    End Sub

    <Fact>
    Public Sub JinchalExchange_RefusesUnchangedConditions()
        ' The type and room are the same before and after, so the call returns False with a
        ' message.
        Assert.False(wonmu.jinchalExchange("01", "71", "01", "2", Chart, "04", "71", Name, Ymd, Ymd))
        Assert.Contains("변환전 조건과 변환후 조건이 같습니다.!!", watcher.Messages)
    End Sub

    <Fact>
    Public Sub JinchalExchange_FindsNothingOutsideThePeriod()
        ' The period starts on the 16th, after the visit on the 15th, so no row matches and the
        ' visit keeps room 71.
        Assert.False(wonmu.jinchalExchange("01", "71", "01", "2", Chart, "04", "72", Name, "20240116", "20240131"))
        Assert.Equal("2|04|71|2|" & Chart, db.Scalar(Visit))
    End Sub

    <Fact>
    Public Sub IbwonExchange_AdmitsTheOutpatientVisitAsAFirstVisit()
        Assert.True(wonmu.ibwonExchange("2", "01", "1", Chart, "04", "71", Name, Ymd))
        ' Both flags change: the outpatient flag from 2 to 1 and the first-visit flag from 2 to 1.
        Assert.Equal("1|04|71|1|" & Chart, db.Scalar(Visit))
    End Sub

    ' The admission of that day is marked a first visit as the visit is.
    <Fact>
    Public Sub IbwonExchange_MarksTheAdmissionOfTheDayAFirstVisitToo()
        ' An admission on the visit's date with first-visit flag 2.
        db.Execute("INSERT INTO cs2002.it (it_chart, it_ibymd, it_chojae) VALUES (@p0, @p1, '2')", Chart, Ymd)
        Assert.True(wonmu.ibwonExchange("2", "01", "1", Chart, "04", "71", Name, Ymd))
        Assert.Equal("1", db.Scalar("SELECT it_chojae FROM cs2002.it WHERE it_chart = @p0", Chart))
    End Sub

    ' Admitting a type 05 outpatient visit keeps its sent care messages (gubun 1) as gubun 3 and drops the others.
    <Fact>
    Public Sub IbwonExchange_KeepsTheSentCareMessagesOfATypeFiveVisit()
        For Each table In {"jr", "jy", "js"}
            ' All three visit tables are moved to type 05, so the visit matches the "05" the call
            ' passes. The identifiers come from the fixed list.
            db.Execute($"UPDATE jinryo01.{table}202401 SET {table}_yuhyung = '05' WHERE {table}_chart = @p0", Chart)
        Next
        db.Execute("INSERT INTO cs2002.nmessage4 (msg4_saup, msg4_weibgu, msg4_chart, msg4_yuhyung, msg4_jinchal, msg4_ymd, msg4_gubun) VALUES ('01', '2', @p0, '05', '71', @p1, '1'), ('01', '2', @p0, '05', '71', @p1, '2')", Chart, Ymd)
        Assert.True(wonmu.ibwonExchange("2", "01", "1", Chart, "05", "71", Name, Ymd))
        ' Appending "" turns a DBNull result into an empty string. "3" means exactly one message
        ' row is left, with gubun 3.
        Assert.Equal("3", db.Scalar("SELECT GROUP_CONCAT(msg4_gubun) FROM cs2002.nmessage4 WHERE msg4_chart = @p0", Chart) & "")
    End Sub

    ' Opens the code conversion for outpatients and fills its order sheet with ZZ9001 → ZZ9002 for the chart.
    Private Function OpenCodeConv() As Form
        wonmu.codeConvLoad(user, "1", "2")
        ' The screen stays open after the load call returns, so it is taken from the open forms;
        ' Last picks the newest if an older instance is still listed.
        Dim form = Application.OpenForms.Cast(Of Form)().Last(Function(f) f.Name = "frmCodeConv")
        CType(Find(form, "chkAll"), CheckBox).Checked = False
        Find(form, "cmbSaup").Text = "01 사업자"
        Find(form, "txtChart").Text = Chart
        CType(Find(form, "dtpSymd"), DateTimePicker).Value = #2024-01-01#
        CType(Find(form, "dtpEymd"), DateTimePicker).Value = #2024-01-31#
        ' Column 0 holds the code before the change, column 12 the code after it and column 14 the
        ' new name, as the assertion on jy_myung shows.
        With Sheet(form, "sprYs")
            .Cells(0, 0).Text = "ZZ9001"
            .Cells(0, 12).Text = "ZZ9002"
            .Cells(0, 14).Text = "변환검사2"
        End With
        Return form
    End Function

    <Fact>
    Public Sub CodeConvLoad_ConvertsTheOrderCodeOfThePeriod()
        Dim form = OpenCodeConv()
        Click(form, "cmdChange")
        Assert.Contains("변환이 완료되었습니다.", watcher.Messages)
        form.Close()
        Assert.Equal("ZZ9002|변환검사2", db.Scalar("SELECT CONCAT(jy_yscode, '|', jy_myung) FROM jinryo01.jy202401 WHERE jy_chart = @p0", Chart))
    End Sub

    <Fact>
    Public Sub CodeConv_ListsTheOutsourcedTestCodesOfTheDay()
        ' ZZ9001 is made an outsourced test code with a current name in jk, so it shows in the
        ' list that chkSutak brings up.
        db.Execute("INSERT INTO cs2002.ys (ys_code, ys_sutakgu, ys_hmcode, ys_jungji, ys_yakgu) VALUES ('ZZ9001', '01', '0912', '', '1')")
        db.Execute("INSERT INTO cs2002.jk (jk_code, jk_ymd, jk_kormyung, jk_bogasan) VALUES ('ZZ9001', '20000101', '변환검사', '1')")
        Dim form = OpenCodeConv()
        CType(Find(form, "chkSutak"), CheckBox).Checked = True
        Dim list = Sheet(form, "sprYs")
        ' GetLastNonEmptyRow gives -1 on an empty sheet, which makes the range empty and fails the
        ' assertion.
        Assert.Contains(Enumerable.Range(0, list.GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) + 1),
                        Function(r) list.Cells(r, 0).Text = "ZZ9001" AndAlso list.Cells(r, 2).Text = "변환검사" AndAlso list.Cells(r, 8).Text = "09" AndAlso list.Cells(r, 12).Text = "ZZ9001")
        form.Close()
    End Sub

    <Fact>
    Public Sub CodeConv_RefusesAnEmptyChartAndCancelClearsTheSheets()
        Dim form = OpenCodeConv()
        ' With the chart cleared, cmdChange must refuse. The check on jy below confirms that
        ' nothing changed.
        Find(form, "txtChart").Text = ""
        Click(form, "cmdChange")
        Assert.Contains("차트번호를 확인하세요.!!", watcher.Messages)
        Click(form, "cmdCancel")
        Assert.Equal("", Sheet(form, "sprYs").Cells(0, 0).Text)
        form.Close()
        Assert.Equal("ZZ9001", db.Scalar("SELECT jy_yscode FROM jinryo01.jy202401 WHERE jy_chart = @p0", Chart))
    End Sub

    ' On the open chart move screen: the new chart typed with Enter, then 조회 (the move).
    Private Shared Sub MoveTo(form As Form, chart As String)
        Dim box = Find(form, "txtNChart")
        box.Text = chart
        ' OnKeyDown is protected, so it is called through reflection to raise KeyDown as an Enter
        ' press on the box would.
        box.GetType().GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(box, {New KeyEventArgs(Keys.Enter)})
        Click(form, "btnSeek")
    End Sub

    <Fact>
    Public Sub ChartExchange_MovesTheDataToTheNewChartAndLogsIt()
        ' Room 72 in business 02, which has no jr tables.
        db.Execute("UPDATE cs2002.doctor SET doctor_saup = '02' WHERE doctor_code = '72' AND doctor_myung = '변환2'")
        OnScreen(Sub(form)
                     ' The handler is removed first, so screens opened during the move are not
                     ' handled again by this same handler.
                     watcher.OnDialog = Nothing
                     ' The Finally closes the screen even if the move throws, so chartExchange
                     ' returns and the test fails instead of hanging.
                     Try
                         MoveTo(form, NewChart)
                     Finally
                         form.Close()
                     End Try
                 End Sub)
        wonmu.chartExchange(user, Chart, "01")
        Assert.Contains("차트번호 이동작업이 완료되었습니다.!!", watcher.Messages)
        Assert.Equal("2|04|71|2|" & NewChart, db.Scalar(Visit))
        Assert.Equal(NewChart, db.Scalar("SELECT jy_chart FROM jinryo01.jy202401 WHERE jy_yscode = 'ZZ9001' AND jy_chart IN (@p0, @p1)", Chart, NewChart))
        Assert.Equal(NewChart, db.Scalar("SELECT cml_nchart FROM cs2002log.chartmovinglog WHERE cml_ochart = @p0", Chart))
        ' The log's cml_loginfo records the tables the move touched, which must include
        ' cs2002.ich.
        Assert.Contains("cs2002.ich", CStr(db.Scalar("SELECT cml_loginfo FROM cs2002log.chartmovinglog WHERE cml_ochart = @p0", Chart)))
    End Sub

    <Fact>
    Public Sub ChartExchange_RefusesAnotherPatientsChart()
        ' A different name on the target chart makes the move refused, leaving the visit under the
        ' old chart.
        db.Execute("UPDATE cs2002.wj SET wj_suname = '다른환자' WHERE wj_chart = @p0", NewChart)
        OnScreen(Sub(form)
                     MoveTo(form, NewChart)
                     form.Close()
                 End Sub)
        wonmu.chartExchange(user, Chart, "01")
        Assert.Contains("이동전 환자이름과 이동후 환자이름이 서로 다릅니다.!!", watcher.Messages)
        Assert.Equal("2|04|71|2|" & Chart, db.Scalar(Visit))
    End Sub

    <Fact>
    Public Sub ChartExLog_ListsPrintsAndSavesTheDaysMoves()
        ' The log row is stamped with the current time so it counts among the day's moves the log
        ' screen lists.
        db.Execute("INSERT INTO cs2002log.chartmovinglog (cml_logdate, cml_loguser, cml_ochart, cml_oname, cml_nchart, cml_nname, cml_loginfo) VALUES (DATE_FORMAT(NOW(), '%Y%m%d%H%i%s'), @p0, @p1, @p2, @p3, @p2, 'jinryo01.jr202401')", user.ID, Chart, Name, NewChart)
        Dim workbook = IO.Path.Combine(IO.Path.GetTempPath(), "chartmovinglog" & Chart & ".xlsx")
        Dim pdfs = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        ' Starts one second early to allow for timestamp rounding when the PDF's write time is
        ' compared.
        Dim started = Now.AddSeconds(-1)
        ' The workbook is deleted beforehand so that its existence later proves a new save.
        IO.File.Delete(workbook)
        OnScreen(Sub(form)
                     ' btnLog is reached through a non-public property. The log screen stays open
                     ' after the move screen is closed.
                     form.GetType().GetProperty("btnLog", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(form).PerformClick()
                     form.Close()
                 End Sub)
        wonmu.chartExchange(user, Chart, "01")
        Dim logForm = Application.OpenForms.Cast(Of Form)().Last(Function(f) f.Name = "frmChartExLog")
        Dim list = Sheet(logForm, "sprList")
        Assert.Contains(Enumerable.Range(0, list.RowCount), Function(r) list.Cells(r, 3).Text = Chart AndAlso list.Cells(r, 5).Text = NewChart)
        Click(logForm, "btnPrint")
        ' Handles the save dialog that btnExcel opens: the combo showing the default name receives
        ' the workbook path.
        OnScreen(Sub(dialog)
                     dialog.Controls.OfType(Of ComboBox)().First(Function(box) box.Text = "차트번호간데이터이동로그").Text = workbook
                     dialog.AcceptButton.PerformClick()
                 End Sub)
        Click(logForm, "btnExcel")
        logForm.Close()
        Assert.True(IO.File.Exists(workbook))
        IO.File.Delete(workbook)
        ' Polls for up to 20 seconds for a PDF in the user's PDF folder written since the test
        ' started.
        Assert.True(Threading.SpinWait.SpinUntil(Function() IO.Directory.GetFiles(pdfs, "*.pdf").Any(Function(f) IO.File.GetLastWriteTime(f) >= started), 20000))
    End Sub
End Class
