Imports System.Reflection
Imports pelnodexModCommon.modCommon
Imports pelnodexVarSetup.clsVarSetup
Imports welvaVik

' The bed board (FrmByungsil), opened through clsWonmu.Byungsil as the host opens it, on ward 951 with
' room 0101 of two beds and room 0102 of one, and one inpatient on bed 951-0101-01 of doctor 95,
' that each test seeds.
<Collection("Database")>
Public Class ByungsilTests
    Implements IDisposable

    Private Const Chart As String = "95100001"
    Private ReadOnly admitted As String = Format(Now, "yyyyMMdd")
    Private ReadOnly db As DatabaseFixture
    Private ReadOnly wonmu As New clsWonmu
    Private ReadOnly user As New userRecord With {.ID = "hbyung", .Name = "병실담당", .Bu = "11", .Part = "9"}

    Public Sub New(fixture As DatabaseFixture)
        db = fixture
        myCon = New MySqlConnection(DatabaseFixture.ConnectionText)
        myCon.Open()
        WSREC = New SuRec With {.DBDir = "welva", .JinryoDir = "welvajinryo", .MisDir = "welvamis"}
        WKSREC = Enumerable.Repeat(New KwaSuRec, 100).ToArray()
        Dispose()
        db.Execute("INSERT INTO welva.bs (bs_dong, bs_sil, bs_bed, bs_symd, bs_eymd) VALUES ('951', '0101', '2', '20000101', '99991231'), ('951', '0102', '1', '20000101', '99991231')")
        db.Execute("INSERT INTO welva.bsbase (bsb_index, bsb_station, bsb_stationname) VALUES ('0', '951', '테스트병동')")
        db.Execute("INSERT INTO welva.doctor (doctor_code, doctor_myung, doctor_ymd, doctor_jungji) VALUES ('95', '병실의사', '20000101', ''), ('96', '전과의사', '20000101', '')")
        db.Execute("INSERT INTO welva.it (it_chart, it_ibymd, it_suname, it_jumin, it_bscode, it_jinchal, it_gubun) VALUES (@p0, @p1, '병실환자', '8001011000000', '951010101', '95', '0')", Chart, admitted)
        db.Execute("INSERT INTO welva.ich (ch_chart, ch_ibymd, ch_jabo, ch_yuhyung, ch_saup, ch_startymd, ch_endymd) VALUES (@p0, @p1, '0', '04', '01', @p1, '')", Chart, admitted)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Name = "FrmByungsil" OrElse f.Name = "frmBsRmain").ToList()
            form.Close()
        Next
        db.Execute("DELETE FROM welva.bs WHERE bs_dong = '951'")
        db.Execute("DELETE FROM welva.bsbase WHERE bsb_station = '951'")
        db.Execute("DELETE FROM welva.doctor WHERE doctor_code IN ('95', '96') AND doctor_myung LIKE '%의사'")
        For Each table In {"it", "ich", "bsh", "stayoverlist"}
            Dim prefix = If(table = "ich", "ch", If(table = "stayoverlist", "sol", table))
            db.Execute($"DELETE FROM welva.{table} WHERE {prefix}_chart = @p0", Chart)
        Next
        db.Execute("DELETE FROM welva.authnew WHERE auth_user = @p0", user.ID)
    End Sub

    ' Opens the board as the host does, with the board's rights when granted, and lets it load.
    Private Function OpenBoard(Optional granted As Boolean = True) As Form
        If granted Then db.Execute("INSERT INTO welva.authnew (auth_promyung, auth_user, auth_select, auth_print) VALUES ('병실현황판', @p0, '1', '1')", user.ID)
        wonmu.Byungsil(myCon, WSREC, user)
        Application.DoEvents()
        Return Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Name = "FrmByungsil")
    End Function

    Private Shared Function Find(form As Control, name As String) As Control
        Return form.Controls.Find(name, True).First()
    End Function

    Private Shared Function Board(form As Form) As FarPoint.Win.Spread.SheetView
        Return CType(Find(form, "sprIt"), FarPoint.Win.Spread.FpSpread).ActiveSheet
    End Function

    ' The board's row of a bed code (ward-room-bed).
    Private Shared Function BedRow(form As Form, bsCode As String) As Integer
        Dim sheet = Board(form)
        Return Enumerable.Range(0, sheet.RowCount).First(Function(r) sheet.GetText(r, sheet.Columns("병실코드").Index) = bsCode)
    End Function

    ' Chooses the bed's row and clicks the context menu item.
    Private Shared Sub MenuOnBed(form As Form, bsCode As String, item As String)
        Board(form).SetActiveCell(BedRow(form, bsCode), 0)
        CType(form.GetType().GetProperty(item, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(form), ToolStripMenuItem).PerformClick()
    End Sub

    Private Shared Sub Click(form As Control, name As String)
        CType(Find(form, name), Button).PerformClick()
    End Sub

    ' Picks the item of a dialog's combo that starts with text and presses 저장.
    Private Shared Sub Choose(form As Form, combo As String, text As String)
        Dim box = CType(Find(form, combo), ComboBox)
        box.SelectedIndex = box.FindString(text)
        Click(form, "btnSave")
    End Sub

    <Fact>
    Public Sub Byungsil_ShowsTheBedsWithTheirInpatientAndCounts()
        Dim form = OpenBoard()
        Dim sheet = Board(form)
        Dim row = BedRow(form, "951-0101-01")
        Assert.Equal("테스트병동-0101-01", sheet.GetText(row, 0))
        Assert.Equal(Chart, sheet.GetText(row, sheet.Columns("차트번호").Index))
        Assert.Equal("병실환자", sheet.GetText(row, sheet.Columns("수진자").Index))
        Assert.Equal("M", sheet.GetText(row, sheet.Columns("성").Index))
        Assert.Equal("", sheet.GetText(BedRow(form, "951-0101-02"), sheet.Columns("차트번호").Index))
        Assert.Equal("* 재원환자수 : 1 / 3", Find(form, "lblNum").Text)
    End Sub

    <Fact>
    Public Sub Byungsil_WithoutTheRightOpensNothing()
        Assert.Null(OpenBoard(False))
    End Sub

    <Fact>
    Public Sub ChangeMenus_MoveThePatientToAnotherBedAndDoctor()
        Dim form = OpenBoard()
        Using watcher As New DialogWatcher(Sub(dlg) Choose(dlg, "cboBed", "951-0102-01"))
            MenuOnBed(form, "951-0101-01", "병실변경하기")
        End Using
        Using watcher As New DialogWatcher(Sub(dlg) Choose(dlg, "cboDoctor", "96"))
            MenuOnBed(form, "951-0102-01", "진료실변경하기")
        End Using
        Assert.Equal("951010201|96|951010101|95", db.Scalar("SELECT CONCAT_WS('|', bsh_bscode, bsh_jinchal, bsh_frombscode, bsh_fromjinchal) FROM welva.bsh WHERE bsh_chart = @p0", Chart))
        Assert.Equal("951010201|96", db.Scalar("SELECT CONCAT_WS('|', it_bscode, it_jinchal) FROM welva.it WHERE it_chart = @p0", Chart))
        Dim sheet = Board(form)
        Assert.Equal(Chart, sheet.GetText(BedRow(form, "951-0102-01"), sheet.Columns("차트번호").Index))
        Assert.Equal("96", sheet.GetText(BedRow(form, "951-0102-01"), sheet.Columns("진찰").Index))
        Assert.Equal("", sheet.GetText(BedRow(form, "951-0101-01"), sheet.Columns("차트번호").Index))
    End Sub

    <Fact>
    Public Sub ChangeMenus_RefuseADayBeforeTheAdmission()
        Dim form = OpenBoard()
        Using watcher As New DialogWatcher(Sub(dlg)
                                               CType(Find(dlg, "dtpYmd"), DateTimePicker).Value = Today.AddDays(-1)
                                               Choose(dlg, "cboBed", "951-0102-01")
                                               dlg.Close()
                                           End Sub)
            MenuOnBed(form, "951-0101-01", "병실변경하기")
            Assert.Contains("변경일자는 입원일자부터 오늘까지 입력하세요.", watcher.Messages)
        End Using
        Assert.Equal(0L, db.Scalar("SELECT COUNT(*) FROM welva.bsh WHERE bsh_chart = @p0", Chart))
    End Sub

    <Fact>
    Public Sub Stayover_RegistersAnOvernightStayAndListsItUntilTheReturn()
        Dim form = OpenBoard()
        Using watcher As New DialogWatcher(Sub(dlg)
                                               Find(dlg, "txtSayu").Text = "가족행사"
                                               Choose(dlg, "cboGubun", "2")
                                           End Sub)
            MenuOnBed(form, "951-0101-01", "외출외박등록")
        End Using
        Assert.Equal("2|0|가족행사|" & admitted, db.Scalar("SELECT CONCAT_WS('|', sol_gubun, sol_check, sol_sayu, sol_symd) FROM welva.stayoverlist WHERE sol_chart = @p0", Chart))
        Dim listed As New List(Of String)
        Using watcher As New DialogWatcher(Sub(dlg)
                                               Dim sheet = CType(Find(dlg, "sprStayover"), FarPoint.Win.Spread.FpSpread).ActiveSheet
                                               listed.Add(sheet.GetText(0, 0) & "|" & sheet.GetText(0, 4) & "|" & sheet.GetText(0, 5))
                                               Click(dlg, "btnBack")
                                               listed.Add(sheet.GetText(0, 4) & "|" & Strings.Left(sheet.GetText(0, 3), 10))
                                               dlg.Close()
                                           End Sub)
            MenuOnBed(form, "951-0101-01", "외출외박리스트")
        End Using
        Assert.Equal({"외박|미완료|가족행사", "완료|" & Format(Today, "yyyy-MM-dd")}, listed)
    End Sub

    <Fact>
    Public Sub Stayover_RefusesAReturnBeforeTheGoingOut()
        Dim form = OpenBoard()
        Using watcher As New DialogWatcher(Sub(dlg)
                                               CType(Find(dlg, "dtpBack"), DateTimePicker).Value = Now.AddHours(-1)
                                               Click(dlg, "btnSave")
                                               dlg.Close()
                                           End Sub)
            MenuOnBed(form, "951-0101-01", "외출외박등록")
            Assert.Contains("복귀예정일시가 외출일시보다 빠릅니다.", watcher.Messages)
        End Using
        Assert.Equal(0L, db.Scalar("SELECT COUNT(*) FROM welva.stayoverlist WHERE sol_chart = @p0", Chart))
    End Sub

    <Fact>
    Public Sub Stayover_RefusesASecondWhileOneIsOpen()
        db.Execute("INSERT INTO welva.stayoverlist (sol_chart, sol_ibymd, sol_gubun, sol_check, sol_dc) VALUES (@p0, @p1, '1', '0', '0')", Chart, admitted)
        Dim form = OpenBoard()
        Using watcher As New DialogWatcher()
            MenuOnBed(form, "951-0101-01", "외출외박등록")
            Assert.Contains("병실환자님은 미완료된 외출/외박이 있습니다." & vbCrLf & "외출/외박 리스트에서 복귀처리 하세요.", watcher.Messages)
        End Using
        Assert.Equal(1L, db.Scalar("SELECT COUNT(*) FROM welva.stayoverlist WHERE sol_chart = @p0", Chart))
    End Sub

    <Fact>
    Public Sub BsOpRate_OpensTheOccupancyScreen()
        Click(OpenBoard(), "btnBsOpRate")
        Assert.Contains(Application.OpenForms.Cast(Of Form)(), Function(f) f.Name = "frmBsRmain")
    End Sub

End Class
