Imports System.Reflection
Imports pelnodexModCommon.modCommon
Imports pelnodexVarSetup.clsVarSetup
Imports welvaVik

' The payment ledger (PaymentForm, "FrmSn") opened through clsWonmu.SnApp as the host opens it, on business 93
' (room 93), with receipts of 2 March 2023 that each test seeds in sn2023 and removes.
<Collection("Database")>
Public Class PaymentTests
    Implements IDisposable

    Private ReadOnly db As DatabaseFixture
    Private ReadOnly wonmu As New clsWonmu
    Private ReadOnly user As New userRecord With {.ID = "hpay", .Name = "수납담당", .aSelect = "1", .aPrint = "1"}
    Private ReadOnly watcher As New DialogWatcher
    Private form As Form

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
        For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Name = "FrmSn" OrElse x.Name = "FrmSnSunapBigupList").ToList()
            f.Close()
        Next
        db.Execute("DELETE FROM cs2002.doctor WHERE doctor_saup = '93'")
        db.Execute("DELETE FROM cs2002.member WHERE user_id LIKE 'hpay%'")
        For Each t In {"wj_chart", "misu.ms_chart", "tongjang.tj_chart", "cash.ca_chart", "it.it_chart", "sn2023.sn_chart"}
            Dim table = If(t.Contains("."), t.Split("."c)(0), "wj")
            db.Execute($"DELETE FROM cs2002.{table} WHERE {t.Split("."c).Last()} LIKE '93%'")
        Next
    End Sub

    ' A receipt of 2023-03-02 in business 93, room 93 (outpatient unless weibgu says otherwise); its sn_auto.
    Private Function Receipt(chart As String, number As Long, userId As String, cash As Double, card As Double, Optional sunapgu As String = "1",
                             Optional weibgu As String = "2", Optional misu As Double = 0, Optional extra As String = "") As Long
        db.Execute("INSERT INTO cs2002.sn2023 (sn_saup, sn_weibgu, sn_sunapgu, sn_ymd, sn_chart, sn_yuhyung, sn_jinchal, sn_number, sn_cash, sn_card, " &
                   "sn_misukumak, sn_boninkumak, sn_chongkumak, sn_username, sn_memoment, sn_misusayu, sn_etc6) VALUES ('93', @p5, @p4, '20230302', @p0, '04', '93', @p1, @p2, @p3, " &
                   "@p7, @p2 + @p3 + @p7, 3 * (@p2 + @p3 + @p7), @p6, '202303022', @p8, '')", chart, number, cash, card, sunapgu, weibgu, userId, misu, extra)
        Return CLng(db.Scalar("SELECT LAST_INSERT_ID()"))
    End Function

    ' A misu row of 2023-03-02: the unpaid entry (gubun 0) of receipt snAuto, or with prevAuto its repayment by receipt snAuto.
    Private Sub Misu(chart As String, snAuto As Long, kumak As Double, rest As Double, Optional prevAuto As Long = 0, Optional cash As Double = 0)
        db.Execute("INSERT INTO cs2002.misu (ms_chart, ms_suname, ms_snauto, ms_prevauto, ms_gubun, ms_ymd, ms_snymd, ms_fymd, ms_misukumak, ms_restkumak, ms_cash, " &
                   "ms_weibgu, ms_saup, ms_jinchal, ms_yuhyung, ms_end) VALUES (@p0, '', @p1, @p2, @p3, '20230302', '20230302', '20230302', @p4, @p5, @p6, '1', '93', '93', '04', '0')",
                   chart, snAuto, prevAuto, If(prevAuto = 0, "0", "1"), kumak, rest, cash)
    End Sub

    Private Function C(name As String) As Object
        Return form.GetType().GetProperty(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(form)
    End Function

    ' Opens the ledger as the host does, shows item (an index of cmbItem) of business 93 for 2023-03-02.
    Private Function Search(item As Integer, Optional inpatient As Boolean = False, Optional misuState As String = "RadioButton1") As FarPoint.Win.Spread.SheetView
        If form Is Nothing Then
            wonmu.SnApp(myCon, WSREC, user)
            Application.DoEvents()
            form = Application.OpenForms.Cast(Of Form)().First(Function(f) f.Name = "FrmSn")
        End If
        C("cmbItem").SelectedIndex = item
        C(If(inpatient, "optIb", "optWe")).Checked = True
        C(misuState).Checked = True
        Dim gubun = C("cmbGubun")
        gubun.SelectedIndex = Enumerable.Range(0, gubun.Items.Count).First(Function(i) CStr(gubun.Items(i)).StartsWith("93"))
        C("dtiSymd").Value = #3/2/2023#
        C("EndDate").Value = #3/2/2023#
        C("cmdOK").PerformClick()
        Return C("ResultSheet").ActiveSheet
    End Function

    ' The texts of a sheet's column (by label) down its rows.
    Private Shared Function Column(sheet As FarPoint.Win.Spread.SheetView, label As String) As String()
        Return Enumerable.Range(0, sheet.RowCount).Select(Function(r) sheet.Cells(r, sheet.Columns(label).Index).Text).ToArray()
    End Function

    <Fact>
    Public Sub LedgerListsTheDaysReceiptsWithTheirSums()
        Receipt("93000001", 1, "hpay1", 10000, 0)
        Receipt("93000002", 2, "hpay2", 0, 5000)
        Dim sheet = Search(0)
        Assert.Equal({"93000001-04", "93000002-04"}, Column(sheet, "차트번호").Take(2))
        Assert.Equal({"환자일", "환자이"}, Column(sheet, "수진자").Take(2))
        Assert.Equal("10,000/ 1", C("lblChongCash").Text)
        Assert.Equal("5,000/ 1", C("lblChongCard").Text)
        Assert.Equal("15,000 ", C("lblChongSunapKumak").Text)
    End Sub

    <Fact>
    Public Sub LedgerFiltersByStaffAndSortsByCard()
        Receipt("93000001", 1, "hpay1", 10000, 0)
        Receipt("93000002", 2, "hpay2", 0, 5000)
        Search(0)
        C("cmbAlign").SelectedIndex = 3
        Dim sheet = Search(0)
        Assert.Equal({"93000002-04", "93000001-04"}, Column(sheet, "차트번호").Take(2))
        Dim users = C("cmbUser")
        users.SelectedIndex = Enumerable.Range(0, users.Items.Count).First(Function(i) CStr(users.Items(i)).EndsWith("hpay1"))
        sheet = Search(0)
        Assert.Equal("93000001-04", Column(sheet, "차트번호")(0))
        Assert.Equal("1", Column(sheet, "NO")(1))
    End Sub

    <Fact>
    Public Sub TypeSummaryShowsEachRoomWithItsSums()
        Receipt("93000001", 1, "hpay1", 10000, 0)
        Receipt("93000002", 2, "hpay2", 0, 5000)
        Dim sheet = Search(1)
    End Sub

    <Fact>
    Public Sub Scratch()
        Dim a = Receipt("93000001", 1, "hpay1", 10000, 0)
        db.Execute("INSERT INTO cs2002.sl2023 (sl_snauto, sl_seq, sl_gu, sl_yscode, sl_ysmyung, sl_wecode, sl_ilto, sl_haesu, sl_chongto, sl_danga, sl_kumak) VALUES " &
                   "(@p0, 1, '1', '93A', '검사일', '1', 1, 1, 2, 3000, 6000), (@p0, 2, '2', '93B', '주사이', '1', 1, 1, 1, 4000, 4000), (@p0, 3, '3', '93C', '약삼', '1', 1, 1, 1, 100, 100)", a)
        db.Execute("INSERT INTO cs2002.yj (ys_code, jk_kormyung) VALUES ('93A', '검사일'), ('93B', '주사이')")
        Search(0)
        C("btnBigup").PerformClick()
        Application.DoEvents()
        Dim bigup = Application.OpenForms.Cast(Of Form)().First(Function(f) f.Name = "FrmSnSunapBigupList")
        Dim B = Function(n As String) bigup.Controls.Find(n, True).First()
        Dim saup = CType(B("cmbSaup"), ComboBox)
        saup.SelectedIndex = Enumerable.Range(0, saup.Items.Count).First(Function(k) CStr(saup.Items(k)).StartsWith("93"))
        CType(B("dtpSymd"), DateTimePicker).Value = #3/2/2023#
        CType(B("dtpEymd"), DateTimePicker).Value = #3/2/2023#
        Dim args As Object() = {"93000001", "", ""}
        bigup.GetType().GetMethod("injukSeek", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(bigup, args)
        Console.WriteLine("INJUK [" & CStr(args(1)).Length & "] [" & args(2) & "]")
        Dim dtx = My_SELECT(myCon, " SELECT wj_suname, " & Decryptsql("wj_jumin", "wj_jumin") & " FROM wj WHERE wj_chart = '93000001' ", WSREC.DBDir)
        Console.WriteLine("DT " & dtx.Rows.Count & " " & dtx.Rows(0)(0).GetType().Name & " " & CStr(dtx.Rows(0)(0) & "").Length & " " & dtx.Rows(0)(1).GetType().Name)
        CType(B("txtCodes"), TextBox).Controls.OfType(Of Button).First().PerformClick()
        Dim input = CType(B("txtInput"), TextBox)
        input.Text = "93b"
        input.GetType().GetMethod("OnKeyDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(input, {New KeyEventArgs(Keys.Enter)})
        CType(B("btnOk"), Button).PerformClick()
        Console.WriteLine("CODES " & B("txtCodes").Text & " " & B("pnlCode").Visible)
        CType(B("cmdSearch"), Button).PerformClick()
        Dump.Sheet(CType(B("sprList"), FarPoint.Win.Spread.FpSpread).Sheets(0))
        Console.WriteLine("MSG " & String.Join(";", watcher.Messages))
        CType(B("cmdPrint"), Button).PerformClick()
        watcher.OnDialog = Sub(dlg)
                               Console.WriteLine("DLG " & dlg.GetType().Name & " " & dlg.Text & " " & String.Join(",", dlg.Controls.OfType(Of Button).Select(Function(x) x.Text)))
                               dlg.Close()
                           End Sub
        CType(B("cmdPrintSet"), Button).PerformClick()
    End Sub
End Class
