Imports System.Reflection
Imports FarPoint.Win.Spread
Imports pelnodexModCommon.modCommon
Imports pelnodexVarSetup.clsVarSetup
Imports welvaVik

<Collection("Database")>
Public Class ChungitTests
    Implements IDisposable

    Private ReadOnly db As DatabaseFixture
    Private ReadOnly user As New userRecord With {.ID = "hchung", .Name = "청구담당", .Part = "1"}
    Private ReadOnly today As String = Format(Now, "yyyyMMdd")

    Public Sub New(fixture As DatabaseFixture)
        db = fixture
        Dispose()
        db.Execute("INSERT INTO doctor (doctor_code, doctor_myung, doctor_saup, doctor_kwamok, doctor_ymd, doctor_jungji) VALUES ('82', '내과82', '01', '82', '20000101', '')")
        db.Execute("INSERT INTO kt (kt_code, kt_myung) VALUES ('1682', '내과82')")
        db.Execute("INSERT INTO wj (wj_chart, wj_suname, wj_jumin, wj_jinchal) VALUES ('08200001', '김청구', '8001011234567', '82')")
        db.Execute("INSERT INTO bh (bh_chart, bh_chymd, bh_yuhyung) VALUES ('08200001', '20000101', '04')")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        db.Connection.ChangeDatabase("cs2002")
        For Each form In Application.OpenForms.Cast(Of Form)().ToList()
            If form.GetType().Assembly Is GetType(clsWonmu).Assembly Then form.Dispose()
        Next
        For Each table In {"it", "itlog", "ich", "ichlog", "bsh", "bshlog", "wj", "bh"}
            Dim prefix = If(table.StartsWith("ich"), "ch", If(table.StartsWith("itlog"), "it", table.Replace("log", "")))
            db.Execute($"DELETE FROM {table} WHERE {prefix}_chart LIKE '0820%'")
        Next
        db.Execute("DELETE FROM doctor WHERE doctor_code = '82'")
        db.Execute("DELETE FROM kt WHERE kt_code = '1682'")
    End Sub

    Private Shared Function C(Of T)(form As Form, name As String) As T
        Return CType(CObj(form.Controls.Find(name, True).First()), T)
    End Function

    Private Shared Sub Key(control As Control, k As Keys)
        control.GetType().GetMethod("OnKeyDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(control, {New KeyEventArgs(k)})
        Application.DoEvents()
    End Sub

    Private Function Open() As Form
        Call New clsWonmu().ChungItShow(user)
        Application.DoEvents()
        Return Application.OpenForms.Cast(Of Form)().First(Function(f) f.Name = "frmChungit")
    End Function

    Private Shared Sub Log(text As String)
        IO.File.AppendAllText("/tmp/hchung.log", text & vbLf)
    End Sub

    <Fact>
    Public Sub Explore()
        Using watcher As New DialogWatcher
            Dim form = Open()
            Dim chart = C(Of TextBox)(form, "txtChart")
            chart.Text = "08200001"
            Key(chart, Keys.Enter)
            Dim sheet = C(Of FpSpread)(form, "sprChung").ActiveSheet
            Log("row0: " & String.Join("|", Enumerable.Range(0, 22).Select(Function(c) sheet.GetText(0, c))))
            Log("jin: " & C(Of ComboBox)(form, "JinCombo").Text & " name " & C(Of TextBox)(form, "txtName").Text)
            C(Of Button)(form, "btnSave").PerformClick()
            Application.DoEvents()
            Log("msgs: " & String.Join(" / ", watcher.Messages))
            Log("it: " & CStr(db.Scalar("SELECT COUNT(*) FROM it WHERE it_chart='08200001'")))
            Log("ich: " & CStr(db.Scalar("SELECT CONCAT(COUNT(*), ',', MAX(ch_yuhyung), ',', MAX(ch_kwamok), ',', MAX(ch_startymd)) FROM ich WHERE ch_chart='08200001'")))
            Log("bsh: " & CStr(db.Scalar("SELECT COUNT(*) FROM bsh WHERE bsh_chart='08200001'")))
            Key(chart, Keys.Enter)
            Log("reload row0: " & String.Join("|", Enumerable.Range(0, 22).Select(Function(c) sheet.GetText(0, c))))
            sheet.Cells(0, 2).Value = today
            sheet.Cells(0, 3).Value = "1.분리"
            sheet.Cells(1, 0).Value = "06 일반"
            sheet.Cells(1, 1).Value = today
            sheet.Cells(1, 6).Value = "82"
            sheet.Cells(1, 7).Value = "01"
            C(Of Button)(form, "btnSave").PerformClick()
            Application.DoEvents()
            Log("msgs: " & String.Join(" / ", watcher.Messages))
            Log("ich2: " & CStr(db.Scalar("SELECT GROUP_CONCAT(CONCAT(ch_auto,':',ch_yuhyung,':',ch_endymd,':',ch_gubun) ORDER BY ch_auto) FROM ich WHERE ch_chart='08200001'")))
            Key(chart, Keys.Enter)
            Log("rows: " & sheet.GetText(0, 0) & "/" & sheet.GetText(1, 0) & "/" & sheet.GetText(1, 20))
            sheet.SetActiveCell(1, 0)
            Dim spread = C(Of FpSpread)(form, "sprChung")
            form.GetType().GetMethod("sprChung_DialogKey", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(form, {spread, New DialogKeyEventArgs(Keys.Delete)})
            C(Of Button)(form, "btnSave").PerformClick()
            Application.DoEvents()
            Log("ich3: " & CStr(db.Scalar("SELECT GROUP_CONCAT(CONCAT(ch_auto,':',ch_yuhyung) ORDER BY ch_auto) FROM ich WHERE ch_chart='08200001'")))
            Log("ichlog: " & CStr(db.Scalar("SELECT GROUP_CONCAT(CONCAT(ch_auto,':',ch_dc,':',ch_dcuser) ORDER BY ch_logauto) FROM ichlog WHERE ch_chart='08200001'")))
            Key(chart, Keys.Enter)
            C(Of Button)(form, "btnDelete").PerformClick()
            Application.DoEvents()
            Log("msgs: " & String.Join(" / ", watcher.Messages))
            Log("after delete: " & CStr(db.Scalar("SELECT CONCAT((SELECT COUNT(*) FROM it WHERE it_chart='08200001'),(SELECT COUNT(*) FROM ich WHERE ch_chart='08200001'),(SELECT COUNT(*) FROM bsh WHERE bsh_chart='08200001'))")))
            Log("itlog: " & CStr(db.Scalar("SELECT GROUP_CONCAT(it_dc) FROM itlog WHERE it_chart='08200001'")))
        End Using
    End Sub
End Class
