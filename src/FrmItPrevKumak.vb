Imports FarPoint.Win.Spread
Imports pelnodexModCommon
Imports pelnodexModCommon.modCommon

''' <summary>
''' The patient's earlier co-payments (ich.ch_bonkumak) within the year of a new admission, per
''' earlier stay, for the co-payment ceiling. AdmissionForm opens it as its sibling frmItPrevIlsu:
''' firstSetting lists the stays (False when there are none); 적용 hands the sum of the ticked stays
''' back in prevKumak, 종료 leaves it 0.
''' </summary>
Public Class FrmItPrevKumak
    Inherits DevComponents.DotNetBar.OfficeForm

    Friend prevKumak As Double

    Private WithEvents btnAdd As New DevComponents.DotNetBar.ButtonX With {.Name = "btnAdd", .Text = "적용", .Bounds = New Rectangle(262, 4, 62, 23)}
    Private WithEvents btnExit As New DevComponents.DotNetBar.ButtonX With {.Name = "btnExit", .Text = "종료", .Bounds = New Rectangle(328, 4, 62, 23)}
    Private ReadOnly txtChart As New DevComponents.DotNetBar.Controls.TextBoxX With {.Name = "txtChart", .ReadOnly = True, .Bounds = New Rectangle(70, 34, 80, 22)}
    Private ReadOnly txtSuname As New DevComponents.DotNetBar.Controls.TextBoxX With {.Name = "txtSuname", .ReadOnly = True, .Bounds = New Rectangle(154, 34, 80, 22)}
    Private ReadOnly txtKumak As New DevComponents.DotNetBar.Controls.TextBoxX With {.Name = "txtKumak", .ReadOnly = True, .Bounds = New Rectangle(290, 34, 100, 22)}
    Private WithEvents sprList As New FpSpread With {.Name = "sprList", .Bounds = New Rectangle(4, 62, 386, 230)}

    ' One earlier stay: its dates and the co-payments of its periods within the year.
    Private Class PrevStay
        Public Property ibymd As String
        Public Property teymd As String
        Public Property bonkumak As Double
    End Class

    Public Sub New()
        Name = "FrmItPrevKumak"
        Text = "이전 본인부담금 조회"
        ClientSize = New Size(394, 296)
        Controls.AddRange({btnAdd, btnExit, New Label With {.Text = "환자", .Bounds = New Rectangle(4, 37, 60, 18)}, txtChart, txtSuname,
                           New Label With {.Text = "합계", .Bounds = New Rectangle(244, 37, 44, 18)}, txtKumak, sprList})
        Dim sheet As New SheetView()
        sprList.Sheets.Add(sheet)
        sheet.ColumnCount = 4
        For Each column As Integer In {0, 1, 2, 3}
            sheet.Columns(column).Label = {"C", "입원일자", "퇴원일자", "본인부담금"}(column)
            sheet.Columns(column).Width = {30, 110, 110, 110}(column)
            sheet.Columns(column).Locked = column > 0
        Next
        sheet.Columns(0).CellType = New CellType.CheckBoxCellType()
    End Sub

    ''' <summary>Lists the stays before sIbymd that reach into its year; False when none paid anything there.</summary>
    Public Function firstSetting(Chart As String, sIbymd As String, Suname As String) As Boolean
        Dim yearStart As String = Strings.Left(sIbymd, 4) & "0101"
        Dim sql As String = " SELECT it_ibymd AS ibymd, it_teymd AS teymd, " &
            " ( SELECT IFNULL(SUM(ch_bonkumak), 0) FROM ich WHERE ch_chart = it_chart AND ch_ibymd = it_ibymd AND ch_startymd >= @YearStart ) AS bonkumak " &
            " FROM it WHERE it_chart = @Chart AND it_ibymd < @Ibymd AND ( it_teymd = '' OR it_teymd >= @YearStart ) " &
            " ORDER BY it_ibymd DESC "
        Dim stays = DpQuery(Of PrevStay)(myCon, sql, New With {.Chart = Chart, .Ibymd = sIbymd, .YearStart = yearStart}, WSREC.DBDir).Where(Function(s) s.bonkumak <> 0).ToList()
        If stays.Count = 0 Then Return False

        With sprList.Sheets(0)
            .RowCount = stays.Count
            For i As Integer = 0 To stays.Count - 1
                .Cells(i, 0).Value = True
                .Cells(i, 1).Value = Format(myVal(stays(i).ibymd), "0000-00-00")
                .Cells(i, 2).Value = If(Trim(stays(i).teymd) = "", "", Format(myVal(stays(i).teymd), "0000-00-00"))
                .Cells(i, 3).Value = Format(stays(i).bonkumak, "#,##0")
                .Cells(i, 3).Tag = stays(i).bonkumak
            Next
        End With
        txtChart.Text = Chart
        txtSuname.Text = Suname
        kumakCalculate()
        Return True
    End Function

    ''' <summary>The sum of the ticked stays into txtKumak.</summary>
    Private Sub kumakCalculate()
        Dim sum As Double = 0
        With sprList.Sheets(0)
            For i As Integer = 0 To .RowCount - 1
                If CBool(.Cells(i, 0).Value) Then sum += CDbl(.Cells(i, 3).Tag)
            Next
        End With
        txtKumak.Text = Format(sum, "#,##0")
    End Sub

    Private Sub sprList_ButtonClicked(sender As Object, e As EditorNotifyEventArgs) Handles sprList.ButtonClicked
        If e.Column = 0 Then kumakCalculate()
    End Sub

    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        prevKumak = CDbl(txtKumak.Text)
        Close()
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Close()
    End Sub

End Class
