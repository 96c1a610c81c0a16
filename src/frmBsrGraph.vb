' Shows bed-occupancy figures from a caller-filled bsrRecord as a grid plus a chart, in one of
' four modes: room totals, per ward, per station, or per operation type. On Load the form empties
' the four sheets of sprBST and calls listload. listload fills the sheet for the chosen mode from
' BedRateRecords, pads it to at least 35 rows, shows only that sheet and then calls InsertChart.
' InsertChart builds a chart whose series read A1-style column ranges of that same sheet, and it
' copies the x-axis categories from the sheet's 날짜 column. The ward and station charts draw their
' series from the form-level Series1…Series24 through S(), so those objects are shared between
' calls, and btnPrint_Click prints the active mode's sheet through PrintGR.
Imports FarPoint.Win.Chart
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Chart
Imports pelnodexModComSpread

''' <summary>
''' Callers must set cmbGubunNumber, cmbSearchWay and BedRateRecords before the form loads. The Load
''' handler reads them once, and nothing else in the form refills the sheets afterwards.
''' </summary>
Public Class frmBsrGraph

    ''' <summary>
    ''' A record of parallel arrays, one group per display mode. Within a group every array is
    ''' indexed by the same row (date) position, so each array must be at least as long as the row
    ''' count listload sets for that mode.
    ''' </summary>
    Public Structure bsrRecord
        ''' <summary>
        ''' Symd and EndDate are used only to build the chart x-axis title "날짜(Symd ~ EndDate)", so
        ''' any text form of the start and end of the range shows up unchanged there.
        ''' </summary>
        Dim Symd As String
        Dim EndDate As String
        '병실별
        Dim BSymd() As String
        ''' <summary>
        ''' BSymd sets the room-total row count. BSCanBS, BSUseBS and BsRate are copied row by row
        ''' into the 가동가능병상, 가동중병상 and 병상가동률 columns. BsRate may carry a percent sign, which
        ''' listload strips before Val, so "87.5%" becomes 87.5.
        ''' </summary>
        Dim BSCanBS() As String
        Dim BSUseBS() As String
        Dim BsRate() As String

        '병동별
        Dim WardDates() As String
        ''' <summary>
        ''' WardNames(k) becomes the header label of sheet column k+2. It therefore needs
        ''' BDDongRedim+1 entries, and InsertChart later uses those labels as series names.
        ''' </summary>
        Dim WardNames() As String
        ''' <summary>
        ''' Indexed (row, ward), with rows 0..BDAlldays and wards 0..BDDongRedim. listload computes
        ''' each ward's displayed rate from these two arrays as used divided by available times 100.
        ''' </summary>
        Dim BDCanBs(,) As Integer
        Dim BDUseBs(,) As Integer
        Dim BDRate() As String
        Dim BDCanBSAll As Integer
        Dim BDUseBSAll As Integer
        ''' <summary>
        ''' The last row index rather than a count: the ward sheet is sized to BDAlldays+1 rows, so
        ''' WardDates and the first dimension of BDCanBs/BDUseBs need that many entries.
        ''' </summary>
        Dim BDAlldays As Integer
        ''' <summary>
        ''' The upper bound of the ward index, so the ward count is BDDongRedim+1. For example, 6
        ''' means seven wards, shown in sheet columns 2 through 8.
        ''' </summary>
        Dim BDDongRedim As Integer

        '스테이션
        Dim StationDates() As String
        ''' <summary>
        ''' sstStation supplies the station column labels in the same way WardNames does for wards,
        ''' one per station, placed from column 2 onward.
        ''' </summary>
        Dim sstStation() As String
        ''' <summary>
        ''' Same (row, station) layout as the ward arrays, with rows 0..sstAlldays and stations
        ''' 0..sstRedim. The station rate is computed from these two arrays.
        ''' </summary>
        Dim sstCanBS(,) As Integer
        Dim sstUseBs(,) As Integer
        Dim ssTRate() As String
        Dim sstCanBSAll As Integer
        Dim sstUseBSAll As Integer
        ''' <summary>
        ''' Last station-sheet row index; the station sheet gets sstAlldays+1 rows.
        ''' </summary>
        Dim sstAlldays As Integer
        ''' <summary>
        ''' Upper bound of the station index, so there are sstRedim+1 stations in columns
        ''' 2..sstRedim+2.
        ''' </summary>
        Dim sstRedim As Integer

        '운영형태
        Dim OperationDates() As String
        Dim OpCanBS0() As String
        Dim OpCanBS1() As String
        Dim OpCanBS2() As String
        Dim OpCanBS3() As String
        Dim OpCanBS4() As String
        Dim OpCanBS5() As String
        Dim OpCanBS6() As String
        Dim OpUseBS0() As String
        Dim OpUseBS1() As String
        Dim OpUseBS2() As String
        Dim OpUseBS3() As String
        Dim OpUseBS4() As String
        Dim OpUseBS5() As String
        Dim OpUseBS6() As String
        ''' <summary>
        ''' The operation-mode sheet reads only these rate arrays. In listload, index 0..6 maps in
        ''' order to 일반병실, 1인실, 2인실, 3인실, 4인실, 5인이상 and 특실. A Nothing entry is written as "N", and
        ''' in row 0 that drops the category from the chart.
        ''' </summary>
        Dim OpRate0() As String
        Dim OpRate1() As String
        Dim OpRate2() As String
        Dim OpRate3() As String
        Dim OpRate4() As String
        Dim OpRate5() As String
        Dim OpRate6() As String
    End Structure

    Dim frmBsRmain As frmBsRmain

    ''' <summary>
    ''' Holds the mode caption text itself, not a number. listload, InsertChart and btnPrint_Click
    ''' all switch on its exact text, so a value matching none of the four captions leaves every
    ''' sheet empty, and printing never reaches PrintGR.
    ''' </summary>
    Public cmbGubunNumber As String
    ''' <summary>
    ''' 0, 1 or 2. It chooses how listload trims each date string for display (a middle slice, the
    ''' first seven characters, or the first four characters). For room totals and operation types
    ''' it also chooses the index passed to InsertChart. Any other value leaves the 날짜 column empty.
    ''' </summary>
    Public cmbSearchWay As Integer

    ''' <summary>
    ''' Form-level line series handed out by S(1..24) to the ward and station charts. Because they
    ''' live as long as the form, each InsertChart call overwrites their names and data sources
    ''' instead of creating fresh series.
    ''' </summary>
    Public Series1 As New LineSeries
    Public Series2, Series3, Series4, Series5, Series6, Series7, Series8, Series9, Series10, Series11, Series12, Series13, Series14, Series15, Series16, Series17, Series18, Series19, Series20, Series21, Series22, Series23, Series24 As New LineSeries

    ''' <summary>
    ''' Supplied by the caller; listload and InsertChart only read from it.
    ''' </summary>
    Public BedRateRecords As bsrRecord

    ''' <summary>
    ''' Handed to the print dialog's PrinterSettings in btnPrint_Click.
    ''' </summary>
    Private PrintSetting As System.Drawing.Printing.PrinterSettings

    Private Sub frmBsrGraph_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SpreadSetCursor(Me)

        ' Setting all four sheets to zero rows first means only the sheet filled by listload holds
        ' rows; the other three stay empty and are hidden by listload.
        sprBST.Sheets(0).RowCount = 0
        sprBST.Sheets(1).RowCount = 0
        sprBST.Sheets(2).RowCount = 0
        sprBST.Sheets(3).RowCount = 0

        ' Passes the public fields, so their values at Load time decide the mode and the date
        ' format for the life of the form.
        listload(cmbGubunNumber, cmbSearchWay)
    End Sub

    ''' <summary>
    ''' Fills one mode's sheet and then charts it. Each branch sizes the rows from its date array,
    ''' makes only its own sheet visible, writes the date text and values, pads the sheet to 35
    ''' rows, and calls InsertChart. The parameters shadow the form fields of the same names; Load
    ''' passes those fields straight in.
    ''' </summary>
    Private Sub listload(ByVal cmbGubunNumber As String, ByVal cmbSearchWay As Integer)

        '탭에 따른 구분 설정
        Select Case cmbGubunNumber
            ' Room totals go on sheet 0: one row per BSymd entry, with values copied straight from
            ' the string arrays and one bar chart.
            Case "병실별 합계"
                Dim Sht1 As SheetView = sprBST.Sheets(0)
                ' Count gives the BSymd length. BSCanBS, BSUseBS and BsRate are indexed by the
                ' same i, so they must be at least as long.
                Sht1.RowCount = BedRateRecords.BSymd.Count

                sprBST.Sheets(0).Visible = True
                sprBST.Sheets(1).Visible = False
                sprBST.Sheets(2).Visible = False
                sprBST.Sheets(3).Visible = False

                For i As Integer = 0 To Sht1.RowCount - 1

                    '행 길이에 따라서 날짜 표시 다르게 하기
                    If cmbSearchWay = 0 Then
                        ' For daily search with more than 26 rows (RowCount-1 > 25), only
                        ' characters 7–8 of the date string are shown; shorter ranges show
                        ' characters 5–8. For example, 31 rows gives 30 > 25 and so two
                        ' characters, while 20 rows gives four characters, which keeps a long
                        ' month of labels narrow.
                        If Sht1.RowCount - 1 > 25 Then
                            Sht1.Cells(i, Sht1.Columns("날짜").Index).Value = Mid(BedRateRecords.BSymd(i), 7, 2)
                        Else
                            Sht1.Cells(i, Sht1.Columns("날짜").Index).Value = Mid(BedRateRecords.BSymd(i), 5, 4)
                        End If
                    ElseIf cmbSearchWay = 1 Then
                        ' Monthly search shows the first seven characters of the date string and
                        ' yearly search the first four.
                        Sht1.Cells(i, Sht1.Columns("날짜").Index).Value = Microsoft.VisualBasic.Left(BedRateRecords.BSymd(i), 7)
                    ElseIf cmbSearchWay = 2 Then
                        Sht1.Cells(i, Sht1.Columns("날짜").Index).Value = Microsoft.VisualBasic.Left(BedRateRecords.BSymd(i), 4)
                    End If

                    Sht1.Cells(i, Sht1.Columns("가동가능병상").Index).Value = BedRateRecords.BSCanBS(i)
                    Sht1.Cells(i, Sht1.Columns("가동중병상").Index).Value = BedRateRecords.BSUseBS(i)
                    ' Val stops at the first character it cannot read as a number, so the percent
                    ' sign is removed first. "92.3%" then becomes 92.3, and an empty or
                    ' non-numeric rate becomes 0.
                    Sht1.Cells(i, Sht1.Columns("병상가동률").Index).Value = Val(Replace(BedRateRecords.BsRate(i), "%", ""))

                Next

                ' If the sheet has fewer than 36 rows it is set to exactly 35, with row 34 at
                ' height 12; a longer sheet keeps its length and row 34 shrinks to height 4. For
                ' example, 10 data rows gain 25 blank rows. The blank rows hold no data, so
                ' GetLastNonEmptyRow in InsertChart still stops at the last real row.
                If Sht1.RowCount - 1 < 35 Then
                    Sht1.RowCount = 35
                    sprBST.Sheets(0).Rows(34).Height = 12
                Else
                    If Sht1.RowCount >= 35 Then
                        sprBST.Sheets(0).Rows(34).Height = 4
                    End If
                End If

                ' Processes pending window messages so the filled grid is painted before the chart
                ' is built on it.
                Application.DoEvents()

                ' InsertChart's room-total branch does not read index, so all three search ways
                ' produce the same bar chart; only the date text in the categories differs.
                Select Case cmbSearchWay
                    Case 0
                        InsertChart("병실별 합계", 1)
                    Case 1
                        InsertChart("병실별 합계", 2)
                    Case 2
                        InsertChart("병실별 합계", 3)
                End Select
                Sht1 = Nothing

            ' Ward mode on sheet 1 inserts one column per ward after the first two columns, labels
            ' them from WardNames, and writes each ward's rate per row as a percentage computed
            ' here.
            Case "병동별"

                '1. 병동별 쉬트 가져옴
                Dim sht2 As SheetView = sprBST.Sheets(1)
                sht2.RowCount = BedRateRecords.WardDates.Count

                sprBST.Sheets(0).Visible = False
                sprBST.Sheets(1).Visible = True
                sprBST.Sheets(2).Visible = False
                sprBST.Sheets(3).Visible = False

                '2. 동 수만큼 열 추가
                sht2.AddColumns(2, BedRateRecords.BDDongRedim + 1)

                '데이터 자동 크기가 스프레드상 열 수 제한에 의해서 설정되어있는 것을 False로하면 자유롭게 크기 조절 가능
                For j As Integer = 0 To BedRateRecords.BDDongRedim + 2 '리딤 6이라면 0~8번째 열 까지 있어야 맞음
                    sht2.DataAutoSizeColumns = False

                    If j = BedRateRecords.BDDongRedim + 1 Then
                        ' 1095 is split evenly over BDDongRedim+2 parts, and column BDDongRedim+1
                        ' is 4 narrower. With BDDongRedim = 6 each column is 1095/8 = 136.875
                        ' wide, and column 7 is 132.875.
                        sht2.Columns(j).Width = (1095 / (BedRateRecords.BDDongRedim + 2)) - 4
                    Else
                        sht2.Columns(j).Width = (1095 / (BedRateRecords.BDDongRedim + 2))
                    End If
                    '새로운거 넣기 전에 초기화
                    sht2.RowCount = BedRateRecords.BDAlldays + 1

                    '3. 헤드에 동 표기
                    For k As Integer = 1 To BedRateRecords.BDDongRedim + 1
                        ' Column k+1 gets WardNames(k-1), so ward 0 labels column 2. InsertChart
                        ' reads these labels back as series names and stops at the first blank
                        ' one.
                        sht2.Columns(k + 1).Label = BedRateRecords.WardNames(k - 1)

                    Next

                    ' x walks the sheet columns starting at 2 and z walks the ward index starting
                    ' at 0. Both move together and are reset after each row, so ward z always
                    ' lands in column z+2.
                    Dim x As Integer = 2
                    Dim z As Integer = 0

                    '4. 날짜에 따른 행 그리기
                    For l As Integer = 0 To sht2.RowCount - 1

                        If cmbSearchWay = 0 Then
                            ' Dashes are removed before cutting, so for daily search a dashed date
                            ' still yields characters 7–8 of its undashed form. Ward mode has no
                            ' long-range switch and shows those two characters whatever the row
                            ' count.
                            sht2.Cells(l, sht2.Columns("날짜").Index).Value = Mid(Replace(BedRateRecords.WardDates(l), "-", ""), 7, 2)
                        ElseIf cmbSearchWay = 1 Then
                            sht2.Cells(l, sht2.Columns("날짜").Index).Value = Microsoft.VisualBasic.Left(BedRateRecords.WardDates(l), 7)
                        ElseIf cmbSearchWay = 2 Then
                            sht2.Cells(l, sht2.Columns("날짜").Index).Value = Microsoft.VisualBasic.Left(BedRateRecords.WardDates(l), 4)
                        End If

                        For m As Integer = 0 To BedRateRecords.BDDongRedim
                            ' A zero used count writes 0 without dividing, so a ward with no beds
                            ' in use and none available shows 0 rather than the NaN that 0/0 gives
                            ' in Double division. Otherwise the rate is used/available×100; for
                            ' example, 18 of 24 beds gives 75.
                            If BedRateRecords.BDUseBs(l, z) = 0 Then
                                sht2.Cells(l, x).Value = 0
                            Else
                                sht2.Cells(l, x).Value = (BedRateRecords.BDUseBs(l, z) / BedRateRecords.BDCanBs(l, z)) * 100
                            End If
                            x += 1
                            z += 1
                        Next
                        x = 2 '다 돈 후에 2로 재설정
                        z = 0
                    Next

                    ' Same padding rule as room totals: fewer than 36 rows become 35, and longer
                    ' sheets keep their length.
                    If sht2.RowCount - 1 < 35 Then
                        sht2.RowCount = 35
                        sprBST.Sheets(1).Rows(34).Height = 12
                    Else
                        If sht2.RowCount >= 35 Then
                            sprBST.Sheets(1).Rows(34).Height = 4
                        End If
                    End If

                    '동 수만큼 열을 정해서 차트 생성
                    Dim alphabet As String() = New String() {"B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T", "U", "V", "W", "X", "Y", "Z"}
                    ' The ward count, for example 7 when BDDongRedim is 6. alphabet(7) is "I",
                    ' which is sheet column 8, the last ward column.
                    Dim BDRedim As Integer = BedRateRecords.BDDongRedim + 1 '인덱스가 0부터 시작하니까
                    If j = BedRateRecords.BDDongRedim + 2 Then
                        ' Passes the last ward column's letter and the ward count. InsertChart
                        ' uses both to decide which columns become line series, and it runs after
                        ' the final data fill and padding.
                        InsertChart("병동별", 1, alphabet(BDRedim), BDRedim)
                    End If
                Next

                Application.DoEvents()
                sht2 = Nothing


                '스테이션별
            Case "스테이션별"
                Dim sht3 = sprBST.Sheets(2)
                sht3.RowCount = BedRateRecords.StationDates.Count

                sprBST.Sheets(0).Visible = False
                sprBST.Sheets(1).Visible = False
                sprBST.Sheets(2).Visible = True
                sprBST.Sheets(3).Visible = False

                '2. 스테이션 수만큼 열 추가
                sht3.AddColumns(2, BedRateRecords.sstRedim + 1)

                '데이터 자동 크기가 스프레드상 열 수 제한에 의해서 설정되어있는 것을 False로하면 자유롭게 크기 조절 가능
                For j As Integer = 0 To BedRateRecords.sstRedim + 2 '리딤 6이라면 0~8번째 열 까지 있어야 맞음
                    sht3.DataAutoSizeColumns = False

                    If j = BedRateRecords.sstRedim + 1 Then
                        ' Column widths follow the ward rule: 1095 divided over sstRedim+2 parts,
                        ' with column sstRedim+1 made 4 narrower.
                        sht3.Columns(j).Width = (1095 / (BedRateRecords.sstRedim + 2)) - 4
                    Else
                        sht3.Columns(j).Width = (1095 / (BedRateRecords.sstRedim + 2))
                    End If
                    '새로운거 넣기 전에 초기화
                    sht3.RowCount = BedRateRecords.sstAlldays + 1

                    '3. 헤드에 스테이션 표기
                    For k As Integer = 1 To BedRateRecords.sstRedim + 1
                        ' Station sstStation(k-1) labels column k+1, and these labels become the
                        ' series names in the station chart.
                        sht3.Columns(k + 1).Label = BedRateRecords.sstStation(k - 1)

                    Next

                    Dim x As Integer = 2
                    Dim z As Integer = 0


                    '4. 날짜에 따른 행 그리기
                    For l As Integer = 0 To sht3.RowCount - 1


                        If cmbSearchWay = 0 Then
                            ' As in ward mode, for daily search the dashes are removed before
                            ' characters 7–8 are taken, with no switch for short ranges.
                            sht3.Cells(l, sht3.Columns("날짜").Index).Value = Mid(Replace(BedRateRecords.StationDates(l), "-", ""), 7, 2)
                        ElseIf cmbSearchWay = 1 Then
                            sht3.Cells(l, sht3.Columns("날짜").Index).Value = Microsoft.VisualBasic.Left(BedRateRecords.StationDates(l), 7)
                        ElseIf cmbSearchWay = 2 Then
                            sht3.Cells(l, sht3.Columns("날짜").Index).Value = Microsoft.VisualBasic.Left(BedRateRecords.StationDates(l), 4)
                        End If


                        '계산 부문
                        For m As Integer = 0 To BedRateRecords.sstRedim
                            ' A zero used count gives 0 without dividing; otherwise the rate is
                            ' used/available×100, so 9 of 12 beds gives 75.
                            If BedRateRecords.sstUseBs(l, z) = 0 Then
                                sht3.Cells(l, x).Value = 0
                            Else
                                sht3.Cells(l, x).Value = (BedRateRecords.sstUseBs(l, z) / BedRateRecords.sstCanBS(l, z)) * 100
                            End If
                            x += 1
                            z += 1
                        Next
                        x = 2 '다 돈 후에 2로 재설정
                        z = 0
                    Next

                    ' Pads a short station sheet to 35 rows in the same way as the other modes.
                    If sht3.RowCount - 1 < 35 Then
                        sht3.RowCount = 35
                        sprBST.Sheets(2).Rows(34).Height = 12
                    Else
                        If sht3.RowCount >= 35 Then
                            sprBST.Sheets(2).Rows(34).Height = 4
                        End If
                    End If

                    Dim alphabet As String() = New String() {"B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T", "U", "V", "W", "X", "Y", "Z"}
                    ' The station count. alphabet(sstStation count) is the letter of the last
                    ' station column; for example, 3 stations give "E", which is column 4.
                    Dim sstRedim As Integer = BedRateRecords.sstRedim + 1 '인덱스가 0부터 시작하니까
                    If j = BedRateRecords.sstRedim + 2 Then
                        ' Requests the multi-line station chart (index 1) once the last pass has
                        ' filled and padded the sheet.
                        InsertChart("스테이션별", 1, alphabet(sstRedim), sstRedim)
                    End If
                Next

                sht3 = Nothing


            ' Operation mode on sheet 3 places its seven categories by header name, not by
            ' position, and writes a missing rate as the text "N".
            Case "운영형태별"
                Dim Shtt As SheetView = sprBST.Sheets(3)

                Shtt.RowCount = BedRateRecords.OperationDates.Count

                sprBST.Sheets(0).Visible = False
                sprBST.Sheets(1).Visible = False
                sprBST.Sheets(2).Visible = False
                sprBST.Sheets(3).Visible = True

                For i As Integer = 0 To Shtt.RowCount - 1
                    If cmbSearchWay = 0 Then
                        ' For daily search this mode shows characters 5–8 of the date string, with
                        ' no long-range switch and no dash removal.
                        Shtt.Cells(i, Shtt.Columns("날짜").Index).Value = Mid(BedRateRecords.OperationDates(i), 5, 4)
                    ElseIf cmbSearchWay = 1 Then
                        Shtt.Cells(i, Shtt.Columns("날짜").Index).Value = Microsoft.VisualBasic.Left(BedRateRecords.OperationDates(i), 7)
                    ElseIf cmbSearchWay = 2 Then
                        Shtt.Cells(i, Shtt.Columns("날짜").Index).Value = Microsoft.VisualBasic.Left(BedRateRecords.OperationDates(i), 4)
                    End If

                    ' "Is Nothing = False" means the entry is present, and its percent sign is
                    ' stripped before Val as in room totals. A Nothing entry writes "N", which
                    ' fails IsNumeric in InsertChart and drops the category from the chart if it
                    ' happens in row 0. Each OpRate array must have at least OperationDates.Count
                    ' entries.
                    If BedRateRecords.OpRate0(i) Is Nothing = False Then
                        Shtt.Cells(i, Shtt.Columns("일반병실").Index).Value = Val(Replace(BedRateRecords.OpRate0(i), "%", ""))
                    Else
                        Shtt.Cells(i, Shtt.Columns("일반병실").Index).Value = "N"
                    End If
                    If BedRateRecords.OpRate1(i) Is Nothing = False Then
                        Shtt.Cells(i, Shtt.Columns("1인실").Index).Value = Val(Replace(BedRateRecords.OpRate1(i), "%", ""))
                    Else
                        Shtt.Cells(i, Shtt.Columns("1인실").Index).Value = "N"
                    End If
                    If BedRateRecords.OpRate2(i) Is Nothing = False Then
                        Shtt.Cells(i, Shtt.Columns("2인실").Index).Value = Val(Replace(BedRateRecords.OpRate2(i), "%", ""))
                    Else
                        Shtt.Cells(i, Shtt.Columns("2인실").Index).Value = "N"
                    End If
                    If BedRateRecords.OpRate3(i) Is Nothing = False Then
                        Shtt.Cells(i, Shtt.Columns("3인실").Index).Value = Val(Replace(BedRateRecords.OpRate3(i), "%", ""))
                    Else
                        Shtt.Cells(i, Shtt.Columns("3인실").Index).Value = "N"
                    End If
                    If BedRateRecords.OpRate4(i) Is Nothing = False Then
                        Shtt.Cells(i, Shtt.Columns("4인실").Index).Value = Val(Replace(BedRateRecords.OpRate4(i), "%", ""))
                    Else
                        Shtt.Cells(i, Shtt.Columns("4인실").Index).Value = "N"
                    End If

                    If BedRateRecords.OpRate5(i) Is Nothing = False Then
                        Shtt.Cells(i, Shtt.Columns("5인이상").Index).Value = Val(Replace(BedRateRecords.OpRate5(i), "%", ""))
                    Else
                        Shtt.Cells(i, Shtt.Columns("5인이상").Index).Value = "N"
                    End If
                    If BedRateRecords.OpRate6(i) Is Nothing = False Then
                        Shtt.Cells(i, Shtt.Columns("특실").Index).Value = Val(Replace(BedRateRecords.OpRate6(i), "%", ""))
                    Else
                        Shtt.Cells(i, Shtt.Columns("특실").Index).Value = "N"
                    End If
                Next

                ' Same 35-row padding rule as the other modes.
                If Shtt.RowCount - 1 < 35 Then
                    Shtt.RowCount = 35
                    sprBST.Sheets(3).Rows(34).Height = 12
                Else
                    If Shtt.RowCount >= 35 Then
                        sprBST.Sheets(3).Rows(34).Height = 4
                    End If
                End If

                ' InsertChart's operation branch does not read index, so the three search ways
                ' build the same line chart.
                Select Case cmbSearchWay
                    Case 0
                        InsertChart("운영형태별", 1)
                    Case 1
                        InsertChart("운영형태별", 2)
                    Case 2
                        InsertChart("운영형태별", 3)
                End Select

                Shtt = Nothing
        End Select

    End Sub

    ''' <summary>
    ''' Adds one chart to the mode's sheet. cmbSearchGubun picks the sheet and the series layout.
    ''' index matters only for stations (1: a line per station; 2 and 3: a single bar on column C).
    ''' countAlphabet, the letter of the last data column, and alpha, the data column count, are
    ''' read only by the ward and station branches. Every chart gets a fixed 0–100 y-axis, crimson
    ''' major gridlines, a right-middle legend, a 1094×705 rectangle and categories taken from 날짜.
    ''' </summary>
    Private Sub InsertChart(ByVal cmbSearchGubun As String, ByVal index As Integer, Optional ByVal countAlphabet As String = "", Optional ByVal alpha As Integer = 0)

        Select Case cmbSearchGubun
            Case "병실별 합계"
                Dim Sht As SheetView = sprBST.Sheets(0)
                ' The series name comes from the Tag of column 4, and the values come from column
                ' E of the sheet named 병실별. The rate column must therefore stay at index 4, and
                ' that sheet name must match sheet 0.
                Dim xName As String = Trim(Sht.Columns(4).Tag)

                Dim S1 As New BarSeries
                ' GetLastNonEmptyRow gives a zero-based index, and adding 1 turns it into the
                ' 1-based row number used in the reference. For example, 20 data rows give index
                ' 19 and the range "$E$1:$E$20"; the blank padding rows are left out.
                Dim y As Integer = Sht.GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1


                S1.SeriesName = xName
                S1.Values.DataSource = New SeriesDataField(sprBST, xName, "병실별!" + "$E$1:$E$" & y)
                Dim PlotArea As New YPlotArea
                PlotArea.Series.Add(S1)
                ' The leading vbCrLf pushes the date-range title one line below the axis labels.
                PlotArea.XAxis.Title = vbCrLf & "날짜(" + BedRateRecords.Symd + " ~ " + BedRateRecords.EndDate + ")"
                PlotArea.YAxes(0).Title = "가동률(%)"
                PlotArea.YAxes(0).MajorGridLine = New SolidLine(Color.Crimson)
                ' With AutoMaximum off and Maximum fixed at 100, the y scale stays 0–100 percent
                ' whatever the data holds, so charts from different ranges are directly
                ' comparable.
                PlotArea.YAxes(0).AutoMaximum = False
                PlotArea.YAxes(0).Maximum = 100
                Dim LegendArea As New LegendArea()
                ' Location is given as a fraction of the chart area. With AlignmentX 1 and
                ' AlignmentY 0.5, the legend's right-middle point sits at 98% across and halfway
                ' down, hugging the right edge.
                LegendArea.Location = New PointF(0.98, 0.5)
                LegendArea.AlignmentX = 1
                LegendArea.AlignmentY = 0.5

                Dim ch As New SpreadChart
                ch.Model.PlotAreas.Add(PlotArea)
                ch.Model.LegendAreas.Add(LegendArea)
                ch.Locked = True

                ' The category data source is cleared and replaced by a manual list of the 날짜
                ' cells from row 0 to the last data row. The x labels are therefore the trimmed
                ' date text listload wrote, and they line up one-to-one with the value range rows.
                For Each s As Object In ch.Model.PlotAreas(0).Series
                    Dim barSeries1 As BarSeries = s

                    barSeries1.CategoryNames.DataSource = Nothing

                    For i As Integer = 0 To Sht.GetLastNonEmptyRow(NonEmptyItemFlag.Data)
                        barSeries1.CategoryNames.Add(sprBST.Sheets(0).Cells(i, sprBST.Sheets(0).Columns("날짜").Index).Value)
                    Next

                Next

                ' btnPrint_Click restores this same rectangle before printing, so screen and print
                ' layouts match.
                ch.Rectangle = New Rectangle(0, 0, 1094, 705) ' 고정
                ch.SheetName = "Sheet1"

                ' btnPrint_Click addresses Charts(0), so the chart added here is the one that gets
                ' resized and printed.
                Sht.Charts.Add(ch)

                Sht.ColumnHeaderVisible = False
                Sht = Nothing

            ' The ward chart has one line series per ward column, drawn from the shared S()
            ' series.
            Case "병동별"

                Dim Sht As SheetView = sprBST.Sheets(1)
                Dim columnLetters As String() = Nothing

                ' columnLetters runs from A through countAlphabet, so it has alpha+1 entries and
                ' columnLetters(x) is the letter of sheet column x. For example, with 3 wards
                ' alpha is 3, countAlphabet is "E", columnLetters is A..E, and x = 2..4 gives C,
                ' D, E.
                Select Case countAlphabet
                    Case "B"
                        columnLetters = New String() {"A", "B"}
                    Case "C"
                        columnLetters = New String() {"A", "B", "C"}
                    Case "D"
                        columnLetters = New String() {"A", "B", "C", "D"}
                    Case "E"
                        columnLetters = New String() {"A", "B", "C", "D", "E"}
                    Case "F"
                        columnLetters = New String() {"A", "B", "C", "D", "E", "F"}
                    Case "G"
                        columnLetters = New String() {"A", "B", "C", "D", "E", "F", "G"}
                    Case "H"
                        columnLetters = New String() {"A", "B", "C", "D", "E", "F", "G", "H"}
                    Case "I"
                        columnLetters = New String() {"A", "B", "C", "D", "E", "F", "G", "H", "I"}
                    Case "J"
                        columnLetters = New String() {"A", "B", "C", "D", "E", "F", "G", "H", "I", "J"}
                    Case "K"
                        columnLetters = New String() {"A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K"}
                    Case "L"
                        columnLetters = New String() {"A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L"}
                    Case "M"
                        columnLetters = New String() {"A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M"}
                    Case "N"
                        columnLetters = New String() {"A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N"}
                    Case "O"
                        columnLetters = New String() {"A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O"}
                    Case "P"
                        columnLetters = New String() {"A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P"}
                    Case "Q"
                        columnLetters = New String() {"A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q"}
                    Case "R"
                        columnLetters = New String() {"A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R"}
                    Case "S"
                        columnLetters = New String() {"A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S"}
                    Case "T"
                        columnLetters = New String() {"A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T"}
                    Case "U"
                        columnLetters = New String() {"A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T", "U"}
                    Case "V"
                        columnLetters = New String() {"A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T", "U", "V"}
                    Case "W"
                        columnLetters = New String() {"A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T", "U", "V", "W"}
                    Case "X"
                        columnLetters = New String() {"A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T", "U", "V", "W", "X"}
                    Case "Y"
                        columnLetters = New String() {"A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T", "U", "V", "W", "X", "Y"}
                    Case "Z"
                        columnLetters = New String() {"A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T", "U", "V", "W", "X", "Y", "Z"}

                End Select

                Dim y As Integer = Sht.GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1

                ' x covers the ward columns 2..alpha+1. A blank header label ends the loop early,
                ' leaving the remaining S() series with whatever name and data source they already
                ' held.
                For x As Integer = 2 To alpha + 1 ' 3번째 열에서부터 alpha+1번째 열까지
                    '그니까 동이 A,B,C,D,E 라면 x= 2 일 때 C를 찍어야 함
                    Dim xn As String = Trim(Sht.Columns(x).Label)

                    If xn = "" Then
                        Exit For
                    End If

                    ' Column C maps to S(1), D to S(2), and so on up to Z to S(24), so the series
                    ' number is x-1. Each series is bound to rows 1..y of its column on the sheet
                    ' named 병동별, and column B never occurs because x starts at 2.
                    Select Case columnLetters(x)

                        Case "C"
                            S(1).SeriesName = xn
                            S(1).Values.DataSource = New SeriesDataField(sprBST, xn, "병동별!$" + columnLetters(x) + "$1:$" + columnLetters(x) + "$" & y)
                        Case "D"
                            S(2).SeriesName = xn
                            S(2).Values.DataSource = New SeriesDataField(sprBST, xn, "병동별!$" + columnLetters(x) + "$1:$" + columnLetters(x) + "$" & y)
                        Case "E"
                            S(3).SeriesName = xn
                            S(3).Values.DataSource = New SeriesDataField(sprBST, xn, "병동별!$" + columnLetters(x) + "$1:$" + columnLetters(x) + "$" & y)
                        Case "F"
                            S(4).SeriesName = xn
                            S(4).Values.DataSource = New SeriesDataField(sprBST, xn, "병동별!$" + columnLetters(x) + "$1:$" + columnLetters(x) + "$" & y)
                        Case "G"
                            S(5).SeriesName = xn
                            S(5).Values.DataSource = New SeriesDataField(sprBST, xn, "병동별!$" + columnLetters(x) + "$1:$" + columnLetters(x) + "$" & y)
                        Case "H"
                            S(6).SeriesName = xn
                            S(6).Values.DataSource = New SeriesDataField(sprBST, xn, "병동별!$" + columnLetters(x) + "$1:$" + columnLetters(x) + "$" & y)
                        Case "I"
                            S(7).SeriesName = xn
                            S(7).Values.DataSource = New SeriesDataField(sprBST, xn, "병동별!$" + columnLetters(x) + "$1:$" + columnLetters(x) + "$" & y)
                        Case "J"
                            S(8).SeriesName = xn
                            S(8).Values.DataSource = New SeriesDataField(sprBST, xn, "병동별!$" + columnLetters(x) + "$1:$" + columnLetters(x) + "$" & y)
                        Case "K"
                            S(9).SeriesName = xn
                            S(9).Values.DataSource = New SeriesDataField(sprBST, xn, "병동별!$" + columnLetters(x) + "$1:$" + columnLetters(x) + "$" & y)
                        Case "L"
                            S(10).SeriesName = xn
                            S(10).Values.DataSource = New SeriesDataField(sprBST, xn, "병동별!$" + columnLetters(x) + "$1:$" + columnLetters(x) + "$" & y)
                        Case "M"
                            S(11).SeriesName = xn
                            S(11).Values.DataSource = New SeriesDataField(sprBST, xn, "병동별!$" + columnLetters(x) + "$1:$" + columnLetters(x) + "$" & y)
                        Case "N"
                            S(12).SeriesName = xn
                            S(12).Values.DataSource = New SeriesDataField(sprBST, xn, "병동별!$" + columnLetters(x) + "$1:$" + columnLetters(x) + "$" & y)
                        Case "O"
                            S(13).SeriesName = xn
                            S(13).Values.DataSource = New SeriesDataField(sprBST, xn, "병동별!$" + columnLetters(x) + "$1:$" + columnLetters(x) + "$" & y)
                        Case "P"
                            S(14).SeriesName = xn
                            S(14).Values.DataSource = New SeriesDataField(sprBST, xn, "병동별!$" + columnLetters(x) + "$1:$" + columnLetters(x) + "$" & y)
                        Case "Q"
                            S(15).SeriesName = xn
                            S(15).Values.DataSource = New SeriesDataField(sprBST, xn, "병동별!$" + columnLetters(x) + "$1:$" + columnLetters(x) + "$" & y)
                        Case "R"
                            S(16).SeriesName = xn
                            S(16).Values.DataSource = New SeriesDataField(sprBST, xn, "병동별!$" + columnLetters(x) + "$1:$" + columnLetters(x) + "$" & y)
                        Case "S"
                            S(17).SeriesName = xn
                            S(17).Values.DataSource = New SeriesDataField(sprBST, xn, "병동별!$" + columnLetters(x) + "$1:$" + columnLetters(x) + "$" & y)
                        Case "T"
                            S(18).SeriesName = xn
                            S(18).Values.DataSource = New SeriesDataField(sprBST, xn, "병동별!$" + columnLetters(x) + "$1:$" + columnLetters(x) + "$" & y)
                        Case "U"
                            S(19).SeriesName = xn
                            S(19).Values.DataSource = New SeriesDataField(sprBST, xn, "병동별!$" + columnLetters(x) + "$1:$" + columnLetters(x) + "$" & y)
                        Case "V"
                            S(20).SeriesName = xn
                            S(20).Values.DataSource = New SeriesDataField(sprBST, xn, "병동별!$" + columnLetters(x) + "$1:$" + columnLetters(x) + "$" & y)
                        Case "W"
                            S(21).SeriesName = xn
                            S(21).Values.DataSource = New SeriesDataField(sprBST, xn, "병동별!$" + columnLetters(x) + "$1:$" + columnLetters(x) + "$" & y)
                        Case "X"
                            S(22).SeriesName = xn
                            S(22).Values.DataSource = New SeriesDataField(sprBST, xn, "병동별!$" + columnLetters(x) + "$1:$" + columnLetters(x) + "$" & y)
                        Case "Y"
                            S(23).SeriesName = xn
                            S(23).Values.DataSource = New SeriesDataField(sprBST, xn, "병동별!$" + columnLetters(x) + "$1:$" + columnLetters(x) + "$" & y)
                        Case "Z"
                            S(24).SeriesName = xn
                            S(24).Values.DataSource = New SeriesDataField(sprBST, xn, "병동별!$" + columnLetters(x) + "$1:$" + columnLetters(x) + "$" & y)

                    End Select

                Next


                Dim PlotArea As New YPlotArea


                ' For countAlphabet at column index n, columns 2..n are tested and column i adds
                ' S(i-1), matching the binding above. A series is added only when row 0 of its
                ' column is numeric; listload writes a Double into every ward cell it fills. "B"
                ' means no wards and matches no case here, so no series is added.
                Select Case countAlphabet
                    Case "C"
                        If IsNumeric(sprBST.Sheets(1).Cells(0, 2).Value) = True Then
                            PlotArea.Series.Add(S(1))
                        End If

                    Case "D"
                        For i As Integer = 2 To 3
                            If IsNumeric(sprBST.Sheets(1).Cells(0, i).Value) = True Then
                                PlotArea.Series.Add(S(i - 1))
                            End If
                        Next
                    Case "E"
                        For i As Integer = 2 To 4
                            If IsNumeric(sprBST.Sheets(1).Cells(0, i).Value) = True Then
                                PlotArea.Series.Add(S(i - 1))
                            End If
                        Next
                    Case "F"
                        For i As Integer = 2 To 5
                            If IsNumeric(sprBST.Sheets(1).Cells(0, i).Value) = True Then
                                PlotArea.Series.Add(S(i - 1))
                            End If
                        Next
                    Case "G"
                        For i As Integer = 2 To 6
                            If IsNumeric(sprBST.Sheets(1).Cells(0, i).Value) = True Then
                                PlotArea.Series.Add(S(i - 1))
                            End If
                        Next
                    Case "H"
                        For i As Integer = 2 To 7
                            If IsNumeric(sprBST.Sheets(1).Cells(0, i).Value) = True Then
                                PlotArea.Series.Add(S(i - 1))
                            End If
                        Next
                    Case "I"
                        For i As Integer = 2 To 8
                            If IsNumeric(sprBST.Sheets(1).Cells(0, i).Value) = True Then
                                PlotArea.Series.Add(S(i - 1))
                            End If
                        Next
                    Case "J"
                        For i As Integer = 2 To 9
                            If IsNumeric(sprBST.Sheets(1).Cells(0, i).Value) = True Then
                                PlotArea.Series.Add(S(i - 1))
                            End If
                        Next
                    Case "K"
                        For i As Integer = 2 To 10
                            If IsNumeric(sprBST.Sheets(1).Cells(0, i).Value) = True Then
                                PlotArea.Series.Add(S(i - 1))
                            End If
                        Next
                    Case "L"
                        For i As Integer = 2 To 11
                            If IsNumeric(sprBST.Sheets(1).Cells(0, i).Value) = True Then
                                PlotArea.Series.Add(S(i - 1))
                            End If
                        Next
                    Case "M"
                        For i As Integer = 2 To 12
                            If IsNumeric(sprBST.Sheets(1).Cells(0, i).Value) = True Then
                                PlotArea.Series.Add(S(i - 1))
                            End If
                        Next
                    Case "N"
                        For i As Integer = 2 To 13
                            If IsNumeric(sprBST.Sheets(1).Cells(0, i).Value) = True Then
                                PlotArea.Series.Add(S(i - 1))
                            End If
                        Next
                    Case "O"
                        For i As Integer = 2 To 14
                            If IsNumeric(sprBST.Sheets(1).Cells(0, i).Value) = True Then
                                PlotArea.Series.Add(S(i - 1))
                            End If
                        Next
                    Case "P"
                        For i As Integer = 2 To 15
                            If IsNumeric(sprBST.Sheets(1).Cells(0, i).Value) = True Then
                                PlotArea.Series.Add(S(i - 1))
                            End If
                        Next
                    Case "Q"
                        For i As Integer = 2 To 16
                            If IsNumeric(sprBST.Sheets(1).Cells(0, i).Value) = True Then
                                PlotArea.Series.Add(S(i - 1))
                            End If
                        Next
                    Case "R"
                        For i As Integer = 2 To 17
                            If IsNumeric(sprBST.Sheets(1).Cells(0, i).Value) = True Then
                                PlotArea.Series.Add(S(i - 1))
                            End If
                        Next
                    Case "S"
                        For i As Integer = 2 To 18
                            If IsNumeric(sprBST.Sheets(1).Cells(0, i).Value) = True Then
                                PlotArea.Series.Add(S(i - 1))
                            End If
                        Next
                    Case "T"
                        For i As Integer = 2 To 19
                            If IsNumeric(sprBST.Sheets(1).Cells(0, i).Value) = True Then
                                PlotArea.Series.Add(S(i - 1))
                            End If
                        Next
                    Case "U"
                        For i As Integer = 2 To 20
                            If IsNumeric(sprBST.Sheets(1).Cells(0, i).Value) = True Then
                                PlotArea.Series.Add(S(i - 1))
                            End If
                        Next
                    Case "V"
                        For i As Integer = 2 To 21
                            If IsNumeric(sprBST.Sheets(1).Cells(0, i).Value) = True Then
                                PlotArea.Series.Add(S(i - 1))
                            End If
                        Next
                    Case "W"
                        For i As Integer = 2 To 22
                            If IsNumeric(sprBST.Sheets(1).Cells(0, i).Value) = True Then
                                PlotArea.Series.Add(S(i - 1))
                            End If
                        Next
                    Case "X"
                        For i As Integer = 2 To 23
                            If IsNumeric(sprBST.Sheets(1).Cells(0, i).Value) = True Then
                                PlotArea.Series.Add(S(i - 1))
                            End If
                        Next
                    Case "Y"
                        For i As Integer = 2 To 24
                            If IsNumeric(sprBST.Sheets(1).Cells(0, i).Value) = True Then
                                PlotArea.Series.Add(S(i - 1))
                            End If
                        Next
                    Case "Z"
                        For i As Integer = 2 To 25
                            If IsNumeric(sprBST.Sheets(1).Cells(0, i).Value) = True Then
                                PlotArea.Series.Add(S(i - 1))
                            End If
                        Next
                End Select

                ' Axis and legend settings are the same as for the room-total chart: date-range
                ' title, a 0–100 fixed scale and a right-middle legend.
                PlotArea.XAxis.Title = vbCrLf & "날짜(" + BedRateRecords.Symd + " ~ " + BedRateRecords.EndDate + ")"

                PlotArea.YAxes(0).Title = "가동률(%)"
                PlotArea.YAxes(0).MajorGridLine = New SolidLine(Color.Crimson)
                PlotArea.YAxes(0).AutoMaximum = False
                PlotArea.YAxes(0).Maximum = 100
                Dim LegendArea As New LegendArea()
                LegendArea.Location = New PointF(0.98, 0.5)
                LegendArea.AlignmentX = 1
                LegendArea.AlignmentY = 0.5

                Dim ch As New SpreadChart

                ch.Model.PlotAreas.Add(PlotArea)
                ch.Model.LegendAreas.Add(LegendArea)
                ch.Locked = True

                ' Every series in this plot area comes from S(), which returns LineSeries, so the
                ' cast holds. The categories are rebuilt from the ward sheet's 날짜 cells down to
                ' its last data row.
                For Each s As Object In ch.Model.PlotAreas(0).Series
                    Dim line1 As LineSeries = s

                    line1.CategoryNames.DataSource = Nothing

                    For i As Integer = 0 To Sht.GetLastNonEmptyRow(NonEmptyItemFlag.Data)
                        line1.CategoryNames.Add(sprBST.Sheets(1).Cells(i, sprBST.Sheets(1).Columns("날짜").Index).Value)
                    Next

                Next

                ch.Rectangle = New Rectangle(0, 0, 1094, 705) ' 고정
                ch.SheetName = "Sheet2"

                Sht.Charts.Add(ch)


                Sht.ColumnHeaderVisible = False
                Sht = Nothing


            ' The station chart goes on sheet 2, and its layout depends on index.
            Case "스테이션별"
                Dim StSht As SheetView = sprBST.Sheets(2)

                ' index 1 builds one line per station, following the ward branch step for step.
                ' Indexes 2 and 3 build a single bar series from column C, which is the first
                ' station only.
                Select Case index
                    Case 1
                        Dim columnLetters As String() = Nothing

                        Select Case countAlphabet
                            Case "B"
                                columnLetters = New String() {"A", "B"}
                            Case "C"
                                columnLetters = New String() {"A", "B", "C"}
                            Case "D"
                                columnLetters = New String() {"A", "B", "C", "D"}
                            Case "E"
                                columnLetters = New String() {"A", "B", "C", "D", "E"}
                            Case "F"
                                columnLetters = New String() {"A", "B", "C", "D", "E", "F"}
                            Case "G"
                                columnLetters = New String() {"A", "B", "C", "D", "E", "F", "G"}
                            Case "H"
                                columnLetters = New String() {"A", "B", "C", "D", "E", "F", "G", "H"}
                            Case "I"
                                columnLetters = New String() {"A", "B", "C", "D", "E", "F", "G", "H", "I"}
                            Case "J"
                                columnLetters = New String() {"A", "B", "C", "D", "E", "F", "G", "H", "I", "J"}
                            Case "K"
                                columnLetters = New String() {"A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K"}
                            Case "L"
                                columnLetters = New String() {"A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L"}
                            Case "M"
                                columnLetters = New String() {"A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M"}
                            Case "N"
                                columnLetters = New String() {"A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N"}
                            Case "O"
                                columnLetters = New String() {"A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O"}
                            Case "P"
                                columnLetters = New String() {"A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P"}
                            Case "Q"
                                columnLetters = New String() {"A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q"}
                            Case "R"
                                columnLetters = New String() {"A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R"}
                            Case "S"
                                columnLetters = New String() {"A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S"}
                            Case "T"
                                columnLetters = New String() {"A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T"}
                            Case "U"
                                columnLetters = New String() {"A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T", "U"}
                            Case "V"
                                columnLetters = New String() {"A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T", "U", "V"}
                            Case "W"
                                columnLetters = New String() {"A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T", "U", "V", "W"}
                            Case "X"
                                columnLetters = New String() {"A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T", "U", "V", "W", "X"}
                            Case "Y"
                                columnLetters = New String() {"A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T", "U", "V", "W", "X", "Y"}
                            Case "Z"
                                columnLetters = New String() {"A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T", "U", "V", "W", "X", "Y", "Z"}

                        End Select

                        ' Converts the last non-empty zero-based row to the 1-based end row of
                        ' each station's range, so the padding rows are left out.
                        Dim y As Integer = StSht.GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1

                        For x As Integer = 2 To alpha + 1 ' 3번째 열에서부터 alpha+1번째 열까지
                            Dim xc As String = Trim(StSht.Columns(x).Label)
                            If xc = "" Then
                                Exit For
                            End If

                            ' Uses the same letter-to-series mapping as wards (C→S(1) … Z→S(24)),
                            ' with ranges on the sheet named 스테이션별. Ward and station charts share
                            ' these S() series objects.
                            Select Case columnLetters(x)
                                Case "C"
                                    S(1).SeriesName = xc
                                    S(1).Values.DataSource = New SeriesDataField(sprBST, xc, "스테이션별!$" + columnLetters(x) + "$1:$" + columnLetters(x) + "$" & y)
                                Case "D"
                                    S(2).SeriesName = xc
                                    S(2).Values.DataSource = New SeriesDataField(sprBST, xc, "스테이션별!$" + columnLetters(x) + "$1:$" + columnLetters(x) + "$" & y)
                                Case "E"
                                    S(3).SeriesName = xc
                                    S(3).Values.DataSource = New SeriesDataField(sprBST, xc, "스테이션별!$" + columnLetters(x) + "$1:$" + columnLetters(x) + "$" & y)
                                Case "F"
                                    S(4).SeriesName = xc
                                    S(4).Values.DataSource = New SeriesDataField(sprBST, xc, "스테이션별!$" + columnLetters(x) + "$1:$" + columnLetters(x) + "$" & y)
                                Case "G"
                                    S(5).SeriesName = xc
                                    S(5).Values.DataSource = New SeriesDataField(sprBST, xc, "스테이션별!$" + columnLetters(x) + "$1:$" + columnLetters(x) + "$" & y)
                                Case "H"
                                    S(6).SeriesName = xc
                                    S(6).Values.DataSource = New SeriesDataField(sprBST, xc, "스테이션별!$" + columnLetters(x) + "$1:$" + columnLetters(x) + "$" & y)
                                Case "I"
                                    S(7).SeriesName = xc
                                    S(7).Values.DataSource = New SeriesDataField(sprBST, xc, "스테이션별!$" + columnLetters(x) + "$1:$" + columnLetters(x) + "$" & y)
                                Case "J"
                                    S(8).SeriesName = xc
                                    S(8).Values.DataSource = New SeriesDataField(sprBST, xc, "스테이션별!$" + columnLetters(x) + "$1:$" + columnLetters(x) + "$" & y)
                                Case "K"
                                    S(9).SeriesName = xc
                                    S(9).Values.DataSource = New SeriesDataField(sprBST, xc, "스테이션별!$" + columnLetters(x) + "$1:$" + columnLetters(x) + "$" & y)
                                Case "L"
                                    S(10).SeriesName = xc
                                    S(10).Values.DataSource = New SeriesDataField(sprBST, xc, "스테이션별!$" + columnLetters(x) + "$1:$" + columnLetters(x) + "$" & y)
                                Case "M"
                                    S(11).SeriesName = xc
                                    S(11).Values.DataSource = New SeriesDataField(sprBST, xc, "스테이션별!$" + columnLetters(x) + "$1:$" + columnLetters(x) + "$" & y)
                                Case "N"
                                    S(12).SeriesName = xc
                                    S(12).Values.DataSource = New SeriesDataField(sprBST, xc, "스테이션별!$" + columnLetters(x) + "$1:$" + columnLetters(x) + "$" & y)
                                Case "O"
                                    S(13).SeriesName = xc
                                    S(13).Values.DataSource = New SeriesDataField(sprBST, xc, "스테이션별!$" + columnLetters(x) + "$1:$" + columnLetters(x) + "$" & y)
                                Case "P"
                                    S(14).SeriesName = xc
                                    S(14).Values.DataSource = New SeriesDataField(sprBST, xc, "스테이션별!$" + columnLetters(x) + "$1:$" + columnLetters(x) + "$" & y)
                                Case "Q"
                                    S(15).SeriesName = xc
                                    S(15).Values.DataSource = New SeriesDataField(sprBST, xc, "스테이션별!$" + columnLetters(x) + "$1:$" + columnLetters(x) + "$" & y)
                                Case "R"
                                    S(16).SeriesName = xc
                                    S(16).Values.DataSource = New SeriesDataField(sprBST, xc, "스테이션별!$" + columnLetters(x) + "$1:$" + columnLetters(x) + "$" & y)
                                Case "S"
                                    S(17).SeriesName = xc
                                    S(17).Values.DataSource = New SeriesDataField(sprBST, xc, "스테이션별!$" + columnLetters(x) + "$1:$" + columnLetters(x) + "$" & y)
                                Case "T"
                                    S(18).SeriesName = xc
                                    S(18).Values.DataSource = New SeriesDataField(sprBST, xc, "스테이션별!$" + columnLetters(x) + "$1:$" + columnLetters(x) + "$" & y)
                                Case "U"
                                    S(19).SeriesName = xc
                                    S(19).Values.DataSource = New SeriesDataField(sprBST, xc, "스테이션별!$" + columnLetters(x) + "$1:$" + columnLetters(x) + "$" & y)
                                Case "V"
                                    S(20).SeriesName = xc
                                    S(20).Values.DataSource = New SeriesDataField(sprBST, xc, "스테이션별!$" + columnLetters(x) + "$1:$" + columnLetters(x) + "$" & y)
                                Case "W"
                                    S(21).SeriesName = xc
                                    S(21).Values.DataSource = New SeriesDataField(sprBST, xc, "스테이션별!$" + columnLetters(x) + "$1:$" + columnLetters(x) + "$" & y)
                                Case "X"
                                    S(22).SeriesName = xc
                                    S(22).Values.DataSource = New SeriesDataField(sprBST, xc, "스테이션별!$" + columnLetters(x) + "$1:$" + columnLetters(x) + "$" & y)
                                Case "Y"
                                    S(23).SeriesName = xc
                                    S(23).Values.DataSource = New SeriesDataField(sprBST, xc, "스테이션별!$" + columnLetters(x) + "$1:$" + columnLetters(x) + "$" & y)
                                Case "Z"
                                    S(24).SeriesName = xc
                                    S(24).Values.DataSource = New SeriesDataField(sprBST, xc, "스테이션별!$" + columnLetters(x) + "$1:$" + columnLetters(x) + "$" & y)

                            End Select
                        Next


                        Dim PlotArea As New YPlotArea

                        ' As in the ward chart, a station column is plotted only when its row 0
                        ' cell is numeric, and column i adds S(i-1).
                        Select Case countAlphabet
                            Case "C"
                                If IsNumeric(sprBST.Sheets(2).Cells(0, 2).Value) = True Then
                                    PlotArea.Series.Add(S(1))
                                End If

                            Case "D"
                                For i As Integer = 2 To 3
                                    If IsNumeric(sprBST.Sheets(2).Cells(0, i).Value) = True Then
                                        PlotArea.Series.Add(S(i - 1))
                                    End If
                                Next
                            Case "E"
                                For i As Integer = 2 To 4
                                    If IsNumeric(sprBST.Sheets(2).Cells(0, i).Value) = True Then
                                        PlotArea.Series.Add(S(i - 1))
                                    End If
                                Next
                            Case "F"
                                For i As Integer = 2 To 5
                                    If IsNumeric(sprBST.Sheets(2).Cells(0, i).Value) = True Then
                                        PlotArea.Series.Add(S(i - 1))
                                    End If
                                Next
                            Case "G"
                                For i As Integer = 2 To 6
                                    If IsNumeric(sprBST.Sheets(2).Cells(0, i).Value) = True Then
                                        PlotArea.Series.Add(S(i - 1))
                                    End If
                                Next
                            Case "H"
                                For i As Integer = 2 To 7
                                    If IsNumeric(sprBST.Sheets(2).Cells(0, i).Value) = True Then
                                        PlotArea.Series.Add(S(i - 1))
                                    End If
                                Next
                            Case "I"
                                For i As Integer = 2 To 8
                                    If IsNumeric(sprBST.Sheets(2).Cells(0, i).Value) = True Then
                                        PlotArea.Series.Add(S(i - 1))
                                    End If
                                Next
                            Case "J"
                                For i As Integer = 2 To 9
                                    If IsNumeric(sprBST.Sheets(2).Cells(0, i).Value) = True Then
                                        PlotArea.Series.Add(S(i - 1))
                                    End If
                                Next
                            Case "K"
                                For i As Integer = 2 To 10
                                    If IsNumeric(sprBST.Sheets(2).Cells(0, i).Value) = True Then
                                        PlotArea.Series.Add(S(i - 1))
                                    End If
                                Next
                            Case "L"
                                For i As Integer = 2 To 11
                                    If IsNumeric(sprBST.Sheets(2).Cells(0, i).Value) = True Then
                                        PlotArea.Series.Add(S(i - 1))
                                    End If
                                Next
                            Case "M"
                                For i As Integer = 2 To 12
                                    If IsNumeric(sprBST.Sheets(2).Cells(0, i).Value) = True Then
                                        PlotArea.Series.Add(S(i - 1))
                                    End If
                                Next
                            Case "N"
                                For i As Integer = 2 To 13
                                    If IsNumeric(sprBST.Sheets(2).Cells(0, i).Value) = True Then
                                        PlotArea.Series.Add(S(i - 1))
                                    End If
                                Next
                            Case "O"
                                For i As Integer = 2 To 14
                                    If IsNumeric(sprBST.Sheets(2).Cells(0, i).Value) = True Then
                                        PlotArea.Series.Add(S(i - 1))
                                    End If
                                Next
                            Case "P"
                                For i As Integer = 2 To 15
                                    If IsNumeric(sprBST.Sheets(2).Cells(0, i).Value) = True Then
                                        PlotArea.Series.Add(S(i - 1))
                                    End If
                                Next
                            Case "Q"
                                For i As Integer = 2 To 16
                                    If IsNumeric(sprBST.Sheets(2).Cells(0, i).Value) = True Then
                                        PlotArea.Series.Add(S(i - 1))
                                    End If
                                Next
                            Case "R"
                                For i As Integer = 2 To 17
                                    If IsNumeric(sprBST.Sheets(2).Cells(0, i).Value) = True Then
                                        PlotArea.Series.Add(S(i - 1))
                                    End If
                                Next
                            Case "S"
                                For i As Integer = 2 To 18
                                    If IsNumeric(sprBST.Sheets(2).Cells(0, i).Value) = True Then
                                        PlotArea.Series.Add(S(i - 1))
                                    End If
                                Next
                            Case "T"
                                For i As Integer = 2 To 19
                                    If IsNumeric(sprBST.Sheets(2).Cells(0, i).Value) = True Then
                                        PlotArea.Series.Add(S(i - 1))
                                    End If
                                Next
                            Case "U"
                                For i As Integer = 2 To 20
                                    If IsNumeric(sprBST.Sheets(2).Cells(0, i).Value) = True Then
                                        PlotArea.Series.Add(S(i - 1))
                                    End If
                                Next
                            Case "V"
                                For i As Integer = 2 To 21
                                    If IsNumeric(sprBST.Sheets(2).Cells(0, i).Value) = True Then
                                        PlotArea.Series.Add(S(i - 1))
                                    End If
                                Next
                            Case "W"
                                For i As Integer = 2 To 22
                                    If IsNumeric(sprBST.Sheets(2).Cells(0, i).Value) = True Then
                                        PlotArea.Series.Add(S(i - 1))
                                    End If
                                Next
                            Case "X"
                                For i As Integer = 2 To 23
                                    If IsNumeric(sprBST.Sheets(2).Cells(0, i).Value) = True Then
                                        PlotArea.Series.Add(S(i - 1))
                                    End If
                                Next
                            Case "Y"
                                For i As Integer = 2 To 24
                                    If IsNumeric(sprBST.Sheets(2).Cells(0, i).Value) = True Then
                                        PlotArea.Series.Add(S(i - 1))
                                    End If
                                Next
                            Case "Z"
                                For i As Integer = 2 To 25
                                    If IsNumeric(sprBST.Sheets(2).Cells(0, i).Value) = True Then
                                        PlotArea.Series.Add(S(i - 1))
                                    End If
                                Next
                        End Select


                        ' The same fixed 0–100 y-axis, date-range title and legend placement as
                        ' the other charts.
                        PlotArea.XAxis.Title = vbCrLf & "날짜(" + BedRateRecords.Symd + " ~ " + BedRateRecords.EndDate + ")"
                        PlotArea.YAxes(0).Title = "가동률(%)"
                        PlotArea.YAxes(0).MajorGridLine = New SolidLine(Color.Crimson)
                        PlotArea.YAxes(0).AutoMaximum = False
                        PlotArea.YAxes(0).Maximum = 100
                        Dim LegendArea As New LegendArea()
                        LegendArea.Location = New PointF(0.98, 0.5)
                        LegendArea.AlignmentX = 1
                        LegendArea.AlignmentY = 0.5

                        Dim ch As New SpreadChart
                        ch.Model.PlotAreas.Add(PlotArea)
                        ch.Model.LegendAreas.Add(LegendArea)
                        ch.Locked = True


                        ' Categories are copied from the station sheet's 날짜 cells down to its last
                        ' data row, in place of any bound data source.
                        For Each s As Object In ch.Model.PlotAreas(0).Series
                            Dim line1 As LineSeries = s

                            line1.CategoryNames.DataSource = Nothing

                            For i As Integer = 0 To StSht.GetLastNonEmptyRow(NonEmptyItemFlag.Data)
                                line1.CategoryNames.Add(sprBST.Sheets(2).Cells(i, sprBST.Sheets(2).Columns("날짜").Index).Value)
                            Next

                        Next

                        ch.Rectangle = New Rectangle(0, 0, 1094, 705) ' 고정
                        ch.SheetName = "Sheet4"

                        StSht.Charts.Add(ch)


                        StSht.ColumnHeaderVisible = False
                    ' Index 2 makes a single bar series named after the first station label, with
                    ' values from C1 to the last data row of 스테이션별.
                    Case 2
                        Dim xn As String = Trim(StSht.Columns(2).Label)

                        Dim S2 As New BarSeries
                        Dim y As Integer = StSht.GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1


                        S2.SeriesName = xn
                        S2.Values.DataSource = New SeriesDataField(sprBST, xn, "스테이션별!" + "$C$1:$C$" & y)
                        Dim PlotArea As New YPlotArea
                        PlotArea.Series.Add(S2)

                        PlotArea.XAxis.Title = vbCrLf & "날짜(" + BedRateRecords.Symd + " ~ " + BedRateRecords.EndDate + ")"
                        PlotArea.YAxes(0).Title = "가동률(%)"
                        PlotArea.YAxes(0).MajorGridLine = New SolidLine(Color.Crimson)
                        PlotArea.YAxes(0).AutoMaximum = False
                        PlotArea.YAxes(0).Maximum = 100
                        Dim LegendArea As New LegendArea()
                        LegendArea.Location = New PointF(0.98, 0.5)
                        LegendArea.AlignmentX = 1
                        LegendArea.AlignmentY = 0.5

                        Dim ch As New SpreadChart
                        ch.Model.PlotAreas.Add(PlotArea)
                        ch.Model.LegendAreas.Add(LegendArea)
                        ch.Locked = True

                        For Each s As Object In ch.Model.PlotAreas(0).Series
                            Dim bar As BarSeries = s

                            bar.CategoryNames.DataSource = Nothing


                            For i As Integer = 0 To StSht.GetLastNonEmptyRow(NonEmptyItemFlag.Data)
                                bar.CategoryNames.Add(sprBST.Sheets(2).Cells(i, sprBST.Sheets(2).Columns("날짜").Index).Value)
                            Next

                        Next

                        ch.Rectangle = New Rectangle(0, 0, 1094, 705) ' 고정
                        ch.SheetName = "Sheet4"

                        StSht.Charts.Add(ch)


                        StSht.ColumnHeaderVisible = False
                    ' Index 3 matches index 2 except that no y-axis title is set and the chart's
                    ' SheetName differs.
                    Case 3
                        Dim xn As String = Trim(StSht.Columns(2).Label)

                        Dim S1 As New BarSeries
                        Dim y As Integer = StSht.GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1


                        S1.SeriesName = xn
                        S1.Values.DataSource = New SeriesDataField(sprBST, xn, "스테이션별!" + "$C$1:$C$" & y)
                        Dim PlotArea As New YPlotArea
                        PlotArea.Series.Add(S1)

                        PlotArea.XAxis.Title = vbCrLf & "날짜(" + BedRateRecords.Symd + " ~ " + BedRateRecords.EndDate + ")"
                        PlotArea.YAxes(0).MajorGridLine = New SolidLine(Color.Crimson)
                        PlotArea.YAxes(0).AutoMaximum = False
                        PlotArea.YAxes(0).Maximum = 100
                        Dim LegendArea As New LegendArea()
                        LegendArea.Location = New PointF(0.98, 0.5)
                        LegendArea.AlignmentX = 1
                        LegendArea.AlignmentY = 0.5

                        Dim ch As New SpreadChart
                        ch.Model.PlotAreas.Add(PlotArea)
                        ch.Model.LegendAreas.Add(LegendArea)
                        ch.Locked = True

                        For Each s As Object In ch.Model.PlotAreas(0).Series
                            Dim bar As BarSeries = s

                            bar.CategoryNames.DataSource = Nothing


                            For i As Integer = 0 To StSht.GetLastNonEmptyRow(NonEmptyItemFlag.Data)
                                bar.CategoryNames.Add(sprBST.Sheets(2).Cells(i, sprBST.Sheets(2).Columns("날짜").Index).Value)
                            Next

                        Next

                        ch.Rectangle = New Rectangle(0, 0, 1094, 705) ' 고정
                        ch.SheetName = "Sheet3"

                        StSht.Charts.Add(ch)


                        StSht.ColumnHeaderVisible = False
                End Select

                StSht = Nothing


                '운영형태별 그래프
            Case "운영형태별"

                ' The operation-type chart goes on sheet 3, with up to seven local line series,
                ' one per category column.
                Dim OpSht As SheetView = sprBST.Sheets(3)

                ' Nine letters so that index x = 2..8 yields columns C..I directly.
                Dim columnLetters As String() = New String() {"A", "B", "C", "D", "E", "F", "G", "H", "I"}


                Dim S2 As New LineSeries
                Dim S3 As New LineSeries
                Dim S4 As New LineSeries
                Dim S5 As New LineSeries
                Dim S6 As New LineSeries
                Dim S7 As New LineSeries
                Dim S8 As New LineSeries


                Dim y As Integer = OpSht.GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1

                ' Columns 2..8 (C..I) become S2..S8, each named from its column Tag. A blank Tag
                ' ends the loop and leaves the later series without a data source.
                For x As Integer = 2 To 8 ' 3번째 열에서부터 9번째 열까지
                    Dim xt As String = Trim(OpSht.Columns(x).Tag)

                    If xt = "" Then
                        Exit For
                    End If

                    Select Case columnLetters(x)
                        Case "C"
                            S2.SeriesName = xt
                            S2.Values.DataSource = New SeriesDataField(sprBST, xt, "운영형태별!$" + columnLetters(x) + "$1:$" + columnLetters(x) + "$" & y)
                        Case "D"
                            S3.SeriesName = xt
                            S3.Values.DataSource = New SeriesDataField(sprBST, xt, "운영형태별!$" + columnLetters(x) + "$1:$" + columnLetters(x) + "$" & y)
                        Case "E"
                            S4.SeriesName = xt
                            S4.Values.DataSource = New SeriesDataField(sprBST, xt, "운영형태별!$" + columnLetters(x) + "$1:$" + columnLetters(x) + "$" & y)
                        Case "F"
                            S5.SeriesName = xt
                            S5.Values.DataSource = New SeriesDataField(sprBST, xt, "운영형태별!$" + columnLetters(x) + "$1:$" + columnLetters(x) + "$" & y)
                        Case "G"
                            S6.SeriesName = xt
                            S6.Values.DataSource = New SeriesDataField(sprBST, xt, "운영형태별!$" + columnLetters(x) + "$1:$" + columnLetters(x) + "$" & y)
                        Case "H"
                            S7.SeriesName = xt
                            S7.Values.DataSource = New SeriesDataField(sprBST, xt, "운영형태별!$" + columnLetters(x) + "$1:$" + columnLetters(x) + "$" & y)
                        Case "I"
                            S8.SeriesName = xt
                            S8.Values.DataSource = New SeriesDataField(sprBST, xt, "운영형태별!$" + columnLetters(x) + "$1:$" + columnLetters(x) + "$" & y)

                    End Select
                Next


                Dim PlotArea As New YPlotArea

                ' Each category series is added only if row 0 of its named column holds a number.
                ' A category whose first rate was "N" is therefore left off even if later rows
                ' have values. The test finds columns by name while S2..S8 are bound to the fixed
                ' letters C..I, so 일반병실 through 특실 must stay at indexes 2..8 in that order.
                If IsNumeric(sprBST.Sheets(3).Cells(0, OpSht.Columns("일반병실").Index).Value) = True Then

                    PlotArea.Series.Add(S2)
                End If


                If IsNumeric(sprBST.Sheets(3).Cells(0, OpSht.Columns("1인실").Index).Value) = True Then
                    PlotArea.Series.Add(S3)
                End If
                If IsNumeric(sprBST.Sheets(3).Cells(0, OpSht.Columns("2인실").Index).Value) = True Then
                    PlotArea.Series.Add(S4)
                End If
                If IsNumeric(sprBST.Sheets(3).Cells(0, OpSht.Columns("3인실").Index).Value) = True Then

                    PlotArea.Series.Add(S5)
                End If
                If IsNumeric(sprBST.Sheets(3).Cells(0, OpSht.Columns("4인실").Index).Value) = True Then

                    PlotArea.Series.Add(S6)
                End If
                If IsNumeric(sprBST.Sheets(3).Cells(0, OpSht.Columns("5인이상").Index).Value) = True Then

                    PlotArea.Series.Add(S7)
                End If
                If IsNumeric(sprBST.Sheets(3).Cells(0, OpSht.Columns("특실").Index).Value) = True Then
                    PlotArea.Series.Add(S8)

                End If


                PlotArea.XAxis.Title = vbCrLf & "날짜(" + BedRateRecords.Symd + " ~ " + BedRateRecords.EndDate + ")"
                PlotArea.YAxes(0).Title = "가동률(%)"
                PlotArea.YAxes(0).MajorGridLine = New SolidLine(Color.Crimson)
                PlotArea.YAxes(0).AutoMaximum = False
                PlotArea.YAxes(0).Maximum = 100
                Dim LegendArea As New LegendArea()
                LegendArea.Location = New PointF(0.98, 0.5)
                LegendArea.AlignmentX = 1
                LegendArea.AlignmentY = 0.5

                Dim ch As New SpreadChart
                ch.Model.PlotAreas.Add(PlotArea)
                ch.Model.LegendAreas.Add(LegendArea)

                ch.Locked = True

                ' Every series here is a LineSeries, and the categories are the operation sheet's
                ' 날짜 cells from row 0 to its last data row.
                For Each s As Object In ch.Model.PlotAreas(0).Series
                    Dim line1 As LineSeries = s

                    line1.CategoryNames.DataSource = Nothing


                    For i As Integer = 0 To OpSht.GetLastNonEmptyRow(NonEmptyItemFlag.Data)
                        line1.CategoryNames.Add(sprBST.Sheets(3).Cells(i, sprBST.Sheets(3).Columns("날짜").Index).Value)
                    Next

                Next

                ch.Rectangle = New Rectangle(0, 0, 1094, 705) ' 고정
                ch.SheetName = "Sheet4"

                OpSht.Charts.Add(ch)

                OpSht.ColumnHeaderVisible = False
                OpSht = Nothing

        End Select

    End Sub

    ''' <summary>
    ''' Maps 1–24 to the form-level Series1–Series24, and any other number returns Nothing. The ward
    ''' and station branches call it with 1..24 only, one number per column from C to Z.
    ''' </summary>
    Private Function S(ByVal Gubun As Integer) As LineSeries
        Select Case Gubun
            Case 1
                Return Series1
            Case 2
                Return Series2
            Case 3
                Return Series3
            Case 4
                Return Series4
            Case 5
                Return Series5
            Case 6
                Return Series6
            Case 7
                Return Series7
            Case 8
                Return Series8
            Case 9
                Return Series9
            Case 10
                Return Series10
            Case 11
                Return Series11
            Case 12
                Return Series12
            Case 13
                Return Series13
            Case 14
                Return Series14
            Case 15
                Return Series15
            Case 16
                Return Series16
            Case 17
                Return Series17
            Case 18
                Return Series18
            Case 19
                Return Series19
            Case 20
                Return Series20
            Case 21
                Return Series21
            Case 22
                Return Series22
            Case 23
                Return Series23
            Case 24
                Return Series24
            Case Else
                Return Nothing
        End Select
    End Function

    ''' <summary>
    ''' Prints the chart of the current mode, then hides the row and column headers of the active
    ''' sheet.
    ''' </summary>
    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click

        Dim dialog As PrintDialog = New PrintDialog()
        dialog.UseEXDialog = True
        dialog.PrinterSettings = PrintSetting
        ' The active sheet is captured before printing; its column and row headers are hidden once
        ' PrintGR returns.
        Dim sht As SheetView = sprBST.ActiveSheet
        Select Case cmbGubunNumber

            Case "병실별 합계"
                ' Resets the mode's first chart to the 1094×705 rectangle InsertChart gave it, so
                ' a chart resized or moved on screen prints at that size. Each branch prints the
                ' sheet whose index matches the mode in listload.
                sprBST.Sheets(0).Charts(0).Rectangle = New Rectangle(0, 0, 1094, 705)
                PrintGR(0)

            Case "병동별"
                sprBST.Sheets(1).Charts(0).Rectangle = New Rectangle(0, 0, 1094, 705)
                PrintGR(1)

            Case "스테이션별"
                sprBST.Sheets(2).Charts(0).Rectangle = New Rectangle(0, 0, 1094, 705)
                PrintGR(2)

            Case "운영형태별"
                sprBST.Sheets(3).Charts(0).Rectangle = New Rectangle(0, 0, 1094, 705)
                PrintGR(3)
        End Select

        sht.ColumnHeader.Visible = False
        sht.RowHeader.Visible = False


        sht = Nothing

    End Sub

    ''' <summary>
    ''' Configures the given sheet's PrintInfo with a titled header and single-page-width scaling,
    ''' then sends that sheet to SafePrint.
    ''' </summary>
    Private Sub PrintGR(ByVal SheetNumber As Integer)

        Dim MainTitle As String = ""
        Dim SubTitle1 As String = ""

        Dim fonttitle As String = ""
        Dim fontSubTitle As String = ""

        MainTitle = lblGraphTitle.Text

        ' The subtitle carries the print date in yyyy-MM-dd form.
        SubTitle1 = Format(Date.Now(), "yyyy-MM-dd")

        ' In Spread header text, /fn, /fz and /fb set the font name, point size and bold, so the
        ' title is set at 18 points and the subtitle at 10 points in the same bold face.
        fonttitle = "/fn""돋움""/fz""18""/fb1/fi0/fu0/fk0"
        fontSubTitle = "/fn""돋움""/fz""10""/fb1/fi0/fu0/fk0"

        ' /c centres the title and /n /n adds two line breaks. The second header line puts the
        ' print date on the left (/l) and "Page:" with the page number (/p) on the right (/r).
        MainTitle = "/c" + fonttitle + MainTitle + "/n /n"
        SubTitle1 = "/l" + fontSubTitle + "출력일자 : " + SubTitle1 + "/r" + fontSubTitle + "Page: /p" + ""

        With sprBST.Sheets(SheetNumber).PrintInfo
            .Header = MainTitle + SubTitle1

            .Margin.Left = 10
            .Margin.Right = 10
            .Margin.Top = 20
            .Margin.Bottom = 20
            ' Landscape orientation suits the chart rectangle, which is wider (1094) than it is
            ' tall (705). ShowColor False turns off colour output.
            .Orientation = PrintOrientation.Landscape
            .ShowColor = False

            .Centering = FarPoint.Win.Spread.Centering.Horizontal

            ' With Preview set, the sheet is shown in a print preview window rather than sent
            ' straight to the printer.
            .Preview = True

            Dim c1 As New SmartPrintRulesCollection()
            Dim rule As New ScaleRule(CType(2, FarPoint.Win.Spread.ResetOption), 1, 0.6, 0.01F)

            c1.Add(rule)

            .PrintType = CType(3, PrintType)

            ' PageStart and PageEnd both set to 1 name the first page as the page range.
            .PageStart = 1
            .PageEnd = 1

            .SmartPrintRules = c1
            ' One page wide with up to 1000 pages tall lets the smart-print scaling fit the width
            ' onto a single page while the height is in practice unconstrained.
            .SmartPrintPagesWide = 1
            .SmartPrintPagesTall = 1000
            .UseSmartPrint = True
        End With

        ' Called only after every PrintInfo setting above is in place on the same sheet index.
        sprBST.SafePrint(sprBST, SheetNumber)

    End Sub

End Class
