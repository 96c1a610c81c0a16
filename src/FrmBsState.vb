' 병실현황: every bed of the rooms in force on a day (bs) with the inpatient lying in it (it). Opened by
' clsWonmu.bsLoad and BsStateLoad, which read the chosen bed's code (ward 3, room 4 and bed 2 digits,
' as it_bscode holds it) from modWonmu.RECODE after the dialog closes, and by frmChungit's btnBSLoad.
Public Class FrmBsState

    ''' <summary>Set when the reception opens the list: the beds are then only shown, and none is handed back.</summary>
    Public JupsusilOpen As Boolean
    Private bsYmd As String

    Private Class BedRoom
        Public Property Dong As String
        Public Property Sil As String
        Public Property Bed As String
        Public Property Sex As String
    End Class

    Private Class BedPatient
        Public Property Bscode As String
        Public Property Chart As String
        Public Property Suname As String
        Public Property Sex As String
        Public Property Ibymd As String
    End Class

    ''' <summary>
    ''' Clears RECODE, so closing without a choice hands back "", and lists the beds of nYmd (today
    ''' when empty). Chk lists the empty beds only; the check box on the form changes it afterwards.
    ''' </summary>
    Public Sub firstSetting(Chk As Boolean, nYmd As String)
        modWonmu.RECODE = ""
        bsYmd = If(Trim(nYmd) = "", Format(Now, "yyyyMMdd"), Trim(nYmd))
        lblYmd.Text = "기준일자 : " & Dtrim(bsYmd)
        chkEmpty.Checked = Chk
        btnOk.Enabled = Not JupsusilOpen
        BedList()
    End Sub

    ''' <summary>A patient lies in a bed from the admission day until the day before discharge.</summary>
    Private Sub BedList()
        Dim rooms = DpQuery(Of BedRoom)(myCon, "SELECT bs_dong, bs_sil, bs_bed, bs_sex FROM bs WHERE bs_symd <= @bsYmd AND bs_eymd >= @bsYmd ORDER BY bs_dong, bs_sil", New With {bsYmd}, WSREC.DBDir)
        Dim patients = DpQuery(Of BedPatient)(myCon, "SELECT it_bscode, it_chart, it_suname, it_sex, it_ibymd FROM it WHERE it_dc <> '1' AND it_ibymd <= @bsYmd AND (it_teymd = '' OR it_teymd > @bsYmd) ORDER BY it_ibymd", New With {bsYmd}, WSREC.DBDir).ToLookup(Function(p) Strings.Left(Trim(p.Bscode), 9))
        With sprBs.Sheets(0)
            .RowCount = 0
            For Each r In rooms
                For bed As Integer = 1 To CInt(myVal(r.Bed))
                    Dim code As String = Format(myVal(r.Dong), "000") & Format(myVal(r.Sil), "0000") & Format(bed, "00")
                    If chkEmpty.Checked And patients(code).Any() Then Continue For
                    Dim row As Integer = .RowCount
                    .RowCount += 1
                    .Rows(row).Tag = code
                    .Cells(row, .Columns("병상코드").Index).Value = Format(myVal(code), "000-0000-00")
                    .Cells(row, .Columns("병실구분").Index).Value = r.Sex
                    .Cells(row, .Columns("환자명").Index).Value = String.Join(", ", patients(code).Select(Function(p) p.Suname))
                    .Cells(row, .Columns("차트번호").Index).Value = String.Join(", ", patients(code).Select(Function(p) p.Chart))
                    .Cells(row, .Columns("성별").Index).Value = String.Join(", ", patients(code).Select(Function(p) p.Sex))
                    .Cells(row, .Columns("입원일자").Index).Value = String.Join(", ", patients(code).Select(Function(p) Dtrim(p.Ibymd)))
                Next
            Next
        End With
    End Sub

    ''' <summary>Hands back the bed of the row in RECODE and closes; nothing when the reception opened the list.</summary>
    Private Sub BedChoose(row As Integer)
        If JupsusilOpen Or row < 0 Or row >= sprBs.Sheets(0).RowCount Then Exit Sub
        modWonmu.RECODE = sprBs.Sheets(0).Rows(row).Tag
        Close()
    End Sub

    Private Sub chkEmpty_CheckedChanged(sender As Object, e As EventArgs) Handles chkEmpty.CheckedChanged
        If bsYmd <> "" And Visible Then BedList()
    End Sub

    Private Sub sprBs_CellDoubleClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprBs.CellDoubleClick
        If Not e.ColumnHeader Then BedChoose(e.Row)
    End Sub

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        BedChoose(sprBs.Sheets(0).ActiveRowIndex)
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Close()
    End Sub
End Class
