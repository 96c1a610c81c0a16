Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports System.Data.SqlClient
Imports FarPoint.Win
Imports pelnodexModCommon.modCommon
Imports pelnodexModComSpread.modComSpread

Imports ConvenientLib
Partial Public Class FrmByungsil
    Inherits DevComponents.DotNetBar.OfficeForm

    Private Sub listOfShort3(Ymd As String, teTrue As Boolean, Optional Jinchal As String = "", Optional subSql As String = "", Optional columnNumber As Integer = 5)

        Dim rsIt As DataTable
        Dim Sql As String
        Dim moSql As String
        Dim rsDong As DataTable
        Dim BsDone() As String

        Dim sprD As Integer = 0
        Dim bsB As String = ""
        Dim bsS As String
        Dim bsBed As String
        Dim sprC As Integer = 1
        Dim teCount As Integer = 0
        Dim i As Integer = 0
        Dim rowCount As Integer


        ' The ward and doctor combos stay disabled while the grid is filled, and every early exit
        ' jumps to exitSub, which enables them again.
        cmbWard.Enabled = False
        cmbJinchal.Enabled = False

        ' spreadBedSetting3 builds the grid searched below, so its layout must use the same
        ' seven-column blocks and the same columnNumber; when it returns False nothing is filled.
        If Not spreadBedSetting3(Ymd, subSql, columnNumber) Then GoTo exitSub

        ' The wards in use on Ymd are collected first, and when there are none the fill stops
        ' before any patient is read.
        moSql = " SELECT bs_dong FROM bs WHERE bs_symd <= '" & Ymd & "' AND bs_eymd >= '" & Ymd & "' GROUP BY bs_dong ORDER BY bs_dong "
        rsDong = My_SELECT(myCon, moSql, WSREC.DBDir)

        If rsDong.Rows.Count = 0 Then GoTo exitSub
        ReDim BsDone(rsDong.Rows.Count - 1)
        For i = 0 To rsDong.Rows.Count - 1
            BsDone(i) = rsDong.Rows(i).Item("bs_dong")
        Next

        moSql = Nothing
        rsDong = Nothing
        '2023.02.20 퇴원일자기준  it_gubun <> 2 추가
        Sql = " SELECT it_auto, it_chart, ch_saup, ch_yuhyung, it_suname, it_ibymd, it_teymd, it_bscode, it_jinchal, it_guardianname, it_guardiantel, 
                it_enctype, " & Decryptsql("it_jumin", "itjumin")
        ' BscodeJinchal is the newest bsh entry on or before Ymd, with the bed code right-padded
        ' to nine characters and the doctor code appended, so characters 1-9 are the bed and 10-11
        ' the doctor; patients without such an entry fall back to it_bscode and it_jinchal through
        ' COALESCE.
        Sql = Sql & " ,(SELECT CONCAT(RPAD(bsh_bscode, 9, ' '), bsh_jinchal) FROM bsh 
                WHERE bsh_chart = it_chart AND bsh_ibymd = it_ibymd AND bsh_ymd <= '" & Ymd & "' ORDER BY bsh_ymd DESC LIMIT 1) BscodeJinchal"
        Sql = Sql & " FROM it, ich "
        Sql = Sql & " WHERE it_chart = ch_chart "
        Sql = Sql & " AND it_ibymd = ch_ibymd "
        Sql = Sql & " AND ch_jabo < '1' "
        ' Checked, a patient discharged on Ymd itself still holds the bed for that day; unchecked,
        ' only discharges after Ymd do.
        If chkTeTodayShort3.Checked Then
            Sql = Sql & " AND (it_gubun <> '2' or (it_gubun = '2' AND it_teymd >= '" & Ymd & "')) "
        Else
            Sql = Sql & " AND (it_gubun <> '2' or (it_gubun = '2' AND it_teymd > '" & Ymd & "')) "
        End If
        Sql = Sql & " AND ch_startymd <= '" & Ymd & "' "
        Sql = Sql & " And (ch_endymd = '' OR ( ch_endymd >= '" & Ymd & "' )) "
        ' Grouping by it_chart leaves one row per chart, and the optional filters go in HAVING
        ' because they use the BscodeJinchal alias, which MySQL accepts there but not in WHERE;
        ' 1=1 lets each filter begin with AND.
        Sql = Sql & " GROUP BY it_chart "
        Sql = Sql & " HAVING 1=1 "
        If Jinchal <> "" Then Sql = Sql & " AND COALESCE(SUBSTRING(BscodeJinchal, 10, 2), TRIM(it_jinchal)) = '" & Jinchal & "' "
        If subSql <> "" Then Sql = Sql & " AND COALESCE(LEFT(BscodeJinchal, 3), LEFT(TRIM(it_bscode), 3)) IN (" & subSql & ") "
        Sql = Sql & " ORDER BY LEFT(BscodeJinchal, 9) ASC, it_chart ASC, it_ibymd DESC "

        rsIt = My_SELECT(myCon, Sql, WSREC.DBDir)

        sprShort3.SuspendLayout()
        With sprShort3.ActiveSheet
            If rsIt.Rows.Count = 0 Then GoTo exitSub
            BarShow(True)
            rowCount = rsIt.Rows.Count
            Try
                For Each rs As DataRow In rsIt.Rows
                    teCount = teCount + 1
                    ' The bed code splits as ward in characters 1-3, room in 4-7 and bed in 8-9,
                    ' so 101020301 gives ward 101, room 0203 and bed 01.
                    Dim bedCode As String = If(Trim(rs.Item("BscodeJinchal") & "") = "", rs.Item("it_bscode") & "", rs.Item("BscodeJinchal") & "")
                    bsB = Strings.Left(bedCode, 3)
                    bsS = Mid(bedCode, 4, 4)
                    bsBed = Trim(Mid(bedCode, 8, 2))

                    ' A code missing any part is skipped and only counts toward the progress bar.
                    If (bsB = "" Or bsS = "" Or bsBed = "") Then GoTo nextIt
                    sprC = 1
                    ' The search walks down the room column of the current block; at the bottom it
                    ' restarts at the top of the block seven columns right, and past the last
                    ' block, which starts at column 7*columnNumber-6, the patient is not placed.
                    ' With columnNumber 5 the blocks start at columns 1, 8, 15, 22 and 29.
                    Do
                        If .RowCount <= sprD Then Exit Do
                        If .Cells(sprD, sprC).Value <> bsS Then
                            sprD = sprD + 1
                            If sprD = .RowCount And sprC < 7 * columnNumber - 6 Then
                                sprD = 0
                                sprC = sprC + 7
                            ElseIf sprD = .RowCount And sprC = 7 * columnNumber - 6 Then
                                Exit Do
                            End If
                        Else
                            ' The ward is read from the second line of the cell left of the room
                            ' column, with spaces and parentheses removed, so a second line
                            ' "(101)" gives 101; a cell with no line break makes Split(...)(1)
                            ' throw, which the Catch turns into the error message and which ends
                            ' the whole fill.
                            If Replace(Trim(Replace(Trim(Split(.Cells(sprD, sprC - 1).Value, vbCrLf)(1)), "(", "")), ")", "") = bsB Then
                                ' With room and ward matched, rows from here down the block are
                                ' checked for the bed number in the column after the room, and
                                ' name, sex and age go into the next three columns; reaching the
                                ' bottom unmatched lets the outer loop end at its RowCount test.
                                Do
                                    If .Cells(sprD, sprC + 1).Value = bsBed Then
                                        Dim ib As ibwonRecord = ibwonReadFromRs(rs, Ymd, True)
                                        .Cells(sprD, sprC + 2).Value = Trim(ib.Suname)
                                        .Cells(sprD, sprC + 3).Value = Trim(ib.Sex)
                                        .Cells(sprD, sprC + 4).Value = Trim(ib.Age)
                                        GoTo nextIt
                                    Else
                                        sprD = sprD + 1
                                    End If
                                Loop Until (sprD = .RowCount)
                            Else
                                sprD = sprD + 1
                            End If
                        End If
                    Loop
nextIt:
                    sprD = 0
                    ' Progress is the share of query rows handled, so 3 of 12 shows 25.
                    Bar.Value = Int(teCount / rowCount * 100)
                Next
            Catch ex As Exception
                Msg("데이터에 오류가 있습니다.", MessageBoxButtons.OK, 1, "")
            End Try
        End With
exitSub:
        sprShort3.ResumeLayout()
        BarShow(False)
        cmbWard.Enabled = True
        cmbJinchal.Enabled = True
    End Sub

    ''' <summary>
    ''' Fills the sprShort3 grid laid out by spreadBedSetting2: a ward's first row is found through
    ''' the Tag of column 0, its room by stepping across blocks six columns wide, and its bed among
    ''' the rows that ward spans.
    ''' </summary>
    Private Sub listOfShort2(Ymd As String, teTrue As Boolean, Optional Jinchal As String = "", Optional subSql As String = "")

        Dim rsIt As DataTable
        Dim Sql As String
        Dim moSql As String
        Dim rsDong As DataTable
        Dim BsDone() As String
        Dim bedCount As New Dictionary(Of String, String)
        Dim teCount As Integer = 0
        Dim bscheck As New Dictionary(Of String, String)

        Dim FindNumber As Boolean

        Dim sprD As Integer = 0
        Dim bsB As String = ""
        Dim bsS As String
        Dim bsBed As String
        Dim sprC As Integer = 1
        Dim slData As DataTable
        Dim linkSql As String
        Dim i As Integer = 0

        Dim rowCount As Integer

        cmbWard.Enabled = False
        cmbJinchal.Enabled = False

        If Not spreadBedSetting2(Ymd, subSql) Then GoTo exitSub

        linkSql = " SELECT bs_dong FROM bs WHERE bs_symd <= '" & Ymd & "' AND bs_eymd >= '" & Ymd & "' GROUP BY bs_dong ORDER BY bs_dong "
        slData = My_SELECT(myCon, linkSql, WSREC.DBDir)

        If slData.Rows.Count = 0 Then GoTo exitSub
        ReDim BsDone(slData.Rows.Count - 1)
        For i = 0 To slData.Rows.Count - 1
            BsDone(i) = slData.Rows(i).Item("bs_dong")
        Next
        linkSql = Nothing
        slData = Nothing
        ' bedCount maps each ward to its highest bed number as two-character text and bounds the
        ' rows searched for a bed; a ward present in column 0 tags but missing here makes Item
        ' throw inside the Try.
        moSql = "  SELECT bs_dong, IFNULL(MAX(LPAD(bs_bed, 2, 0)), 0) AS beds FROM bs "
        moSql = moSql & " WHERE bs_symd <= '" & Ymd & "' AND bs_eymd >= '" & Ymd & "' GROUP BY bs_dong ORDER by bs_dong "
        rsDong = My_SELECT(myCon, moSql, WSREC.DBDir)
        If rsDong.Rows.Count <> 0 Then
            For i = 0 To rsDong.Rows.Count - 1
                bedCount.Add(rsDong.Rows(i).Item("bs_dong"), rsDong.Rows(i).Item("beds"))
            Next
        End If
        '2023.02.20 퇴원일자기준  it_gubun <> 2 추가
        Sql = " SELECT it_auto, it_chart, ch_saup, ch_yuhyung, it_suname, it_ibymd, it_teymd, it_bscode, it_jinchal, it_guardianname, it_guardiantel, it_enctype, " & Decryptsql("it_jumin", "itjumin")
        Sql = Sql & " ,(SELECT CONCAT(RPAD(bsh_bscode, 9, ' '), bsh_jinchal) FROM bsh WHERE bsh_chart = it_chart AND bsh_ibymd = it_ibymd AND bsh_ymd <= '" & Ymd & "' ORDER BY bsh_ymd DESC LIMIT 1) BscodeJinchal"
        Sql = Sql & " FROM it, ich "
        Sql = Sql & " WHERE it_chart = ch_chart "
        Sql = Sql & " AND it_ibymd = ch_ibymd "
        Sql = Sql & " AND ch_jabo < '1' "
        ' No checkbox applies in this list, so patients discharged on Ymd itself are always left
        ' out.
        Sql = Sql & " AND (it_gubun <> '2' or (it_gubun = '2' AND it_teymd > '" & Ymd & "'))"
        Sql = Sql & " AND ch_startymd <= '" & Ymd & "' "
        Sql = Sql & " AND ( ch_endymd = '' OR ( ch_endymd >= '" & Ymd & "' )) "
        Sql = Sql & " GROUP BY it_chart "
        Sql = Sql & " HAVING 1=1 "
        If Jinchal <> "" Then Sql = Sql & " AND COALESCE(SUBSTRING(BscodeJinchal, 10, 2), TRIM(it_jinchal)) = '" & Jinchal & "' "
        If subSql <> "" Then Sql = Sql & " AND COALESCE(LEFT(BscodeJinchal, 3), LEFT(TRIM(it_bscode), 3)) IN ( " & subSql & " ) "
        Sql = Sql & " ORDER BY LEFT(BscodeJinchal, 9) ASC, it_chart ASC, it_ibymd DESC "
        rsIt = My_SELECT(myCon, Sql, WSREC.DBDir)
        With sprShort3.ActiveSheet
            If rsIt.Rows.Count = 0 Then GoTo exitSub
            BarShow(True)
            rowCount = rsIt.Rows.Count
            ' bscheck maps each non-empty column 0 Tag to its row index stored as text; Add throws
            ' on a duplicate Tag, and this loop runs outside the Try.
            For i = 0 To .RowCount - 1
                If .Cells(i, 0).Tag <> "" Then
                    bscheck.Add(.Cells(i, 0).Tag, i)
                End If
            Next

            Try
                For Each rs As DataRow In rsIt.Rows

                    teCount = teCount + 1
                    Dim bedCode As String = If(Trim(rs.Item("BscodeJinchal") & "") = "", rs.Item("it_bscode") & "", rs.Item("BscodeJinchal") & "")
                    bsB = Strings.Left(bedCode, 3)
                    bsS = Mid(bedCode, 4, 4)
                    bsBed = Trim(Mid(bedCode, 8, 2))
                    If (bsB = "" Or bsS = "" Or bsBed = "") Then GoTo nextIt

                    ' FindNumber is True only when some row's column 0 Tag equals the ward, so
                    ' patients of wards not on the sheet are skipped.
                    For i = 0 To .RowCount - 1
                        If bsB = .Cells(i, 0).Tag Then
                            FindNumber = True
                            Exit For
                        Else
                            FindNumber = False
                        End If
                    Next

                    If FindNumber Then
                        sprC = 1
                        ' On the ward's first row the room is looked for at columns 1, 7, 13 and
                        ' on; once sprC reaches ColumnCount-1 without a match the patient is
                        ' skipped.
                        Do
                            If .Cells(bscheck.Item(bsB), sprC).Value <> bsS Then
                                sprC = sprC + 6
                            Else
                                Exit Do
                            End If
                            If sprC >= (.ColumnCount - 1) Then
                                sprC = 1
                                GoTo nextIt
                            End If
                        Loop Until (sprC >= .ColumnCount - 1)

                        Dim ib As ibwonRecord = ibwonReadFromRs(rs, Ymd, True)
                        ' Rows from the ward's first row through that row plus its bed count are
                        ' checked inclusively, so first row 4 with 6 beds checks rows 4 to 10.
                        For sprD = bscheck.Item(bsB) To (Val(bscheck.Item(bsB)) + Val(bedCount.Item(bsB)))
                            If .Cells(sprD, sprC + 1).Value = bsBed Then
                                .Cells(sprD, sprC + 2).Value = Trim(ib.Suname)
                                .Cells(sprD, sprC + 3).Value = Trim(ib.Sex)
                                .Cells(sprD, sprC + 4).Value = Val(ib.Age)
                                Exit For
                            End If
                        Next
                    End If
nextIt:
                    Bar.Value = Int(teCount / rowCount * 100)
                Next
            Catch ex As Exception
                Msg("데이터에 오류가 있습니다.", MessageBoxButtons.OK, 1, "")
            End Try
        End With
exitSub:
        BarShow(False)
        cmbWard.Enabled = True
        cmbJinchal.Enabled = True
    End Sub

    ''' <summary>
    ''' Builds sprShort with one row per room valid on Ymd and places each inpatient by bed code;
    ''' spreadBedSetting gives column 0 to the room label and bed n columns 3n-2 to 3n, and lblNum
    ''' reports placed patients against total beds.
    ''' </summary>
    Private Sub listOfShort(Ymd As String, teTrue As Boolean, Optional Jinchal As String = "", Optional subSql As String = "")

        Dim rsBs As DataTable
        Dim Sql As String = ""

        Dim bsRow() As BsList
        Dim bs As ibwonRecord, bsCode As String
        Dim BsB As String, BsS As String, BsBedNumber As Integer
        Dim BsDongBefore As String = ""
        Dim myCol As Integer, myRow As Integer
        Dim myBSBed As Integer
        Dim teCount As Integer = 0
        Dim bsBackColor As Color
        Dim bsBase As String
        ' borderTop and borderLeft differ only in line colour, teal for group separators and red
        ' for the end of a room's real beds.
        Dim borderTop As New ComplexBorder(New ComplexBorderSide(ComplexBorderSideStyle.None), New ComplexBorderSide(ComplexBorderSideStyle.None), New ComplexBorderSide(ComplexBorderSideStyle.DoubleLine, Color.FromArgb(0, 128, 128)), New ComplexBorderSide(ComplexBorderSideStyle.None), New ComplexBorderSide(ComplexBorderSideStyle.None), False, False)
        Dim borderLeft As New ComplexBorder(New ComplexBorderSide(ComplexBorderSideStyle.None), New ComplexBorderSide(ComplexBorderSideStyle.None), New ComplexBorderSide(ComplexBorderSideStyle.DoubleLine, Color.Red), New ComplexBorderSide(ComplexBorderSideStyle.None), New ComplexBorderSide(ComplexBorderSideStyle.None), False, False)

        lblNum.Text = ""
        ' Erase followed by ReDim Preserve leaves one empty element, so RowSeek always has an
        ' array to scan; it later grows to one entry per sheet row.
        Erase bsRow
        ReDim Preserve bsRow(0)

        ' When spreadBedSetting finds no beds nothing is drawn and lblNum stays empty.
        If Not spreadBedSetting(Ymd, subSql) Then Return

        Sql = " SELECT * FROM bs "
        Sql = Sql & " WHERE bs_symd <= '" & Ymd & "' "
        Sql = Sql & " AND bs_eymd >= '" & Ymd & "' "
        If Trim(subSql) <> "" Then
            Sql = Sql & " AND bs_dong IN ( " & subSql & " ) "
        End If
        Sql = Sql & " ORDER BY bs_dong ASC, bs_sil ASC "

        rsBs = My_SELECT(myCon, Sql, WSREC.DBDir)

        If rsBs.Rows.Count = 0 Then
            Msg("등록된 병실이 없습니다.!!", MessageBoxButtons.OK, 1, "")
            rsBs.Dispose()
            rsBs = Nothing
            Exit Sub
        End If

        sprShort.SuspendLayout()
        With sprShort.ActiveSheet
            For Each row1 As DataRow In rsBs.Rows
                BsB = Trim(row1.Item("bs_dong") & "")
                BsS = Trim(row1.Item("bs_sil") & "")
                BsBedNumber = Val(Trim(row1.Item("bs_bed") & ""))
                ' Rooms with zero or unreadable bed counts get no row, which keeps sheet rows and
                ' bsRow indexes aligned.
                If BsBedNumber <= 0 Then GoTo nextBs
                ' The background flips between white and light blue whenever the ward changes,
                ' judged from the previous row's column 0 colour; since rooms are ordered by ward,
                ' each ward forms one band.
                If Trim(BsDongBefore) <> Trim(BsB) Then
                    If myRow > 0 Then
                        If .Cells(myRow - 1, 0).BackColor = Color.White Then
                            bsBackColor = Color.FromArgb(219, 238, 253)
                        Else
                            bsBackColor = Color.White
                        End If
                    Else
                        bsBackColor = Color.White
                    End If
                    BsDongBefore = Trim(BsB)
                End If
                ' bsCode is the ward in three digits plus the room in four, so ward 1 room 203
                ' gives 0010203, the same as the first seven characters of a patient's bed code
                ' that RowSeek compares in short mode.
                bsCode = Format(myVal(BsB), "000") & Format(myVal(BsS), "0000")

                .RowCount = myRow + 1
                bsBase = bsBaseNameSeek("0", BsB)
                .Cells(myRow, 0).Value = bsBase & "-" & Format(myVal(BsS), "0000")
                .Cells(myRow, 0, myRow, .ColumnCount - 1).BackColor = bsBackColor

                ' Columns 0, 3, 6 and on, which are column 0 and each bed's third column, get the
                ' double line that separates bed groups; row 0 sets it on the whole column, later
                ' rows on their own cell.
                For myCol = 0 To .ColumnCount - 1 Step 3
                    If myRow = 0 Then
                        .Columns.Get(myCol).Border = borderTop
                    Else

                        .Cells(myRow, myCol, myRow, myCol).Border = borderTop
                    End If
                Next

                ' myBSBed is the first column past the room's last bed: a 4-bed room uses columns
                ' 1-12, so 13 to the end are merged and greyed and column 12 gets the red line. A
                ' room with the most beds gives ColumnCount and nothing is merged.
                myBSBed = BsBedNumber * 3 + 1
                If myBSBed < .ColumnCount Then
                    .AddSpanCell(myRow, myBSBed, 1, .ColumnCount - myBSBed)
                    .Cells(myRow, myBSBed - 1).Border = borderLeft
                    .Cells(myRow, myBSBed, myRow, .ColumnCount - 1).BackColor = Color.FromArgb(224, 224, 224)
                End If
                ReDim Preserve bsRow(myRow)
                bsRow(myRow).bsCode = Trim(bsCode)
                bsRow(myRow).Row = myRow
                ' teCount sums the beds of every drawn room and is the total shown in lblNum.
                teCount = teCount + BsBedNumber
                myRow = myRow + 1
nextBs:
            Next

        End With
        sprShort.ResumeLayout()
        rsBs.Dispose()
        rsBs = Nothing

        Dim num As Integer = 0
        '2023.02.20 퇴원일자기준  it_gubun <> 2 추가
        Sql = " SELECT it_auto, it_chart, ch_saup, ch_yuhyung, it_suname, it_ibymd, it_teymd, it_bscode, it_jinchal, it_guardianname, it_guardiantel, it_enctype, " & Decryptsql("it_jumin", "itjumin")
        Sql = Sql & " ,(SELECT CONCAT(RPAD(bsh_bscode, 9, ' '), bsh_jinchal) FROM bsh WHERE bsh_chart = it_chart AND bsh_ibymd = it_ibymd AND bsh_ymd <= '" & Ymd & "' ORDER BY bsh_ymd DESC LIMIT 1) BscodeJinchal"
        Sql = Sql & " FROM it, ich "
        Sql = Sql & " WHERE it_chart = ch_chart "
        Sql = Sql & " AND it_ibymd = ch_ibymd "
        Sql = Sql & " AND ch_jabo < '1' "
        ' Same discharge-day rule as in listOfShort3, driven here by chkTeToday.
        If chkTeToday.Checked Then
            Sql = Sql & " AND (it_gubun <> '2' or (it_gubun = '2' AND it_teymd >= '" & Ymd & "'))"
        Else
            Sql = Sql & " AND (it_gubun <> '2' or (it_gubun = '2' AND it_teymd > '" & Ymd & "'))"
        End If
        Sql = Sql & " AND ch_startymd <= '" & Ymd & "' "
        Sql = Sql & " AND ( ch_endymd = '' OR ( ch_endymd >= '" & Ymd & "' )) "
        Sql = Sql & " GROUP BY it_chart "
        Sql = Sql & " HAVING 1=1 "
        If Jinchal <> "" Then Sql = Sql & " AND COALESCE(SUBSTRING(BscodeJinchal, 10, 2), TRIM(it_jinchal)) = '" & Jinchal & "' "
        If subSql <> "" Then Sql = Sql & " AND COALESCE(LEFT(BscodeJinchal, 3), LEFT(TRIM(it_bscode), 3)) IN ( " & subSql & " ) "
        Sql = Sql & " ORDER BY LEFT(BscodeJinchal, 9) ASC, it_chart ASC, it_ibymd DESC "
        rsBs = My_SELECT(myCon, Sql, WSREC.DBDir)

        ' With no patients the method ends here, so saved column sizes are not reapplied and
        ' lblNum stays empty.
        If rsBs.Rows.Count = 0 Then
            rsBs.Dispose()
            rsBs = Nothing
            Exit Sub
        End If

        BarShow(True)
        Dim Rows As Integer = rsBs.Rows.Count
        Dim teRows As Integer
        Dim teCols As Integer
        sprShort.SuspendLayout()
        With sprShort.ActiveSheet
            teCols = .ColumnCount
            For Each row As DataRow In rsBs.Rows
                teRows = teRows + 1
                bs = ibwonReadFromRs(row, Ymd, True)
                ' RowSeek in short mode matches the room by the first seven characters, and a
                ' patient whose room has no row gets -1 and is skipped.
                myRow = RowSeek(bsRow, bs.bsCode, True)
                If myRow > -1 Then
                    ' Characters 8-9 give the bed and column (bed-1)*3+1, so bed 3 goes to column
                    ' 7; bed 0 or non-numeric text gives -2, and a bed past the last group also
                    ' falls outside, both skipped.
                    myBSBed = Val(Mid(bs.bsCode, 8, 2))
                    myCol = (myBSBed - 1) * 3 + 1
                    If myCol >= 0 AndAlso teCols > myCol Then
                        .Cells(myRow, myCol).Value = Trim(bs.Suname)
                        .Cells(myRow, myCol + 1).Value = Trim(bs.Sex)
                        .Cells(myRow, myCol + 2).Value = Val(bs.Age)
                        ' num counts only patients actually written, so it can be below the
                        ' query's row count.
                        num = num + 1
                    End If
                End If
                Bar.Value = Int(teRows / Rows * 100)
            Next
        End With

        sprShort.ResumeLayout()
        BarShow(False)
        rsBs.Dispose()
        rsBs = Nothing

        ' Saved control sizes are reapplied first, then the widths of the columns named M이름, M성
        ' and M나이 are copied to every bed group from column 4, bed 2, onward, so all groups match.
        With New My.MySettings
            ControlsSize_Load(Me, .byungsil_ControlsSize)
        End With


        Dim sprcol As Double
        Dim sprsil As Double
        Dim sprbed As Double

        With sprShort.Sheets(0)
            sprcol = .Columns(.Columns("M이름").Index).Width
            sprsil = .Columns(.Columns("M성").Index).Width
            sprbed = .Columns(.Columns("M나이").Index).Width

            With .Columns
                ' The copy runs only when the drawn rooms hold more than one bed in total.
                If teCount > 1 Then
                    For myCol = 4 To .Count - 1 Step 3
                        .Item(myCol).Width = sprcol
                        .Item(myCol + 1).Width = sprsil
                        .Item(myCol + 2).Width = sprbed
                    Next
                End If
            End With
        End With
        ' For example, 18 patients placed in 20 beds shows * 재원환자수 : 18 / 20.
        lblNum.Text = "* 재원환자수 : " & num & " / " & teCount


    End Sub

    ''' <summary>
    ''' Saves the sheet of the current tab, using the same tab-to-sheet mapping as listToPrint; any
    ''' other tab saves nothing.
    ''' </summary>
    Private Sub listToExcel()
        Dim teString As String
        If Msg("엑셀파일로 저장하시겠습니까?", MessageBoxButtons.YesNo, 1, "") = DialogResult.No Then Return

        ' Mid from position 3 drops the first two characters of each combo's text before it goes
        ' into the file title.
        teString = "병실현황-병동(" & Trim(Mid(cmbWard.Text, 3)) & "), 진료실(" & Trim(Mid(cmbJinchal.Text, 3)) & ")"
        Select Case tabList.SelectedTabIndex
            Case 0
                SaveExcel(teString, ResultSheet, True)
            Case 1
                SaveExcel(teString, sprShort, True)
            Case 2
                SaveExcel(teString, sprShort3, True)
        End Select
    End Sub

End Class
