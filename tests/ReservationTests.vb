Imports System.Reflection
Imports pelnodexModCommon.modCommon
Imports pelnodexVarSetup.clsVarSetup
Imports welvaVik

' The reservation screens opened through clsWonmu as the host opens them, on room 97 with the reason kind 99
' and its reason 91 "예약진료" (bookable 09:00-18:30, 12:00-12:59 closed), and patient 97000001, that each
' test seeds; the bookings are made for tomorrow.
<Collection("Database")>
Public Class ReservationTests
    Implements IDisposable

    Private Const Chart As String = "97000001"
    ''' <summary>
    ''' Tomorrow as yyyyMMdd, fixed when the instance is built, so seeding, booking and the asserts
    ''' within one test agree on the day.
    ''' </summary>
    Private ReadOnly ymd As String = Format(Today.AddDays(1), "yyyyMMdd")
    Private ReadOnly db As DatabaseFixture
    Private ReadOnly wonmu As New clsWonmu
    ''' <summary>
    ''' Its ID "hyeyak" is what the first test expects back in yk_username.
    ''' </summary>
    Private ReadOnly user As New userRecord With {.ID = "hyeyak", .Name = "예약담당"}

    ''' <summary>
    ''' xUnit hands in the shared DatabaseFixture of the "Database" collection, so tests touching
    ''' these rows do not run at the same time.
    ''' </summary>
    Public Sub New(fixture As DatabaseFixture)
        db = fixture
        ' Cleanup runs before seeding as well, so rows or forms left by a run that stopped early
        ' cannot collide with the inserts below.
        Dispose()
        db.Execute("INSERT INTO doctor (doctor_code, doctor_myung, doctor_ymd, doctor_jungji) VALUES ('97', '예약의사', '20000101', '')")
        ' Seeds kind 99 (index S), its single reason 91 (index T) and the four time rows of that
        ' reason (index U) at 0900, 1200, 1300 and 1800; the 1200 row is the one with lb_enable
        ' '1'.
        db.Execute("INSERT INTO labbase (lb_index, lb_gubun, lb_code, lb_subcode, lb_myung, lb_enable) VALUES ('S', '', '99', '', '테스트예약', '0'), ('T', '99', '91', '', '예약진료', '0'),
                    ('U', '99', '91', '0900', '', '0'), ('U', '99', '91', '1200', '', '1'), ('U', '99', '91', '1300', '', '0'), ('U', '99', '91', '1800', '', '0')")
        ' wj_jinchal '97' ties the patient to the seeded room, and the phone 01012345678 is the
        ' one the day list later shows with hyphens.
        db.Execute("INSERT INTO wj (wj_chart, wj_suname, wj_jumin, wj_hptel, wj_sex, wj_birthday, wj_jinchal) VALUES (@p0, '예약환자', '8001011000000', '01012345678', 'M', '19800101', '97')", Chart)
        ' The yuhyung '00' here matches the "00" that the tests pass to YeyakInsert and that the
        ' first test expects in yk_yuhyung.
        db.Execute("INSERT INTO bh (bh_chart, bh_chymd, bh_yuhyung) VALUES (@p0, '20200101', '00')", Chart)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' ToList copies the matches first, because closing a form removes it from
        ' Application.OpenForms while it is being enumerated; YkSearch and ReserveLoad leave this
        ' form open.
        For Each form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Name = "frmReserveJinchal").ToList()
            form.Close()
        Next
        db.Execute("DELETE FROM doctor WHERE doctor_code = '97'")
        ' One condition removes the S row (lb_code 99) and all T and U rows under kind 99
        ' (lb_gubun 99), including reason 92 that one test adds.
        db.Execute("DELETE FROM labbase WHERE '99' IN (lb_code, lb_gubun)")
        db.Execute("DELETE FROM wj WHERE wj_chart = @p0", Chart)
        db.Execute("DELETE FROM bh WHERE bh_chart = @p0", Chart)
        ' The former values of a changed booking land in cs2002log.yklog, so they are cleared by
        ' chart as well.
        db.Execute("DELETE FROM cs2002log.yklog WHERE yk_chart = @p0", Chart)
        ' First-visit bookings have an empty yk_chart, so they are matched by the name 초진환자
        ' instead.
        db.Execute("DELETE FROM yk WHERE yk_chart = @p0 OR yk_suname = '초진환자'", Chart)
    End Sub

    ' A booking of the patient (or, with chojin, of a first visit) for tomorrow; its yk_auto.
    Private Function Booking(Optional time As String = "100000", Optional check As String = "0", Optional sayu As String = "", Optional chojin As Boolean = False, Optional day As String = Nothing) As Long
        ' With chojin the chart is empty, the name is 초진환자 and yk_chojin is '1'; otherwise it is
        ' the seeded patient with '0'. Time is HHmmss, so the default "100000" is 10:00, and day
        ' falls back to ymd through If(day, ymd).
        db.Execute("INSERT INTO yk (yk_chart, yk_suname, yk_hptel, yk_ykymd, yk_yktime, yk_jinchal, yk_gubun, yk_sayucode, yk_sayu, yk_check, yk_dc, yk_chojin, yk_yuhyung)
                    VALUES (@p0, @p1, '01055556666', @p2, @p3, '97', '99', '91', @p4, @p5, '', @p6, '')", If(chojin, "", Chart), If(chojin, "초진환자", "예약환자"), If(day, ymd), time, sayu, check, If(chojin, "1", "0"))
        ' The new row is taken to be the one with the highest yk_auto in the whole table.
        Return CLng(db.Scalar("SELECT MAX(yk_auto) FROM yk"))
    End Function

    Private Function Yk(columns As String, Optional where As String = "yk_chart = @p0") As String
        Return db.Scalar($"SELECT GROUP_CONCAT(CONCAT_WS('|', {columns}) ORDER BY yk_auto) FROM yk WHERE {where}", Chart) & ""
    End Function

    Private Shared Function Find(form As Control, name As String) As Control
        ' Searches nested controls too; First throws when nothing has that name, so a renamed
        ' control fails the test at once.
        Return form.Controls.Find(name, True).First()
    End Function

    Private Shared Function Sheet(form As Control, name As String) As FarPoint.Win.Spread.SheetView
        Return CType(Find(form, name), FarPoint.Win.Spread.FpSpread).Sheets(0)
    End Function

    Private Shared Function Item(form As Form, name As String) As ToolStripMenuItem
        ' The menu items are reached through the form's non-public instance property of that name;
        ' a missing name makes GetProperty return Nothing and the call fail.
        Return CType(form.GetType().GetProperty(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(form), ToolStripMenuItem)
    End Function

    Private Shared Sub Raise(target As Object, handler As String, e As EventArgs)
        ' Calls the form's non-public handler directly with a Nothing sender, so the handler must
        ' take (sender, e).
        target.GetType().GetMethod(handler, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, {Nothing, e})
    End Sub

    ' A right click on a cell (or the row header) of the form's spread.
    Private Shared Sub RightClick(form As Form, spread As String, row As Integer, column As Integer, Optional header As Boolean = False)
        ' The event args carry the right button and, with header, a click on the row header rather
        ' than on a cell.
        Raise(form, spread & "_CellClick", New FarPoint.Win.Spread.CellClickEventArgs(Sheet(form, spread), row, column, 0, 0, MouseButtons.Right, False, header))
    End Sub

    Private Shared Function RowOf(list As FarPoint.Win.Spread.SheetView, column As Integer, text As String) As Integer
        ' A negative column matches the row header text, such as the slot "14:00"; otherwise the
        ' cell text. First throws when no row matches.
        Return Enumerable.Range(0, list.RowCount).First(Function(r) If(column < 0, list.RowHeader.Cells(r, 0).Text, list.GetText(r, column)) = text)
    End Function

    Private Shared Function OpenForm(name As String) As Form
        ' Lets queued window messages run before the open forms are searched.
        Application.DoEvents()
        Return Application.OpenForms.Cast(Of Form)().First(Function(f) f.Name = name)
    End Function

    ' Acts on each dialog once its opening is done: the booking form gets the time typed, the note through
    ' 예약사유 and (unless search is off) the patient through 차트조회 when it has none, and is saved; the
    ' patient search picks the patient; onList acts on another form (else it is closed).
    Private Shared Function Answer(Optional time As String = Nothing, Optional note As String = Nothing, Optional onList As Action(Of Form) = Nothing, Optional search As Boolean = True) As Action(Of Form)
        ' BeginInvoke queues the work on the dialog's message loop, so it runs after the code that
        ' showed the dialog has finished setting it up.
        Return Sub(dlg) dlg.BeginInvoke(Sub()
                                            If dlg.Name = "frmYeyakInsert" Then
                                                ' The patient search is skipped with search off, so
                                                ' the empty-chart case of the theory reaches the
                                                ' chart check with txtChart still empty.
                                                If search AndAlso Find(dlg, "txtChart").Text = "" Then CType(Find(dlg, "btnChart"), Button).PerformClick()
                                                ' The time is typed as HHmm; "1330" is stored as
                                                ' "133000".
                                                If time IsNot Nothing Then Find(dlg, "cmbTime").Text = time
                                                ' Raises the label's Click through Control.OnClick;
                                                ' that opens the 예약사유 dialog, which the branch below
                                                ' fills with note.
                                                If note IsNot Nothing Then GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Find(dlg, "lblSayu"), {EventArgs.Empty})
                                                CType(Find(dlg, "btnSave"), Button).PerformClick()
                                                ' Closes the form when the save did not already end
                                                ' it, as when a check refuses the booking.
                                                If Not dlg.IsDisposed Then dlg.Close()
                                            ElseIf dlg.Text = "예약사유" Then
                                                ' The note dialog is recognised by its caption; its
                                                ' first RichTextBox takes the note and its first
                                                ' button confirms it.
                                                dlg.Controls.OfType(Of RichTextBox).First().Text = note
                                                dlg.Controls.OfType(Of Button).First().PerformClick()
                                            ElseIf dlg.Text = "수진자 검색" Then
                                                Find(dlg, "SeekText").Text = Chart
                                                ' Index 1 is the field the loop below relies on to
                                                ' list the patient by chart number.
                                                CType(Find(dlg, "FieldCombo"), ComboBox).SelectedIndex = 1
                                                Dim found = CType(Find(dlg, "ResultList"), ListView)
                                                While found.Items.Count <> 1 ' until it lists by chart number once shown
                                                    Application.DoEvents()
                                                End While
                                                CType(Find(dlg, "PickButton"), Button).PerformClick()
                                            ElseIf onList IsNot Nothing Then
                                                onList(dlg)
                                            Else
                                                ' Without onList an unexpected dialog is closed so
                                                ' the call that opened it can return.
                                                dlg.Close()
                                            End If
                                        End Sub)
    End Function

    <Fact>
    Public Sub YeyakInsert_BooksThePatientWithTimeRoomReasonAndNote()
        Using watcher As New DialogWatcher(Answer("1000", "검사 전 금식"))
            ' The patient, the room "97", the kind "99" and the time "1000" are passed in; Answer
            ' also types the time and the note into the form.
            wonmu.YeyakInsert(WSREC, WKSREC, myCon, Chart, "00", ymd, "예약환자", "8001011000000", "97", "99", "1000", tUser:=user)
            ' The eight-digit ymd goes through Val and the format "0000년 00월 00일", giving four,
            ' two and two digits with 년, 월 and 일 between them.
            Assert.Equal({"예약환자님을 " & Format(Val(ymd), "0000년 00월 00일") & " 10시 00분으로 예약하시겠습니까?", "예약이 완료되었습니다.!!"}, watcher.Messages)
        End Using
        ' Reason 91 is stored although none was passed, because kind 99 has that one reason;
        ' yk_username comes from user.ID.
        Assert.Equal($"{ymd}|100000|97|99|91|검사 전 금식|00|0|hyeyak", Yk("yk_ykymd, yk_yktime, yk_jinchal, yk_gubun, yk_sayucode, yk_sayu, yk_yuhyung, yk_chojin, yk_username"))
        Assert.Contains("\u-21376?\u-16212? \u-14332?", Yk("yk_rtf")) ' the note's RTF: 검사 전 (U+AC80 U+C0AC U+C804)
    End Sub

    ' A time outside the reservation hours is booked once the question is answered.
    <Theory>
    <InlineData(Chart, "", 1, "예약시간을 확인하세요!!", False)>
    <InlineData(Chart, "0001", 0, "예약일시를 확인하세요.!!!", False)>
    <InlineData(Chart, "1230", 1, "`12:00~12:59`에 예약할 수 없습니다.!!", False)>
    <InlineData("", "1000", 1, "차트번호를 확인하세요!", False)>
    <InlineData(Chart, "1900", 1, "예약시간설정에서 벗어난 시간입니다.", True)>
    Public Sub YeyakInsert_RefusesAnEmptyPastOrClosedTimeAndAsksOutsideTheHours(patient As String, time As String, days As Integer, message As String, booked As Boolean)
        ' Answer types the case's time; an empty time leaves the field empty for the first case.
        Using watcher As New DialogWatcher(Answer(time, search:=False))
            ' Days 0 with "0001" books 00:01 of today, which has already passed; "1230" falls in
            ' the closed hour and "1900" lies after 18:30.
            wonmu.YeyakInsert(WSREC, WKSREC, myCon, patient, "00", Format(Today.AddDays(days), "yyyyMMdd"), "예약환자", "", "97", "99", "1000", tUser:=user)
            ' Only the first message is compared, since the cases differ in what follows it.
            Assert.Contains(message, watcher.Messages.First())
        End Using
        ' Only the 1900 case stores a row; for the refused cases Yk returns "".
        Assert.Equal(If(booked, "190000", ""), Yk("yk_yktime"))
    End Sub

    ' With a second reason under the kind the form leaves the reason unpicked.
    <Fact>
    Public Sub YeyakInsert_RefusesABookingWithNoReason()
        ' Adds reason 92 under kind 99, so the kind no longer has a single reason.
        db.Execute("INSERT INTO labbase (lb_index, lb_gubun, lb_code, lb_subcode, lb_myung, lb_enable) VALUES ('T', '99', '92', '', '예약검사', '0')")
        Using watcher As New DialogWatcher(Answer("1000"))
            wonmu.YeyakInsert(WSREC, WKSREC, myCon, Chart, "00", ymd, "예약환자", "", "97", "99", "1000", tUser:=user)
            Assert.Equal({"사유코드를 확인하세요.!!!"}, watcher.Messages)
        End Using
        ' No yk row exists for the patient, so nothing was written.
        Assert.Equal("", Yk("yk_auto"))
    End Sub

    <Fact>
    Public Sub YeyakInsert_WithAJobChangesThatBookingAndKeepsItsFormerValuesInYklog()
        ' The booking starts at 10:00 with note "처음 사유"; changed is filled from chgYK.
        Dim auto = Booking(sayu:="처음 사유"), changed As String = ""
        Using New DialogWatcher(Answer("1330"))
            ' JobGubun carries the yk_auto of the booking to change; the time argument is empty
            ' because Answer types "1330" into the form.
            wonmu.YeyakInsert(WSREC, WKSREC, myCon, Chart, "00", ymd, "예약환자", "", "97", "99", "", tUser:=user, JobGubun:=auto.ToString(), chgYK:=changed)
        End Using
        ' The same yk_auto in chgYK and in the table shows the row was updated rather than added,
        ' and the note survives because Answer gives none.
        Assert.Equal($"{auto}|{auto}|133000|처음 사유", changed & "|" & Yk("yk_auto, yk_yktime, yk_sayu"))
        ' The log row keeps the time from before the change.
        Assert.Equal("100000", db.Scalar("SELECT yk_yktime FROM cs2002log.yklog WHERE yk_auto = @p0", auto))
    End Sub

    ' A booking whose note column is NULL (the column allows it) opens for the change like any other.
    <Fact>
    Public Sub YeyakInsert_WithAJobChangesABookingWhoseNoteIsNull()
        Dim auto = Booking(sayu:="처음 사유"), changed As String = ""
        db.Execute("UPDATE yk SET yk_rtf = NULL WHERE yk_auto = @p0", auto)
        Using New DialogWatcher(Answer("1330"))
            wonmu.YeyakInsert(WSREC, WKSREC, myCon, Chart, "00", ymd, "예약환자", "", "97", "99", "", tUser:=user, JobGubun:=auto.ToString(), chgYK:=changed)
        End Using
        Assert.Equal($"{auto}|{auto}|133000|처음 사유", changed & "|" & Yk("yk_auto, yk_yktime, yk_sayu"))
    End Sub

    <Fact>
    Public Sub YeyakInsertChoJin_BooksAFirstVisit()
        Using watcher As New DialogWatcher(Sub(dlg) dlg.BeginInvoke(Sub()
                                                                        ' Each entry is a control name and its text split at
                                                                        ' '='.
                                                                        For Each entry In {"txtykName=초진환자", "txtHpNum=010-9876-5432", "txtJumin01=900101", "txtJumin02=2000000", "txtJuso=서울시", "txtSebuJuso=101동"}
                                                                            Find(dlg, entry.Split("="c)(0)).Text = entry.Split("="c)(1)
                                                                        Next
                                                                        CType(Find(dlg, "btnSave"), Button).PerformClick()
                                                                    End Sub))
            ' No chart is passed; the first visit is identified by the typed name.
            wonmu.YeyakInsertChoJin(WSREC, WKSREC, myCon, ymd, "1000", "97")
            Assert.Contains("예약이 완료되었습니다.!!", watcher.Messages)
        End Using
        ' The typed hyphens are stripped ("010-9876-5432" becomes "01098765432"), and the two ID
        ' fields are joined as "900101" and "2000000".
        Assert.Equal($"01098765432|9001012000000|서울시|101동|{ymd}|100000|97|1", Yk("yk_hptel, yk_jumin, yk_juso, yk_sebujuso, yk_ykymd, yk_yktime, yk_jinchal, yk_chojin", "yk_suname = '초진환자'"))
    End Sub

    ' With one booking an hour allowed, a first visit's booking is changed within its own slot.
    <Fact>
    Public Sub YeyakInsertChoJin_ChangesAFirstVisitInItsOwnFullSlot()
        Dim first = Booking(chojin:=True)
        ' BaseListR is shared state, so the limit is put back in Finally for the tests that
        ' follow.
        BaseListR.접수실.예약인원 = "1"
        Try
            Using watcher As New DialogWatcher(Sub(dlg) dlg.BeginInvoke(Sub()
                                                                            Find(dlg, "cmbTime").Text = "1000"
                                                                            Find(dlg, "txtHpNum").Text = "010-9876-5432"
                                                                            CType(Find(dlg, "btnSave"), Button).PerformClick()
                                                                            If Not dlg.IsDisposed Then dlg.Close()
                                                                        End Sub))
                ' Job carries the yk_auto of the first visit, and ykChg opens the form for a
                ' change of it.
                wonmu.YeyakInsertChoJin(WSREC, WKSREC, myCon, ymd, Job:=first.ToString(), ykChg:=True)
                Assert.Contains("예약이 완료되었습니다.!!", watcher.Messages)
            End Using
        Finally
            BaseListR.접수실.예약인원 = ""
        End Try
        ' The same yk_auto shows the first visit kept its row and slot despite the limit of one;
        ' yk_dc stays '' and so ends in '|'.
        Assert.Equal($"{first}|100000|01098765432|", Yk("yk_auto, yk_yktime, yk_hptel, yk_dc", "yk_suname = '초진환자'"))
    End Sub

    ' Opens the day's list of kind 99 as the host does and acts on it.
    Private Function List(act As Action(Of Form), Optional time As String = Nothing) As DialogWatcher
        ' time is typed into any booking form the list opens; every other dialog goes to act, and
        ' the caller disposes the watcher.
        Dim watcher As New DialogWatcher(Answer(time, onList:=act))
        ' The kind name and the hours 09:00 to 18:30 match the seeded kind and its time rows.
        wonmu.ReverselistLoad(True, ymd, "99", "테스트예약", "09:00", "18:30")
        Return watcher
    End Function

    <Fact>
    Public Sub ReverselistLoad_ShowsTheDayAndCancelsFromItsMenu()
        Booking(sayu:="검사")
        ' Gives the booking a stored RTF note.
        db.Execute("UPDATE yk SET yk_rtf = '{\\rtf1\\ansi{\\fonttbl{\\f0 Dotum;}}\\f0\\fs20 \\u-21376?\\u-16212?}' WHERE yk_chart = @p0", Chart)
        Dim shown As String = Nothing
        Using watcher = List(Sub(dlg)
                                 Dim rows = Sheet(dlg, "sprList"), row = RowOf(rows, 5, "예약환자")
                                 ' Reads columns 0, 1, 4, 6, 9, 10 and 11 of the patient's row,
                                 ' plus the count label and the title.
                                 shown = String.Join("|", {0, 1, 4, 6, 9, 10, 11}.Select(Function(c) rows.GetText(row, c).TrimEnd())) & "|" & Find(dlg, "lblAll").Text & "|" & Find(dlg, "pnlTitle").Text
                                 rows.SetActiveCell(row, 5)
                                 ' Cancel acts on the row of the active cell set just before.
                                 Item(dlg, "예약취소").PerformClick()
                                 dlg.Close()
                             End Sub)
            Assert.Equal({"예약환자(97000001)님의 예약을 취소하시겠습니까?"}, watcher.Messages)
        End Using
        ' The phone shown is the patient's wj_hptel with hyphens, not the booking's 01055556666;
        ' lblAll counts the one booking.
        Assert.Equal($"10:00|내원 전|{Chart}|010-1234-5678|예약의사|예약진료|검사|1| 테스트예약  예약 현황( {Format(Val(ymd), "0000년 00월 00일")} )", shown)
        ' yk_dc '1' with an empty yk_canceluser gives "1|", followed by the log_kind of the cslog
        ' row whose condition names this yk_auto.
        Assert.Equal("1||취소", Yk("yk_dc, yk_canceluser") & "|" & db.Scalar("SELECT log_kind FROM cslog WHERE log_condition = @p0", "AND yk_auto = " & Yk("yk_auto")))
    End Sub

    <Fact>
    Public Sub ReverselistLoad_ChangesABookingInTheBookingFormAndAFirstVisitInItsOwn()
        Dim auto = Booking(), first = Booking("110000", chojin:=True)
        Using watcher = List(Sub(dlg)
                                 ' A first visit opens frmYeyakInsertChojin, which Answer passes
                                 ' to this action; "1500" is stored as 150000.
                                 If dlg.Name = "frmYeyakInsertChojin" Then
                                     Find(dlg, "cmbTime").Text = "1500"
                                     CType(Find(dlg, "btnSave"), Button).PerformClick()
                                     Return
                                 End If
                                 Dim rows = Sheet(dlg, "sprList")
                                 rows.SetActiveCell(RowOf(rows, 5, "예약환자"), 5)
                                 ' On the patient's row the change opens frmYeyakInsert, which
                                 ' Answer fills with "1330".
                                 Item(dlg, "예약변경").PerformClick()
                                 rows.SetActiveCell(RowOf(rows, 5, "초진환자"), 5)
                                 Item(dlg, "예약변경").PerformClick()
                                 dlg.Close()
                             End Sub, "1330")
        End Using
        Assert.Equal($"{auto}|133000", Yk("yk_auto, yk_yktime"))
        ' The first visit's phone and yk_chojin are untouched, as its form got a new time and
        ' nothing else.
        Assert.Equal($"{first}|150000|01055556666|1", Yk("yk_auto, yk_yktime, yk_hptel, yk_chojin", "yk_suname = '초진환자'"))
    End Sub

    <Fact>
    Public Sub ReverselistLoad_BooksANewVisitBesideACompletedOneAndFromAnEmptySlot()
        ' yk_check '1' marks this booking as completed.
        Dim done = Booking(check:="1")
        ' Its note column is NULL (the column allows it); the new visit takes it over as empty.
        db.Execute("UPDATE yk SET yk_rtf = NULL WHERE yk_auto = @p0", done)
        Dim menu As String = Nothing
        Using watcher = List(Sub(dlg)
                                 Dim rows = Sheet(dlg, "sprList")
                                 RightClick(dlg, "sprList", RowOf(rows, 5, "예약환자"), 5)
                                 ' Collects the names of the menu items that are available after
                                 ' the right click on the completed row.
                                 menu = String.Join(",", {"예약", "예약취소", "예약변경", "새로예약"}.Where(Function(m) Item(dlg, m).Available))
                                 Item(dlg, "새로예약").PerformClick()
                                 ' A right click on the row header of the empty 14:00 slot
                                 ' followed by 예약 books that slot; Answer gives no time, so the
                                 ' slot's own time is stored.
                                 RightClick(dlg, "sprList", RowOf(rows, -1, "14:00"), 0, True)
                                 Item(dlg, "예약").PerformClick()
                                 dlg.Close()
                             End Sub)
        End Using
        Assert.Equal("예약취소,예약변경,새로예약", menu)
        ' 새로예약 adds a second 10:00 booking (done + 1) and the slot adds a 14:00 one (done + 2),
        ' both with yk_check '0'.
        Assert.Equal($"{done}|100000|1,{done + 1}|100000|0,{done + 2}|140000|0", Yk("yk_auto, yk_yktime, yk_check"))
    End Sub

    ' Picking the kind in the 예약분류 combo of an empty slot asks and books that kind at the slot's time; a closed slot is locked.
    <Fact>
    Public Sub ReverselistLoad_BooksTheKindChosenInTheSheetAndRefusesAClosedSlot()
        Dim closedRow As Boolean
        Using watcher = List(Sub(dlg)
                                 Dim spread = CType(Find(dlg, "sprList"), FarPoint.Win.Spread.FpSpread), rows = spread.Sheets(0)
                                 ' Reads whether the 12:00 row, the closed hour, is locked.
                                 closedRow = rows.Rows(RowOf(rows, -1, "12:00")).Locked
                                 rows.SetActiveCell(RowOf(rows, -1, "15:00"), 3)
                                 Key(spread, Keys.F2)
                                 ' Single throws unless the spread holds exactly one ComboBox at
                                 ' this point.
                                 Dim combo = spread.Controls.OfType(Of ComboBox)().Single()
                                 combo.SelectedIndex = combo.FindStringExact("테스트예약")
                                 ' Raises DropDownClosed through reflection, as a user closing the
                                 ' list would.
                                 GetType(ComboBox).GetMethod("OnDropDownClosed", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(combo, {EventArgs.Empty})
                                 ' Waits up to 100 rounds of 50 ms for the row, running messages
                                 ' so the question and the booking form can proceed.
                                 For i = 1 To 100
                                     If Yk("yk_auto") <> "" Then Exit For
                                     Application.DoEvents() : Threading.Thread.Sleep(50)
                                 Next
                                 dlg.Close()
                             End Sub, "1500")
            Assert.Contains("예약하시겠습니까?", watcher.Messages)
        End Using
        Assert.True(closedRow)
        Assert.Equal("150000|99", Yk("yk_yktime, yk_gubun"))
    End Sub

    ' A note edited twice in the list's 사유상세 cell is saved as RTF each time, its text gaining no blank lines.
    <Fact>
    Public Sub ReverselistLoad_SavesTheNoteEditedInTheListAsRtf()
        Booking(sayu:="검사")
        Using List(Sub(dlg)
                       Dim spread = CType(Find(dlg, "sprList"), FarPoint.Win.Spread.FpSpread)
                       ' Each round appends to the note; " 전" and then " 금식" turn "검사" into "검사 전
                       ' 금식".
                       For Each typed In {" 전", " 금식"}
                           ' Column 11 is the note cell of the patient's row, selected again
                           ' before each edit.
                           spread.Sheets(0).SetActiveCell(RowOf(spread.Sheets(0), 5, "예약환자"), 11)
                           Key(spread, Keys.F2)
                           Dim box = spread.Controls.OfType(Of TextBoxBase)().Single()
                           box.SelectedText = typed
                           Key(box, Keys.Enter)
                       Next
                       dlg.Close()
                   End Sub)
        End Using
        Assert.Equal("검사 전 금식", Yk("yk_sayu"))
        Assert.StartsWith("{\rtf", Yk("yk_rtf"))
    End Sub

    <Fact>
    Public Sub ReverselistLoad_PrintsAndKeepsFontSizeCancelledRowsAndScreenSize()
        Booking() : Booking("110000", chojin:=True)
        ' Cancels the patient's booking; the first visit has an empty chart and stays active.
        db.Execute("UPDATE yk SET yk_dc = '1' WHERE yk_chart = @p0", Chart)
        Dim pdf = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        ' A print is detected as a new file in the PDF folder under the user profile, counted
        ' before anything is printed.
        Dim printed = Function() If(IO.Directory.Exists(pdf), IO.Directory.GetFiles(pdf).Length, 0), before = printed()
        Dim seen As New List(Of String)
        ' Records the font size, the cancelled-rows checkbox, whether the cancelled patient row is
        ' listed, and whether the width is 1000.
        Dim look = Sub(dlg As Form) seen.Add($"{CType(Find(dlg, "iiFontSize"), DevComponents.Editors.IntegerInput).Value}|{CType(Find(dlg, "chkCancelVisible"), CheckBox).Checked}|{Sheet(dlg, "sprList").RowCount > 0 AndAlso Enumerable.Range(0, Sheet(dlg, "sprList").RowCount).Any(Function(r) Sheet(dlg, "sprList").GetText(r, 5) = "예약환자")}|{dlg.Width = 1000}")
        Using watcher = List(Sub(dlg)
                                 CType(Find(dlg, "btnPrint"), Button).PerformClick()
                                 CType(Find(dlg, "iiFontSize"), DevComponents.Editors.IntegerInput).Value = 12
                                 CType(Find(dlg, "chkCancelVisible"), CheckBox).Checked = True
                                 dlg.Width = 1000
                                 ' Saves the screen settings changed just above.
                                 Raise(dlg, "btn화면저장_Click", EventArgs.Empty)
                                 look(dlg)
                                 dlg.Close()
                             End Sub)
            Assert.Equal({"화면 저장되었습니다."}, watcher.Messages)
        End Using
        ' The second opening shows the saved 12, True and width 1000; after 9 and False the
        ' cancelled row is gone; then the screen is reset.
        Using watcher = List(Sub(dlg)
                                 look(dlg)
                                 CType(Find(dlg, "iiFontSize"), DevComponents.Editors.IntegerInput).Value = 9
                                 CType(Find(dlg, "chkCancelVisible"), CheckBox).Checked = False
                                 look(dlg)
                                 Raise(dlg, "btn화면초기화_Click", EventArgs.Empty)
                                 dlg.Close()
                             End Sub)
        End Using
        ' After the reset the third opening shows 9 and False, and the width is no longer 1000.
        Using List(Sub(dlg)
                       look(dlg)
                       dlg.Close()
                   End Sub)
        End Using
        Assert.Equal({"12|True|True|True", "12|True|True|True", "9|False|False|True", "9|False|False|False"}, seen)
        ' Waits up to 100 rounds of 100 ms for the print file to appear.
        For i = 1 To 100
            If printed() > before Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.True(printed() > before)
    End Sub

    <Fact>
    Public Sub YkSearch_ShowsTheDayByRoomAndCancelsFromItsMenu()
        Booking()
        Using watcher As New DialogWatcher()
            ' The call returns with frmReserveJinchal still open, so the test works on it
            ' directly.
            wonmu.YkSearch(myCon, WSREC, WKSREC, user, ymd, "", BasePath)
            Dim form = OpenForm("frmReserveJinchal"), rows = Sheet(form, "spr"), row = RowOf(rows, 1, Chart)
            ' Columns 0 to 3 of the patient's row, followed by its row header.
            Assert.Equal($"10:00|{Chart}|예약환자|예약진료|10:00", String.Join("|", Enumerable.Range(0, 4).Select(Function(c) rows.GetText(row, c))) & "|" & rows.RowHeader.Cells(row, 0).Text)
            RightClick(form, "spr", row, 2)
            Item(form, "예약취소").PerformClick()
            Assert.Equal({"예약환자(97000001)님의 예약을 취소하시겠습니까?"}, watcher.Messages)
        End Using
        Assert.Equal("1", Yk("yk_dc"))
    End Sub

    <Fact>
    Public Sub YkSearch_SearchesAPeriodChangesABookingAndPrints()
        Dim nextDay = Format(Today.AddDays(2), "yyyyMMdd")
        ' A second booking on the day after tomorrow at 11:30.
        Booking() : Dim later = Booking("113000", day:=nextDay)
        Dim pdf = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        Dim printed = Function() If(IO.Directory.Exists(pdf), IO.Directory.GetFiles(pdf).Length, 0), before = printed()
        Using watcher As New DialogWatcher(Answer("1330"))
            wonmu.YkSearch(myCon, WSREC, WKSREC, user, ymd, "", BasePath)
            Dim form = OpenForm("frmReserveJinchal"), rows = Sheet(form, "spr")
            CType(Find(form, "dtpEymd"), DateTimePicker).Value = CDate(Dtrim(nextDay))
            CType(Find(form, "btnSearch"), Button).PerformClick()
            ' In period mode the column header cells 0 and 6 show the first and second day, and on
            ' the 11:30 row of the second day's block column 6 holds the time and column 7 the
            ' chart.
            Assert.Equal($"{Dtrim(ymd)}|{Dtrim(nextDay)}|{Chart}|11:30", rows.ColumnHeader.Cells(1, 0).Text & "|" & rows.ColumnHeader.Cells(1, 6).Text & "|" & rows.GetText(RowOf(rows, -1, "11:30"), 7) & "|" & rows.GetText(RowOf(rows, -1, "11:30"), 6))
            RightClick(form, "spr", RowOf(rows, -1, "11:30"), 8)
            ' The change opens the booking form, where Answer types "1330".
            Item(form, "예약변경").PerformClick()
            CType(Find(form, "btnPrint"), Button).PerformClick()
            Assert.Contains("예약현황을 출력하시겠습니까?", watcher.Messages)
        End Using
        ' The next-day booking keeps its yk_auto and day and moves to 13:30.
        Assert.Equal($"{later}|{nextDay}|133000", Yk("yk_auto, yk_ykymd, yk_yktime", $"yk_chart = @p0 AND yk_ykymd = '{nextDay}'"))
        For i = 1 To 100
            If printed() > before Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.True(printed() > before)
    End Sub

    ' Two bookings in one half-hour of the first day both show in that day's block.
    <Fact>
    Public Sub YkSearch_PeriodShowsEveryBookingOfASlot()
        ' 10:00 and 10:15 fall in the same half-hour slot; the first visit has no chart.
        Booking() : Booking("101500", chojin:=True)
        Using New DialogWatcher()
            wonmu.YkSearch(myCon, WSREC, WKSREC, user, ymd, "", BasePath)
            Dim form = OpenForm("frmReserveJinchal"), rows = Sheet(form, "spr")
            CType(Find(form, "dtpEymd"), DateTimePicker).Value = CDate(Dtrim(Format(Today.AddDays(2), "yyyyMMdd")))
            CType(Find(form, "btnSearch"), Button).PerformClick()
            Dim row = RowOf(rows, -1, "10:00")
            ' The two bookings fill consecutive rows from the 10:00 row; the first visit shows an
            ' empty chart cell.
            Assert.Equal($"10:00|{Chart}|예약환자,10:15||초진환자", String.Join(",", {row, row + 1}.Select(Function(r) String.Join("|", Enumerable.Range(0, 3).Select(Function(c) rows.GetText(r, c))))))
        End Using
    End Sub

    <Fact>
    Public Sub ReserveLoad_BooksThePatientPassedInFromTheDayView()
        Using New DialogWatcher(Answer("1400"))
            ' The patient, the yuhyung "00", the room "97" and ymd come from the caller.
            wonmu.ReserveLoad(WSREC, WKSREC, myCon, user, Chart, "예약환자", "00", "8001011000000", "97", ymd, "97")
            Dim form = OpenForm("frmReserveJinchal")
            RightClick(form, "spr", RowOf(Sheet(form, "spr"), -1, "14:00"), 0, True)
            ' The menu item names the time of the clicked slot.
            Assert.Equal("예약(14:00)", Item(form, "예약").Text)
            Item(form, "예약").PerformClick()
        End Using
        Assert.Equal($"{ymd}|140000|97|00", Yk("yk_ykymd, yk_yktime, yk_jinchal, yk_yuhyung"))
    End Sub

    ' The host as far as the checkup reservations go: keeps what the screens call on it.
    Private Class Host
        Implements pelnodexRefInterface.Interfaces.IChsMain, pelnodexRefInterface.Interfaces.IExamYkRepository
        ''' <summary>
        ''' Records, in order, each call the screens make on the host.
        ''' </summary>
        Public ReadOnly Calls As New List(Of String)

        Public Sub CallLoadReservation() Implements pelnodexRefInterface.Interfaces.IChsMain.CallLoadReservation
            Calls.Add("load")
        End Sub

        Public ReadOnly Property ExamYkRepository As pelnodexRefInterface.Interfaces.IExamYkRepository Implements pelnodexRefInterface.Interfaces.IChsMain.ExamYkRepository
            Get
                ' The host serves as its own checkup repository, so deletions are recorded in
                ' Calls.
                Return Me
            End Get
        End Property

        Public Function IsExist(ykAuto As Long, ymd As String) As Boolean Implements pelnodexRefInterface.Interfaces.IExamYkRepository.IsExist
            ' Reports every booking as existing, so a cancel goes on to Delete.
            Return True
        End Function

        Public Sub Delete(ykAuto As Long, ymd As String) Implements pelnodexRefInterface.Interfaces.IExamYkRepository.Delete
            Calls.Add("delete " & ykAuto)
        End Sub
    End Class

    ' With the checkup room in use, a checkup-only reason is not booked here but handed to the host, and a
    ' cancelled booking is also deleted from the host's checkup reservations.
    <Fact>
    Public Sub CheckupReasons_GoToTheHostAndACancelledBookingLeavesItsCheckupReservations()
        Dim host As New Host, auto = Booking()
        ' Sets lb_subcode '3' on kind 99, which together with 검진사용 turns the kind into a checkup
        ' reason.
        db.Execute("UPDATE labbase SET lb_subcode = '3' WHERE lb_index = 'S' AND lb_code = '99'")
        ' The host and the 검진사용 flag are shared, so both are reset in Finally.
        pelnodexRefInterface.Ref.ChsMain = host
        BaseListR.검진실.검진사용 = True
        Try
            Using New DialogWatcher(Answer("1500"))
                ' This booking is handed to the host, which records "load", and no yk row is
                ' added.
                wonmu.YeyakInsert(WSREC, WKSREC, myCon, Chart, "00", ymd, "예약환자", "", "97", "99", "1500", tUser:=user)
            End Using
            Using List(Sub(dlg)
                           Sheet(dlg, "sprList").SetActiveCell(RowOf(Sheet(dlg, "sprList"), 5, "예약환자"), 5)
                           ' Cancelling the existing booking also calls Delete on the host with
                           ' its yk_auto.
                           Item(dlg, "예약취소").PerformClick()
                           dlg.Close()
                       End Sub)
            End Using
        Finally
            BaseListR.검진실.검진사용 = False
            pelnodexRefInterface.Ref.ChsMain = Nothing
        End Try
        Assert.Equal({"load", "delete " & auto}, host.Calls)
        ' One row remains, the original booking, now with yk_dc '1'.
        Assert.Equal($"{auto}|1", Yk("yk_auto, yk_dc"))
    End Sub
End Class
