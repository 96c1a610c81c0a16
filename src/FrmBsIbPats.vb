' 병실 입원환자: the beds of one room (bs) on a day, each with the inpatient lying in it (it). Opened by
' clsWonmu.ByungInjukLoad, which reads the chosen bed's number (two digits) from modWonmu.RECODE after
' the dialog closes; the admission form puts it in its bed box.
Public Class FrmBsIbPats

    Private Class RoomPatient
        Public Property Bscode As String
        Public Property Chart As String
        Public Property Suname As String
        Public Property Sex As String
        Public Property Ibymd As String
        Public Property Jinchal As String
    End Class

    ''' <summary>
    ''' Clears RECODE and lists bed 1 to the room's bs_bed on nYmd (today when empty), and any other bed
    ''' an inpatient of the room lies in, with that patient; Bed, when above 0, is the row chosen first.
    ''' </summary>
    Public Sub IbByungsilList(Dong As String, Sil As String, Bed As Integer, nYmd As String)
        modWonmu.RECODE = ""
        Dim ymd As String = If(Trim(nYmd) = "", Format(Now, "yyyyMMdd"), Trim(nYmd))
        Dim room As String = Format(myVal(Dong), "000") & Format(myVal(Sil), "0000")
        lblRoom.Text = "병실 : " & Format(myVal(room), "000-0000") & "   기준일자 : " & Dtrim(ymd)
        Dim beds As Integer = CInt(myVal(DpQueryFirst(Of String)(myCon, "SELECT bs_bed FROM bs WHERE bs_dong = @Dong AND bs_sil = @Sil AND bs_symd <= @ymd AND bs_eymd >= @ymd ORDER BY bs_symd DESC", New With {Dong, Sil, ymd}, WSREC.DBDir)))
        Dim patients = DpQuery(Of RoomPatient)(myCon, "SELECT it_bscode, it_chart, it_suname, it_sex, it_ibymd, it_jinchal FROM it WHERE it_dc <> '1' AND LEFT(it_bscode, 7) = @room AND it_ibymd <= @ymd AND (it_teymd = '' OR it_teymd > @ymd) ORDER BY it_bscode, it_ibymd", New With {room, ymd}, WSREC.DBDir)
        Dim bedNumbers = Enumerable.Range(1, beds).Union(patients.Select(Function(p) CInt(myVal(Mid(p.Bscode, 8, 2))))).OrderBy(Function(b) b).ToList()
        With sprPats.Sheets(0)
            .RowCount = bedNumbers.Count
            For row As Integer = 0 To bedNumbers.Count - 1
                Dim number As Integer = bedNumbers(row)
                Dim lying = patients.Where(Function(p) myVal(Mid(p.Bscode, 8, 2)) = number).ToList()
                .Cells(row, .Columns("병상").Index).Value = Format(number, "00")
                .Cells(row, .Columns("환자명").Index).Value = String.Join(", ", lying.Select(Function(p) p.Suname))
                .Cells(row, .Columns("차트번호").Index).Value = String.Join(", ", lying.Select(Function(p) p.Chart))
                .Cells(row, .Columns("성별").Index).Value = String.Join(", ", lying.Select(Function(p) p.Sex))
                .Cells(row, .Columns("입원일자").Index).Value = String.Join(", ", lying.Select(Function(p) Dtrim(p.Ibymd)))
                .Cells(row, .Columns("진료실").Index).Value = String.Join(", ", lying.Select(Function(p) p.Jinchal))
                If number = Bed Then .SetActiveCell(row, 0)
            Next
        End With
    End Sub

    ''' <summary>Hands back the bed number of the row in RECODE and closes.</summary>
    Private Sub BedChoose(row As Integer)
        If row < 0 Or row >= sprPats.Sheets(0).RowCount Then Exit Sub
        modWonmu.RECODE = sprPats.Sheets(0).Cells(row, sprPats.Sheets(0).Columns("병상").Index).Text
        Close()
    End Sub

    Private Sub sprPats_CellDoubleClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprPats.CellDoubleClick
        If Not e.ColumnHeader Then BedChoose(e.Row)
    End Sub

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        BedChoose(sprPats.Sheets(0).ActiveRowIndex)
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Close()
    End Sub
End Class
