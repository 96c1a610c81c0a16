Imports System.Reflection
Imports pelnodexModCommon.modCommon
Imports pelnodexVarSetup.clsVarSetup
Imports welvaVik
Imports FarPoint.Win.Spread

' The payment certificate (frmPayList) opened through clsWonmu.JinapLoad as the host opens it, for patients 95000001 and
' 95000002 of business 01 (who share a telephone), with the receipts of 2024 (sn2024) that each test seeds and removes.
<Collection("Database")>
Public Class PayListTests
    Implements IDisposable

    Private ReadOnly db As DatabaseFixture
    ''' <summary>
    ''' One watcher per test: it starts in the constructor, answers every message box the test
    ''' raises, and collects their texts for the assertions.
    ''' </summary>
    Private ReadOnly watcher As New DialogWatcher
    ''' <summary>
    ''' Set by Open; C reads controls from it, so each test calls Open before C.
    ''' </summary>
    Private form As Form

    Public Sub New(fixture As DatabaseFixture)
        db = fixture
        ' Receipts are stored in one table per year, created from the template; IF NOT EXISTS
        ' keeps later runs from failing.
        db.Execute("CREATE TABLE IF NOT EXISTS cs2002.sn2024 LIKE tabletemplate.sunap_sn")
        db.Execute("CREATE TABLE IF NOT EXISTS cs2002.sn2025 LIKE tabletemplate.sunap_sn")
        ' Removes leftovers of an interrupted run before seeding.
        Clean()
        db.Execute("INSERT INTO cs2002.doctor (doctor_code, doctor_saup, doctor_kwamok, doctor_ymd, doctor_jungji) VALUES ('hps1', '01', '01', '20000101', '')")
        ' Same telephone on both charts: the search test expects both in the family list. The
        ' second jumin is shown as "100101-3******".
        db.Execute("INSERT INTO cs2002.wj (wj_chart, wj_suname, wj_jumin, wj_tel) VALUES ('95000001', '납입일', '8001011234567', '02-951-0001'), ('95000002', '납입이', '1001013234567', '02-951-0001')")
        ' bh_kwange 1 and 3 are shown as "본  인" and "  자  " in the family list.
        db.Execute("INSERT INTO cs2002.bh (bh_chart, bh_chymd, bh_kwange) VALUES ('95000001', '20240101', '1'), ('95000002', '20240101', '3')")
    End Sub

    Private Sub Clean()
        For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Name = "frmPayList").ToList()
            f.Close()
        Next
        ' The wj entry also removes 00095001, the padded chart one test inserts.
        For Each target In {"doctor WHERE doctor_code = 'hps1'", "wj WHERE wj_chart LIKE '950000%' OR wj_chart = '00095001'", "bh WHERE bh_chart LIKE '950000%'", "sn2024 WHERE sn_chart LIKE '950000%'",
                            "sn2025 WHERE sn_chart LIKE '950000%'", "programlog WHERE pl_user = 'hps'"}
            db.Execute("DELETE FROM cs2002." & target)
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Clean()
        watcher.Dispose()
    End Sub

    ' A receipt of business 01 for chart on ymd (period fymd~lymd, outpatient "2" unless weibgu says otherwise).
    Private Sub Receipt(chart As String, ymd As String, chong As Double, bon As Double, cash As Double, card As Double,
                        Optional weibgu As String = "2", Optional sunapgu As String = "1", Optional fymd As String = "", Optional sets As String = "sn_etc6 = ''")
        ' The year table comes from ymd, so "20250105" goes to sn2025. sn_chungkumak is chong −
        ' bon, so 50000 and 20000 store 30000. sn_lymd is ymd, and sn_fymd is fymd when given,
        ' else ymd.
        db.Execute($"INSERT INTO cs2002.sn{Left(ymd, 4)} (sn_saup, sn_saupno, sn_weibgu, sn_sunapgu, sn_ymd, sn_fymd, sn_lymd, sn_chart, sn_yuhyung, sn_chongkumak, sn_chungkumak, " &
                   "sn_boninkumak, sn_cash, sn_card) VALUES ('01', '123-45-67890', @p0, @p1, @p2, @p3, @p2, @p4, '04', @p5, @p5 - @p6, @p6, @p7, @p8)",
                   weibgu, sunapgu, ymd, If(fymd = "", ymd, fymd), chart, chong, bon, cash, card)
        ' LAST_INSERT_ID on the same connection picks the row just inserted, so sets changes only
        ' this receipt.
        db.Execute($"UPDATE cs2002.sn{Left(ymd, 4)} SET {sets} WHERE sn_auto = LAST_INSERT_ID()")
    End Sub

    Private Function C(name As String) As Object
        ' Reads a form member by name through reflection, public or not. It returns Object, so
        ' callers reach .Text, .Checked or .Sheets late-bound.
        Return form.GetType().GetProperty(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(form)
    End Function

    ' Opens the certificate as the host does, with a code (chart and insurance type) when given.
    Private Sub Open(Optional code As String = "9500000104")
        ' Last takes the newest frmPayList, in case an earlier one is still open.
        Call New clsWonmu().JinapLoad(myCon, WSREC, WKSREC, New userRecord With {.ID = "hps"}, code)
        Application.DoEvents()
        form = Application.OpenForms.Cast(Of Form)().Last(Function(f) f.Name = "frmPayList")
    End Sub

    ' Lists the payments of 2024 of the kind chosen (optAll, optIb or optWe).
    Private Function List(Optional kind As String = "optAll", Optional symd As Date = #1/1/2024#, Optional eymd As Date = #12/31/2024#) As SheetView
        ' Kind and dates are set before cmdStart, and the search reads them then.
        C(kind).Checked = True
        C("dtpSymd").Value = symd
        C("dtpEymd").Value = eymd
        C("cmdStart").PerformClick()
        Return C("sprPayList").Sheets(0)
    End Function

    ' The rows of a sheet, their cells from column first to last joined by "|", the rows by "/".
    Private Shared Function Rows(sheet As SheetView, Optional first As Integer = 0, Optional last As Integer = 10) As String
        ' For example, first 0 and last 1 turn an inpatient row into "2024.12.01~2024.12.05|입원";
        ' empty cells stay empty between the bars.
        Return String.Join("/", Enumerable.Range(0, sheet.RowCount).Select(Function(r) String.Join("|", Enumerable.Range(first, last - first + 1).Select(Function(c) sheet.Cells(r, c).Text))))
    End Function

    <Fact>
    Public Sub JinapLoad_ListsThePatientsPaymentsOfThePeriodWithTheirTotal()
        Receipt("95000001", "20240310", 50000, 20000, 5000, 15000)
        Receipt("95000001", "20240305", 300000, 100000, 100000, 0, "1", fymd:="20240301")
        Open()
        ' The resident number is shown masked after its seventh digit.
        Assert.Equal({"납입일", "800101-1******"}, {C("txtSuname").Text, C("txtJumin").Text})
        Dim sheet = List()
        ' The 계 row adds both receipts: 300,000 + 50,000 = 350,000 total, 15,000 card, and 100,000
        ' + 5,000 = 105,000 in the last column.
        Assert.Equal("2024.03.01~2024.03.05|입원|300,000|200,000|100,000|||100,000|||100,000/" &
                     "2024.03.10|외래|50,000|30,000|20,000|||20,000|15,000||5,000/" &
                     "계||350,000|230,000|120,000|||120,000|15,000||105,000", Rows(sheet, 0, 10))
        ' The labels carry the same totals as the 계 row, next to the receipt's business number.
        Assert.Equal({"123-45-67890", "웰바병원", "350,000", "105,000"}, {C("txtSaupNO").Text, C("txtSangho").Text, C("lblChong").Text, C("lblCash").Text})
    End Sub

    <Fact>
    Public Sub Find_PicksThePatientAndListsThoseSharingHisTelephone()
        ' Answers the patient search: it types the name, runs the private ListLoad by reflection,
        ' and presses PickButton.
        watcher.OnDialog = Sub(dlg)
                               dlg.Controls.Find("SeekText", True).First().Text = "납입일"
                               dlg.GetType().GetMethod("ListLoad", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(dlg, Nothing)
                               CType(dlg.Controls.Find("PickButton", True).First(), Button).PerformClick()
                           End Sub
        Open("")
        C("cmdFind").PerformClick()
        Assert.Equal({"95000001", "납입일"}, {C("txtChart").Text, C("txtSuname").Text})
        List()
        ' The family list shows both charts that share the telephone, with their relation and
        ' masked numbers.
        Assert.Equal("95000001|납입일|본  인|800101-1******/95000002|납입이|  자  |100101-3******", Rows(C("Spr").Sheets(0), 0, 3))
        ' Exactly one message box appears during the whole test.
        Assert.Equal({"자료가 없습니다."}, watcher.Messages)
    End Sub

    <Fact>
    Public Sub ChartEnter_PadsTheNumberAndFindsThePatient()
        db.Execute("INSERT INTO cs2002.wj (wj_chart, wj_suname, wj_jumin) VALUES ('00095001', '납입삼', '9001011234567')")
        Open("")
        C("txtChart").Text = "95001"
        ' Sends Enter through the protected OnKeyDown by reflection; the five typed digits are
        ' padded to the eight-digit chart 00095001.
        C("txtChart").GetType().GetMethod("OnKeyDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(C("txtChart"), {New KeyEventArgs(Keys.Enter)})
        Assert.Equal({"00095001", "납입삼"}, {C("txtChart").Text, C("txtSuname").Text})
        Assert.Empty(watcher.Messages)
    End Sub

    <Fact>
    Public Sub SaupLeave_TakesTheBusinessOfTheCodeTypedWithOrWithoutItsNameAndRefusesACodePastTheList()
        Open()
        Dim saup As ComboBox = C("cmbSaup")
        ' Leave is raised by reflection for each text. "양방 / 01" and "01" both become "양방 / 01
        ' 사업자"; the code built from the item count is expected to be cleared.
        For Each typed In {"양방 / 01", "01", "양방 / " & Format(saup.Items.Count, "00")}
            saup.Text = typed
            saup.GetType().GetMethod("OnLeave", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(saup, {EventArgs.Empty})
            Assert.Equal(If(typed.EndsWith("01"), "양방 / 01 사업자", ""), saup.Text)
        Next
        saup.Text = "양방"
        C("cmdStart").PerformClick()
        ' The first message comes from leaving with the refused code; the second from searching
        ' with only "양방" in the box.
        Assert.Equal({"사업자코드를 잘못 입력하셨습니다.!!", "사업자를 잘못 입력하였습니다.!!"}, watcher.Messages)
    End Sub

    <Fact>
    Public Sub Start_KeepsToTheKindChosenAndToThePeriodAcrossYears()
        Receipt("95000001", "20241205", 300000, 100000, 100000, 0, "1", fymd:="20241201")
        Receipt("95000001", "20241210", 50000, 20000, 20000, 0)
        Receipt("95000001", "20250105", 10000, 3000, 3000, 0)
        Receipt("95000001", "20250305", 10000, 3000, 3000, 0)
        Open()
        ' With optIb only the December inpatient stay is listed, although the period runs into
        ' 2025.
        Assert.Equal("2024.12.01~2024.12.05|입원/계|", Rows(List("optIb", #12/1/2024#, #1/31/2025#), 0, 1))
        ' With optWe the outpatient receipts of both year tables are listed; the one on 2025-03-05
        ' falls outside the period.
        Assert.Equal("2024.12.10|외래/2025.01.05|외래/계|", Rows(List("optWe", #12/1/2024#, #1/31/2025#), 0, 1))
    End Sub

    <Fact>
    Public Sub Start_RefusesAnEmptyChartAReversedPeriodAndAnUnknownPatient()
        Receipt("95000001", "20240310", 50000, 20000, 20000, 0)
        Open("")
        List()
        C("txtChart").Text = "95000001"
        List(symd:=#12/31/2024#, eymd:=#1/1/2024#)
        C("txtChart").Text = "95009999"
        List()
        ' One message per refused search, in order: empty chart, reversed period, chart without a
        ' patient row.
        Assert.Equal({"차트번호가 없습니다.!!", "시작일자가 종료일자보다 큽니다.!!", "인적사항이 없습니다. 확인하세요."}, watcher.Messages)
        C("txtChart").Text = "95000001"
        ' The receipt row and the 계 row.
        Assert.Equal(2, List().RowCount)
    End Sub

    <Fact>
    Public Sub Start_TakesTheExcludedAmountOffAndARefundOffTheCash()
        Receipt("95000001", "20240310", 50000, 20000, 5000, 15000, sets:="sn_kumak1 = 8000")
        Receipt("95000001", "20240312", 0, 0, 5000, 0, sunapgu:="5")
        Open()
        Dim sheet = List()
        ' sn_kumak1 8,000 comes off: 50,000 − 8,000 = 42,000 and 20,000 − 8,000 = 12,000, with
        ' 8,000 shown in the last column. The refund (sunapgu 5) is marked "(환불)" with −5,000.
        Assert.Equal("2024.03.10|외래|42,000|30,000|12,000|||12,000|12,000|||||8,000/" &
                     "2024.03.12(환불)|외래|||||||||-5,000|||/" &
                     "계||42,000|30,000|12,000|||12,000|12,000||-5,000|||8,000", Rows(sheet, 0, 13))
        ' The refund amount is shown in red.
        Assert.Equal(Color.Red, sheet.Cells(1, 5).ForeColor)
    End Sub

    <Fact>
    Public Sub Print_PrintsTheCertificateAndClearsTheForm()
        Receipt("95000001", "20240310", 50000, 20000, 20000, 0)
        Open()
        List()
        Printed(Sub() C("cmdPrint").PerformClick())
        ' After printing, the chart and the list are cleared.
        Assert.Equal({"", "0"}, {C("txtChart").Text, CStr(C("sprPayList").Sheets(0).RowCount)})
        C("cmdPrint").PerformClick()
        ' A second print with nothing listed is refused with this message.
        Assert.Equal({"인쇄할 데이터가 존재하지 않습니다."}, watcher.Messages)
    End Sub

    <Fact>
    Public Sub PreviewAndPrintSetup_ShowAndPrintTheCertificateAndCancelClears()
        Receipt("95000001", "20240310", 50000, 20000, 20000, 0)
        Open()
        List()
        Dim shown As String = ""
        watcher.OnDialog = Sub(dlg)
                               shown = dlg.GetType().Name
                               ' The preview control is refreshed before the dialog closes, and
                               ' the test then expects pList to report one page.
                               CType(dlg, PrintPreviewDialog).PrintPreviewControl.Refresh()
                               dlg.Close()
                           End Sub
        C("cmdPreview").PerformClick()
        Assert.Equal("PrintPreviewDialog", shown)
        Assert.Equal(1, form.GetType().GetField("pList", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(form).nPage)
        ' The print setup dialog is answered with its OK button.
        watcher.OnDialog = Sub(dlg) dlg.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
        Printed(Sub() C("cmdPrintSet").PerformClick())
        C("cmdCancel").PerformClick()
        ' Cancel clears the name, the total and the list.
        Assert.Equal({"", "", "0"}, {C("txtSuname").Text, C("lblChong").Text, CStr(C("sprPayList").Sheets(0).RowCount)})
    End Sub
End Class
