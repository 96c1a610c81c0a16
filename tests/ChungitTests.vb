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
    Public Sub Explore2()
        db.Execute("INSERT INTO bs (bs_dong, bs_sil, bs_bed, bs_symd, bs_eymd) VALUES ('082', '0102', '2', '20000101', '99991231')")
        db.Execute("INSERT INTO it (it_chart, it_suname, it_ibymd, it_bscode, it_gubun, it_jinchal, it_dc, it_teymd) VALUES ('08200002', '이병상', '20200101', '082010201', '0', '82', '0', '')")
        Try
            Using watcher As New DialogWatcher
                Dim form = Open()
                Dim chart = C(Of TextBox)(form, "txtChart")
                chart.Text = "08200001"
                Key(chart, Keys.Enter)
                Dim l = C(Of TextBox)(form, "txtLBs"), m = C(Of TextBox)(form, "txtMBs"), sb = C(Of TextBox)(form, "txtSBs")
                l.Text = "82" : Key(l, Keys.Enter)
                m.Text = "102" : Key(m, Keys.Enter)
                Log("boxes " & l.Text & "/" & m.Text)
                For Each bed In {"1", "3", "2"}
                    sb.Text = bed
                    sb.GetType().GetMethod("OnLostFocus", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(sb, {EventArgs.Empty})
                    Application.DoEvents()
                    Log("bed " & bed & " -> '" & sb.Text & "' msgs " & String.Join(" / ", watcher.Messages))
                Next
                Dim seen As New List(Of String)
                watcher.OnDialog = Sub(dlg)
                                       seen.Add(dlg.GetType().Name)
                                       dlg.BeginInvoke(Sub()
                                                           If dlg.GetType().Name = "FrmBsState" Then
                                                               Dim spr = CType(dlg.Controls.Find("sprBs", True).First(), FpSpread)
                                                               Log("bsstate rows " & String.Join(",", Enumerable.Range(0, spr.Sheets(0).RowCount).Select(Function(r) CStr(spr.Sheets(0).Rows(r).Tag))))
                                                               Dim row = Enumerable.Range(0, spr.Sheets(0).RowCount).First(Function(r) CStr(spr.Sheets(0).Rows(r).Tag) = "082010202")
                                                               spr.Sheets(0).SetActiveCell(row, 0)
                                                               CType(dlg.Controls.Find("btnOk", True).First(), Button).PerformClick()
                                                           Else
                                                               dlg.Close()
                                                           End If
                                                       End Sub)
                                   End Sub
                l.Text = "" : m.Text = "" : sb.Text = ""
                l.GetType().GetMethod("OnDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(l, {EventArgs.Empty})
                Log("dbl -> " & l.Text & "/" & m.Text & "/" & sb.Text)
                C(Of Button)(form, "btnSave").PerformClick()
                Application.DoEvents()
                Log("saved bscode " & CStr(db.Scalar("SELECT it_bscode FROM it WHERE it_chart='08200001'")) & " bsh " & CStr(db.Scalar("SELECT bsh_bscode FROM bsh WHERE bsh_chart='08200001'")))
                chart.Text = "08200001"
                Key(chart, Keys.Enter)
                Log("loaded " & l.Text & "/" & m.Text & "/" & sb.Text & " ro " & l.ReadOnly & " btnBs " & C(Of Button)(form, "btnBs").Enabled)
                l.Text = "999" : C(Of ComboBox)(form, "JinCombo").Text = "xx"
                C(Of Button)(form, "btnBs").PerformClick()
                Log("btnBs -> " & l.Text & "/" & m.Text & "/" & sb.Text & " jin " & C(Of ComboBox)(form, "JinCombo").Text)
                C(Of Button)(form, "btnSeparation").PerformClick()
                Application.DoEvents()
                Log("dialogs " & String.Join(",", seen))
                C(Of Button)(form, "btnEtc").PerformClick()
                Log("grpEtc " & C(Of Control)(form, "grpEtc").Visible)
                Dim bsl = form.GetType().GetField("_btnBSLoad", BindingFlags.Instance Or BindingFlags.NonPublic)
                Log("bsl field " & (bsl IsNot Nothing))
                Log("msgs " & String.Join(" / ", watcher.Messages))
                Log("etc13 " & CStr(db.Scalar("SELECT CONCAT('[',it_etc13,']') FROM it WHERE it_chart='08200001'")))
            End Using
        Finally
            db.Execute("DELETE FROM bs WHERE bs_dong = '082'")
        End Try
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
            chart.Text = "08200001"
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
            chart.Text = "08200001"
            Key(chart, Keys.Enter)
            Log("rows: " & sheet.GetText(0, 0) & "/" & sheet.GetText(1, 0) & "/" & sheet.GetText(1, 20))
            sheet.SetActiveCell(1, 0)
            Dim spread = C(Of FpSpread)(form, "sprChung")
            form.GetType().GetMethod("sprChung_DialogKey", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(form, {spread, New DialogKeyEventArgs(Keys.Delete)})
            C(Of Button)(form, "btnSave").PerformClick()
            Application.DoEvents()
            Log("ich3: " & CStr(db.Scalar("SELECT GROUP_CONCAT(CONCAT(ch_auto,':',ch_yuhyung) ORDER BY ch_auto) FROM ich WHERE ch_chart='08200001'")))
            Log("ichlog: " & CStr(db.Scalar("SELECT GROUP_CONCAT(CONCAT(ch_auto,':',ch_dc,':',ch_dcuser) ORDER BY ch_logauto) FROM ichlog WHERE ch_chart='08200001'")))
            chart.Text = "08200001"
            Key(chart, Keys.Enter)
            C(Of Button)(form, "btnDelete").PerformClick()
            Application.DoEvents()
            Log("msgs: " & String.Join(" / ", watcher.Messages))
            Log("after delete: " & CStr(db.Scalar("SELECT CONCAT((SELECT COUNT(*) FROM it WHERE it_chart='08200001'),(SELECT COUNT(*) FROM ich WHERE ch_chart='08200001'),(SELECT COUNT(*) FROM bsh WHERE bsh_chart='08200001'))")))
            Log("itlog: " & CStr(db.Scalar("SELECT GROUP_CONCAT(it_dc) FROM itlog WHERE it_chart='08200001'")))
        End Using
    End Sub
End Class
