Imports FarPoint.Win.Spread
Imports pelnodexModCommon.modCommon
Imports pelnodexVarSetup.clsVarSetup
Imports welvaVik

' The entry screens that hand a choice back to their caller, opened through clsWonmu as the host
' opens them: ward 962 with room 0101 of two beds, where 96200001 lies in bed 01 since yesterday.
<Collection("Database")>
Public Class EntryScreenTests
    Implements IDisposable

    ''' <summary>
    ''' Shared fixture of the "Database" collection; every row the constructor seeds is deleted
    ''' again in Dispose.
    ''' </summary>
    Private ReadOnly db As DatabaseFixture
    Private ReadOnly wonmu As New clsWonmu
    Private ReadOnly user As New userRecord With {.ID = "hentry", .Name = "입원담당"}
    Private ReadOnly today As String = Format(Now, "yyyyMMdd")

    Public Sub New(fixture As DatabaseFixture)
        db = fixture
        ' Clears rows and forms left by a run that stopped before its own Dispose, so the inserts
        ' below start from a known state.
        Dispose()
        db.Execute("INSERT INTO bs (bs_dong, bs_sil, bs_bed, bs_sex, bs_symd, bs_eymd) VALUES ('962', '0101', '2', 'M', '20000101', '99991231')")
        ' Bed code 962010101 reads as ward 962, room 0101, bed 01, the same layout as the
        ' "962-0101-02" → "962010102" pair the first test checks; the admission date is yesterday,
        ' worked out at run time.
        db.Execute("INSERT INTO it (it_chart, it_suname, it_sex, it_bscode, it_jinchal, it_ibymd, it_teymd, it_dc) VALUES ('96200001', '병상환자', 'M', '962010101', '96', @p0, '', '0')", Format(Now.AddDays(-1), "yyyyMMdd"))
        ' balNumApp is expected to show 99999991, one above this chart number.
        db.Execute("INSERT INTO wj (wj_chart, wj_suname) VALUES ('99999990', '발번환자')")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Disposes the chart-number form that the balNumApp test leaves open, so a later test's
        ' Single lookup does not find an old one.
        For Each form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Name = "FrmBalNumApp").ToList()
            form.Dispose()
        Next
        db.Execute("DELETE FROM bs WHERE bs_dong = '962'")
        db.Execute("DELETE FROM it WHERE it_chart = '96200001'")
        db.Execute("DELETE FROM wj WHERE wj_chart = '99999990'")
    End Sub

    ' Answers the dialog: keeps the texts of its list's column and chooses the row whose cell there is text.
    Private Shared Function Choosing(spread As String, column As String, text As String, listed As List(Of String)) As DialogWatcher
        ' Runs when the modal list appears. It collects every row as "<column text>|<환자명 text>",
        ' so bed 02 of an empty room gives "962-0101-02|". It activates the first row starting
        ' with text and presses btnOk. If no row matches, First throws inside the watcher's timer.
        Return New DialogWatcher(Sub(dlg)
                                     Dim sheet = CType(dlg.Controls.Find(spread, True).First(), FpSpread).Sheets(0)
                                     listed.AddRange(Enumerable.Range(0, sheet.RowCount).Select(Function(r) sheet.GetText(r, sheet.Columns(column).Index) & "|" & sheet.GetText(r, sheet.Columns("환자명").Index)))
                                     sheet.SetActiveCell(listed.IndexOf(listed.First(Function(x) x.StartsWith(text))), 0)
                                     CType(dlg.Controls.Find("btnOk", True).First(), Button).PerformClick()
                                 End Sub)
    End Function

    <Fact>
    Public Sub BsStateLoad_HandsBackTheChosenEmptyBedsCode()
        Dim code = "", listed As New List(Of String)
        ' The watcher lives only while the call runs; BsStateLoad returns after btnOk closes the
        ' list and writes the chosen bed into code.
        Using Choosing("sprBs", "병상코드", "962-0101-02", listed)
            wonmu.BsStateLoad(myCon, WSREC, "", "", 0, True, code, user, "", today)
        End Using
        ' The dashed list text 962-0101-02 comes back without dashes.
        Assert.Equal("962010102", code)
        Assert.Contains("962-0101-02|", listed)
        ' Bed 01 holds 96200001, so it is not offered as empty.
        Assert.DoesNotContain(listed, Function(x) x.StartsWith("962-0101-01"))
    End Sub

    <Fact>
    Public Sub ByungInjukLoad_ListsTheRoomsInpatientsAndHandsBackTheChosenBed()
        Dim bed = "", listed As New List(Of String)
        Using Choosing("sprPats", "병상", "02", listed)
            wonmu.ByungInjukLoad(myCon, WSREC, "962", "0101", 0, bed, user, "", today)
        End Using
        ' Both beds of room 0101 are listed: bed 01 with its patient, bed 02 with an empty name.
        Assert.Equal({"01|병상환자", "02|"}, listed)
        Assert.Equal("02", bed)
    End Sub

    <Fact>
    Public Sub BalNumApp_ShowsTheNextChartNumberOnceForTheUser()
        ' Called twice on purpose: the Single lookup below fails if the second call opens another
        ' form.
        wonmu.balNumApp(myCon, WSREC, WKSREC, user)
        wonmu.balNumApp(myCon, WSREC, WKSREC, user)
        ' Lets the non-modal form load and fill its fields before they are read.
        Application.DoEvents()
        Dim form = Application.OpenForms.Cast(Of Form)().Single(Function(f) f.Name = "FrmBalNumApp")
        Assert.Equal("99999991", form.Controls.Find("txtNumber", True).First().Text)
        Assert.Equal("차트번호 발번 [hentry]", form.Text)
    End Sub
End Class
