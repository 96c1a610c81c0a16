' Builds the bed-occupancy graph window from data already shown in the sprBs spreadsheet. On a
' button press a new frmBsrGraph is created, and its BedRateRecords fields are filled from one
' sheet of sprBs chosen by the grouping combo: sheet 0 for totals, 1 for wards, 2 for stations, 4
' for operation types. Its cmbSearchWay and cmbGubunNumber fields are also set, all before Show is
' called. The period unit from cmbSearchWay (0 day, 1 month, 2 year) sets the text format of the
' start and end values and how many period slots the ward and station arrays get. The ward and
' station paths also query bsbase to size their name arrays, and they rely on sheet rows ordered
' by date and then by group; the operation-type path relies on each date taking an equal block of
' consecutive rows.
Imports pelnodexControls
Imports pelnodexModComSpread
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType
Imports pelnodexModels
Imports GrapeCity.Win.PluginInputMan
Imports pelnodexModCommon
Imports pelnodexModCommon.modCommon
Imports pelnodexModCommon.modGROUPWARE
Imports welvaVik.frmBsrGraph
Imports MySql.Data.MySqlClient

Partial Public Class frmBsRmain
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Reads controls on this form and the sprBs sheets and writes nothing back to them. The
    ''' grouping index picks at most one Case branch, so each branch finds the shared counters below
    ''' still at 0. A grouping index of 3, or any index with no branch, skips every branch, and the
    ''' graph form is shown with only its start and end strings set.
    ''' </summary>
    Private Sub btnGraph_Click(sender As Object, e As EventArgs) Handles btnGraph.Click
        ' All counters start at 0. Case 1 uses j as ward column, k as period row and n for its
        ' query loop. Case 2 uses m as station column, n as period row and l for its query loop.
        ' Case 4 uses k1 and l1. Only one branch runs per call, so none inherits a counter moved
        ' by another.
        Dim i, j, k, l, m, n, k1, l1 As Integer

        ' A hidden grid is taken to mean no occupancy search has filled it. The message asks the
        ' user to run that search first, and the handler leaves before any graph form is created.
        If sprBs.Visible = False Then
            Msg("병상가동률 조회 후 선택해 주세요!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        Dim frmBsGraph As New frmBsrGraph


        With frmBsGraph
            ' Start and end go over as text whose length follows the period unit: eight digits
            ' (year, month, day) for daily, six for monthly, four for yearly. Any other index
            ' leaves both strings as the graph form already had them.
            If cmbSearchWay.SelectedIndex = 0 Then
                .BedRateRecords.Symd = Format(dtpSYmd.Value, "yyyyMMdd")
                .BedRateRecords.EndDate = Format(dtpEYmd.Value, "yyyyMMdd")
            ElseIf cmbSearchWay.SelectedIndex = 1 Then
                .BedRateRecords.Symd = Format(dtpSYmd.Value, "yyyyMM")
                .BedRateRecords.EndDate = Format(dtpEYmd.Value, "yyyyMM")
            ElseIf cmbSearchWay.SelectedIndex = 2 Then
                .BedRateRecords.Symd = Format(dtpSYmd.Value, "yyyy")
                .BedRateRecords.EndDate = Format(dtpEYmd.Value, "yyyy")
            End If
        End With

        ' Indexes 0, 1, 2 and 4 have branches; 3 has none.
        Select Case cmbSearchGubun.SelectedIndex
            Case 0
                frmBsGraph.lblGraphTitle.Text = "병실별 합계 그래프"

                With frmBsGraph
                    ' One slot per sheet 0 row. With zero rows the upper bound is -1, each array
                    ' is empty and the copy loop does not run.
                    ReDim .BedRateRecords.BSymd(sprBs.Sheets(0).RowCount - 1)
                    ReDim .BedRateRecords.BSCanBS(sprBs.Sheets(0).RowCount - 1)
                    ReDim .BedRateRecords.BSUseBS(sprBs.Sheets(0).RowCount - 1)
                    ReDim .BedRateRecords.BsRate(sprBs.Sheets(0).RowCount - 1)

                    For i = 0 To sprBs.Sheets(0).RowCount - 1
                        ' Columns are found by name, so the copy does not depend on column order;
                        ' cell values go into the graph form's arrays as they are.
                        .BedRateRecords.BSymd(i) = sprBs.Sheets(0).Cells(i, sprBs.Sheets(0).Columns("날짜").Index).Value
                        .BedRateRecords.BSCanBS(i) = sprBs.Sheets(0).Cells(i, sprBs.Sheets(0).Columns("가동가능병상").Index).Value
                        .BedRateRecords.BSUseBS(i) = sprBs.Sheets(0).Cells(i, sprBs.Sheets(0).Columns("가동중병상").Index).Value
                        .BedRateRecords.BsRate(i) = sprBs.Sheets(0).Cells(i, sprBs.Sheets(0).Columns("병상가동률").Index).Value

                    Next
                End With
                frmBsGraph.cmbGubunNumber = "병실별 합계"
                ' Only indexes 0 to 2 are forwarded; any other leaves the graph form's
                ' cmbSearchWay unchanged.
                Select Case cmbSearchWay.SelectedIndex
                    Case 0
                        frmBsGraph.cmbSearchWay = 0
                    Case 1
                        frmBsGraph.cmbSearchWay = 1
                    Case 2
                        frmBsGraph.cmbSearchWay = 2
                End Select

            Case 1
                frmBsGraph.lblGraphTitle.Text = "병동별 그래프"

                Dim SYmd As String = Format(dtpEYmd.Value, "yyyyMMdd")

                Dim QBsWD, QBsWM, QBsWY As Integer
                ' DateDiff counts unit boundaries crossed, not whole elapsed units, so the last
                ' day of one month and the first day of the next give a month difference of 1.
                ' Each value equals the highest period index, one less than the number of periods.
                QBsWD = DateDiff(DateInterval.Day, Date.Parse(dtpSYmd.Value), Date.Parse(dtpEYmd.Value))
                QBsWM = DateDiff(DateInterval.Month, Date.Parse(dtpSYmd.Value), Date.Parse(dtpEYmd.Value))
                QBsWY = DateDiff(DateInterval.Year, Date.Parse(dtpSYmd.Value), Date.Parse(dtpEYmd.Value))

                frmBsGraph.cmbGubunNumber = "병동별"
                Select Case cmbSearchWay.SelectedIndex
                    Case 0
                        frmBsGraph.cmbSearchWay = 0
                    Case 1
                        frmBsGraph.cmbSearchWay = 1
                    Case 2
                        frmBsGraph.cmbSearchWay = 2
                End Select


                Dim QState As String
                ' With every item checked no filter is needed: the query takes all index-2 bsbase
                ' rows and GROUP BY collapses them to one row per ward.
                If chkAll.Checked = True Then
                    QState = "SELECT * FROM bsbase WHERE bsb_index = '2' GROUP BY bsb_ward"

                Else
                    QState = "SELECT * FROM bsbase WHERE bsb_index = '2' "
                    ' Builds the ward filter piece by piece. The first item opens "AND (", middle
                    ' items end with OR, and the last closes the bracket. For checked wards A, B,
                    ' C the tail becomes AND (bsb_ward = 'A' OR bsb_ward = 'B' OR bsb_ward = 'C'
                    ' ). A single ward takes the last branch with no brackets, and with none
                    ' checked nothing is appended, so all wards match. Each name passes through
                    ' MySqlHelper.EscapeString before it is quoted.
                    For n = 0 To clbBox.CheckedItems.Count - 1
                        If n <> 0 And n = clbBox.CheckedItems.Count - 1 Then
                            QState = QState & " bsb_ward = '" & MySqlHelper.EscapeString(CStr(clbBox.CheckedItems.Item(n))) & "' ) "
                        ElseIf n = 0 And n <> clbBox.CheckedItems.Count - 1 Then
                            QState = QState & " AND (bsb_ward = '" & MySqlHelper.EscapeString(CStr(clbBox.CheckedItems.Item(n))) & "' OR "
                        ElseIf n <> 0 And n <> clbBox.CheckedItems.Count - 1 Then
                            QState = QState & " bsb_ward = '" & MySqlHelper.EscapeString(CStr(clbBox.CheckedItems.Item(n))) & "' OR "
                        ElseIf n = 0 And n = clbBox.CheckedItems.Count - 1 Then
                            QState = QState & " AND bsb_ward = '" & MySqlHelper.EscapeString(CStr(clbBox.CheckedItems.Item(n))) & "' "
                        End If
                    Next
                    QState = QState + " GROUP BY bsb_ward"
                End If
                Dim rs As DataTable
                ' Only the row count of this result is used below. One row per distinct ward sets
                ' how many name slots and ward columns are made.
                rs = My_SELECT(myCon, QState, WSREC.DBDir)

                Dim BsDWNum(rs.Rows.Count) As String
                Dim BsDWDymd(DateDiff(DateInterval.Day, Date.Parse(dtpSYmd.Value), Date.Parse(dtpEYmd.Value))) As String '날짜
                Dim tmpWard As Integer
                With frmBsGraph
                    ' WardDates gets one Date per period: the start date stepped by days, months
                    ' or years. The bound is inclusive, so start and end two months apart in
                    ' monthly mode give three entries. Index 1 uses months, and every index other
                    ' than 0 and 1 falls through to years.
                    If cmbSearchWay.SelectedIndex = 0 Then
                        ReDim .BedRateRecords.WardDates(DateDiff(DateInterval.Day, Date.Parse(dtpSYmd.Value), Date.Parse(dtpEYmd.Value)))
                        For d As Long = 0 To DateDiff(DateInterval.Day, Date.Parse(dtpSYmd.Value), Date.Parse(dtpEYmd.Value))
                            .BedRateRecords.WardDates(d) = Date.Parse(dtpSYmd.Value).AddDays(d)
                        Next
                    ElseIf cmbSearchWay.SelectedIndex = 1 Then
                        ReDim .BedRateRecords.WardDates(DateDiff(DateInterval.Month, Date.Parse(dtpSYmd.Value), Date.Parse(dtpEYmd.Value)))
                        For d As Long = 0 To DateDiff(DateInterval.Month, Date.Parse(dtpSYmd.Value), Date.Parse(dtpEYmd.Value))
                            .BedRateRecords.WardDates(d) = Date.Parse(dtpSYmd.Value).AddMonths(d)
                        Next
                    Else
                        ReDim .BedRateRecords.WardDates(DateDiff(DateInterval.Year, Date.Parse(dtpSYmd.Value), Date.Parse(dtpEYmd.Value)))
                        For d As Long = 0 To DateDiff(DateInterval.Year, Date.Parse(dtpSYmd.Value), Date.Parse(dtpEYmd.Value))
                            .BedRateRecords.WardDates(d) = Date.Parse(dtpSYmd.Value).AddYears(d)
                        Next
                    End If

                    ' BDDongRedim is the last ward index handed to the graph. It is the query's
                    ' row count minus one when all wards are checked, and otherwise comes from the
                    ' checked list, not from the query.
                    tmpWard = rs.Rows.Count
                    If chkAll.Checked = True Then
                        .BedRateRecords.BDDongRedim = tmpWard - 1
                    Else
                        .BedRateRecords.BDDongRedim = clbBox.CheckedItems.Count - 1
                    End If
                    ' Arrays are reference types, so WardNames and BsDWNum are one array, and the walk
                    ' below fills the graph's ward names through WardNames(j). BsDWNum has rs.Rows.Count
                    ' + 1 slots.
                    .BedRateRecords.WardNames = BsDWNum '병동
                End With

                ' Sheet 1 holds the per-ward rows summed below.
                Dim Bs As SheetView = sprBs.Sheets(1)


                Dim CanBs(,) As Integer = Nothing
                Dim UseBs(,) As Integer = Nothing

                ' Rows run from period 0 to the last period, and columns from 0 to tmpWard, one
                ' more than the ward count. Preserve on a Nothing array just allocates zero-filled
                ' storage. If cmbSearchWay is outside 0 to 2, both arrays stay Nothing.
                If cmbSearchWay.SelectedIndex = 0 Then
                    ReDim Preserve CanBs(DateDiff(DateInterval.Day, Date.Parse(dtpSYmd.Value), Date.Parse(dtpEYmd.Value)), tmpWard)
                    ReDim Preserve UseBs(DateDiff(DateInterval.Day, Date.Parse(dtpSYmd.Value), Date.Parse(dtpEYmd.Value)), tmpWard)
                ElseIf cmbSearchWay.SelectedIndex = 1 Then
                    ReDim Preserve CanBs(DateDiff(DateInterval.Month, Date.Parse(dtpSYmd.Value), Date.Parse(dtpEYmd.Value)), tmpWard)
                    ReDim Preserve UseBs(DateDiff(DateInterval.Month, Date.Parse(dtpSYmd.Value), Date.Parse(dtpEYmd.Value)), tmpWard)
                ElseIf cmbSearchWay.SelectedIndex = 2 Then
                    ReDim Preserve CanBs(DateDiff(DateInterval.Year, Date.Parse(dtpSYmd.Value), Date.Parse(dtpEYmd.Value)), tmpWard)
                    ReDim Preserve UseBs(DateDiff(DateInterval.Year, Date.Parse(dtpSYmd.Value), Date.Parse(dtpEYmd.Value)), tmpWard)
                End If

                ' Walks sheet 1, which must be ordered by date and then ward. Consecutive rows
                ' with the same date and ward are summed into CanBs(k, j) and UseBs(k, j). j moves
                ' to the next ward column when the ward changes, and k moves to the next period
                ' row, with j reset to 0, when the date changes. For example, rows (d1, A), (d1,
                ' A), (d1, B), (d2, A), (d2, B) put both d1 A rows into (0, 0), B into (0, 1), and
                ' d2 into (1, 0) and (1, 1). Column j must stand for the same ward in every
                ' period, because WardNames(j) holds one name per column and each period overwrites it.
                For i = 0 To Bs.RowCount - 1
                    ' The last row has no next row to compare with, so it is added into the
                    ' current cell without moving j or k.
                    If i = Bs.RowCount - 1 Then
                        ' An empty available-beds cell sets the current cell to 0 instead of
                        ' adding, dropping anything already summed there, and leaves WardNames(j)
                        ' unchanged. This rule repeats in every branch below.
                        If Bs.Cells(i, Bs.Columns("가동가능병상").Index).Value IsNot Nothing Then
                            frmBsGraph.BedRateRecords.WardNames(j) = Bs.Cells(i, Bs.Columns("병동").Index).Value
                            ' Available beds are added here through implicit conversion of the
                            ' cell value. In-use beds pass through Val, which gives 0 for text
                            ' that does not start with a number.
                            CanBs(k, j) += Bs.Cells(i, Bs.Columns("가동가능병상").Index).Value
                            UseBs(k, j) += Val(Bs.Cells(i, Bs.Columns("가동중병상").Index).Value)
                        Else
                            CanBs(k, j) = 0
                            UseBs(k, j) = 0
                        End If
                    Else
                        ' Rows i and i+1 share a date, so the row stays in period k.
                        If Bs.Cells(i, Bs.Columns("날짜").Index).Value = Bs.Cells(i + 1, Bs.Columns("날짜").Index).Value Then
                            ' Same ward on the next row: keep adding into column j.
                            If Bs.Cells(i, Bs.Columns("병동").Index).Value = Bs.Cells(i + 1, Bs.Columns("병동").Index).Value Then
                                If Bs.Cells(i, Bs.Columns("가동가능병상").Index).Value IsNot Nothing Then
                                    frmBsGraph.BedRateRecords.WardNames(j) = Bs.Cells(i, Bs.Columns("병동").Index).Value
                                    CanBs(k, j) += Val(Bs.Cells(i, Bs.Columns("가동가능병상").Index).Value)
                                    UseBs(k, j) += Val(Bs.Cells(i, Bs.Columns("가동중병상").Index).Value)
                                Else
                                    CanBs(k, j) = 0
                                    UseBs(k, j) = 0
                                End If
                            Else
                                ' The ward changes on the next row: finish column j with this row,
                                ' then move to the next column.
                                If Bs.Cells(i, Bs.Columns("가동가능병상").Index).Value IsNot Nothing Then
                                    frmBsGraph.BedRateRecords.WardNames(j) = Bs.Cells(i, Bs.Columns("병동").Index).Value
                                    CanBs(k, j) += Bs.Cells(i, Bs.Columns("가동가능병상").Index).Value
                                    UseBs(k, j) += Val(Bs.Cells(i, Bs.Columns("가동중병상").Index).Value)
                                Else
                                    CanBs(k, j) = 0
                                    UseBs(k, j) = 0
                                End If
                                j += 1
                            End If
                        Else
                            ' The date changes on the next row: finish the cell with this row,
                            ' then start the next period at column 0.
                            If Bs.Cells(i, Bs.Columns("가동가능병상").Index).Value IsNot Nothing Then
                                frmBsGraph.BedRateRecords.WardNames(j) = Bs.Cells(i, Bs.Columns("병동").Index).Value
                                CanBs(k, j) += Bs.Cells(i, Bs.Columns("가동가능병상").Index).Value
                                UseBs(k, j) += Val(Bs.Cells(i, Bs.Columns("가동중병상").Index).Value)
                            Else
                                CanBs(k, j) = 0
                                UseBs(k, j) = 0
                            End If
                            k += 1
                            j = 0
                        End If
                    End If
                Next

                With frmBsGraph
                    ' The arrays are handed over by reference, so the graph reads the sums built
                    ' above.
                    .BedRateRecords.BDCanBs = CanBs
                    .BedRateRecords.BDUseBs = UseBs

                    ' BDAlldays gets the difference for the chosen unit, which is the upper bound
                    ' of the first dimension of BDCanBs and BDUseBs.
                    Select Case cmbSearchWay.SelectedIndex
                        Case 0
                            .BedRateRecords.BDAlldays = QBsWD
                            .cmbSearchWay = 0
                        Case 1
                            .BedRateRecords.BDAlldays = QBsWM
                            .cmbSearchWay = 1
                        Case 2
                            .BedRateRecords.BDAlldays = QBsWY
                            .cmbSearchWay = 2
                    End Select
                    .cmbGubunNumber = "병동별"
                End With


                ' Bs only refers to sheet 1; clearing it leaves the sheet itself untouched.
                Bs = Nothing

            Case 2
                ' Same steps as the ward branch, applied to stations on sheet 2.
                frmBsGraph.lblGraphTitle.Text = "스테이션별 그래프"

                Dim SYmd As String = Format(dtpEYmd.Value, "yyyyMMdd")

                Dim QBsDAY, QBsMON, QBsYER As Integer
                QBsDAY = DateDiff(DateInterval.Day, Date.Parse(dtpSYmd.Value), Date.Parse(dtpEYmd.Value))
                QBsMON = DateDiff(DateInterval.Month, Date.Parse(dtpSYmd.Value), Date.Parse(dtpEYmd.Value))
                QBsYER = DateDiff(DateInterval.Year, Date.Parse(dtpSYmd.Value), Date.Parse(dtpEYmd.Value))
                frmBsGraph.cmbGubunNumber = "스테이션별"
                Select Case cmbSearchWay.SelectedIndex
                    Case 0
                        frmBsGraph.cmbSearchWay = 0
                    Case 1
                        frmBsGraph.cmbSearchWay = 1
                    Case 2
                        frmBsGraph.cmbSearchWay = 2
                End Select

                Dim QState As String
                ' The station filter is built like the ward filter. With all checked it gives one
                ' row per station. Otherwise it is an escaped OR chain over bsb_station, bracketed
                ' only when more than one station is checked, and with none checked no filter is
                ' added.
                If chkAll.Checked = True Then
                    QState = "SELECT * FROM bsbase WHERE bsb_index = '2' GROUP BY bsb_station"
                Else
                    QState = "SELECT * FROM bsbase WHERE bsb_index = '2' "
                    For l = 0 To clbBox.CheckedItems.Count - 1
                        If l <> 0 And l = clbBox.CheckedItems.Count - 1 Then
                            QState = QState & " bsb_station = '" & MySqlHelper.EscapeString(CStr(clbBox.CheckedItems.Item(l))) & "' ) "
                        ElseIf l = 0 And l <> clbBox.CheckedItems.Count - 1 Then
                            QState = QState & " AND (bsb_station = '" & MySqlHelper.EscapeString(CStr(clbBox.CheckedItems.Item(l))) & "' OR "
                        ElseIf l <> 0 And l <> clbBox.CheckedItems.Count - 1 Then
                            QState = QState & " bsb_station = '" & MySqlHelper.EscapeString(CStr(clbBox.CheckedItems.Item(l))) & "' OR "
                        ElseIf l = 0 And l = clbBox.CheckedItems.Count - 1 Then
                            QState = QState & " AND bsb_station = '" & MySqlHelper.EscapeString(CStr(clbBox.CheckedItems.Item(l))) & "' "
                        End If
                    Next
                    QState = QState + " GROUP BY bsb_station"
                End If

                Dim rs As DataTable
                rs = My_SELECT(myCon, QState, WSREC.DBDir)

                ' BsstationNum has one slot more than the station rows. It becomes sstStation by
                ' reference below, so the walk fills station names through sstStation(m).
                Dim BsstationNum(rs.Rows.Count) As String
                Dim BsstationDymd(DateDiff(DateInterval.Day, Date.Parse(dtpSYmd.Value), Date.Parse(dtpEYmd.Value))) As String '날짜
                Dim tmpstation As Integer

                With frmBsGraph
                    If cmbSearchWay.SelectedIndex = 0 Then
                        ReDim .BedRateRecords.StationDates(DateDiff(DateInterval.Day, Date.Parse(dtpSYmd.Value), Date.Parse(dtpEYmd.Value)))
                        For d As Long = 0 To DateDiff(DateInterval.Day, Date.Parse(dtpSYmd.Value), Date.Parse(dtpEYmd.Value))
                            .BedRateRecords.StationDates(d) = Date.Parse(dtpSYmd.Value).AddDays(d)
                        Next
                    ElseIf cmbSearchWay.SelectedIndex = 1 Then
                        ReDim .BedRateRecords.StationDates(DateDiff(DateInterval.Month, Date.Parse(dtpSYmd.Value), Date.Parse(dtpEYmd.Value)))
                        For d As Long = 0 To DateDiff(DateInterval.Month, Date.Parse(dtpSYmd.Value), Date.Parse(dtpEYmd.Value))
                            .BedRateRecords.StationDates(d) = Date.Parse(dtpSYmd.Value).AddMonths(d)
                        Next
                    Else
                        ReDim .BedRateRecords.StationDates(DateDiff(DateInterval.Year, Date.Parse(dtpSYmd.Value), Date.Parse(dtpEYmd.Value)))
                        For d As Long = 0 To DateDiff(DateInterval.Year, Date.Parse(dtpSYmd.Value), Date.Parse(dtpEYmd.Value))
                            .BedRateRecords.StationDates(d) = Date.Parse(dtpSYmd.Value).AddYears(d)
                        Next
                    End If
                    ' sstRedim, the last station index for the graph, follows the query count when
                    ' all are checked and the checked list otherwise.
                    tmpstation = rs.Rows.Count
                    If chkAll.Checked = True Then
                        .BedRateRecords.sstRedim = tmpstation - 1
                    Else
                        .BedRateRecords.sstRedim = clbBox.CheckedItems.Count - 1
                    End If
                    .BedRateRecords.sstStation = BsstationNum
                End With
                ' Sheet 2 holds the per-station rows. Like sheet 1, it must be ordered by date and
                ' then station for the walk to group rows correctly.
                Dim Bs As SheetView = sprBs.Sheets(2)

                Dim CanBs(,) As Integer = Nothing
                Dim UseBs(,) As Integer = Nothing

                ' Periods go by rows and stations by columns, with one spare column beyond the
                ' station count. Any other cmbSearchWay leaves both arrays Nothing.
                If cmbSearchWay.SelectedIndex = 0 Then
                    ReDim Preserve CanBs(DateDiff(DateInterval.Day, Date.Parse(dtpSYmd.Value), Date.Parse(dtpEYmd.Value)), tmpstation)
                    ReDim Preserve UseBs(DateDiff(DateInterval.Day, Date.Parse(dtpSYmd.Value), Date.Parse(dtpEYmd.Value)), tmpstation)
                ElseIf cmbSearchWay.SelectedIndex = 1 Then
                    ReDim Preserve CanBs(DateDiff(DateInterval.Month, Date.Parse(dtpSYmd.Value), Date.Parse(dtpEYmd.Value)), tmpstation)
                    ReDim Preserve UseBs(DateDiff(DateInterval.Month, Date.Parse(dtpSYmd.Value), Date.Parse(dtpEYmd.Value)), tmpstation)
                ElseIf cmbSearchWay.SelectedIndex = 2 Then
                    ReDim Preserve CanBs(DateDiff(DateInterval.Year, Date.Parse(dtpSYmd.Value), Date.Parse(dtpEYmd.Value)), tmpstation)
                    ReDim Preserve UseBs(DateDiff(DateInterval.Year, Date.Parse(dtpSYmd.Value), Date.Parse(dtpEYmd.Value)), tmpstation)
                End If

                ' n is the period row and m the station column. Take rows (d1, S1), (d1, S2), (d2,
                ' S1). Row 0 is added at (0, 0), and m moves to 1 because the station changes. Row
                ' 1 is added at (0, 1); the date then changes, so n becomes 1 and m 0. The last
                ' row is added at (1, 0).
                For i = 0 To Bs.RowCount - 1
                    If i = Bs.RowCount - 1 Then
                        ' The last row has no look-ahead, so it is added into the current cell.
                        If Bs.Cells(i, Bs.Columns("가동가능병상").Index).Value IsNot Nothing Then
                            frmBsGraph.BedRateRecords.sstStation(m) = Bs.Cells(i, Bs.Columns("스테이션").Index).Value
                            CanBs(n, m) += Bs.Cells(i, Bs.Columns("가동가능병상").Index).Value
                            UseBs(n, m) += Val(Bs.Cells(i, Bs.Columns("가동중병상").Index).Value)

                        Else
                            ' An empty available-beds cell resets the cell to 0 and leaves the
                            ' station name unset.
                            CanBs(n, m) = 0
                            UseBs(n, m) = 0

                        End If

                    Else
                        ' Same date on the next row keeps period n.
                        If Bs.Cells(i, Bs.Columns("날짜").Index).Value = Bs.Cells(i + 1, Bs.Columns("날짜").Index).Value Then
                            ' Same station on the next row keeps column m.
                            If Bs.Cells(i, Bs.Columns("스테이션").Index).Value = Bs.Cells(i + 1, Bs.Columns("스테이션").Index).Value Then
                                If Bs.Cells(i, Bs.Columns("가동가능병상").Index).Value IsNot Nothing Then
                                    frmBsGraph.BedRateRecords.sstStation(m) = Bs.Cells(i, Bs.Columns("스테이션").Index).Value
                                    CanBs(n, m) += Val(Bs.Cells(i, Bs.Columns("가동가능병상").Index).Value)
                                    UseBs(n, m) += Val(Bs.Cells(i, Bs.Columns("가동중병상").Index).Value)
                                Else
                                    CanBs(n, m) = 0
                                    UseBs(n, m) = 0

                                End If
                            Else
                                ' The station changes within the same date: add this row, then
                                ' move to the next column.
                                If Bs.Cells(i, Bs.Columns("가동가능병상").Index).Value IsNot Nothing Then
                                    frmBsGraph.BedRateRecords.sstStation(m) = Bs.Cells(i, Bs.Columns("스테이션").Index).Value
                                    CanBs(n, m) += Bs.Cells(i, Bs.Columns("가동가능병상").Index).Value
                                    UseBs(n, m) += Val(Bs.Cells(i, Bs.Columns("가동중병상").Index).Value)
                                Else
                                    CanBs(n, m) = 0
                                    UseBs(n, m) = 0

                                End If
                                m += 1
                            End If
                        Else
                            ' The date changes: add this row, then start the next period row at
                            ' station column 0.
                            If Bs.Cells(i, Bs.Columns("가동가능병상").Index).Value IsNot Nothing Then
                                frmBsGraph.BedRateRecords.sstStation(m) = Bs.Cells(i, Bs.Columns("스테이션").Index).Value
                                CanBs(n, m) += Bs.Cells(i, Bs.Columns("가동가능병상").Index).Value
                                UseBs(n, m) += Val(Bs.Cells(i, Bs.Columns("가동중병상").Index).Value)
                            Else
                                CanBs(n, m) = 0
                                UseBs(n, m) = 0

                            End If
                            n += 1
                            m = 0
                        End If
                    End If

                Next
                With frmBsGraph
                    ' Handed over by reference; sstAlldays below is the upper bound of their first
                    ' dimension.
                    .BedRateRecords.sstCanBS = CanBs
                    .BedRateRecords.sstUseBs = UseBs

                    Select Case cmbSearchWay.SelectedIndex
                        Case 0
                            .BedRateRecords.sstAlldays = QBsDAY
                            .cmbSearchWay = 0
                        Case 1
                            .BedRateRecords.sstAlldays = QBsMON
                            .cmbSearchWay = 1
                        Case 2
                            .BedRateRecords.sstAlldays = QBsYER
                            .cmbSearchWay = 2
                    End Select
                    .cmbGubunNumber = "스테이션별"
                End With

                Bs = Nothing

            Case 4
                frmBsGraph.lblGraphTitle.Text = "운영형태별 그래프"

                ' BsQue gathers the operation-type names from the first date block, one per row,
                ' for up to seven rows.
                Dim BsQue(6) As String

                Dim day1, day2 As Integer
                ' Scans the first rows of sheet 4 to find day1, the index of the last row of the
                ' first date, so day1 + 1 is the number of rows each date takes. The rest of the
                ' branch assumes every date has that many rows.
                For x As Integer = 0 To 7
                    Dim Bs As SheetView = sprBs.Sheets(4)
                    ' Large sheet: look for the first row whose date differs from row 0. If rows 0
                    ' to 2 share a date and row 3 starts a new one, the check at x = 2 sees the
                    ' change and sets day1 = 2. If no change shows within the first eight rows,
                    ' day1 becomes 7.
                    If Bs.RowCount > 7 Then
                        If x = 7 Then
                            day1 = x
                            Exit For
                        End If
                        ' A Nothing date on row x+1 does not count as a change, so the scan keeps
                        ' going past an empty date cell.
                        If Bs.Cells(0, Bs.Columns("날짜").Index).Value <> Bs.Cells(x + 1, Bs.Columns("날짜").Index).Value And Bs.Cells(x + 1, Bs.Columns("날짜").Index).Value IsNot Nothing Then
                            day1 = x
                            Exit For
                        Else
                            BsQue(x) = Bs.Cells(x, Bs.Columns("운영형태").Index).Value
                        End If
                    Else
                        ' Small sheet of seven rows or fewer: day1 becomes the index of the first
                        ' total row ("총계"), or the last row index if no total comes first. Rows
                        ' before it are recorded in BsQue. With three rows (general, single,
                        ' total), day1 is 2. With no rows, day2 is -1, no case matches and day1
                        ' stays 0.
                        day2 = Bs.RowCount - 1
                        Select Case day2
                            Case 0
                                ' With one row, day1 is 0 whether or not that row is the total.
                                If Bs.Cells(x, Bs.Columns("운영형태").Index).Value <> "총계" Then
                                    BsQue(x) = Bs.Cells(x, Bs.Columns("운영형태").Index).Value
                                    day1 = x
                                    Exit For
                                Else
                                    day1 = x
                                    Exit For
                                End If
                            Case 1
                                If x = 1 Then
                                    day1 = x
                                    Exit For
                                Else
                                    If Bs.Cells(x, Bs.Columns("운영형태").Index).Value <> "총계" Then
                                        BsQue(x) = Bs.Cells(x, Bs.Columns("운영형태").Index).Value
                                    Else
                                        day1 = x
                                        Exit For
                                    End If
                                End If
                            Case 2
                                If x = 2 Then
                                    day1 = x
                                    Exit For
                                Else
                                    If Bs.Cells(x, Bs.Columns("운영형태").Index).Value <> "총계" Then
                                        BsQue(x) = Bs.Cells(x, Bs.Columns("운영형태").Index).Value
                                    Else
                                        day1 = x
                                        Exit For
                                    End If
                                End If
                            Case 3
                                If x = 3 Then
                                    day1 = x
                                    Exit For
                                Else
                                    If Bs.Cells(x, Bs.Columns("운영형태").Index).Value <> "총계" Then
                                        BsQue(x) = Bs.Cells(x, Bs.Columns("운영형태").Index).Value
                                    Else
                                        day1 = x
                                        Exit For
                                    End If
                                End If
                            Case 4
                                If x = 4 Then
                                    day1 = x
                                    Exit For
                                Else
                                    If Bs.Cells(x, Bs.Columns("운영형태").Index).Value <> "총계" Then
                                        BsQue(x) = Bs.Cells(x, Bs.Columns("운영형태").Index).Value
                                    Else
                                        day1 = x
                                        Exit For
                                    End If
                                End If
                            Case 5
                                If x = 5 Then
                                    day1 = x
                                    Exit For
                                Else
                                    If Bs.Cells(x, Bs.Columns("운영형태").Index).Value <> "총계" Then
                                        BsQue(x) = Bs.Cells(x, Bs.Columns("운영형태").Index).Value
                                    Else
                                        day1 = x
                                        Exit For
                                    End If
                                End If

                            Case 6
                                If x = 6 Then
                                    day1 = x
                                    Exit For
                                Else
                                    If Bs.Cells(x, Bs.Columns("운영형태").Index).Value <> "총계" Then
                                        BsQue(x) = Bs.Cells(x, Bs.Columns("운영형태").Index).Value
                                    Else
                                        day1 = x
                                        Exit For
                                    End If
                                End If

                        End Select
                    End If

                    Bs = Nothing
                Next

                ' The date-block count is RowCount divided by block length. The division is
                ' floating, and the result is rounded when it becomes an array bound. With 16 rows
                ' and day1 = 7, 16 / 8 = 2 gives bound 1, so two dates.
                ReDim frmBsGraph.BedRateRecords.OperationDates(sprBs.Sheets(4).RowCount / (day1 + 1) - 1)
                ' The per-type arrays get one slot per sheet row, more than the number of dates.
                ' Only indexes up to the last date block are written, and the rest keep their
                ' default value.
                ReDim frmBsGraph.BedRateRecords.OpCanBS0(sprBs.Sheets(4).RowCount - 1)
                ReDim frmBsGraph.BedRateRecords.OpCanBS1(sprBs.Sheets(4).RowCount - 1)
                ReDim frmBsGraph.BedRateRecords.OpCanBS2(sprBs.Sheets(4).RowCount - 1)
                ReDim frmBsGraph.BedRateRecords.OpCanBS3(sprBs.Sheets(4).RowCount - 1)
                ReDim frmBsGraph.BedRateRecords.OpCanBS4(sprBs.Sheets(4).RowCount - 1)
                ReDim frmBsGraph.BedRateRecords.OpCanBS5(sprBs.Sheets(4).RowCount - 1)
                ReDim frmBsGraph.BedRateRecords.OpCanBS6(sprBs.Sheets(4).RowCount - 1)
                ReDim frmBsGraph.BedRateRecords.OpUseBS0(sprBs.Sheets(4).RowCount - 1)
                ReDim frmBsGraph.BedRateRecords.OpUseBS1(sprBs.Sheets(4).RowCount - 1)
                ReDim frmBsGraph.BedRateRecords.OpUseBS2(sprBs.Sheets(4).RowCount - 1)
                ReDim frmBsGraph.BedRateRecords.OpUseBS3(sprBs.Sheets(4).RowCount - 1)
                ReDim frmBsGraph.BedRateRecords.OpUseBS4(sprBs.Sheets(4).RowCount - 1)
                ReDim frmBsGraph.BedRateRecords.OpUseBS5(sprBs.Sheets(4).RowCount - 1)
                ReDim frmBsGraph.BedRateRecords.OpUseBS6(sprBs.Sheets(4).RowCount - 1)
                ReDim frmBsGraph.BedRateRecords.OpRate0(sprBs.Sheets(4).RowCount - 1)
                ReDim frmBsGraph.BedRateRecords.OpRate1(sprBs.Sheets(4).RowCount - 1)
                ReDim frmBsGraph.BedRateRecords.OpRate2(sprBs.Sheets(4).RowCount - 1)
                ReDim frmBsGraph.BedRateRecords.OpRate3(sprBs.Sheets(4).RowCount - 1)
                ReDim frmBsGraph.BedRateRecords.OpRate4(sprBs.Sheets(4).RowCount - 1)
                ReDim frmBsGraph.BedRateRecords.OpRate5(sprBs.Sheets(4).RowCount - 1)
                ReDim frmBsGraph.BedRateRecords.OpRate6(sprBs.Sheets(4).RowCount - 1)

                ' k1 is the current date block. l1 keeps the first block's last-row index, while
                ' day1 moves forward to each block's last row.
                k1 = 0
                l1 = day1

                With frmBsGraph
                    For i = 0 To sprBs.Sheets(4).RowCount - 1

                        ' Row 0 supplies the first date. Each later row except the last, while
                        ' another block follows, writes the next block's date from row day1 + 1,
                        ' the first row after the current block. The same value is written once
                        ' per row of the block.
                        If i = 0 Then
                            frmBsGraph.BedRateRecords.OperationDates(k1) = sprBs.Sheets(4).Cells(i, sprBs.Sheets(4).Columns("날짜").Index).Value
                        ElseIf i < sprBs.Sheets(4).RowCount - 1 And day1 < sprBs.Sheets(4).RowCount - 1 Then
                            frmBsGraph.BedRateRecords.OperationDates(k1 + 1) = sprBs.Sheets(4).Cells(day1 + 1, sprBs.Sheets(4).Columns("날짜").Index).Value
                        End If

                        ' Each row is filed by its operation-type text into that type's arrays at
                        ' the current block index: general room 0, single 1, double 2, triple 3,
                        ' quadruple 4, five or more 5, special room 6. Any other text, such as the
                        ' total row, is skipped.
                        Select Case sprBs.Sheets(4).Cells(i, sprBs.Sheets(4).Columns("운영형태").Index).Value
                            Case "일반병실"
                                .BedRateRecords.OpCanBS0(k1) = sprBs.Sheets(4).Cells(i, sprBs.Sheets(4).Columns("가동가능병상").Index).Value
                                .BedRateRecords.OpUseBS0(k1) = sprBs.Sheets(4).Cells(i, sprBs.Sheets(4).Columns("가동중병상").Index).Value
                                .BedRateRecords.OpRate0(k1) = sprBs.Sheets(4).Cells(i, sprBs.Sheets(4).Columns("병상가동률").Index).Value
                            Case "1인실"
                                .BedRateRecords.OpCanBS1(k1) = sprBs.Sheets(4).Cells(i, sprBs.Sheets(4).Columns("가동가능병상").Index).Value
                                .BedRateRecords.OpUseBS1(k1) = sprBs.Sheets(4).Cells(i, sprBs.Sheets(4).Columns("가동중병상").Index).Value
                                .BedRateRecords.OpRate1(k1) = sprBs.Sheets(4).Cells(i, sprBs.Sheets(4).Columns("병상가동률").Index).Value
                            Case "2인실"
                                .BedRateRecords.OpCanBS2(k1) = sprBs.Sheets(4).Cells(i, sprBs.Sheets(4).Columns("가동가능병상").Index).Value
                                .BedRateRecords.OpUseBS2(k1) = sprBs.Sheets(4).Cells(i, sprBs.Sheets(4).Columns("가동중병상").Index).Value
                                .BedRateRecords.OpRate2(k1) = sprBs.Sheets(4).Cells(i, sprBs.Sheets(4).Columns("병상가동률").Index).Value
                            Case "3인실"
                                .BedRateRecords.OpCanBS3(k1) = sprBs.Sheets(4).Cells(i, sprBs.Sheets(4).Columns("가동가능병상").Index).Value
                                .BedRateRecords.OpUseBS3(k1) = sprBs.Sheets(4).Cells(i, sprBs.Sheets(4).Columns("가동중병상").Index).Value
                                .BedRateRecords.OpRate3(k1) = sprBs.Sheets(4).Cells(i, sprBs.Sheets(4).Columns("병상가동률").Index).Value
                            Case "4인실"
                                .BedRateRecords.OpCanBS4(k1) = sprBs.Sheets(4).Cells(i, sprBs.Sheets(4).Columns("가동가능병상").Index).Value
                                .BedRateRecords.OpUseBS4(k1) = sprBs.Sheets(4).Cells(i, sprBs.Sheets(4).Columns("가동중병상").Index).Value
                                .BedRateRecords.OpRate4(k1) = sprBs.Sheets(4).Cells(i, sprBs.Sheets(4).Columns("병상가동률").Index).Value
                            Case "5인이상"
                                .BedRateRecords.OpCanBS5(k1) = sprBs.Sheets(4).Cells(i, sprBs.Sheets(4).Columns("가동가능병상").Index).Value
                                .BedRateRecords.OpUseBS5(k1) = sprBs.Sheets(4).Cells(i, sprBs.Sheets(4).Columns("가동중병상").Index).Value
                                .BedRateRecords.OpRate5(k1) = sprBs.Sheets(4).Cells(i, sprBs.Sheets(4).Columns("병상가동률").Index).Value
                            Case "특실"
                                .BedRateRecords.OpCanBS6(k1) = sprBs.Sheets(4).Cells(i, sprBs.Sheets(4).Columns("가동가능병상").Index).Value
                                .BedRateRecords.OpUseBS6(k1) = sprBs.Sheets(4).Cells(i, sprBs.Sheets(4).Columns("가동중병상").Index).Value
                                .BedRateRecords.OpRate6(k1) = sprBs.Sheets(4).Cells(i, sprBs.Sheets(4).Columns("병상가동률").Index).Value

                        End Select

                        ' On a block's last row, k1 advances and day1 becomes (l1 + 1) × (k1 + 1)
                        ' − 1, the last row of the next block. With l1 = 2, day1 moves 2, 5, 8, so
                        ' the blocks are rows 0–2, 3–5 and 6–8.
                        If i = day1 Then
                            k1 += 1
                            day1 = l1 * (k1 + 1) + k1
                        End If
                    Next

                End With
                '2020년4월23일 cmbSearchWay.SelectedIndex추가
                Select Case cmbSearchWay.SelectedIndex
                    ' The period unit is forwarded the same way as in the other branches.
                    Case 0
                        frmBsGraph.cmbSearchWay = 0
                    Case 1
                        frmBsGraph.cmbSearchWay = 1
                    Case 2
                        frmBsGraph.cmbSearchWay = 2

                End Select
                frmBsGraph.cmbGubunNumber = "운영형태별"
        End Select
        ' Show opens the graph without blocking. Clearing the local variable only drops this
        ' handler's reference, and the form stays open. Each click creates a new graph window.
        frmBsGraph.Show()
        frmBsGraph = Nothing
    End Sub

End Class
