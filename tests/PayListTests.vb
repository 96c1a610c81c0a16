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
    Private ReadOnly watcher As New DialogWatcher
    Private ReadOnly pdf As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
    Private form As Form

    Public Sub New(fixture As DatabaseFixture)
        db = fixture
        db.Execute("CREATE TABLE IF NOT EXISTS cs2002.sn2024 LIKE tabletemplate.sunap_sn")
        Clean()
        db.Execute("INSERT INTO cs2002.doctor (doctor_code, doctor_saup, doctor_kwamok, doctor_ymd, doctor_jungji) VALUES ('hps1', '01', '01', '20000101', '')")
        db.Execute("INSERT INTO cs2002.wj (wj_chart, wj_suname, wj_jumin, wj_tel) VALUES ('95000001', '환자일', '8001011234567', '02-951-0001'), ('95000002', '환자이', '1001013234567', '02-951-0001')")
        db.Execute("INSERT INTO cs2002.bh (bh_chart, bh_chymd, bh_kwange) VALUES ('95000001', '20240101', '1'), ('95000002', '20240101', '3')")
        If WKSREC.Length < 100 Then ReDim Preserve WKSREC(99)
        WKSREC(1) = New KwaSuRec With {.SaupNo = "123-45-67890", .Yoyangno = "12345678", .SangHo = "웰바병원", .Daepyo = "김대표", .TelNo = "02-123-4567", .Address = "서울 중구 명동 1"}
    End Sub

    Private Sub Clean()
        For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Name = "frmPayList").ToList()
            f.Close()
        Next
        For Each target In {"doctor.doctor_code", "wj.wj_chart", "bh.bh_chart", "sn2024.sn_chart", "sn2025.sn_chart", "misu.ms_chart"}
            If CInt(db.Scalar("SELECT COUNT(*) FROM information_schema.TABLES WHERE TABLE_SCHEMA = 'cs2002' AND TABLE_NAME = @p0", target.Split("."c)(0))) = 0 Then Continue For
            db.Execute($"DELETE FROM cs2002.{target.Split("."c)(0)} WHERE {target.Split("."c)(1)} LIKE '95%' OR {target.Split("."c)(1)} = 'hps1'")
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Clean()
        watcher.Dispose()
    End Sub

    ' A receipt of business 01 for chart on ymd (period fymd~lymd, outpatient "2" unless weibgu says otherwise); its sn_auto.
    Private Function Receipt(chart As String, ymd As String, chong As Double, bon As Double, cash As Double, card As Double,
                             Optional weibgu As String = "2", Optional sunapgu As String = "1", Optional fymd As String = "", Optional sets As String = "sn_etc6 = ''") As Long
        db.Execute($"INSERT INTO cs2002.sn{Left(ymd, 4)} (sn_saup, sn_saupno, sn_weibgu, sn_sunapgu, sn_ymd, sn_fymd, sn_lymd, sn_chart, sn_yuhyung, sn_chongkumak, sn_chungkumak, " &
                   "sn_boninkumak, sn_cash, sn_card) VALUES ('01', '123-45-67890', @p0, @p1, @p2, @p3, @p2, @p4, '04', @p5, @p5 - @p6, @p6, @p7, @p8)",
                   weibgu, sunapgu, ymd, If(fymd = "", ymd, fymd), chart, chong, bon, cash, card)
        Dim auto = CLng(db.Scalar("SELECT LAST_INSERT_ID()"))
        db.Execute($"UPDATE cs2002.sn{Left(ymd, 4)} SET {sets} WHERE sn_auto = @p0", auto)
        Return auto
    End Function

    Private Function C(name As String) As Object
        Return form.GetType().GetProperty(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(form)
    End Function

    ' Opens the certificate as the host does, with a code (chart and insurance type) when given.
    Private Sub Open(Optional code As String = "9500000104")
        Call New clsWonmu().JinapLoad(myCon, WSREC, WKSREC, New userRecord With {.ID = "hps"}, code)
        Application.DoEvents()
        form = Application.OpenForms.Cast(Of Form)().Last(Function(f) f.Name = "frmPayList")
    End Sub

    ' Lists the payments of 2024 of the kind chosen (optAll, optIb or optWe).
    Private Function List(Optional kind As String = "optAll", Optional symd As Date = #1/1/2024#, Optional eymd As Date = #12/31/2024#) As SheetView
        C(kind).Checked = True
        C("dtpSymd").Value = symd
        C("dtpEymd").Value = eymd
        C("cmdStart").PerformClick()
        Return C("sprPayList").Sheets(0)
    End Function

    ' The rows of a sheet, their cells from column 0 to last joined by "|", the rows by "/".
    Private Shared Function Rows(sheet As SheetView, Optional first As Integer = 0, Optional last As Integer = 10) As String
        Return String.Join("/", Enumerable.Range(0, sheet.RowCount).Select(Function(r) String.Join("|", Enumerable.Range(first, last - first + 1).Select(Function(c) sheet.Cells(r, c).Text))))
    End Function

    Private Shared Function Row(sheet As SheetView, r As Integer, ParamArray columns() As Integer) As String
        Return String.Join("|", columns.Select(Function(c) sheet.Cells(r, c).Text))
    End Function

    <Fact>
    Public Sub JinapLoad_ListsThePatientsPaymentsOfThePeriodWithTheirTotal()
        Receipt("95000001", "20240310", 50000, 20000, 5000, 15000)
        Receipt("95000001", "20240305", 300000, 100000, 100000, 0, "1", fymd:="20240301")
        Open()
        Assert.Equal({"환자일", "800101-1******"}, {C("txtSuname").Text, C("txtJumin").Text})
        Dim sheet = List()
        Assert.Equal("2024.03.01~2024.03.05|입원|300,000|200,000|100,000|||100,000|||100,000/" &
                     "2024.03.10|외래|50,000|30,000|20,000|||20,000|15,000||5,000/" &
                     "계||350,000|230,000|120,000|||120,000|15,000||105,000", Rows(sheet, 0, 10))
        Assert.Equal({"123-45-67890", "웰바병원", "350,000", "105,000"}, {C("txtSaupNO").Text, C("txtSangho").Text, C("lblChong").Text, C("lblCash").Text})
    End Sub
End Class
