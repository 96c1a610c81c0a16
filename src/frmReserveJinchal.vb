' Shows clinic reservations in a FarPoint spread as side-by-side blocks of six columns. ListLoad
' draws one block per doctor for a single day, and ListLoad_jinchal draws one block per day across
' a date range, with rows for 30-minute slots from sTime to eTime. Each block holds the time,
' chart, patient, reservation-type name, and two hidden columns for the doctor code and the
' yk_auto key. The load handler fills the filter controls and draws the date-range view;
' right-clicks open a menu whose add, cancel and change actions write through clsWonmu or
' ReserveListController and then redraw with ListLoad("ALL"). The cancel and change actions read
' their cells relative to the active cell that CellClick sets to the block's second column.
Imports pelnodexModCommon.modCommon
Imports pelnodexModComSpread.modComSpread
Imports FarPoint.Win.Spread
Public Class frmReserveJinchal
    ''' <summary>
    ''' Set only by ListLoad; the Load handler compares it with "ALL" to decide whether to draw the
    ''' date-range view.
    ''' </summary>
    Dim jobMode As String
    ''' <summary>
    ''' Day in yyyyMMdd form, used by ListLoad and by the past-date check when booking; it is
    ''' compared as text, which orders correctly because the form is fixed-width.
    ''' </summary>
    Friend JinYmd As String
    ''' <summary>
    ''' First and last slot start times; both views step from sTime in 30-minute increments while
    ''' the time is at most eTime.
    ''' </summary>
    Friend sTime, eTime As DateTime
    ''' <summary>
    ''' Reservation being placed: the Load handler reads its ReserveYmd, a row-header right-click
    ''' stores the slot time in it as HHmm, and the add action passes its fields to YeyakInsert.
    ''' </summary>
    Friend ykRR As ModReserve.YkRecord
    ''' <summary>
    ''' Its Name and ID go into the form title, and its ID into the delete and insert calls.
    ''' </summary>
    Friend ykUsrR As pelnodexVarSetup.clsVarSetup.userRecord
    ''' <summary>
    ''' When not blank, limits JinChalTable to this doctor code, and also the yk query in ListLoad
    ''' when JOB is blank.
    ''' </summary>
    Friend pJinchal As String
    ' The host's loading window that clsWonmu.ReserveLoad hands in (0 when none).
    Friend LoadingHwnd As Integer

    ''' <summary>
    ''' Doubles backslashes and single quotes so the value stays inside its quoted SQL literal;
    ''' appending "" first turns Nothing into an empty string. For example, O'Neil becomes O''Neil.
    ''' </summary>
    Private Shared Function EscapeSql(ByVal value As String) As String
        Return Replace(Replace(value & "", "\", "\\"), "'", "''")
    End Function

    ''' <summary>
    ''' Returns the doctors working on Ymd, each with the starting column of its six-column block:
    ''' the i-th doctor in code order gets col i*6, so the third gets 12. A doctor counts when
    ''' doctor_ymd is on or before Ymd and doctor_jungji is either blank or on or after Ymd, all
    ''' compared as yyyyMMdd text. An empty result gives a table with no rows, which leaves ListLoad
    ''' with zero columns.
    ''' </summary>
    Function JinChalTable(ByVal Ymd As String) As DataTable
        Dim JinRows As DataRow
        Dim sSql As String
        Dim JinTable, tmp_table As DataTable
        Dim i As Integer

        JinTable = New DataTable
        JinTable.Columns.Add(New DataColumn("col", GetType(Integer)))
        JinTable.Columns.Add(New DataColumn("code", GetType(String)))
        JinTable.Columns.Add(New DataColumn("myung", GetType(String)))

        sSql = " SELECT doctor_code, doctor_myung FROM doctor "
        sSql = sSql & " WHERE  (( doctor_jungji = '' AND doctor_ymd <= '" & EscapeSql(Ymd) & "' ) "
        sSql = sSql & " OR ( doctor_jungji <> '' AND doctor_ymd <= '" & EscapeSql(Ymd) & "' AND doctor_jungji >= '" & EscapeSql(Ymd) & "' )) "
        ' Trim makes a blank or space-only pJinchal keep every doctor.
        If Trim(pJinchal) <> "" Then
            sSql = sSql & " AND doctor_code = '" & EscapeSql(pJinchal) & "' "
        End If
        sSql = sSql & " ORDER BY doctor_code ASC "

        tmp_table = My_SELECT(myCon, sSql, WSREC.DBDir)

        If tmp_table.Rows.Count > 0 Then
            For Each JinRows In tmp_table.Rows
                Dim myrow As DataRow
                myrow = JinTable.NewRow
                ' i starts at its default of 0, so col takes the values 0, 6, 12 and so on.
                myrow("col") = i * 6
                myrow("code") = Trim(JinRows("doctor_code") & "")
                myrow("myung") = Trim(JinRows("doctor_myung") & "")
                JinTable.Rows.Add(myrow)
                i += 1
            Next
        End If

        tmp_table.Dispose()
        tmp_table = Nothing

        JinChalTable = JinTable
    End Function

    ''' <summary>
    ''' Draws the single-day view for JinYmd: one block per doctor, and per 30-minute slot as many
    ''' rows as the busiest doctor in that slot needs. Bookings inside a slot stack downward from
    ''' the slot's first row separately for each doctor, so doctors sit side by side. Key limits to
    ''' one yk_gubun; a non-blank JOB drops the yk_jinchal filter, though JinChalTable still applies
    ''' pJinchal to the doctor columns.
    ''' </summary>
    Friend Sub ListLoad(JOB As String, Optional Key As String = "")
        Me.jobMode = JOB

        Dim TimeRows As DataRow
        Dim JinTable, RschTable As DataTable
        Dim sSql As String
        Dim RK, j As Integer
        Dim iCol As Object
        Dim vPosi As Integer = 0

        Dim myAM As DateTime
        Dim myYkRR As New ModReserve.YkRecord
        Dim ykKind As DataTable = Nothing
        ' Called with empty codes to fill ykKind, which the later type-name lookups reuse.
        ModReserve.YkGubunMyungSeek(ykKind, "", "")

        JinTable = JinChalTable(JinYmd)

        sSql = " SELECT LEFT(yk_yktime, 4), yk_auto, yk_gubun, yk_chart, yk_suname, yk_jinchal, yk_sayu, yk_sayucode FROM yk "
        sSql = sSql & " WHERE yk_ykymd = '" & EscapeSql(JinYmd) & "' "
        sSql = sSql & " AND yk_dc <>  '1'  "
        If Key <> "" Then
            sSql = sSql & " AND yk_gubun = '" & EscapeSql(Key) & "' "
        End If
        If (pJinchal <> "") And (Trim(JOB) = "") Then
            sSql = sSql & " AND yk_jinchal = '" & EscapeSql(pJinchal) & "' "
        End If
        ' Ordering by doctor and then time keeps each doctor's bookings within a slot contiguous,
        ' which the oldJinchal reset below relies on.
        sSql = sSql & " ORDER BY yk_jinchal, yk_yktime "

        RschTable = My_SELECT(myCon, sSql, WSREC.DBDir)

        With Me.spr.Sheets(0)
            ' Setting RowCount to 0 first clears the previous drawing; 9999 is a working size that
            ' is trimmed to vPosi after the slots are laid out.
            .RowCount = 0
            .RowCount = 9999

            .ColumnCount = JinTable.Rows.Count * 6
            .RowHeader.Cells.Get(0, 0).Value = ""

            ' Row 0 labels the four visible columns of each doctor block, and row 1 spans all six
            ' columns with the doctor code and name.
            For RK = 0 To JinTable.Rows.Count - 1
                iCol = JinTable.Rows(RK)("col")

                .ColumnHeader.Cells.Get(0, iCol).Value = "시간"
                .Columns.Item(iCol).Width = 33
                .ColumnHeader.Cells.Get(0, iCol + 1).Value = "차트"
                .Columns.Item(iCol + 1).Width = 55
                .ColumnHeader.Cells.Get(0, iCol + 2).Value = "수진자"
                .Columns.Item(iCol + 2).Width = 47
                .ColumnHeader.Cells.Get(0, iCol + 3).Value = "예약분류"
                .Columns.Item(iCol + 3).Width = 98

                .ColumnHeader.Cells.Get(1, iCol).Value = JinTable.Rows(RK)("code") & " " & JinTable.Rows(RK)("myung")
                .AddColumnHeaderSpanCell(1, iCol, 1, 6)
                .ColumnHeader.Cells.Get(1, iCol).Font = New Font("돋움", 10, FontStyle.Bold)
                .ColumnHeader.Cells.Get(1, iCol).ForeColor = Color.FromArgb(0, 64, 0)

                .Columns(iCol, iCol + 1).HorizontalAlignment = CellHorizontalAlignment.Center
                .Columns(iCol + 2, iCol + 3).HorizontalAlignment = CellHorizontalAlignment.Left
                .Columns(iCol, iCol + 3).VerticalAlignment = CellVerticalAlignment.Center
                ' The hidden offsets 4 and 5 still receive the doctor code and yk_auto, which the
                ' menu actions read back.
                .Columns(iCol + 4, iCol + 5).Visible = False
                .Columns(iCol, iCol + 5).Locked = True

                .Columns(iCol, iCol + 2).Border = New FarPoint.Win.ComplexBorder(Nothing, _
                    New FarPoint.Win.ComplexBorderSide(Color.DeepSkyBlue, 1, System.Drawing.Drawing2D.DashStyle.Dot), _
                    New FarPoint.Win.ComplexBorderSide(Color.LightGray, 1), _
                    Nothing)
                .Columns.Item(iCol + 3).Border = New FarPoint.Win.ComplexBorder(Nothing, _
                    New FarPoint.Win.ComplexBorderSide(Color.DeepSkyBlue, 1, System.Drawing.Drawing2D.DashStyle.Dot), _
                    New FarPoint.Win.ComplexBorderSide(Color.Blue, 1), _
                    Nothing)
            Next

            myAM = sTime
            Do While myAM <= eTime
                ' row1 is the slot's first row, j counts the current doctor's bookings in this
                ' slot, and rn keeps the largest j seen.
                Dim row1 As Integer = vPosi
                Dim rn As Integer = 0

                Dim oldJinchal As String = ""
                Dim jRows As Integer

                myYkRR = New ModReserve.YkRecord

                .RowHeader.Cells.Get(vPosi, 0).Value = Format(myAM, "HH:mm")

                j = 0
                If RschTable.Rows.Count > 0 Then
                    For Each TimeRows In RschTable.Rows
                        ' The first four characters of yk_yktime become HH:mm text, so 0930
                        ' becomes 09:30; every reservation row is checked against every slot.
                        myYkRR.ykTime = Format(myVal(TimeRows(0)), "00:00")

                        ' A booking belongs to the slot when its time is at or after the slot
                        ' start and before 30 minutes later, so 09:30 falls in the 09:30 slot, not
                        ' the 09:00 one.
                        If (myAM <= myYkRR.ykTime) AndAlso (myAM.AddMinutes(30) > myYkRR.ykTime) Then
                            myYkRR.Auto = TimeRows(1)
                            myYkRR.Gubun = TimeRows(2)
                            myYkRR.Chart = TimeRows(3)
                            myYkRR.Suname = TimeRows(4)
                            myYkRR.Jinchal = TimeRows(5)
                            myYkRR.Sayu = TimeRows(6)
                            myYkRR.SayuCode = TimeRows(7)

                            ' When the doctor changes inside a slot, writing restarts at row1 in
                            ' the new doctor's block. Example: at 09:00 doctor A has 2 bookings
                            ' and B has 3; A fills row1 and row1+1, B fills row1 to row1+2, and rn
                            ' ends at 3.
                            If (oldJinchal <> "") AndAlso (oldJinchal <> myYkRR.Jinchal) Then
                                j = 0
                                vPosi = row1
                            End If

                            jRows = 0
                            ' A doctor code missing from JinTable leaves jRows at 0, so that
                            ' booking is written in the first block.
                            Dim sArr() As DataRow = JinTable.Select("code = '" & myYkRR.Jinchal & "' ")
                            If sArr.Length > 0 Then
                                jRows = CInt(sArr(0)("col"))
                            End If

                            .Cells.Get(vPosi, jRows).Value = myYkRR.ykTime
                            .Cells.Get(vPosi, jRows + 1).Value = myYkRR.Chart
                            .Cells.Get(vPosi, jRows + 2).Value = myYkRR.Suname

                            If myYkRR.Gubun <> "" Then
                                .Cells.Get(vPosi, jRows + 3).Value = ModReserve.YkGubunMyungSeek(ykKind, myYkRR.Gubun, myYkRR.SayuCode)
                            End If
                            .Cells.Get(vPosi, jRows + 4).Value = myYkRR.Jinchal
                            .Cells.Get(vPosi, jRows + 5).Value = myYkRR.Auto

                            vPosi += 1
                            j += 1
                            oldJinchal = myYkRR.Jinchal
                            If rn < j Then rn = j
                        End If
                    Next
                End If

                If rn = 0 Then rn = j

                ' vPosi moves past the tallest stack so the next slot starts below every doctor's
                ' bookings; a slot with no bookings still takes one row.
                If rn > 0 Then
                    vPosi = row1 + rn
                    ' Puts a black top border on the slot's first row and on the row after the
                    ' slot, in the four visible columns of each block, marking where the slot
                    ' begins and ends.
                    For RK = 0 To (JinTable.Rows.Count - 1) * 6 Step 6
                        .Cells(row1, RK, row1, RK + 2).Border = New FarPoint.Win.ComplexBorder(Nothing, _
                            New FarPoint.Win.ComplexBorderSide(Color.Black, 1), _
                            New FarPoint.Win.ComplexBorderSide(Color.LightGray, 1), _
                            Nothing)

                        .Cells(row1, RK + 3).Border = New FarPoint.Win.ComplexBorder(Nothing, _
                            New FarPoint.Win.ComplexBorderSide(Color.Black, 1), _
                            New FarPoint.Win.ComplexBorderSide(Color.Blue, 1), _
                            Nothing)

                        .Cells(row1 + rn, RK, row1 + rn, RK + 2).Border = New FarPoint.Win.ComplexBorder(Nothing, _
                            New FarPoint.Win.ComplexBorderSide(Color.Black, 1), _
                            New FarPoint.Win.ComplexBorderSide(Color.LightGray, 1), _
                            Nothing)

                        .Cells(row1 + rn, RK + 3).Border = New FarPoint.Win.ComplexBorder(Nothing, _
                            New FarPoint.Win.ComplexBorderSide(Color.Black, 1), _
                            New FarPoint.Win.ComplexBorderSide(Color.Blue, 1), _
                            Nothing)
                    Next

                    ' Merges the time label down across the slot's extra rows, so 3 stacked
                    ' bookings share one 09:00 header.
                    If rn > 1 Then
                        .AddRowHeaderSpanCell(row1, 0, rn, 1)
                    End If
                Else
                    vPosi += 1
                End If
                myAM = myAM.AddMinutes(30)
                ' Stops once the next slot would start at midnight, so the slots never run into
                ' the following day.
                If Format(myAM, "HHmm") = "0000" Then Exit Do
            Loop

            ' Trims the working 9999 rows to those actually used.
            .RowCount = vPosi

            ' Gives the last row a light-gray bottom edge while keeping each column's other border
            ' sides.
            For RK = 0 To .ColumnCount - 1
                Dim tmpBorder As FarPoint.Win.ComplexBorder = .Columns(RK).Border
                If tmpBorder IsNot Nothing Then
                    .Cells(.RowCount - 1, RK).Border = New FarPoint.Win.ComplexBorder( _
                        tmpBorder.Left, _
                        tmpBorder.Top, _
                        tmpBorder.Right, _
                        New FarPoint.Win.ComplexBorderSide(Color.LightGray, 1))
                End If
            Next
        End With
        RschTable.Dispose()
        RschTable = Nothing

        JinTable.Clear()
    End Sub

    ''' <summary>
    ''' Draws the date-range view from dtpSymd to dtpEymd: one block per day, one row per 30-minute
    ''' slot, and extra rows inserted where a slot holds more bookings than it has rows. The filters
    ''' come from the checked reservation types, the doctor combo and the station combo; JOB is not
    ''' read.
    ''' </summary>
    Friend Sub ListLoad_jinchal(JOB As String)
        Dim myAM As DateTime
        Dim TimeRows As DataRow
        Dim RschTable As DataTable
        Dim sSql As String
        Dim vPosi As Integer = 0
        Dim i As Integer
        Dim j As Integer = 0
        Dim ykKind As DataTable = Nothing
        Dim myYkRR As New ModReserve.YkRecord

        ' The dates are taken in yyyyMMdd form, without any time of day.
        Dim sYmd As String = dtpSymd.Value.ToString("yyyyMMdd")
        Dim eYmd As String = dtpEymd.Value.ToString("yyyyMMdd")
        Dim sYmd_olds As String = ""

        Dim vColspan As Integer = 0
        Dim iCol As Integer = 0
        Dim JinQuery As String = ""
        ' The doctor code is the first two characters of the combo text; a blank code or 99
        ' disables the doctor filter below.
        Dim Jinchal As String = Microsoft.VisualBasic.Left(cmbJinchal.Text, 2)
        Dim BojoQuery As String = ""

        ' Holds each checked type's two-character code, and the codes are joined into a quoted
        ' list, so 01 and 05 give '01','05'. With nothing checked, the method asks for a type and
        ' stops before touching the grid.
        Dim bjArray As List(Of String) = GetGubunList()
        If bjArray.Count > 0 Then
            JinQuery = String.Format("'{0}'", Join(bjArray.ToArray(), "','"))
        Else
            Msg("예약구분을 선택하세요!", MessageBoxButtons.OK, 1, "")
            chkJin1.Focus()
            Exit Sub
        End If
        ' Val of the "00" entry for all stations is 0, so choosing it skips the station filter.
        If Val(cmbBs.SelectedValue) > 0 Then
            BojoQuery = stationSeek(cmbBs.SelectedValue)
        End If

        ModReserve.YkGubunMyungSeek(ykKind, "", "")

        ' The yyyyMMdd text becomes yyyy-MM-dd through Format(Val(...)) so DateDiff can read it.
        ' The count is inclusive: a start and end three days apart give tDays 4 and 24 columns.
        Dim tDays As Integer = DateDiff("d", Format(Val(sYmd), "0000-00-00"), Format(Val(eYmd), "0000-00-00"))
        tDays += 1

        With Me.spr.Sheets(0)
            .RowCount = 0
            .RowCount = 9999

            .ColumnCount = tDays * 6
            .RowHeader.Cells.Get(0, 0).Value = ""

            ' ymd advances one day per block and is shown through Dtrim in header row 1; the
            ' booking loop later matches that text to find a day's block.
            Dim ymd As String = sYmd.ToString

            For RK As Integer = 0 To tDays - 1
                .ColumnHeader.Cells.Get(0, vColspan).Value = "시간"
                .Columns.Item(vColspan).Width = 33
                .ColumnHeader.Cells.Get(0, vColspan + 1).Value = "차트"
                .Columns.Item(vColspan + 1).Width = 55
                .ColumnHeader.Cells.Get(0, vColspan + 2).Value = "수진자"
                .Columns.Item(vColspan + 2).Width = 47
                .ColumnHeader.Cells.Get(0, vColspan + 3).Value = "예약분류"
                .Columns.Item(vColspan + 3).Width = 98
                .ColumnHeader.Cells.Get(0, vColspan + 4).Value = "진찰"
                .ColumnHeader.Cells.Get(0, vColspan + 5).Value = "auto"

                .ColumnHeader.Cells.Get(1, vColspan).Value = Dtrim(ymd)

                .AddColumnHeaderSpanCell(1, vColspan, 1, 6)
                .ColumnHeader.Cells.Get(1, vColspan).Font = New Font("돋움", 10, FontStyle.Bold)
                .ColumnHeader.Cells.Get(1, vColspan).ForeColor = Color.FromArgb(0, 64, 0)

                .Columns(vColspan, vColspan + 1).HorizontalAlignment = CellHorizontalAlignment.Center
                .Columns(vColspan + 2, vColspan + 3).HorizontalAlignment = CellHorizontalAlignment.Left
                .Columns(vColspan, vColspan + 3).VerticalAlignment = CellVerticalAlignment.Center
                ' Offsets 4 and 5 hold the doctor code and yk_auto hidden; a filled auto column
                ' also marks a row as occupied in the placement loop below.
                .Columns(vColspan + 4, vColspan + 5).Visible = False
                .Columns(vColspan, vColspan + 4).Locked = True

                .Columns(vColspan, vColspan + 2).Border = New FarPoint.Win.ComplexBorder(Nothing, _
                    New FarPoint.Win.ComplexBorderSide(Color.DeepSkyBlue, 1, System.Drawing.Drawing2D.DashStyle.Dot), _
                    New FarPoint.Win.ComplexBorderSide(Color.LightGray, 1), _
                    Nothing)
                .Columns.Item(vColspan + 3).Border = New FarPoint.Win.ComplexBorder(Nothing, _
                    New FarPoint.Win.ComplexBorderSide(Color.DeepSkyBlue, 1, System.Drawing.Drawing2D.DashStyle.Dot), _
                    New FarPoint.Win.ComplexBorderSide(Color.Blue, 1), _
                    Nothing)

                vColspan += 6
                ' Advances ymd by one day, using the same yyyyMMdd-to-date conversion.
                ymd = Format(DateAdd("d", 1, Format(Val(ymd), "0000-00-00")), "yyyyMMdd")
            Next
        End With

        ' The subquery takes the station code from the chart's bsh row with the latest bsh_ibymd.
        ' Ordering by date, doctor and time lets the day-block search below move only forward.
        sSql = vbCrLf & "SELECT LEFT(yk_yktime, 4), yk_auto, yk_gubun, yk_chart, yk_suname, yk_jinchal, yk_sayu, yk_sayucode, yk_ykymd," & vbCrLf & _
                "(SELECT bsh_bscode FROM bsh WHERE bsh_chart = yk_chart ORDER BY bsh_ibymd DESC LIMIT 1) bscode FROM yk" & vbCrLf & _
                "WHERE yk_ykymd >= '" & sYmd & "' " & vbCrLf & _
                "AND yk_ykymd <= '" & eYmd & "' " & vbCrLf & _
                "AND yk_dc <>  '1'  " & vbCrLf & _
                "AND yk_gubun in (" & JinQuery & ") "

        If (Jinchal <> "") AndAlso (Jinchal <> "99") Then
            sSql &= " AND yk_jinchal = '" & EscapeSql(Jinchal) & "' "
        End If
        If Trim(BojoQuery) <> "" Then
            ' HAVING filters on the select-list alias bscode, comparing its first three characters
            ' with the station list.
            sSql &= "  HAVING LEFT(bscode, 3) IN ( " & BojoQuery & " ) "
        End If
        sSql &= " ORDER BY yk_ykymd, yk_jinchal, yk_yktime "

        RschTable = My_SELECT(myCon, sSql, WSREC.DBDir)

        vColspan = 0

        With Me.spr.Sheets(0)
            ' Clearing the rows again removes old cells but keeps the column layout drawn above.
            .RowCount = 0
            .RowCount = 9999

            myAM = sTime

            ' Unlike ListLoad, this starts with exactly one row per 30-minute slot. For example,
            ' 09:00 to 18:00 gives 19 rows.
            Do While myAM <= eTime
                myYkRR = New ModReserve.YkRecord

                .RowHeader.Cells.Get(vPosi, 0).Value = Format(myAM, "HH:mm")

                j = 0

                vPosi += 1

                myAM = myAM.AddMinutes(30)
                If Format(myAM, "HHmm") = "0000" Then Exit Do
            Loop

            .RowCount = vPosi

            vPosi = 0

            If RschTable.Rows.Count > 0 Then
                For Each TimeRows In RschTable.Rows
                    myYkRR.ykTime = Format(myVal(TimeRows(0)), "00:00")

                    ' Finds the slot row by comparing HH:mm text, which orders like time because
                    ' both sides are zero-padded. Rows whose header is not a date are extra rows
                    ' inserted earlier and are skipped. When no slot matches, vPosi keeps the row
                    ' left by the previous booking.
                    For i = 0 To .RowCount - 1
                        If Not IsDate(.RowHeader.Cells(i, 0).Value) Then Continue For
                        myAM = .RowHeader.Cells(i, 0).Value

                        If (Format(myAM, "HH:mm") <= myYkRR.ykTime) AndAlso (Format(myAM.AddMinutes(30), "HH:mm") > myYkRR.ykTime) Then
                            vPosi = i
                            Exit For
                        End If
                    Next

                    myYkRR.Auto = TimeRows(1)
                    myYkRR.Gubun = TimeRows(2)
                    myYkRR.Chart = TimeRows(3)
                    myYkRR.Suname = TimeRows(4)
                    myYkRR.Jinchal = TimeRows(5)
                    myYkRR.Sayu = TimeRows(6)
                    myYkRR.SayuCode = TimeRows(7)

                    ' On a new date, searches the blocks from the current one onward for a header
                    ' row 1 equal to the formatted date. If none matches, vColspan stays on the
                    ' previous day's block.
                    If TimeRows("yk_ykymd") <> sYmd_olds Then
                        For iCol = vColspan To .ColumnCount - 1
                            If .ColumnHeader.Cells.Get(1, iCol).Value = Dtrim(TimeRows("yk_ykymd")) Then
                                sYmd_olds = TimeRows("yk_ykymd")
                                vColspan = iCol
                                j = 0
                                Exit For
                            End If
                            ' Together with the loop's own step, this moves 6 columns, one day
                            ' block, on each pass.
                            iCol += 5
                        Next
                    End If

                    ' A slot row already holding a booking in this day's block passes to the next
                    ' row of the same slot, and a row is added when the slot has none left.
                    Do While Trim(.Cells.Get(vPosi, vColspan + 5).Value & "") <> ""
                        ' At the last row the grid grows by one row. When the next row starts
                        ' another slot, a row is inserted before it, shifting every later row down
                        ' in all day blocks, and the new row has no time in its header. Otherwise
                        ' the next row is an extra row the slot already has, and it is reused.
                        If vPosi + 1 >= .RowCount Then
                            .RowCount += 1
                        ElseIf IsDate(.RowHeader.Cells(vPosi + 1, 0).Value) Then
                            .AddRows(vPosi + 1, 1)
                        End If
                        vPosi += 1
                    Loop
                    ' Uses the same column offsets as ListLoad; vPosi then moves to the row after
                    ' this booking.
                    .Cells.Get(vPosi, vColspan).Value = myYkRR.ykTime
                    .Cells.Get(vPosi, vColspan + 1).Value = myYkRR.Chart
                    .Cells.Get(vPosi, vColspan + 2).Value = myYkRR.Suname
                    If myYkRR.Gubun <> "" Then
                        .Cells.Get(vPosi, vColspan + 3).Value = ModReserve.YkGubunMyungSeek(ykKind, myYkRR.Gubun, myYkRR.SayuCode)
                    End If
                    .Cells.Get(vPosi, vColspan + 4).Value = myYkRR.Jinchal
                    .Cells.Get(vPosi, vColspan + 5).Value = myYkRR.Auto
                    vPosi += 1
                    j += 1
                Next
            End If

            ' Gives the last row the same light-gray bottom edge as ListLoad does.
            For RK As Integer = 0 To .ColumnCount - 1
                Dim tmpBorder As FarPoint.Win.ComplexBorder = .Columns(RK).Border
                If tmpBorder IsNot Nothing Then
                    .Cells(.RowCount - 1, RK).Border = New FarPoint.Win.ComplexBorder( _
                        tmpBorder.Left, _
                        tmpBorder.Top, _
                        tmpBorder.Right, _
                        New FarPoint.Win.ComplexBorderSide(Color.LightGray, 1))
                End If
            Next
        End With
        RschTable.Dispose()
        RschTable = Nothing
    End Sub

    Private Sub frmReserveJinchal_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frmReserveJinchal_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        SpreadSetCursor(Me)
        ' Opened by clsWonmu.ReserveLoad (YkSearch sets JinYmd): the patient's day, today when none, in the reservation hours.
        If Trim(JinYmd) = "" Then
            JinYmd = If(Trim(ykRR.ReserveYmd) = "", Format(Now, "yyyyMMdd"), ykRR.ReserveYmd)
            AllTimeSeek(sTime, eTime)
            ' Both pickers start on JinYmd, so the first date-range view covers one day; when
            ' JinYmd was already set, the pickers and sTime/eTime keep their values.
            dtpSymd.Value = CDate(Dtrim(JinYmd))
            dtpEymd.Value = dtpSymd.Value
        End If
        ' Builds the doctor list for the start date shown in the picker.
        ComboJinchalSet(dtpSymd.Value.ToString("yyyyMMdd"), cmbJinchal, True)

        MCombox_Bsbase(cmbBs)

        baseComboSet()
        Dim ItemCount As Integer = chkJin1.Properties.Items.Count
        If ItemCount < 0 Then
            chkJin1.Properties.DropDownRows = 0
        Else
            chkJin1.Properties.DropDownRows = ItemCount + 1
        End If

        Me.Text = $"진료실별 예약현황 - {ykUsrR.Name}({ykUsrR.ID})"

        ' When a doctor was passed in, the combo is set to that doctor and shaded gray.
        If Trim(Me.pJinchal) <> "" Then
            If Trim(Me.pJinchal) <> "" Then
                Call ComboValueSearch(cmbJinchal, Me.pJinchal, 2)
                cmbJinchal.Enabled = True
                cmbJinchal.BackColor = Color.LightGray
            Else
                cmbJinchal.SelectedIndex = 0
            End If
        End If

        ' jobMode is set only by ListLoad, so unless ListLoad ran before the form loaded it is
        ' still Nothing here, which differs from "ALL", and the date-range view is drawn.
        If Me.jobMode <> "ALL" Then
            Call ListLoad_jinchal("")
        End If
    End Sub

    Private Sub spr_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles spr.CellClick
        Dim iCol As Integer

        With spr.Sheets(0)
            If .RowCount = 0 Then Exit Sub

            ' Cancelling stops the spread's own click handling, and the whole six-column block of
            ' the row is selected instead. Integer division finds the block start: column 14 gives
            ' 12.
            e.Cancel = True
            iCol = (e.Column \ 6) * 6

            ' The active cell becomes the block's second column, which holds the chart; the cancel
            ' and change actions read their cells relative to this column.
            .SetActiveCell(e.Row, iCol + 1)
            .AddSelection(e.Row, iCol, 1, 6)

            If e.Button = MouseButtons.Right Then
                If e.RowHeader = True Then
                    ' The past-date check uses JinYmd, not the pickers, and compares the two as
                    ' yyyyMMdd text.
                    If JinYmd < Format(Date.Now, "yyyyMMdd") Then
                        Msg("과거 날짜에는 예약을 잡을 수 없습니다!", MessageBoxButtons.OK, 1, "")
                        Exit Sub
                    Else
                        If IsDate(.RowHeader.Cells(e.Row, 0).Value) = False Then Exit Sub
                        ' Stores the slot time as HHmm in ykRR for the add action.
                        ykRR.ykTime = Format(CDate(.RowHeader.Cells(e.Row, 0).Value), "HHmm")

                        예약.Text = "예약(" & Format(CDate(.RowHeader.Cells(e.Row, 0).Value), "HH:mm") & ")"
                        예약.Visible = True
                        예약취소.Visible = False
                        예약변경.Visible = False
                    End If
                Else
                    ' A right-click in the grid body opens cancel and change only when the block's
                    ' chart cell in that row is filled.
                    If Trim(.Cells(e.Row, iCol + 1).Value) = "" Then Exit Sub

                    예약.Visible = False
                    예약취소.Visible = True
                    예약변경.Visible = True
                End If

                ctmsYK.Show(MousePosition)
            End If
        End With
    End Sub

    Private Sub spr_CellDoubleClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles spr.CellDoubleClick
        e.Cancel = True
    End Sub

    Private Sub btnExit_Click(sender As System.Object, e As System.EventArgs) Handles btnExit.Click
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Books ykRR on JinYmd at the slot time stored by the row-header right-click, then redraws the
    ''' single-day view, which replaces whichever view was shown.
    ''' </summary>
    Private Sub 예약_Click(sender As System.Object, e As System.EventArgs) Handles 예약.Click
        Dim wonmu As clsWonmu = New clsWonmu()

        Call wonmu.YeyakInsert(WSREC, WKSREC, myCon, ykRR.Chart, ykRR.Yuhyung, JinYmd, _
                ykRR.Suname, ykRR.Jumin, ykRR.Jinchal, ykRR.Gubun, ykRR.ykTime, ykUsrR, _
                "", "", BasePath, "", "", False, "", "", False, False, False)
        Call ListLoad("ALL", "")
    End Sub

    Private Sub 예약취소_Click(sender As System.Object, e As System.EventArgs) Handles 예약취소.Click
        Dim iRow, iCol As Integer
        Dim myAuto, myChart, myGubun, mySuname, sMsg As String

        With spr.Sheets(0)
            iRow = .ActiveRowIndex
            iCol = .ActiveColumnIndex

            ' The reads are offsets from the active column at block+1: myAuto gets the chart,
            ' myChart the patient name, myGubun the doctor code, and mySuname the yk_auto value.
            myAuto = .Cells(iRow, iCol).Value
            myChart = .Cells(iRow, iCol + 1).Value
            myGubun = .Cells(iRow, iCol + 3).Value
            mySuname = .Cells(iRow, iCol + 4).Value

            ' When JupsuCheck returns 1, the prompt warns that the reservation has already been
            ' processed before asking again.
            If ModReserve.JupsuCheck(myAuto, JinYmd, myGubun) = 1 Then
                sMsg = myChart & "(" & myAuto & ")님은 이미 예약이 처리 완료되었습니다." & vbCrLf & vbCrLf & "그래도 취소하시겠습니까?"
            Else
                sMsg = myChart & "(" & myAuto & ")님의 예약을 취소하시겠습니까?"
            End If

            If Msg(sMsg, MessageBoxButtons.YesNo, 1, "") = Windows.Forms.DialogResult.Yes Then
                ' Deletes by the yk_auto value through CLng, which throws if that cell is not
                ' numeric; the single-day view is then redrawn.
                Reservation.Controller.ReserveListController.DeleteYk(CLng(mySuname), ykUsrR.ID)
                Call ListLoad("ALL", "")
            End If
        End With
    End Sub

    Private Sub 예약변경_Click(sender As System.Object, e As System.EventArgs) Handles 예약변경.Click
        Dim TimeRows As DataRow
        Dim RschTable As DataTable
        Dim sSql As String
        Dim wonmu As clsWonmu = New clsWonmu
        Dim tmpYR As New ModReserve.YkRecord
        Dim iRow, iCol As Integer
        Dim myAuto, myChart, mySuname As String

        With spr.Sheets(0)
            iRow = .ActiveRowIndex
            iCol = .ActiveColumnIndex

            ' Same offsets as the cancel action, so mySuname holds the yk_auto value from block+5.
            myAuto = .Cells(iRow, iCol).Value
            myChart = .Cells(iRow, iCol + 1).Value
            mySuname = .Cells(iRow, iCol + 4).Value

            If MsgBox(myChart & "(" & myAuto & ")님의 예약을 변경하시겠습니까?", vbYesNo, "예 시 회 사 (주)") = vbYes Then
                sSql = " SELECT * FROM yk "
                ' Val before CLng turns a blank key into 0.
                sSql = sSql & " WHERE yk_auto = " & CLng(Val(mySuname))
                RschTable = My_SELECT(myCon, sSql, WSREC.DBDir)

                ' When no yk row matches, tmpYR keeps its default values, and those are still
                ' passed to YeyakInsert.
                If RschTable.Rows.Count > 0 Then
                    TimeRows = RschTable.Rows(0)
                    tmpYR.Chart = Trim(TimeRows("yk_chart") & "")
                    tmpYR.Yuhyung = Trim(TimeRows("yk_yuhyung") & "")
                    tmpYR.ReserveYmd = Trim(TimeRows("yk_ykymd") & "")
                    tmpYR.ykTime = Trim(TimeRows("yk_yktime") & "")
                    tmpYR.Jumin = wjJuminSeek(tmpYR.Chart, "")
                    tmpYR.Jinchal = Trim(TimeRows("yk_jinchal") & "")
                    tmpYR.Gubun = Trim(TimeRows("yk_gubun") & "")
                    tmpYR.Suname = Trim(TimeRows("yk_suname") & "")
                End If
                RschTable.Dispose()
                RschTable = Nothing

                ' Re-enters the reservation with its stored values and passes the yk_auto value in
                ' the argument where the add action passes an empty string.
                Call wonmu.YeyakInsert(WSREC, WKSREC, myCon, tmpYR.Chart, tmpYR.Yuhyung, tmpYR.ReserveYmd, _
                    tmpYR.Suname, tmpYR.Jumin, tmpYR.Jinchal, tmpYR.Gubun, tmpYR.ykTime, ykUsrR, _
                    "", mySuname, BasePath, "", "", False, "", "", False, False, False)
                wonmu = Nothing

                Call ListLoad("ALL", "")
            End If
        End With
    End Sub

    ''' <summary>
    ''' Prints the sheet in landscape after setting row heights to 18 and fixed widths for the four
    ''' visible columns of each block. Heights return to 25 afterward; the widths stay at their
    ''' print sizes until the next ListLoad or ListLoad_jinchal sets them again.
    ''' </summary>
    Private Sub btnPrint_Click(sender As System.Object, e As System.EventArgs) Handles btnPrint.Click
        Dim Licstr1 As String
        Dim Licstr2 As String
        Dim Header_Str As String
        Dim Footer_Str As String

        If Msg("예약현황을 출력하시겠습니까?", MessageBoxButtons.OKCancel, 1, "") <> DialogResult.Cancel Then
            ' set_PrtWidth is called with True before printing and with False after, bracketing
            ' the print.
            set_PrtWidth(Me.spr, True)

            With spr.Sheets(0)
                .Rows(0, .RowCount - 1).Height = 18

                For iCol As Integer = 0 To .ColumnCount - 1 Step 6
                    .Columns(iCol).Width = 44
                    .Columns(iCol + 1).Width = 70
                    .Columns(iCol + 2).Width = 55
                    .Columns(iCol + 3).Width = 100
                Next

                With .PrintInfo
                    .Orientation = PrintOrientation.Landscape
                    .ShowBorder = True
                    .ShowGrid = True
                    .ShowColor = False
                    .ShowShadows = False

                    .UseMax = False
                    .Margin.Top = 30
                    .Margin.Bottom = 30
                    .Margin.Left = 10
                    .Margin.Right = 10

                    Licstr1 = "/fn""돋움""/fz""18""/fb1/fi0/fu1/fk0/fs1"
                    Licstr2 = "/fn""돋움""/fz""10""/fb0/fi0/fu0/fk0/fs2"

                    ' In the spread's print codes, /c centers the title in Licstr1's bold 18-point
                    ' font, /r right-aligns the print date in Licstr2's font, and /n breaks lines.
                    Header_Str = "/f1/c" + Licstr1 & Me.pnlTitle.Text & "/n/n"
                    Footer_Str = "/f2/r출력일자 : " + Licstr2 & Format(DateAndTime.Now(), "yyyy-MM-dd") & "  "

                    .Header = Header_Str + Footer_Str
                    .PrintType = PrintType.All
                End With

                Call spr.PrintSheet(0)

                ' DoEvents lets pending UI messages run before the row heights are reset.
                System.Windows.Forms.Application.DoEvents()
                .Rows(0, .RowCount - 1).Height = 25
            End With
            set_PrtWidth(Me.spr, False)
        End If
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        Call ListLoad_jinchal("")
    End Sub

    ''' <summary>
    ''' Binds the station combo to a dictionary whose first entry is "00" (전체), followed by the
    ''' stations with bsb_index '1'; Key is the value and Value the shown name. A duplicate
    ''' bsb_station makes Add throw, and with no rows the combo is left unbound.
    ''' </summary>
    Sub MCombox_Bsbase(ComObj)
        Dim DR As DataRow
        Dim myTable As DataTable = New DataTable
        Dim mySql As String

        mySql = ""
        mySql &= vbLf & "SELECT bsb_station, bsb_stationname"
        mySql &= vbLf & "FROM bsbase"
        mySql &= vbLf & "WHERE bsb_index =  '1'"
        myTable = My_SELECT(myCon, mySql, WSREC.DBDir)

        If myTable.Rows.Count > 0 Then
            Dim dataSource As New Dictionary(Of String, String)()
            dataSource.Add("00", "전체")
            For Each DR In myTable.Rows
                dataSource.Add(DR("bsb_station"), DR("bsb_stationname"))
            Next
            ComObj.DataSource = New BindingSource(dataSource, Nothing)
            ComObj.DisplayMember = "Value"
            ComObj.ValueMember = "Key"
        End If
        myTable = Nothing
    End Sub

    ''' <summary>
    ''' Fills the type checklist with "code name" items from labbase rows with lb_index 'S' and
    ''' lb_enable not '1', then checks every item, so the first search includes all types.
    ''' </summary>
    Private Sub baseComboSet()
        Dim JinRows As DataRow
        Dim JinTable As DataTable
        Dim sSql As String
        Dim LB_CODE As String
        Dim LB_MYUNG As String
        Dim cboText As String

        sSql = " "
        sSql = sSql & vbCrLf & "SELECT lb_code, lb_myung FROM labbase "
        sSql = sSql & vbCrLf & "WHERE lb_index = 'S' "
        sSql = sSql & vbCrLf & "AND lb_enable <> '1' "
        sSql = sSql & vbCrLf & "ORDER BY lb_code ASC "
        JinTable = My_SELECT(myCon, sSql, WSREC.DBDir)

        If JinTable.Rows.Count > 0 Then
            For Each JinRows In JinTable.Rows
                LB_CODE = Trim(JinRows("lb_code") & "")
                LB_MYUNG = Trim(JinRows("lb_myung") & "")
                cboText = $"{LB_CODE} {LB_MYUNG}"
                chkJin1.Properties.Items.Add(cboText)
            Next
        End If

        For i As Integer = 0 To chkJin1.Properties.Items.Count - 1 Step 1
            chkJin1.Properties.Items.Item(i).CheckState = CheckState.Checked
        Next

        JinTable.Dispose()
        JinTable = Nothing
    End Sub

    ''' <summary>
    ''' Returns the first two characters of each checked item, which equal lb_code only when codes
    ''' are two characters long.
    ''' </summary>
    Private Function GetGubunList() As List(Of String)
        Return chkJin1.Properties.Items.Where(Function(item) item.CheckState = CheckState.Checked).Select(Function(item) Microsoft.VisualBasic.Left(item.ToString(), 2)).ToList()
    End Function

End Class
