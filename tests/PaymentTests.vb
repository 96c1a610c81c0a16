Imports System.Reflection
Imports pelnodexModCommon.modCommon
Imports pelnodexVarSetup.clsVarSetup
Imports welvaVik
Imports FarPoint.Win.Spread

' The payment ledger (PaymentForm, named "FrmSn") opened through clsWonmu.SnApp as the host opens it, on business and
' room 93, with the receipts (sn2023), unpaid amounts (misu) and deposits of 2 March 2023 that each test seeds and removes.
<Collection("Database")>
Public Class PaymentTests
    Implements IDisposable

    ''' <summary>
    ''' The fixture holds the database connection that all statements of this class use.
    ''' </summary>
    Private ReadOnly db As DatabaseFixture
    ''' <summary>
    ''' One instance per test. Search opens the ledger through it.
    ''' </summary>
    Private ReadOnly wonmu As New clsWonmu
    ''' <summary>
    ''' Not ReadOnly so that a test can take a right away before the ledger opens. Clearing aSelect
    ''' brings the refusal tested below.
    ''' </summary>
    Private user As New userRecord With {.ID = "hpay", .Name = "수납담당", .aSelect = "1", .aPrint = "1"}
    ''' <summary>
    ''' Nothing until the first Search, so Dispose stops it with ?. and the constructor's call to
    ''' Dispose skips it.
    ''' </summary>
    Private watcher As DialogWatcher
    Private form As Form

    ''' <summary>
    ''' Creates the 2023 receipt, st and sl tables from their templates if they are missing. It then
    ''' runs Dispose to clear leftovers before seeding room 93, two staff members and two patients.
    ''' </summary>
    Public Sub New(fixture As DatabaseFixture)
        db = fixture
        For Each t In {"sn", "st", "sl"}
            db.Execute($"CREATE TABLE IF NOT EXISTS cs2002.{t}2023 LIKE tabletemplate.sunap_{t}")
        Next
        Dispose()
        db.Execute("INSERT INTO cs2002.doctor (doctor_code, doctor_myung, doctor_saup, doctor_ymd, doctor_jungji) VALUES ('93', '수납의사', '93', '20000101', '')")
        db.Execute("INSERT INTO cs2002.member (user_bu, user_id, user_name, user_jungji) VALUES ('07', 'hpay1', '수납일', '99991231'), ('07', 'hpay2', '수납이', '99991231')")
        db.Execute("INSERT INTO cs2002.wj (wj_chart, wj_suname) VALUES ('93000001', '환자일'), ('93000002', '환자이')")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' ToList copies the matching forms, because closing a form changes OpenForms while it is
        ' being enumerated.
        For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Name = "FrmSn" OrElse x.Name = "FrmSnSunapBigupList").ToList()
            f.Close()
        Next
        ' sl2023 rows are found through their receipts, so they are deleted before the sn2023 rows
        ' go.
        db.Execute("DELETE FROM cs2002.sl2023 WHERE sl_snauto IN (SELECT sn_auto FROM cs2002.sn2023 WHERE sn_chart LIKE '93%')")
        For Each target In {"doctor.doctor_saup", "member.user_id", "wj.wj_chart", "misu.ms_chart", "tongjang.tj_chart", "cash.ca_chart", "card.ca_chart",
                            "it.it_chart", "sn2023.sn_chart", "yj.ys_code", "kt.kt_code"}
            ' Each entry is "table.column". Rows whose column starts with 93 or hpay, or equals
            ' '2493' (the kt code the reason test inserts), are deleted.
            db.Execute($"DELETE FROM cs2002.{target.Split("."c)(0)} WHERE {target.Split("."c)(1)} LIKE '93%' OR {target.Split("."c)(1)} LIKE 'hpay%' OR {target.Split("."c)(1)} = '2493'")
        Next
        watcher?.Dispose()
    End Sub

    ' A receipt of 2023-03-02 in business and room 93 (outpatient unless weibgu says otherwise), with the columns of sets; its sn_auto.
    Private Function Receipt(chart As String, number As Long, cash As Double, card As Double, Optional sunapgu As String = "1", Optional weibgu As String = "2",
                             Optional misu As Double = 0, Optional sets As String = "sn_username = 'hpay1'") As Long
        ' Patient share is cash + card + misu, and the total is three times that. For example, a
        ' 10,000 cash receipt has a share of 10,000 and a total of 30,000. Parameters are @p0
        ' chart to @p6 misu in the order passed.
        db.Execute("INSERT INTO cs2002.sn2023 (sn_saup, sn_weibgu, sn_sunapgu, sn_ymd, sn_chart, sn_yuhyung, sn_jinchal, sn_number, sn_cash, sn_card, sn_misukumak, " &
                   "sn_boninkumak, sn_chongkumak, sn_memoment) VALUES ('93', @p5, @p4, '20230302', @p0, '04', '93', @p1, @p2, @p3, @p6, @p2 + @p3 + @p6, 3 * (@p2 + @p3 + @p6), '202303022')",
                   chart, number, cash, card, sunapgu, weibgu, misu)
        ' Read right after the insert on the same connection, which is where LAST_INSERT_ID()
        ' keeps its value.
        Dim auto = CLng(db.Scalar("SELECT LAST_INSERT_ID()"))
        ' The default sets the staff member to hpay1, which the staff filter test relies on.
        db.Execute($"UPDATE cs2002.sn2023 SET {sets} WHERE sn_auto = @p0", auto)
        Return auto
    End Function

    ' The unpaid amount (misu, gubun 0) of receipt snAuto, or with prevAuto its repayment by receipt snAuto, which closes the unpaid one.
    Private Sub Misu(chart As String, snAuto As Long, kumak As Double, rest As Double, Optional prevAuto As Long = 0, Optional cash As Double = 0)
        ' gubun is "0" for an unpaid amount and "2" for a repayment. Both are inpatient rows of
        ' room 93 and start open (ms_end '0').
        db.Execute("INSERT INTO cs2002.misu (ms_chart, ms_snauto, ms_prevauto, ms_gubun, ms_ymd, ms_snymd, ms_fymd, ms_misukumak, ms_restkumak, ms_cash, ms_weibgu, " &
                   "ms_saup, ms_jinchal, ms_yuhyung, ms_end) VALUES (@p0, @p1, @p2, @p3, '20230302', '20230302', '20230302', @p4, @p5, @p6, '1', '93', '93', '04', '0')",
                   chart, snAuto, prevAuto, If(prevAuto = 0, "0", "2"), kumak, rest, cash)
        ' Closes the repaid unpaid row. With prevAuto 0, the "@p0 > 0" condition makes this
        ' statement change nothing.
        db.Execute("UPDATE cs2002.misu SET ms_end = '1' WHERE ms_snauto = @p0 AND ms_gubun = '0' AND @p0 > 0", prevAuto)
    End Sub

    ' Inpatient 93000001 (still in) owes 20,000 and repaid 5,000 of it; inpatient 93000002 (discharged) owes 7,000.
    Private Sub Unpaid()
        ' An inpatient receipt (sunapgu 2) with 20,000 unpaid and no payment.
        Dim owed = Receipt("93000001", 20230300011, 0, 0, "2", "1", 20000)
        Misu("93000001", owed, 20000, 20000)
        ' The repayment receipt (sunapgu 6) pays 5,000 in cash. Its misu row keeps the 20,000 owed
        ' with 15,000 still open.
        Misu("93000001", Receipt("93000001", 20230300012, 5000, 0, "6", "1"), 20000, 15000, owed, 5000)
        Misu("93000002", Receipt("93000002", 20230300013, 0, 0, "2", "1", 7000), 7000, 7000)
        ' 93000001 has no discharge date, while 93000002 was discharged on 03-02. These dates
        ' decide which patient the admitted and discharged filters keep.
        db.Execute("INSERT INTO cs2002.it (it_chart, it_ibymd, it_teymd) VALUES ('93000001', '20230301', ''), ('93000002', '20230201', '20230302')")
    End Sub

    Private Function C(name As String) As Object
        Return form.GetType().GetProperty(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(form)
    End Function

    ' Opens the ledger as the host does (once) and shows item (an index of cmbItem) of business 93 from 2023-03-(fromDay) to 2023-03-02.
    Private Function Search(item As Integer, Optional inpatient As Boolean = False, Optional misuState As String = "RadioButton1", Optional fromDay As Integer = 2) As SheetView
        ' The ledger is opened once per test. Later calls reuse it, so a sort or staff choice made
        ' between calls stays in effect.
        If form Is Nothing Then
            wonmu.SnApp(myCon, WSREC, user)
            Application.DoEvents()
            form = Application.OpenForms.Cast(Of Form)().First(Function(f) f.Name = "FrmSn")
            ' Made once a window is open: under Mono a timer started before the thread's first window never ticks.
            If watcher Is Nothing Then watcher = New DialogWatcher
        End If
        C("cmbItem").SelectedIndex = item
        C(If(inpatient, "optIb", "optWe")).Checked = True
        ' misuState names the radio button to check, for example optJae or optTe.
        C(misuState).Checked = True
        Pick(C("cmbGubun"), "93")
        C("dtiSymd").Value = New Date(2023, 3, fromDay)
        C("EndDate").Value = #3/2/2023#
        C("cmdOK").PerformClick()
        ' The sheet shown after the search depends on the chosen item.
        Return C("ResultSheet").ActiveSheet
    End Function

    Private Shared Sub Pick(combo As ComboBox, start As String)
        ' Selects the first item whose text starts with start. First throws if no item matches.
        combo.SelectedIndex = Enumerable.Range(0, combo.Items.Count).First(Function(i) CStr(combo.Items(i).ToString()).StartsWith(start))
    End Sub

    ' The texts of a sheet's column (by label) down its rows; the texts of a row's columns (by index) joined by "|".
    Private Shared Function Column(sheet As SheetView, label As String) As String()
        ' Finds the column by its label and returns each row's text, summary rows included.
        Return Enumerable.Range(0, sheet.RowCount).Select(Function(r) sheet.Cells(r, sheet.Columns(label).Index).Text).ToArray()
    End Function

    Private Shared Function Row(sheet As SheetView, r As Integer, ParamArray columns() As Integer) As String
        Return String.Join("|", columns.Select(Function(c) sheet.Cells(r, c).Text))
    End Function

    ' Right-clicks a row of the active result sheet and chooses the first entry of the menu that the click sets, if it sets one.
    Private Sub RightClickMenu(r As Integer)
        Dim spread As FpSpread = C("ResultSheet")
        ' Runs the grid's cell-click handler as a right click at column 0 of row r. That handler
        ' may attach a context menu to the grid.
        form.GetType().GetMethod("SprSn_CellClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(form, {spread, New CellClickEventArgs(spread.ActiveSheet, r, 0, 0, 0, MouseButtons.Right, False, False)})
        ' If no menu was attached, ?. skips the click.
        spread.ContextMenuStrip?.Items(0).PerformClick()
    End Sub

    ' Answers the next save dialog with path, or presses OK on the next print dialog.
    Private Sub Answer(Optional path As String = Nothing)
        watcher.OnDialog = Sub(dlg)
                               ' In a single-line If, the statements after the colon also belong
                               ' to Then, so Return happens only when no path was given.
                               If path Is Nothing Then dlg.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick() : Return
                               ' The file-name box is the plain ComboBox whose text has no "*",
                               ' which sets it apart from the file-type box showing patterns.
                               dlg.Controls.OfType(Of ComboBox)().First(Function(x) x.GetType() Is GetType(ComboBox) AndAlso Not x.Text.Contains("*")).Text = path
                               dlg.Controls.OfType(Of Button)().First(Function(b) b.Text = "Save").PerformClick()
                           End Sub
    End Sub

    <Fact>
    Public Sub Ledger_ListsTheDaysReceiptsWithTheSumsPerKind()
        Receipt("93000001", 1, 10000, 0)
        ' A second staff member paying by card, so the kinds and staff can be told apart.
        Receipt("93000002", 2, 0, 5000, sets:="sn_username = 'hpay2'")
        Dim sheet = Search(0)
        Assert.Equal({"93000001-04", "93000002-04"}, Column(sheet, "차트번호").Take(2))
        ' Two receipt rows are followed by day, month, year and overall sums.
        Assert.Equal({"환자일", "환자이", "일    계", "월    계", "년    계", "총    계"}, Column(sheet, "수진자"))
        ' Row 5 is the overall sum: 15,000 share, 10,000 cash, 5,000 card.
        Assert.Equal("15,000|10,000|5,000", Row(sheet, 5, 4, 8, 10))
        ' The labels show amount and count, for example 10,000 from one cash receipt.
        Assert.Equal({"10,000/ 1", "5,000/ 1", "15,000 "}, {C("lblChongCash").Text, C("lblChongCard").Text, C("lblChongSunapKumak").Text})
    End Sub

    <Fact>
    Public Sub Ledger_SortsByCardAndFiltersByStaff()
        Receipt("93000001", 1, 10000, 0)
        Receipt("93000002", 2, 0, 5000, sets:="sn_username = 'hpay2'")
        Search(0)
        ' Sort index 3 puts the card receipt of 93000002 first.
        C("cmbAlign").SelectedIndex = 3
        Assert.Equal({"93000002-04", "93000001-04"}, Column(Search(0), "차트번호").Take(2))
        Pick(C("cmbUser"), "수납일")
        ' Filtered by the first staff member, one receipt remains. The next row is a sum row,
        ' whose chart column shows 10,000.
        Assert.Equal({"93000001-04", "10,000"}, Column(Search(0), "차트번호").Take(2))
    End Sub

    <Fact>
    Public Sub Ledger_AsksForAChartThenFindsThePatientAndShowsOnlyTheirReceipts()
        Receipt("93000001", 1, 10000, 0)
        Receipt("93000002", 2, 0, 5000)
        Search(0)
        C("ChkChartFilter").Checked = True
        ' Filtering by chart with no chart chosen is refused with the one message asserted below.
        C("cmdOK").PerformClick()
        ' The patient search dialog is filled in, its list loaded, and the found patient picked.
        watcher.OnDialog = Sub(dlg)
                               dlg.Controls.Find("SeekText", True).First().Text = "93000002"
                               dlg.GetType().GetMethod("ListLoad", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(dlg, Nothing)
                               CType(dlg.Controls.Find("PickButton", True).First(), Button).PerformClick()
                           End Sub
        C("cmdSearch").PerformClick()
        Assert.Equal("93000002|환자이", C("txtChart").Text & "|" & C("txtSuname").Text)
        ' With the chart filter set, only 93000002's receipt remains, followed by its sum rows.
        Assert.Equal({"93000002-04", "5,000", "5,000"}, Column(Search(0), "차트번호"))
        Assert.Equal({"0/ 0", "5,000/ 1"}, {C("lblChongCash").Text, C("lblChongCard").Text})
        Assert.Equal({"차트번호를 선택하세요.!!!"}, watcher.Messages)
    End Sub

    <Fact>
    Public Sub Ledger_RefusesAUserWithoutTheViewRight()
        user.aSelect = ""
        Search(0)
        Assert.Equal({"해당 사용자(hpay)는 조회 권한이 없습니다." & vbCr & "관리자에게 문의하십시오."}, watcher.Messages)
    End Sub

    <Fact>
    Public Sub Ledger_WithNoBusinessChosenWarnsAndRunsNoSearch()
        Receipt("93000001", 1, 10000, 0)
        Search(0)
        ' With no business chosen, the search warns and leaves the earlier results and labels as
        ' they were.
        C("cmbGubun").SelectedIndex = -1
        C("cmdOK").PerformClick()
        Assert.Equal({"사업자를 확인하세요."}, watcher.Messages)
        Assert.Equal({"93000001-04", "10,000/ 1"}, {Column(C("ResultSheet").ActiveSheet, "차트번호")(0), C("lblChongCash").Text})
        ' A new search with business 93 picked works again.
        Assert.Equal("93000001-04", Column(Search(0), "차트번호")(0))
    End Sub

    <Fact>
    Public Sub TypeSummary_ShowsEachRoomOfEachTypeWithItsSums()
        Receipt("93000001", 1, 10000, 0)
        Receipt("93000002", 2, 0, 5000)
        Search(1, fromDay:=1)
        Dim sheet As SheetView = C("ResultSheet").Sheets(1)
        ' The room row is labelled with the doctor code and name seeded for room 93.
        Dim room = Column(sheet, "진료실").ToList().IndexOf("93 수납의사")
        Assert.Equal("2023 03-01~03-02", sheet.Cells(1, 0).Text)
        ' Totals 45,000 (3 × 15,000) and share 15,000, cash 10,000, card 5,000 and 15,000.
        Assert.Equal("45,000|15,000|10,000|5,000|15,000", Row(sheet, room, 4, 8, 14, 16, 17))
        Assert.Equal("합    계|45,000|15,000|10,000|5,000|15,000", Row(sheet, sheet.RowCount - 1, 1, 4, 8, 14, 16, 17))
    End Sub

    <Fact>
    Public Sub UnpaidLedger_ListsEntriesAndRepaymentsAndKeepsToAdmittedOrDischarged()
        Unpaid()
        Dim entries = Search(2, True)
        ' Rows 0 and 1 are the unpaid amounts, and row 4 is their sum: owed 27,000, repaid 5,000
        ' and 22,000 still open (20,000 − 5,000 + 7,000).
        Assert.Equal({"93000001|20,000|5,000|15,000", "93000002|7,000||7,000", "|27,000|5,000|22,000"}, {0, 1, 4}.Select(Function(r) Row(entries, r, 1, 4, 5, 6)))
        ' The fourth sheet lists repayments with their receipt number.
        Dim payments As SheetView = C("ResultSheet").Sheets(3)
        Assert.Equal({"93000001|5,000|5,000|5,000|20230300012", "|5,000|5,000|5,000|"}, {0, 3}.Select(Function(r) Row(payments, r, 1, 4, 5, 12, 16)))
        ' optJae keeps the patient still admitted, and optTe below keeps the discharged one. Blank
        ' sum rows are filtered out before comparing.
        Assert.Equal({"93000001"}, Column(Search(2, True, "optJae"), "차트번호").Where(Function(t) t <> ""))
        Assert.Equal({"93000002"}, Column(Search(2, True, "optTe"), "차트번호").Where(Function(t) t <> ""))
    End Sub

    <Fact>
    Public Sub CurrentUnpaid_SumsWhatEachPatientStillOwes()
        Unpaid()
        ' 93000001 still owes 20,000 − 5,000 = 15,000, and 93000002 owes 7,000.
        Assert.Equal({"93000001|보험|환자일|15,000", "93000002|보험|환자이|7,000"}, {0, 1}.Select(Function(r) Row(Search(3, True), r, 0, 1, 2, 3)))
        Dim discharged = Search(3, True, "optTe")
        Assert.Equal({"93000002|7,000"}, Enumerable.Range(0, discharged.RowCount).Select(Function(r) Row(discharged, r, 0, 3)))
    End Sub

    <Fact>
    Public Sub ReasonList_ListsTheUnpaidReceiptsByReasonWithTheirSums()
        ' The reason's name shown in the list comes from this kt row.
        db.Execute("INSERT INTO cs2002.kt (kt_code, kt_myung) VALUES ('2493', '보호자부재')")
        Receipt("93000001", 1, 4000, 0, misu:=6000, sets:="sn_misusayu = '93', sn_username = 'hpay1'")
        Receipt("93000002", 2, 1000, 0, misu:=2000, sets:="sn_misusayu = '93'")
        Dim sheet = Search(4)
        ' The date and reason appear on the first row of the group only.
        Assert.Equal({"2023-03-02|보호자부재|93000001|환자일|6,000|4,000", "||93000002|환자이|2,000|1,000"}, {0, 1}.Select(Function(r) Row(sheet, r, 0, 1, 3, 5, 9, 10)))
        ' Sums: unpaid 6,000 + 2,000 = 8,000, cash 4,000 + 1,000 = 5,000, and share 10,000 + 3,000
        ' = 13,000.
        Assert.Equal({"♠ 일합계|8,000|5,000|13,000", "♣ 총합계|8,000|5,000|13,000"}, {2, sheet.RowCount - 1}.Select(Function(r) Row(sheet, r, 3, 9, 10, 17)))
    End Sub

    <Fact>
    Public Sub BankLedger_ListsTheTransfersOfTheReceipts()
        Dim auto = Receipt("93000001", 1, 30000, 0, sets:="sn_tongyn = 'Y'")
        ' The transfer is dated the day before the receipt, so the row below shows both dates.
        db.Execute("INSERT INTO cs2002.tongjang (tj_snauto, tj_chart, tj_ymd, tj_inkumak, tj_inname, tj_bank, tj_account, tj_accname) VALUES (@p0, '93000001', '20230301', 30000, '보호자', '한국은행', '93-1', '환자일')", auto)
        Dim sheet = Search(5)
        Assert.Equal("2023-03-01|2023-03-02|93000001-04|환자일|30,000|보호자|한국은행", Row(sheet, 0, 0, 1, 2, 3, 4, 5, 6))
        Assert.Equal("♣ 총합계|1 건|30,000", Row(sheet, sheet.RowCount - 1, 0, 3, 4))
    End Sub

    <Fact>
    Public Sub GroupedReceipt_OpensTheListOfItsReceipts()
        ' Both receipts share a group number, and the second is hidden by sn_etc6 '1'.
        Receipt("93000001", 1, 10000, 0, sets:="sn_num1 = '93001', sn_num2 = '2'")
        Receipt("93000001", 2, 3000, 0, sets:="sn_num1 = '93001', sn_num2 = '2', sn_etc6 = '1'")
        Search(0)
        Dim listed As New List(Of String)
        watcher.OnDialog = Sub(dlg)
                               Dim sheet = CType(dlg.Controls.Find("sprList", True).First(), FpSpread).Sheets(0)
                               ' The list dialog shows both receipts of the group, the hidden one
                               ' included, with their numbers and amounts.
                               listed.AddRange(Enumerable.Range(0, sheet.RowCount).Select(Function(r) Row(sheet, r, 1, 7)))
                               dlg.Close()
                           End Sub
        RightClickMenu(0)
        Assert.Equal({"1|10,000", "2|3,000"}, listed)
    End Sub

    <Fact>
    Public Sub GroupedReceipt_HiddenLastStillClosesTheDayAndMonth()
        Receipt("93000001", 1, 10000, 0, sets:="sn_num1 = '93001', sn_num2 = '2'")
        Receipt("93000001", 2, 3000, 0, sets:="sn_num1 = '93001', sn_num2 = '2', sn_etc6 = '1'")
        ' The hidden receipt gets no row of its own, but the day and month sums still follow.
        Assert.Equal({"환자일", "일    계", "월    계", "년    계", "총    계"}, Column(Search(0), "수진자"))
    End Sub

    <Fact>
    Public Sub GroupedReceipt_HiddenDepositsAllGoOnTheNextShownRow()
        For Each amount In {10000, 20000}
            ' Numbers 1 and 2 come from amount \ 10000. Each hidden receipt has a deposit.
            Dim auto = Receipt("93000001", amount \ 10000, 0, 0, sets:="sn_num1 = '93001', sn_etc6 = '1'")
            db.Execute("INSERT INTO cs2002.tongjang (tj_snauto, tj_chart, tj_ymd, tj_inkumak) VALUES (@p0, '93000001', '20230302', @p1)", auto, amount)
        Next
        Receipt("93000001", 3, 0, 0, sets:="sn_num1 = '93002'")
        ' The first shown receipt carries both hidden deposits: 10,000 + 20,000 = 30,000.
        Assert.Equal("30,000", Column(Search(0), "통장입금")(0))
    End Sub

    <Fact>
    Public Sub Ledger_PrintsSavesToExcelAndKeepsTheScreenLayout()
        Receipt("93000001", 1, 10000, 0)
        Search(0)
        Printed(Sub() C("cmdPrint").PerformClick(), 30)
        ' Presses OK on the printer dialog that cmdPrinter opens.
        Answer()
        Printed(Sub() C("cmdPrinter").PerformClick(), 30)
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), "hpay_ledger.xlsx")
        IO.File.Delete(path)
        Answer(path)
        C("cmdExcel").PerformClick()
        Assert.True(IO.File.Exists(path))
        Assert.Equal({"출력하시겠습니까?", "엑셀저장하시겠습니까?", "저장되었습니다."}, watcher.Messages)
        ' The layout file is expected under the local application data folder.
        Dim layout = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "pelnodex", "layout", "FrmSnLayoutKey20250513.txt")
        For Each item In {"btn화면저장", "btn화면초기화"}
            C(item).GetType().GetMethod("RaiseClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(C(item), Nothing)
            ' Saving the screen layout creates the file, and resetting it removes the file again.
            Assert.Equal(item = "btn화면저장", IO.File.Exists(layout))
        Next
    End Sub

    <Fact>
    Public Sub CodeList_SearchesByChosenCodesPrintsAndSaves()
        Dim auto = Receipt("93000001", 1, 10000, 0)
        ' Three lines of one receipt: 93A for 6,000, 93B for 4,000 and 93C for 100. Only 93A and
        ' 93B get yj rows.
        db.Execute("INSERT INTO cs2002.sl2023 (sl_snauto, sl_seq, sl_gu, sl_yscode, sl_ysmyung, sl_ilto, sl_haesu, sl_chongto, sl_danga, sl_kumak) VALUES " &
                   "(@p0, 1, '1', '93A', '검사일', 1, 1, 2, 3000, 6000), (@p0, 2, '2', '93B', '주사이', 1, 1, 1, 4000, 4000), (@p0, 3, '3', '93C', '약삼', 1, 1, 1, 100, 100)", auto)
        db.Execute("INSERT INTO cs2002.yj (ys_code, jk_kormyung) VALUES ('93A', '검사일'), ('93B', '주사이')")
        Search(0)
        C("btnBigup").PerformClick()
        Dim list = Application.OpenForms.Cast(Of Form)().First(Function(f) f.Name = "FrmSnSunapBigupList")
        Dim B = Function(name As String) list.Controls.Find(name, True).First()
        Pick(B("cmbSaup"), "93")
        CType(B("dtpSymd"), DateTimePicker).Value = #3/2/2023#
        CType(B("dtpEymd"), DateTimePicker).Value = #3/2/2023#
        Dim sheet = CType(B("sprList"), FpSpread).Sheets(0)
        CType(B("cmdSearch"), Button).PerformClick()
        ' Row 4 holds the sum 10,000, which is 6,000 + 4,000.
        Assert.Equal({"93A|6,000", "93B|4,000", "|10,000"}, {0, 1, 4}.Select(Function(r) Row(sheet, r, 6, 15)))
        For Each code In {"", "93b"}
            ' Each pass opens the code entry through the button inside txtCodes. Cancel must leave
            ' it empty, and OK with "93b" must store it upper-cased and quoted.
            B("txtCodes").Controls.OfType(Of Button).First().PerformClick()
            B("txtInput").Text = code
            B("txtInput").GetType().GetMethod("OnKeyDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(B("txtInput"), {New KeyEventArgs(Keys.Enter)})
            CType(B(If(code = "", "btnCancel", "btnOk")), Button).PerformClick()
            Assert.Equal(If(code = "", "", "'93B'"), B("txtCodes").Text)
        Next
        CType(B("cmdSearch"), Button).PerformClick()
        ' With 93B chosen, only its line and a 4,000 sum remain.
        Assert.Equal({"93B|4,000", "|4,000"}, {0, 3}.Select(Function(r) Row(sheet, r, 6, 15)))
        Printed(Sub() CType(B("cmdPrint"), Button).PerformClick(), 30)
        Answer()
        Printed(Sub() CType(B("cmdPrintSet"), Button).PerformClick(), 30)
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), "hpay_codes.xlsx")
        IO.File.Delete(path)
        Answer(path)
        CType(B("cmdExcel"), Button).PerformClick()
        Assert.True(IO.File.Exists(path))
        CType(B("dtpSymd"), DateTimePicker).Value = #3/3/2023#
        CType(B("cmdSearch"), Button).PerformClick()
        ' The start date after the end date is refused. No print confirmation is expected on this
        ' screen.
        Assert.Equal({"저장되었습니다.", "시작일자가 종료일자보다 큽니다.!!"}, watcher.Messages)
    End Sub

    <Fact>
    Public Sub UnpaidEntry_IsDeletedOnlyWhenNothingWasRepaid()
        Unpaid()
        Search(2, True)
        ' Row 0 is 93000001, whose unpaid amount has a repayment, so the deletion is refused. Row
        ' 1 (93000002) has none and is deleted together with its receipt.
        RightClickMenu(0)
        RightClickMenu(1)
        ' The two Scalar results are added late-bound, so a count of zero means the misu and
        ' receipt rows are both gone.
        Assert.Equal(0L, db.Scalar("SELECT COUNT(*) FROM cs2002.misu WHERE ms_chart = '93000002'") + db.Scalar("SELECT COUNT(*) FROM cs2002.sn2023 WHERE sn_chart = '93000002'"))
        Assert.Equal({"93000001"}, Column(C("ResultSheet").ActiveSheet, "차트번호").Where(Function(t) t <> ""))
        Assert.Equal({"해당 미수건에 대한 미수수납자료가 존재합니다.!!" & vbCrLf & vbCrLf & " 미수수납자료를 취소하시고 작업하셔야 합니다.!!", "미수 발생 내역이 삭제 되었습니다."}, watcher.Messages)
    End Sub

    <Fact>
    Public Sub UnpaidPayment_IsDeletedOnlyWhenNoCashOrCardApprovalStands()
        Unpaid()
        ' Cash and card approvals on the repayment receipt's number, not cancelled (ca_cancel
        ' '0').
        Dim approval = "INSERT INTO cs2002.{0} (ca_chart, ca_ymd, ca_saup, ca_jinchal, ca_yuhyung, ca_sunapgu, ca_weibgu, ca_number, ca_cancel) VALUES ('93000001', '20230302', '93', '93', '04', '6', '1', '20230300012', '{1}')"
        db.Execute(String.Format(approval, "cash", "0"))
        db.Execute(String.Format(approval, "card", "0"))
        Search(2, True)
        ' Sheet 3 lists the repayments, so the menu acts on the 5,000 repayment.
        C("ResultSheet").ActiveSheetIndex = 3
        ' Refused while the cash approval stands, then refused again while the card approval
        ' stands, and deleted once both are cancelled.
        RightClickMenu(0)
        db.Execute("UPDATE cs2002.cash SET ca_cancel = '1' WHERE ca_chart = '93000001'")
        RightClickMenu(0)
        db.Execute("UPDATE cs2002.card SET ca_cancel = '1' WHERE ca_chart = '93000001'")
        RightClickMenu(0)
        ' The repayment's misu row is gone, and the unpaid row it had closed is open again (ms_end
        ' '0').
        Assert.Equal("0", db.Scalar("SELECT GROUP_CONCAT(ms_end) FROM cs2002.misu WHERE ms_chart = '93000001'"))
        Assert.Equal(1L, db.Scalar("SELECT COUNT(*) FROM cs2002.sn2023 WHERE sn_chart = '93000001'"))
        Assert.Equal({"현금승인된 데이터입니다.!!!!" & vbCrLf & "승인취소후 삭제하세요!!!!", "카드승인된 데이터입니다.!!!!" & vbCrLf & "카드 승인 취소후 삭제하세요!!!!", "미수 수납내역이 삭제 되었습니다."}, watcher.Messages)
    End Sub
End Class
