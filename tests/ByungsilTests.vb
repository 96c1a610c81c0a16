Imports System.Reflection
Imports pelnodexModCommon.modCommon
Imports pelnodexVarSetup.clsVarSetup
Imports welvaVik

' The bed board (FrmByungsil), opened through clsWonmu.Byungsil as the host opens it and shown for ward
' 951 (room 0101 of two beds, room 0102 of one), with one inpatient admitted yesterday to bed
' 951-0101-01 under doctor 95, that each test seeds.
<Collection("Database")>
Public Class ByungsilTests
    Implements IDisposable

    Private Const Chart As String = "95100001"
    Private Const Other As String = "95100002"
    ''' <summary>
    ''' Yesterday as yyyyMMdd, so the seeded stay began one day ago; a change dated two days back
    ''' falls before the admission, and the HD column reads 2.
    ''' </summary>
    Private ReadOnly admitted As String = Format(Today.AddDays(-1), "yyyyMMdd")
    Private ReadOnly db As DatabaseFixture
    ''' <summary>
    ''' Reused by every OpenBoard call, so each reopening of the board within a test goes through
    ''' the same clsWonmu instance.
    ''' </summary>
    Private ReadOnly wonmu As New clsWonmu
    ''' <summary>
    ''' The ID keys the authnew row that OpenBoard grants and that Dispose removes.
    ''' </summary>
    Private ReadOnly user As New userRecord With {.ID = "hbyung", .Name = "병실담당", .Part = "9"}

    Public Sub New(fixture As DatabaseFixture)
        db = fixture
        ' Dispose runs first to clear rows and forms left by an earlier run, so the inserts below
        ' cannot hit duplicates.
        Dispose()
        ' Room 0101 has two beds and room 0102 one, three beds in all, which is the denominator in
        ' the "재원환자수 : n / 3" label.
        db.Execute("INSERT INTO cs2002.bs (bs_dong, bs_sil, bs_bed, bs_symd, bs_eymd) VALUES ('951', '0101', '2', '20000101', '99991231'), ('951', '0102', '1', '20000101', '99991231')")
        ' One row names 951 as a station (index 0) and one as a ward (index 2); Dispose removes
        ' both by matching 951 in either column.
        db.Execute("INSERT INTO cs2002.bsbase (bsb_index, bsb_station, bsb_stationname, bsb_ward, bsb_wardname) VALUES ('0', '951', '테스트병동', '', ''), ('2', '', '', '951', '테스트병동')")
        db.Execute("INSERT INTO cs2002.doctor (doctor_code, doctor_myung, doctor_ymd, doctor_jungji) VALUES ('95', '병실의사', '20000101', ''), ('96', '전과의사', '20000101', '')")
        ' The bed code packs ward, room and bed as 3+4+2 digits, so 951010101 is shown on the
        ' board as bed 951-0101-01.
        db.Execute("INSERT INTO cs2002.it (it_chart, it_ibymd, it_suname, it_jumin, it_bscode, it_jinchal, it_gubun) VALUES (@p0, @p1, '병실환자', '8001011000000', '951010101', '95', '0')", Chart, admitted)
        ' The room-history row is dated on the admission day itself; a later change writes a row
        ' with bsh_ymd after bsh_ibymd, which is how the change test tells them apart.
        db.Execute("INSERT INTO cs2002.bsh (bsh_chart, bsh_ibymd, bsh_ymd, bsh_bscode, bsh_jinchal) VALUES (@p0, @p1, @p1, '951010101', '95')", Chart, admitted)
        ' An open claim line: no end date.
        db.Execute("INSERT INTO cs2002.ich (ch_chart, ch_ibymd, ch_jabo, ch_yuhyung, ch_saup, ch_startymd, ch_endymd) VALUES (@p0, @p1, '0', '04', '01', @p1, '')", Chart, admitted)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' ToList copies the matches first, because closing a form changes OpenForms while it is
        ' being walked.
        For Each form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Name = "FrmByungsil" OrElse f.Name = "frmBsRmain").ToList()
            form.Close()
        Next
        db.Execute("DELETE FROM cs2002.bs WHERE bs_dong = '951'")
        db.Execute("DELETE FROM cs2002.bsbase WHERE '951' IN (bsb_station, bsb_ward)")
        ' OpenBoard sets PassYn to True, so it is reset here for the tests that follow.
        WSREC.PassYn = False
        ' The LIKE on the name keeps this from removing doctor rows with these codes other than
        ' the two seeded ones, whose names both end in 의사.
        db.Execute("DELETE FROM cs2002.doctor WHERE doctor_code IN ('95', '96') AND doctor_myung LIKE '%의사'")
        For Each table In {"it", "ich", "bsh", "stayoverlist"}
            ' Maps each table to its column prefix: ich uses ch_, stayoverlist uses sol_, and it
            ' and bsh use their own names.
            Dim prefix = If(table = "ich", "ch", If(table = "stayoverlist", "sol", table))
            db.Execute($"DELETE FROM cs2002.{table} WHERE {prefix}_chart IN (@p0, @p1)", Chart, Other)
        Next
        db.Execute("DELETE FROM cs2002.authnew WHERE auth_user = @p0", user.ID)
    End Sub

    ' Opens the board as the host does (with the ward combos, PassYn), with the board's rights when
    ' granted, and shows ward 951.
    Private Function OpenBoard(Optional granted As Boolean = True) As Form
        ' The grant gives select and print on 병실현황판; without this row the board is expected not to
        ' open at all.
        If granted Then db.Execute("INSERT INTO cs2002.authnew (auth_promyung, auth_user, auth_select, auth_print) VALUES ('병실현황판', @p0, '1', '1')", user.ID)
        WSREC.PassYn = True
        wonmu.Byungsil(myCon, WSREC, user)
        Application.DoEvents()
        ' FirstOrDefault yields Nothing when the board did not open, which the no-right test
        ' checks.
        Dim form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Name = "FrmByungsil")
        ' Choosing ward 951 in cmbDong loads that ward's beds onto the sheet the tests read.
        If form IsNot Nothing Then pelnodexModCommon.csCombo.SelectedValue(CType(Find(form, "cmbDong"), ComboBox), 0) = "951"
        Return form
    End Function

    Private Shared Function Find(form As Control, name As String) As Control
        ' Searches nested controls too; First throws if no control has the name.
        Return form.Controls.Find(name, True).First()
    End Function

    Private Shared Function Board(form As Form) As FarPoint.Win.Spread.SheetView
        Return CType(Find(form, "sprIt"), FarPoint.Win.Spread.FpSpread).ActiveSheet
    End Function

    ' The board's row of a bed code (ward-room-bed).
    Private Shared Function BedRow(form As Form, bsCode As String) As Integer
        Dim sheet = Board(form)
        ' Looks the row up by the text of the 병실코드 column, so it throws if the bed is not on the
        ' sheet.
        Return Enumerable.Range(0, sheet.RowCount).First(Function(r) sheet.GetText(r, sheet.Columns("병실코드").Index) = bsCode)
    End Function

    ' A control of the board by its field (menu items and the flyouts' contents are not among its controls).
    Private Shared Function Field(Of T)(form As Form, name As String) As T
        ' Reads a non-public instance property of that name through reflection, which reaches menu
        ' items and flyout buttons that Controls.Find cannot.
        Return CType(form.GetType().GetProperty(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(form), T)
    End Function

    ' Opens a settings flyout by its button and clicks a button on it.
    Private Shared Sub InFlyout(form As Form, opener As String, button As String)
        Field(Of Button)(form, opener).PerformClick()
        Field(Of Button)(form, button).PerformClick()
    End Sub

    ' Chooses the bed's row and clicks the context menu item.
    Private Shared Sub MenuOnBed(form As Form, bsCode As String, item As String)
        ' The active cell picks the row the context-menu item acts on.
        Board(form).SetActiveCell(BedRow(form, bsCode), 0)
        Field(Of ToolStripMenuItem)(form, item).PerformClick()
    End Sub

    Private Shared Sub Click(form As Control, name As String)
        CType(Find(form, name), Button).PerformClick()
    End Sub

    ' Acts on a dialog after the watcher's tick, so that the watcher answers the messages it raises.
    Private Shared Function Later(act As Action(Of Form)) As Action(Of Form)
        ' BeginInvoke posts the action to the dialog's message queue, so it runs once the dialog
        ' processes its messages rather than inside the watcher's callback.
        Return Sub(dlg) dlg.BeginInvoke(Sub() act(dlg))
    End Function

    ' Picks the item of a dialog's combo that starts with text and presses 저장.
    Private Shared Sub Choose(form As Form, combo As String, text As String)
        Dim box = CType(Find(form, combo), ComboBox)
        ' FindString gives -1 when no item starts with the text, which leaves the combo with no
        ' selection.
        box.SelectedIndex = box.FindString(text)
        Click(form, "btnSave")
    End Sub

    <Fact>
    Public Sub Byungsil_ShowsTheBedsWithTheirInpatientAndCounts()
        ' Gives doctor 95 department 01, which the 과목 column is expected to show.
        db.Execute("UPDATE cs2002.doctor SET doctor_kwamok = '01' WHERE doctor_code = '95'")
        Dim form = OpenBoard()
        Dim sheet = Board(form)
        Dim row = BedRow(form, "951-0101-01")
        ' Column 0 shows the ward by its bsbase name, so 951-0101-01 reads 테스트병동-0101-01.
        Assert.Equal("테스트병동-0101-01", sheet.GetText(row, 0))
        Assert.Equal(Chart, sheet.GetText(row, sheet.Columns("차트번호").Index))
        Assert.Equal("병실환자", sheet.GetText(row, sheet.Columns("수진자").Index))
        Assert.Equal("M", sheet.GetText(row, sheet.Columns("성").Index))
        ' Admitted yesterday, the patient is expected to show 2, counting both the admission day
        ' and today.
        Assert.Equal("2", sheet.GetText(row, sheet.Columns("HD").Index))
        Assert.Equal("01", sheet.GetText(row, sheet.Columns("과목").Index))
        ' The one-bed room 0102 is empty and is expected to be drawn in this light blue.
        Assert.Equal(Color.FromArgb(219, 238, 253), sheet.Cells(BedRow(form, "951-0102-01"), 0).BackColor)
        Assert.Equal("", sheet.GetText(BedRow(form, "951-0101-02"), sheet.Columns("차트번호").Index))
        ' One inpatient over the three beds seeded in bs (2 + 1).
        Assert.Equal("* 재원환자수 : 1 / 3", Find(form, "lblNum").Text)
    End Sub

    ' An inpatient with no room-history row stands in the bed of his admission record.
    <Fact>
    Public Sub Byungsil_ShowsAnInpatientWithoutRoomHistoryInTheChosenWard()
        ' This patient has an it row and a claim line but no bsh row, and his admission record
        ' places him in 951-0102-01.
        db.Execute("INSERT INTO cs2002.it (it_chart, it_ibymd, it_suname, it_jumin, it_bscode, it_jinchal, it_gubun) VALUES (@p0, @p1, '다른환자', '8001012000000', '951010201', '96', '0')", Other, admitted)
        db.Execute("INSERT INTO cs2002.ich (ch_chart, ch_ibymd, ch_jabo, ch_yuhyung, ch_saup, ch_startymd, ch_endymd) VALUES (@p0, @p1, '0', '04', '01', @p1, '')", Other, admitted)
        Dim form = OpenBoard()
        Dim sheet = Board(form)
        Assert.Equal(Other, sheet.GetText(BedRow(form, "951-0102-01"), sheet.Columns("차트번호").Index))
        ' Both patients now count: 2 over the same 3 beds.
        Assert.Equal("* 재원환자수 : 2 / 3", Find(form, "lblNum").Text)
    End Sub

    <Fact>
    Public Sub Byungsil_WithoutTheRightOpensNothing()
        ' With no authnew row the board form never appears, so OpenBoard returns Nothing.
        Assert.Null(OpenBoard(False))
    End Sub

    <Fact>
    Public Sub ChangeMenus_MoveThePatientToAnotherBedAndDoctor()
        Dim form = OpenBoard()
        ' The dialog raised by the menu gets bed 951-0102-01 chosen in cboBed and is saved.
        Using watcher As New DialogWatcher(Later(Sub(dlg) Choose(dlg, "cboBed", "951-0102-01")))
            MenuOnBed(form, "951-0101-01", "병실변경하기")
        End Using
        ' The second change acts on the patient's new bed row, so it also checks that the board
        ' has refreshed after the move.
        Using watcher As New DialogWatcher(Later(Sub(dlg) Choose(dlg, "cboDoctor", "96")))
            MenuOnBed(form, "951-0102-01", "진료실변경하기")
        End Using
        ' The expected change row carries the new bed and doctor followed by the bed and doctor
        ' the patient came from.
        Assert.Equal("951010201|96|951010101|95", db.Scalar("SELECT CONCAT_WS('|', bsh_bscode, bsh_jinchal, bsh_frombscode, bsh_fromjinchal) FROM cs2002.bsh WHERE bsh_chart = @p0 AND bsh_ymd > bsh_ibymd", Chart))
        Assert.Equal("951010201|96", db.Scalar("SELECT CONCAT_WS('|', it_bscode, it_jinchal) FROM cs2002.it WHERE it_chart = @p0", Chart))
        Dim sheet = Board(form)
        Assert.Equal(Chart, sheet.GetText(BedRow(form, "951-0102-01"), sheet.Columns("차트번호").Index))
        Assert.Equal("96", sheet.GetText(BedRow(form, "951-0102-01"), sheet.Columns("진찰").Index))
        Assert.Equal("", sheet.GetText(BedRow(form, "951-0101-01"), sheet.Columns("차트번호").Index))
    End Sub

    <Fact>
    Public Sub ChangeMenus_OfferNoBedOfAPatientTheDoctorFilterHides()
        ' A second patient in the bed beside Chart's, under doctor 96.
        db.Execute("INSERT INTO cs2002.it (it_chart, it_ibymd, it_suname, it_jumin, it_bscode, it_jinchal, it_gubun) VALUES (@p0, @p1, '다른환자', '8001012000000', '951010102', '96', '0')", Other, admitted)
        db.Execute("INSERT INTO cs2002.ich (ch_chart, ch_ibymd, ch_jabo, ch_yuhyung, ch_saup, ch_startymd, ch_endymd) VALUES (@p0, @p1, '0', '04', '01', @p1, '')", Other, admitted)
        db.Execute("INSERT INTO cs2002.bsh (bsh_chart, bsh_ibymd, bsh_ymd, bsh_bscode, bsh_jinchal) VALUES (@p0, @p1, @p1, '951010102', '96')", Other, admitted)
        Dim form = OpenBoard()
        Dim doctor = CType(Find(form, "cmbJinchal"), ComboBox)
        doctor.Focus()
        ' Filtering the board to doctor 95 hides the doctor-96 patient's row.
        doctor.SelectedIndex = doctor.FindString("95")
        Dim offered As New List(Of String)
        Using watcher As New DialogWatcher(Later(Sub(dlg)
                                               offered.AddRange(CType(Find(dlg, "cboBed"), ComboBox).Items.Cast(Of String)())
                                               Choose(dlg, "cboBed", "951-0102-01")
                                           End Sub))
            MenuOnBed(form, "951-0101-01", "병실변경하기")
        End Using
        ' 951-0101-02 is taken by the hidden patient, so the bed dialog must not offer it even
        ' though the board does not show him.
        Assert.DoesNotContain(offered, Function(bed) bed.StartsWith("951-0101-02"))
        ' Only the bed moved; the doctor stays 95.
        Assert.Equal("951010201|95", db.Scalar("SELECT CONCAT_WS('|', it_bscode, it_jinchal) FROM cs2002.it WHERE it_chart = @p0", Chart))
    End Sub

    <Fact>
    Public Sub ChangeMenus_RefuseADayBeforeTheAdmission()
        Dim form = OpenBoard()
        Using watcher As New DialogWatcher(Later(Sub(dlg)
                                               ' Two days ago is one day before the admission
                                               ' recorded as yesterday.
                                               CType(Find(dlg, "dtpYmd"), DateTimePicker).Value = Today.AddDays(-2)
                                               Choose(dlg, "cboBed", "951-0102-01")
                                               ' The dialog stays open after the refusal, so it is
                                               ' closed here to let the menu call return.
                                               dlg.Close()
                                           End Sub))
            MenuOnBed(form, "951-0101-01", "병실변경하기")
            Assert.Contains("변경일자는 입원일자부터 오늘까지 입력하세요.", watcher.Messages)
        End Using
        ' Only the seeded room-history row remains, so the refused change wrote nothing.
        Assert.Equal(1L, db.Scalar("SELECT COUNT(*) FROM cs2002.bsh WHERE bsh_chart = @p0", Chart))
    End Sub

    <Fact>
    Public Sub Stayover_RegistersAnOvernightStayAndListsItUntilTheReturn()
        Dim form = OpenBoard()
        Using watcher As New DialogWatcher(Later(Sub(dlg)
                                               Find(dlg, "txtSayu").Text = "가족행사"
                                               ' Kind 2 is expected to be stored as sol_gubun 2 and
                                               ' listed as 외박.
                                               Choose(dlg, "cboGubun", "2")
                                           End Sub))
            MenuOnBed(form, "951-0101-01", "외출외박등록")
        End Using
        ' sol_check 0 marks the stay as not yet returned; the start date is today.
        Assert.Equal("2|0|가족행사|" & Format(Today, "yyyyMMdd"), db.Scalar("SELECT CONCAT_WS('|', sol_gubun, sol_check, sol_sayu, sol_symd) FROM cs2002.stayoverlist WHERE sol_chart = @p0", Chart))
        Dim listed As New List(Of String)
        Using watcher As New DialogWatcher(Later(Sub(dlg)
                                               Dim sheet = CType(Find(dlg, "sprStayover"), FarPoint.Win.Spread.FpSpread).ActiveSheet
                                               ' Row 0, columns 0, 4 and 5 give kind, state and
                                               ' reason before the return.
                                               listed.Add(sheet.GetText(0, 0) & "|" & sheet.GetText(0, 4) & "|" & sheet.GetText(0, 5))
                                               Click(dlg, "btnBack")
                                               ' After btnBack the state reads 완료 and column 3
                                               ' starts with today's date as yyyy-MM-dd.
                                               listed.Add(sheet.GetText(0, 4) & "|" & Strings.Left(sheet.GetText(0, 3), 10))
                                               dlg.Close()
                                           End Sub))
            MenuOnBed(form, "951-0101-01", "외출외박리스트")
        End Using
        Assert.Equal({"외박|미완료|가족행사", "완료|" & Format(Today, "yyyy-MM-dd")}, listed)
    End Sub

    <Fact>
    Public Sub Stayover_RefusesAReturnBeforeTheGoingOut()
        Dim form = OpenBoard()
        Using watcher As New DialogWatcher(Later(Sub(dlg)
                                               ' A return an hour ago is earlier than the going-out
                                               ' time the dialog starts with.
                                               CType(Find(dlg, "dtpBack"), DateTimePicker).Value = Now.AddHours(-1)
                                               Click(dlg, "btnSave")
                                               dlg.Close()
                                           End Sub))
            MenuOnBed(form, "951-0101-01", "외출외박등록")
            Assert.Contains("복귀예정일시가 외출일시보다 빠릅니다.", watcher.Messages)
        End Using
        ' No stayover row was written.
        Assert.Equal(0L, db.Scalar("SELECT COUNT(*) FROM cs2002.stayoverlist WHERE sol_chart = @p0", Chart))
    End Sub

    <Fact>
    Public Sub Stayover_RefusesASecondWhileOneIsOpen()
        ' An open stayover (sol_check 0, sol_dc 0) is what blocks a second registration.
        db.Execute("INSERT INTO cs2002.stayoverlist (sol_chart, sol_ibymd, sol_gubun, sol_check, sol_dc) VALUES (@p0, @p1, '1', '0', '0')", Chart, admitted)
        Dim form = OpenBoard()
        ' No action is given, so the refusal message is only recorded.
        Using watcher As New DialogWatcher()
            MenuOnBed(form, "951-0101-01", "외출외박등록")
            Assert.Contains("병실환자님은 미완료된 외출/외박이 있습니다." & vbCrLf & "외출/외박 리스트에서 복귀처리 하세요.", watcher.Messages)
        End Using
        Assert.Equal(1L, db.Scalar("SELECT COUNT(*) FROM cs2002.stayoverlist WHERE sol_chart = @p0", Chart))
    End Sub

    <Fact>
    Public Sub Board_PrintsTheNameTagAndTheBoardAndSavesItAsAWorkbook()
        ' Printing is measured by files appearing in the PDF folder under the user profile.
        Dim form = OpenBoard(), pdf = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        ' printed() counts files there, treating a missing folder as 0; before is the count at the
        ' start.
        Dim printed = Function() If(IO.Directory.Exists(pdf), IO.Directory.GetFiles(pdf).Length, 0), before = printed()
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), "hbyung_board.xlsx"), previews = 0
        ' Deleted first so that its existence afterwards proves this run saved it.
        IO.File.Delete(path)
        Using watcher As New DialogWatcher(Sub(dlg)
                                               ' In a single-line If every statement after Then is
                                               ' conditional, so a preview is counted and closed
                                               ' and the save-dialog handling below is skipped.
                                               If TypeOf dlg Is PrintPreviewDialog Then previews += 1 : dlg.Close() : Return
                                               ' The file-name box is the plain ComboBox whose text
                                               ' has no "*", which sets it apart from the
                                               ' type-filter box; the workbook path is typed into
                                               ' it.
                                               dlg.Controls.OfType(Of ComboBox)().First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso Not c.Text.Contains("*")).Text = path
                                               dlg.Controls.OfType(Of Button)().First(Function(b) b.Text = "Save").PerformClick()
                                           End Sub)
            MenuOnBed(form, "951-0101-01", "Name지출력")
            Click(form, "cmdPrint")
            Click(form, "btnPreview")
            Click(form, "cmdExcel")
            ' The first three messages are the confirmations of print, preview and Excel, in the
            ' order the buttons were clicked.
            Assert.Equal({"출력하시겠습니까?", "미리보기를 하시겠습니까?", "엑셀파일로 저장하시겠습니까?"}, watcher.Messages.Take(3))
        End Using
        Assert.Equal(1, previews)
        Assert.True(IO.File.Exists(path))
        ' Polls up to 300 times at 100 ms, about 30 seconds, for two new files.
        For i = 1 To 300
            If printed() >= before + 2 Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.True(printed() >= before + 2) ' the name tag and the board, on the PDF printer
    End Sub

    <Fact>
    Public Sub Settings_KeepTheRowHeightAndThePrintColumnsUntilCleared()
        Dim form = OpenBoard()
        Dim height = Function(f As Form) Field(Of DevComponents.Editors.IntegerInput)(f, "iiDefaultHeight").Value
        ' 500 is typed, yet the reopened board is expected to read 300.
        Field(Of DevComponents.Editors.IntegerInput)(form, "iiDefaultHeight").Value = 500
        ' Unchecking 의사 among the print columns hides that column on the sheet at once.
        CType(Field(Of FlowLayoutPanel)(form, "flpnlPrintGu").Controls("의사"), CheckBox).Checked = False
        Assert.False(Board(form).Columns("의사").Visible)
        ' The watcher absorbs whatever messages the two save buttons raise.
        Using New DialogWatcher
            InFlyout(form, "btnSetting", "btnSizeSave")
            InFlyout(form, "btnColSetting", "btnPGsave")
        End Using
        form.Close()
        form = OpenBoard()
        Assert.Equal(300, height(form))
        Assert.False(Board(form).Columns("의사").Visible)
        Dim all = Field(Of CheckBox)(form, "chkPG_chkAll")
        Assert.False(all.Checked)
        ' Invoking OnClick, instead of setting Checked, runs the box's click handling, which is
        ' expected to make every column visible again.
        GetType(CheckBox).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(all, {EventArgs.Empty})
        Assert.True(Board(form).Columns("의사").Visible)
        Using New DialogWatcher
            InFlyout(form, "btnColSetting", "btnPGsave")
            InFlyout(form, "btnSetting", "btnSizeClear")
        End Using
        form.Close()
        form = OpenBoard()
        ' After btnSizeClear the height returns to 20.
        Assert.Equal(20, height(form))
        ' Saving with every column shown leaves the all-columns box checked on the next opening.
        Assert.True(Field(Of CheckBox)(form, "chkPG_chkAll").Checked)
    End Sub

    ' The 병실별 tab draws the spacer column between the rooms (G) under a header left empty, not its letter.
    <Fact>
    Public Sub ByRoom_LeavesTheSpacerColumnsHeaderEmpty()
        Dim form = OpenBoard()
        ' Index 2 is the 병실별 tab, which holds sprShort3.
        Field(Of DevComponents.DotNetBar.TabControl)(form, "tabList").SelectedTabIndex = 2
        Dim spread = CType(Find(form, "sprShort3"), FarPoint.Win.Spread.FpSpread), sheet = spread.ActiveSheet
        ' x of column 6's left edge: the row header plus columns 0 to 5.
        Dim left = CInt(sheet.RowHeader.Columns(0).Width + Enumerable.Range(0, 6).Sum(Function(c) sheet.Columns(c).Width))
        Using shot As New Bitmap(spread.Width, spread.Height), g = Graphics.FromImage(shot)
            ' Paints the spread into the bitmap by calling its OnPaint directly.
            GetType(Control).GetMethod("OnPaint", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(spread, {New PaintEventArgs(g, spread.ClientRectangle)})
            Assert.Equal("나 이|", sheet.ColumnHeader.Cells(0, 5).Text & "|" & sheet.ColumnHeader.Cells(0, 6).Text)
            ' Scans the header cell inside a 2-pixel margin and counts pixels darker than 0.4
            ' brightness; any dark pixel would be a drawn letter.
            Assert.Equal(0, (From x In Enumerable.Range(left + 2, CInt(sheet.Columns(6).Width) - 4) From y In Enumerable.Range(2, CInt(sheet.ColumnHeader.Rows(0).Height) - 4) Where shot.GetPixel(x, y).GetBrightness() < 0.4).Count()) ' no letter drawn
        End Using
    End Sub

    <Fact>
    Public Sub BsOpRate_OpensTheOccupancyScreen()
        Click(OpenBoard(), "btnBsOpRate")
        ' btnBsOpRate is expected to open frmBsRmain, which Dispose closes.
        Assert.Contains(Application.OpenForms.Cast(Of Form)(), Function(f) f.Name = "frmBsRmain")
    End Sub

End Class
