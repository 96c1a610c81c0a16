Option Explicit On

Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports pelnodexControls.UTIL01
Imports pelnodexControls.ControlScreen
Imports pelnodexModels.DbRecords
Imports pelnodexCalculateStructure.StructCalculate
Imports pelnodexVarSetup.Variables
Imports pelnodexModCommon.modCommon.ComFunc
Imports pelnodexModCommon.modPrint.PrtFunc
Imports pelnodexModComSpread
Imports pelnodexModCommon
Imports DevComponents.DotNetBar
Imports ConvenientLib
Imports pelnodexRefInterface.API
Imports welvaVik.frmBsRmain.WonmuVariables

Partial Public Class frmBsRmain
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' A value type, so assigning a bsorRecord copies every field. All members except BORitauto are
    ''' strings, and nothing here checks their format.
    ''' </summary>
    Private Structure bsorRecord
        Dim BORymd As String
        Dim BORitauto As Double
        Dim BORitbscode As String
        Dim BORitsuname As String
        Dim BORitchart As String
        Dim BORitibymd As String
        Dim BORitteymd As String
        Dim BORitjinchal As String
        Dim BORitsex As String
        Dim BORbscode As String
        Dim BORbsgubun As String
    End Structure

    Private Sub frmBsRmain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Load fires after the designer has built the controls, so every grid on this form gets
        ' its cursor set before the form is first shown.
        modComSpread.SpreadSetCursor(Me)
    End Sub

#Region "기초검사 다중선택 그리드에 기초검사 정보 뿌려주기"

#End Region

#Region "피검자단체 선택  그리드에 단체정보 뿌려주기"

#End Region

#Region "그룹탭 클릭"
#End Region

#Region "스프레드 단체정보 마우스 우측버튼 클릭 "

#End Region

#Region "마우스 다운시 변수 위치값 확인"
#End Region

#Region "마우스 업시 행복사한다"
#End Region

#Region "마우스 드래그"

#End Region

#Region "공통함수"
#End Region

#Region "다중선택    "

#End Region

    ''' <summary>One room record of bs (with its ward's station) and one admission of it, as SearchBR reads them.</summary>
    Private Class BrRoom
        Public Property Dong As String
        Public Property Sil As String
        Public Property Bed As String
        Public Property Symd As String
        Public Property Eymd As String
        Public Property Gubun As String
        Public Property Station As String
    End Class

    Private Class BrPatient
        Public Property Bscode As String
        Public Property Ibymd As String
        Public Property Teymd As String
    End Class

    ''' <summary>
    ''' Fills the sheet of the chosen grouping (sheet index = cmbSearchGubun index) for the checked
    ''' items: per period (day, month or year as cmbSearchWay says) and group, the beds of the rooms
    ''' whose bs record covers each day and the inpatients lying in them that day (admitted on or
    ''' before it and not discharged by it, found by it_bscode's ward and room), both summed over the
    ''' days of the period, and their ratio. ProStep is the progress bar's step per day.
    ''' </summary>
    Private Sub SearchBR(ByVal ProStep As Integer)
        Dim gubun As Integer = cmbSearchGubun.SelectedIndex
        If gubun < 0 Or cmbSearchWay.SelectedIndex < 0 Then
            Msg("조회구분과 조회방법을 선택해 주세요!", MessageBoxButtons.OK, 1, "") : Exit Sub
        ElseIf clbBox.CheckedItems.Count = 0 Then
            Msg("조회선택 항목을 체크해 주세요!", MessageBoxButtons.OK, 1, "") : Exit Sub
        ElseIf dtpSYmd.Value.Date > dtpEYmd.Value.Date Then
            Msg("시작날짜가 종료날짜보다 늦습니다!", MessageBoxButtons.OK, 1, "") : Exit Sub
        End If

        Dim sYmd As String = Format(dtpSYmd.Value, "yyyyMMdd"), eYmd As String = Format(dtpEYmd.Value, "yyyyMMdd")
        Dim rooms = DpQuery(Of BrRoom)(myCon, "SELECT bs_dong, bs_sil, bs_bed, bs_symd, bs_eymd, bs_gubun, IFNULL(bsb_station, '') AS bsb_station FROM bs LEFT JOIN bsbase ON bsb_ward = bs_dong AND bsb_index = '2' WHERE bs_symd <= @eYmd AND bs_eymd >= @sYmd ORDER BY bs_dong, bs_sil", New With {sYmd, eYmd}, WSREC.DBDir)
        Dim patients = DpQuery(Of BrPatient)(myCon, "SELECT it_bscode, it_ibymd, it_teymd FROM it WHERE it_dc <> '1' AND it_ibymd <= @eYmd AND (it_teymd = '' OR it_teymd > @sYmd)", New With {sYmd, eYmd}, WSREC.DBDir).ToLookup(Function(p) Strings.Left(Trim(p.Bscode), 7))

        ' Each room gives the text matched against the checked items and the group it counts in
        ' (station, ward and room joined by tabs, or the room type's name).
        Dim typeNames() As String = {"일반병실", "1인실", "2인실", "3인실", "4인실", "5인이상", "특실", "응급실"}
        Dim typeName = Function(r As BrRoom) If(IsNumeric(r.Gubun) AndAlso Val(r.Gubun) >= 0 AndAlso Val(r.Gubun) <= 7, typeNames(CInt(Val(r.Gubun))), "")
        Dim itemOf = Function(r As BrRoom) CStr(Choose(gubun + 1, r.Sil, r.Dong, r.Station, r.Station, typeName(r)))
        Dim keyOf = Function(r As BrRoom) CStr(Choose(gubun + 1, "", r.Dong, r.Station, r.Station & vbTab & r.Dong & vbTab & r.Sil, typeName(r)))
        Dim checkedItems As New HashSet(Of String)(clbBox.CheckedItems.Cast(Of Object).Select(Function(o) CStr(o)))
        Dim allWards As Boolean = cmbbsGubun.Text = "" Or cmbbsGubun.Text = "전체"
        Dim included = Function(r As BrRoom) checkedItems.Contains(itemOf(r)) And (gubun <> 0 Or allWards Or r.Dong = cmbbsGubun.Text)
        ' Groups come in the order of the checked items, and within one item in room order.
        Dim keys As New List(Of String)
        For Each item As String In checkedItems
            keys.AddRange(rooms.Where(Function(r) itemOf(r) = item And included(r)).Select(keyOf).Where(Function(k) Not keys.Contains(k)).Distinct().ToList())
        Next

        Dim sheet As SheetView = sprBs.Sheets(gubun)
        sheet.RowCount = 0
        ProBar.Maximum = (dtpEYmd.Value.Date - dtpSYmd.Value.Date).Days + 1
        ProBar.Value = 0
        ProBar.Visible = True
        Dim day As Date = dtpSYmd.Value.Date
        Do While day <= dtpEYmd.Value.Date
            Dim periodEnd As Date = Choose(cmbSearchWay.SelectedIndex + 1, day, New Date(day.Year, day.Month, 1).AddMonths(1).AddDays(-1), New Date(day.Year, 12, 31))
            If periodEnd > dtpEYmd.Value.Date Then periodEnd = dtpEYmd.Value.Date
            Dim sums As New Dictionary(Of String, modBsOpRate.BedUsageRecord)
            Do While day <= periodEnd
                Dim ymd As String = Format(day, "yyyyMMdd")
                For Each r In rooms.Where(Function(x) included(x) And x.Symd <= ymd And x.Eymd >= ymd)
                    Dim g As modBsOpRate.BedUsageRecord = Nothing
                    sums.TryGetValue(keyOf(r), g)
                    g.CanUseBs += CInt(Val(r.Bed))
                    g.UsingBs += patients(Format(myVal(r.Dong), "000") & Format(myVal(r.Sil), "0000")).Count(Function(p) p.Ibymd <= ymd AndAlso (Trim(p.Teymd) = "" OrElse p.Teymd > ymd))
                    sums(keyOf(r)) = g
                Next
                ProBar.Value = Math.Min(ProBar.Maximum, ProBar.Value + ProStep)
                day = day.AddDays(1)
            Loop

            ' One row per group of the period. The room-type sheet closes each period with a 총계 row
            ' and shows the date once, spanned over the period's rows, as the graph reads it.
            Dim first As Integer = sheet.RowCount
            For Each key In If(gubun = 4, keys.Concat({"총계"}), keys)
                Dim g As modBsOpRate.BedUsageRecord = Nothing
                If key = "총계" Then
                    g.CanUseBs = sums.Values.Sum(Function(x) x.CanUseBs) : g.UsingBs = sums.Values.Sum(Function(x) x.UsingBs)
                Else
                    sums.TryGetValue(key, g)
                End If
                g.BsRate = If(g.CanUseBs = 0, 0, g.UsingBs / g.CanUseBs * 100)
                Dim parts() As String = key.Split(vbTab)
                Dim row As Integer = sheet.RowCount
                sheet.RowCount += 1
                If gubun <> 4 Or row = first Then CellX(sheet, row, "날짜").Value = Format(periodEnd, Choose(cmbSearchWay.SelectedIndex + 1, "yyyyMMdd", "yyyy-MM", "yyyy"))
                If gubun = 1 Then CellX(sheet, row, "병동").Value = key
                If gubun = 2 Or gubun = 3 Then CellX(sheet, row, "스테이션").Value = parts(0)
                If gubun = 3 Then CellX(sheet, row, "병동").Value = parts(1) : CellX(sheet, row, "병실").Value = parts(2)
                If gubun = 4 Then CellX(sheet, row, "운영형태").Value = key
                CellX(sheet, row, "가동가능병상").Value = g.CanUseBs
                CellX(sheet, row, "가동중병상").Value = g.UsingBs
                CellX(sheet, row, "병상가동률").Value = Format(g.BsRate, "0.00") & "%"
            Next
            If gubun = 4 And sheet.RowCount > first Then sheet.AddSpanCell(first, CellX(sheet, first, "날짜").Column.Index, sheet.RowCount - first, 1)
        Loop

        ProBar.Visible = False
        sprBs.ActiveSheetIndex = gubun
        lblsprTitle.Text = "병상가동률 [" & cmbSearchGubun.Text & "] " & Dtrim(sYmd) & " ~ " & Dtrim(eYmd)
        lblsprTitle.Visible = True
        sprBs.Visible = True
        PB_1.Visible = True
    End Sub

End Class
