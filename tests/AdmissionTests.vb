Imports System.Reflection
Imports FarPoint.Win.Spread
Imports pelnodexModCommon.modCommon
Imports pelnodexVarSetup.clsVarSetup
Imports welvaVik

' The admission screen (AdmissionForm) opened through clsWonmu.ItLoad as the host opens it, on patient 08100001
' (insured, 04) of doctor 81 (department 71, business 01), with the user's rights for 입퇴원등록, that each test seeds.
<Collection("Database")>
Public Class AdmissionTests
    Implements IDisposable

    Private Const Chart As String = "08100001"
    Private ReadOnly today As String = Format(Now, "yyyyMMdd")
    Private ReadOnly db As DatabaseFixture
    Private ReadOnly user As New userRecord With {.ID = "hadm", .Name = "입원담당", .Part = "9"}
    Private ReadOnly watcher As DialogWatcher
    Private form As AdmissionForm
    Shared DebugTimer As Threading.Timer

    Public Sub New(fixture As DatabaseFixture)
        db = fixture
        ' Under Mono a timer started before the thread's first window never ticks.
        Using first As New Form : first.Show() : End Using
        watcher = New DialogWatcher
        DebugTimer = New Threading.Timer(Sub()
                                             Try
                                                 IO.File.AppendAllText("/tmp/adm-forms.log", Now.ToString("HH:mm:ss") & " " & String.Join(",", Application.OpenForms.Cast(Of Form)().Select(Function(f) f.Name & "/" & f.GetType().Name & "/" & f.Text & "/" & f.Modal)) & " msgs=" & String.Join(";", watcher.Messages) & vbLf)
                                             Catch
                                             End Try
                                         End Sub, Nothing, 3000, 3000)
        Cleanup()
        db.Execute("INSERT INTO cs2002.doctor (doctor_code, doctor_myung, doctor_saup, doctor_kwamok, doctor_ymd, doctor_jungji) VALUES ('81', '입원의사', '01', '71', '20000101', '')")
        db.Execute("INSERT INTO cs2002.kt (kt_code, kt_myung) VALUES ('1671', '입원내과')")
        db.Execute("INSERT INTO cs2002.wj (wj_chart, wj_suname, wj_jumin, wj_jinchal, wj_tel) VALUES (@p0, '입원환자', '8001011234567', '81', '010-1234-5678')", Chart)
        db.Execute("INSERT INTO cs2002.bh (bh_chart, bh_chymd, bh_yuhyung, bh_piboname) VALUES (@p0, '20000101', '04', '입원환자')", Chart)
        db.Execute("INSERT INTO cs2002.authnew (auth_promyung, auth_user, auth_select, auth_insert, auth_update, auth_delete, auth_print) VALUES ('입퇴원등록', @p0, '1', '1', '1', '1', '1')", user.ID)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Cleanup()
        watcher.Dispose()
    End Sub

    Private Sub Cleanup()
        For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.GetType().Assembly Is GetType(clsWonmu).Assembly).ToList()
            f.Dispose()
        Next
        db.Execute("DELETE FROM cs2002.doctor WHERE doctor_code = '81' AND doctor_myung = '입원의사'")
        db.Execute("DELETE FROM cs2002.kt WHERE kt_code = '1671'")
        db.Execute("DELETE FROM cs2002.authnew WHERE auth_user = @p0", user.ID)
        For Each target In {"wj.wj", "bh.bh", "it.it", "itlog.it", "ich.ch", "ichlog.ch", "bsh.bsh", "bshlog.bsh", "bohojalist.bo"}
            db.Execute($"DELETE FROM cs2002.{target.Split("."c)(0)} WHERE {target.Split("."c)(1)}_chart LIKE '0810%'")
        Next
        BaseListR.공통항목.프로그램권한체크 = False
    End Sub

    ' Opens the screen as the host does, on chart.
    Private Function Open(Optional chartNumber As String = Chart) As AdmissionForm
        form = New clsWonmu().ItLoad(myCon, WSREC, WKSREC, chartNumber, user, "")
        Application.DoEvents()
        Return form
    End Function

    ' A control (or a menu item) of the screen by its field.
    Private Function C(Of T)(name As String) As T
        Return CType(form.GetType().GetProperty(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(form), T)
    End Function

    Private Function Chung() As SheetView
        Return C(Of FpSpread)("sprChung").ActiveSheet
    End Function

    <Fact>
    Public Sub Load_ShowsThePatientNotAdmittedWithANewBillingPeriod()
        Open()
        Assert.Equal(" ☆ 미 입원중인 환자입니다.!!", C(Of Control)("lblIb").Text)
        Assert.Equal("입원환자", C(Of Control)("txtName").Text)
        Assert.Equal("04 보험", Chung.GetText(0, 0))
        Assert.Equal(today, Chung.GetText(0, 1))
    End Sub

    <Fact>
    Public Sub Save_WritesTheStayItsPeriodTheBedAndTheLogs()
        Open()
        C(Of Button)("cmdSave").PerformClick()
        Application.DoEvents()
        Assert.Empty(watcher.Messages)
        Dim auto = db.Scalar("SELECT it_auto FROM cs2002.it WHERE it_chart = @p0 AND it_ibymd = @p1", Chart, today)
        Assert.NotNull(auto)
        Assert.Equal("04", db.Scalar("SELECT ch_yuhyung FROM cs2002.ich WHERE ch_itauto = @p0", auto))
        Assert.Equal(1L, db.Scalar("SELECT COUNT(*) FROM cs2002.bsh WHERE bsh_itauto = @p0", auto))
        Assert.Equal(1L, db.Scalar("SELECT COUNT(*) FROM cs2002.bshlog WHERE bsh_itauto = @p0", auto))
        Assert.Equal(1L, db.Scalar("SELECT COUNT(*) FROM cs2002.itlog WHERE it_auto = @p0", auto))
    End Sub
End Class
