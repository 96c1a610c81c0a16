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

    Private ReadOnly db As DatabaseFixture
    Private ReadOnly watcher As New DialogWatcher
    Private ReadOnly folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "hpaysub")
    Private form As Form

    Public Sub New(fixture As DatabaseFixture)
        db = fixture
        db.Execute("CREATE TABLE IF NOT EXISTS cs2002.sn2024 LIKE tabletemplate.sunap_sn")
        Clean()
        db.Execute("INSERT INTO cs2002.doctor (doctor_code, doctor_saup, doctor_kwamok, doctor_ymd, doctor_jungji) VALUES ('hps2', '01', '01', '20000101', '')")
        db.Execute("INSERT INTO cs2002.setup (su_kwamok, su_no, su_value) VALUES ('01', '028', '원무과'), ('01', '029', '홍담당'), ('01', '030', '02-123-4567')")
        db.Execute("INSERT INTO cs2002.wj (wj_chart, wj_suname, wj_csuname, wj_jumin) VALUES ('95000011', '제출일', '제출일', '8001011234560'), ('95000012', '제출이', '제출이', '8001011234567')")
        db.Execute("INSERT INTO cs2002.bh (bh_chart, bh_chymd, bh_yuhyung, bh_jungno) VALUES ('95000011', '20240101', '04', '1234'), ('95000012', '20240101', '05', '')")
        If WKSREC.Length < 100 Then ReDim Preserve WKSREC(99)
        WKSREC(1) = New KwaSuRec With {.SaupNo = "123-45-67890", .Yoyangno = "12345678", .SangHo = "웰바병원", .Daepyo = "김대표", .TelNo = "02-123-4567"}
        IO.Directory.CreateDirectory(folder)
    End Sub

    Private Sub Clean()
        For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) {"frmPaySubmit", "frmPayError", "frmHelp1", "frmHelp2"}.Contains(x.Name)).ToList()
            f.Close()
        Next
        For Each target In {"paysubmit WHERE ps_yoyangkiho = '12345678' OR ps_pslno IN (SELECT psl_no FROM cs2002.payslist WHERE psl_yoyangkiho = '12345678')",
                         "payslist WHERE psl_yoyangkiho = '12345678'", "payadded WHERE pa_etc3 = '12345678' OR pa_chart LIKE '95%'", "doctor WHERE doctor_code = 'hps2'",
                         "setup WHERE su_kwamok = '01' AND su_no IN ('028', '029', '030')", "wj WHERE wj_chart LIKE '95%'", "bh WHERE bh_chart LIKE '95%'", "sn2024 WHERE sn_chart LIKE '95%'"}
            db.Execute("DELETE FROM cs2002." & target)
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Clean()
        watcher.Dispose()
    End Sub

    Private Function C(name As String, Optional owner As Form = Nothing) As Object
        owner = If(owner, form)
        Return owner.GetType().GetProperty(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(owner)
    End Function

    Private Function Invoke(name As String, ParamArray args() As Object) As Object
        Return form.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(form, args)
    End Function

    ' Opens the submission screen as the host does.
    Private Sub Open()
        Call New clsWonmu().PaySubmitLoad(myCon, WSREC, WKSREC, New userRecord With {.ID = "hps"})
        Application.DoEvents()
        form = Application.OpenForms.Cast(Of Form)().Last(Function(f) f.Name = "frmPaySubmit")
    End Sub

    ' Chooses a tab of panelmain (0 수납이동, 1 자료입력, 2 자료집계, 3 자료제출) as a click on it does.
    Private Sub Tab(index As Integer)
        C("panelmain").SelectedTabIndex = index
        Dim item = C("panelmain").Tabs(index)
        item.GetType().GetMethod("RaiseClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(item, Nothing)
    End Sub

    ' Types text into a cell of a grid and presses Enter there.
    Private Sub Enter(spread As String, row As Integer, column As Integer, text As String)
        Dim sheet As SheetView = C(spread).Sheets(0)
        sheet.SetActiveCell(row, column)
        sheet.Cells(row, column).Value = text
        Invoke(spread & "_DialogKey", C(spread), New DialogKeyEventArgs(Keys.Enter))
    End Sub

    ' The rows of a sheet, their cells from column first to last joined by "|", the rows by ";".
    Private Shared Function Rows(sheet As SheetView, first As Integer, last As Integer) As String
        Return String.Join(";", Enumerable.Range(0, sheet.RowCount).Select(Function(r) String.Join("|", Enumerable.Range(first, last - first + 1).Select(Function(c) sheet.Cells(r, c).Text))))
    End Function

    Private Function Added() As String
        Dim dt As New DataTable
        Using adapter As New MySqlDataAdapter("SELECT pa_ymd, pa_chart, pa_suname, pa_jiyeok, pa_sunap, pa_bigup, pa_etc4 FROM cs2002.payadded WHERE pa_etc2 = '1234567890' AND pa_etc3 = '12345678' ORDER BY pa_ymd, pa_chart", db.Connection)
            adapter.Fill(dt)
        End Using
        Return String.Join(";", dt.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)))
    End Function

    <Fact>
    Public Sub PaySubmitLoad_EntersAndChangesThePaymentsOfADay()
        Open()
        Tab(1)
        C("dtpYmd").Value = #3/10/2024#
        C("AddData0").PerformClick()
        Enter("sprPaySubmit", 0, 0, "95000011")
        Enter("sprPaySubmit", 0, 4, "30000")
        Enter("sprPaySubmit", 0, 5, "5000")
        Assert.Equal("95000011|제출일|800101/남|○|30,000|5,000", Rows(C("sprPaySubmit").Sheets(0), 0, 5).Split(";"c)(0))
        CType(C("BtnSave"), Button).PerformClick()
        Assert.Equal("20240310|95000011|제출일|1|30000|5000|", Added())
        C("nextNext").PerformClick()
        C("nextTest").PerformClick()
        Enter("sprPaySubmit", 0, 4, "40000")
        CType(C("BtnSave"), Button).PerformClick()
        Assert.Equal("20240310|95000011|제출일|1|40000|5000|", Added())
        Assert.Equal({"저장이 완료되었습니다.", "저장이 완료되었습니다."}, watcher.Messages)
    End Sub

    <Fact>
    Public Sub DataInput_EntersAPatientsPaymentsOfTheYearAndDeletesThem()
        Open()
        Tab(1)
        C("TabPayAdd").SelectedTabIndex = 1
        C("optChart").Checked = True
        C("txtSeekCode").Text = "95000012"
        Invoke("txtSeekCode_KeyDown", C("txtSeekCode"), New KeyEventArgs(Keys.Enter))
        Assert.Equal({"95000012", "제출이", "800101-1234567"}, {C("lblChart").Text, C("txtSuname").Text, C("txtJumin").Text})
        C("AddData1").PerformClick()
        Enter("sprPayYmd", 0, 0, "20240315")
        Enter("sprPayYmd", 0, 2, "12000")
        Enter("sprPayYmd", 0, 3, "3000")
        CType(C("BtnSave"), Button).PerformClick()
        Assert.Equal("20240315|95000012|제출이|0|12000|3000|1", Added())
        Invoke("SuperTabItem2_Click", Nothing, EventArgs.Empty)
        C("sprChartList").Sheets(0).SetActiveCell(0, 0)
        Invoke("sprChartList_CellDoubleClick", Nothing, Nothing)
        Assert.Equal("2024-03-15||12,000|3,000||", Rows(C("sprPayYmd").Sheets(0), 0, 4) & "|")
        C("BtnDelete").PerformClick()
        Assert.Equal("", Added())
        Assert.Equal({"저장이 완료되었습니다.", "차트번호: 95000012번 자료를 삭제하시겠습니까?"}, watcher.Messages)
    End Sub
End Class
