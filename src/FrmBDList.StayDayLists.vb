' Builds two quarterly census grids from the per-day rows of the temp table named with CName: a
' day-by-day count sheet with monthly total rows, and a per-ward or per-room sheet broken down by
' insurance type and month slot. DBlist queries daily counts, writes the days inside LSymd..LEymd,
' inserts a 합계 row for each month slice from GetYmdList, and passes each slice's 기재일수 total to
' Set_DBM for the month labels. BHlist reuses the same slices and names its SQL columns with the
' slot from GetIdx_DBM, so the results land in the 1/2/3 columns of sprList0. Both read the shared
' LBungi, LSymd, LEymd, BsCode and CName state, and dates are yyyyMMdd strings compared as text.
Imports pelnodexModCommon.modCommon
Imports pelnodexModComSpread.modComSpread
Imports FarPoint.Win.Spread
Imports DevComponents.DotNetBar
Imports MySql.Data.MySqlClient
Imports System.Windows.Forms
Imports System.Drawing

Partial Public Class FrmBDList
    Inherits System.Windows.Forms.UserControl

#Region "병동/병실별"
    ''' <summary>
    ''' Fills sprList1 with one row per day that has data, then a 합계 row after each month slice.
    ''' Clear_DBM runs first so the month labels and their average start empty before Set_DBM fills
    ''' them.
    ''' </summary>
    Private Sub DBlist(ByVal Year As String)
        Dim ymd() As String
        Dim sqlText As String
        Dim SRow, ERow As Integer

        Clear_DBM(Year)
        ymd = FrmRenraTia.GetBungiYmds(Year, LBungi)

        ' Every count is per day. 계속입원 counts stays that began before the day and end after it or
        ' are still open, and 24시기준환자수 counts patients in bed at the end of the day. 기재일수일자별 adds
        ' same-day admit-and-discharge stays to that. An empty it_teymd means the patient is still
        ' admitted.
        sqlText = String.Format(
            "
SELECT ymd as '날짜' 
,COUNT( CASE WHEN it_ibymd < ymd AND (it_teymd > ymd or it_teymd = '') THEN 1 END ) AS '계속입원'
,COUNT( CASE WHEN it_ibymd = ymd THEN 1 END ) AS '입원환자' 
,COUNT( CASE WHEN it_teymd = ymd THEN 1 END ) AS '퇴원환자'
,COUNT( CASE WHEN it_ibymd = ymd AND it_teymd = ymd THEN 1 END) AS '당일입퇴원환자' 
,COUNT( CASE WHEN it_ibymd <= ymd  AND (it_teymd > ymd or it_teymd = '') THEN 1 END) AS '24시기준환자수'
,COUNT( CASE WHEN (it_ibymd <= ymd AND (it_teymd > ymd or it_teymd = '')) or (it_ibymd = ymd AND it_teymd = ymd) THEN 1 END ) AS '기재일수일자별' 
FROM `tempDBlist{0}`
WHERE 1=1 ", CName)

        ' BsCode sets the scope. 미등록 keeps rows with no bed code, and a W prefix matches the
        ' 3-character ward after the W. Any other value except 전체 matches the 7-character room
        ' after its first character, and the code is escaped before it goes into the SQL.
        If Trim(BsCode) = "미등록" Then
            sqlText += " AND bsh_bscode = '' "
        ElseIf BsCode <> "전체" Then
            If Strings.Left(BsCode, 1) = "W" Then
                sqlText += " AND LEFT(bsh_bscode, 3) = '" & MySqlHelper.EscapeString(Mid(BsCode, 2)) & "' "
            Else
                sqlText += " AND LEFT(bsh_bscode, 7) = '" & MySqlHelper.EscapeString(Mid(BsCode, 2)) & "' "
            End If
        End If

        ' Only day rows inside the stay are kept, so a day with no patient gets no result row at
        ' all.
        sqlText += " 
AND ( it_ibymd <= ymd AND (it_teymd = '' OR it_teymd >= ymd ) ) 
GROUP BY ymd 
ORDER BY ymd ASC "

        Dim dt = My_SELECT(myCon, sqlText, "test")

        With sprList1.ActiveSheet
            ' Setting the count to 2 first drops the old data rows but keeps the two header rows,
            ' and the next line then resizes to fit the result.
            .RowCount = 2

            .RowCount = dt.Rows.Count + 2

            Dim Idx As Integer = 0

            For i As Integer = 0 To dt.Rows.Count - 1

                Dim dr = dt.Rows(i)
                Dim Ymd2 = Trim(dr("날짜") & "")

                ' Rows outside LSymd..LEymd are skipped but still feed the next row's 0시 value,
                ' because that value reads the previous result row, not the previous row written.
                If LSymd <= Ymd2 AndAlso LEymd >= Ymd2 Then
                    ' A day's 0시 census is the 24시 census of the prior result row, which is the
                    ' day before unless a day returned no rows. The first result row has no prior
                    ' row, so it gets 0. Example: 40 at 24시 on 20240301 shows as 40 at 0시 on
                    ' 20240302.
                    .Cells(Idx + 2, .Columns("0시기준환자수").Index).Value = If(i = 0, 0, Val(dt.Rows(i - 1)("24시기준환자수") & ""))
                    ' 20240302 shows as 2024-03-02. The raw yyyyMMdd goes in the Tag so the
                    ' monthly totals can find the row with GetCellFromTag.
                    .Cells(Idx + 2, .Columns("날짜").Index).Value = Format(Val(Ymd2), "0000-00-00")
                    .Cells(Idx + 2, .Columns("날짜").Index).Tag = Ymd2

                    .Cells(Idx + 2, .Columns("계속입원").Index).Value = CInt(Trim(dr("계속입원") & ""))
                    .Cells(Idx + 2, .Columns("입원환자").Index).Value = CInt(Trim(dr("입원환자") & ""))
                    .Cells(Idx + 2, .Columns("퇴원환자").Index).Value = CInt(Trim(dr("퇴원환자") & ""))
                    .Cells(Idx + 2, .Columns("당일입퇴원환자").Index).Value = CInt(Trim(dr("당일입퇴원환자") & ""))
                    .Cells(Idx + 2, .Columns("24시기준환자수").Index).Value = CInt(Trim(dr("24시기준환자수") & ""))
                    .Cells(Idx + 2, .Columns("기재일수").Index).Value = CInt(Trim(dr("기재일수일자별") & ""))
                    Idx += 1

                    ' Progress is the share of result rows written, so when the date range skips
                    ' rows the bar stops short of 100.
                    Bar.Value = CInt(100 / (.RowCount - 2) * Idx)
                End If
            Next

            ' Trims the rows that were reserved for skipped result rows.
            .RowCount = .GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1
            .Cells(0, 0).RowSpan = .RowCount

            Dim al_YmdList = GetYmdList(Year)

            '입원환자 월평균
            If al_YmdList.Count <> 0 Then
                For Each ymd In al_YmdList

                    ' Slice boundaries are found through the date Tag. A day with no data has no
                    ' row, so either lookup can return Nothing.
                    Dim stCell = .GetCellFromTag(Nothing, ymd(0))
                    Dim edCell = .GetCellFromTag(Nothing, ymd(1))

                    ' A month whose end day has no row gets no total. A missing start day makes
                    ' the sum begin at the first dated row of the slice.
                    If edCell Is Nothing Then Continue For

                    ERow = edCell.Row.Index
                    SRow = If(stCell Is Nothing, ERow, stCell.Row.Index)
                    If stCell Is Nothing Then
                        Dim dateCol As Integer = .Columns("날짜").Index
                        ' Walks up while the row above is dated after the slice start. Header rows
                        ' and earlier 합계 rows stop the walk: a missing tag compares lower than any
                        ' string, and a 합계 tag begins with an earlier slice's start.
                        While SRow > 0 AndAlso String.CompareOrdinal(TryCast(.Cells(SRow - 1, dateCol).Tag, String), ymd(0)) > 0
                            SRow -= 1
                        End While
                    End If

                    ' The 합계 row goes right under the slice's last day. Later slices are looked up
                    ' by tag again, so the inserted row does not shift their positions.
                    Dim nR = ERow + 1
                    .AddRows(nR, 1)

                    Dim ECol As Integer = .Columns("기재일수").Index
                    Dim SCol As Integer = .Columns("0시기준환자수").Index
                    ' Sums every column from 0시기준환자수 through 기재일수 inclusive, over the slice's
                    ' rows.
                    For j As Integer = SCol To ECol

                        Dim sum As Integer = 0
                        For z As Integer = SRow To ERow
                            sum += Val(.Cells(z, j).Value)
                        Next


                        .Cells(nR, .Columns("날짜").Index).Value = "합계"
                        ' The tag starts with this slice's start date, so it sorts before the next
                        ' slice's days and ends the upward walk of later slices.
                        .Cells(nR, .Columns("날짜").Index).Tag = $"{ymd(0)},{ymd(1)}"
                        .Cells(nR, j).Value = sum
                        .Rows(nR).BackColor = Color.AliceBlue

                        ' Only the 기재일수 total goes to the month labels, keyed by the slice's end
                        ' date.
                        If j = ECol Then
                            Set_DBM(ymd(1), sum)
                        End If
                    Next
                Next
            End If
        End With
    End Sub

    ''' <summary>
    ''' Splits the quarter into three month-long slices, starting from the first date GetBungiYmds
    ''' returns. Example: for 20231215 the slices are 20231215–20240114, 20240115–20240214 and
    ''' 20240215–20240314.
    ''' </summary>
    Private Function GetYmdList(ByVal year As Integer) As List(Of String())
        Dim ymds = FrmRenraTia.GetBungiYmds(year, LBungi)


        Dim dt = getDate(ymds(0), Date.MinValue)
        Dim dt_1 = dt.AddMonths(1)
        Dim dt_2 = dt_1.AddMonths(1)

        ' Each end date is the previous end moved by one month, so an end on the 14th stays on the
        ' 14th. AddMonths clamps to the month's last day when that day does not exist.
        Dim dt_End = dt.AddMonths(1).AddDays(-1)
        Dim dt_End2 = dt_End.AddMonths(1)
        Dim dt_End3 = dt_End2.AddMonths(1)

        Dim Ymd1 = dt.ToString("yyyyMMdd")
        Dim Ymd2 = dt_1.ToString("yyyyMMdd")
        Dim Ymd3 = dt_2.ToString("yyyyMMdd")

        Dim Ymd_End1 = dt_End.ToString("yyyyMMdd")
        Dim Ymd_End2 = dt_End2.ToString("yyyyMMdd")
        Dim Ymd_End3 = dt_End3.ToString("yyyyMMdd")

        ' Each entry is {start, end} in yyyyMMdd, clipped to LSymd..LEymd, and a slice outside the
        ' range is left out. The first slice starts at LSymd itself. The other two start at the
        ' later of LSymd and the slice start, and every slice ends at the earlier of LEymd and the
        ' slice end.
        Dim al = New List(Of String())

        '입원환자 월평균
        If LSymd <= Ymd_End1 Then al.Add({LSymd, If(LEymd < Ymd_End1, LEymd, Ymd_End1)})
        If LSymd <= Ymd3 AndAlso LEymd >= Ymd2 Then al.Add({If(LSymd > Ymd2, LSymd, Ymd2), If(LEymd < Ymd_End2, LEymd, Ymd_End2)})
        If LEymd >= Ymd3 Then al.Add({If(LSymd > Ymd3, LSymd, Ymd3), If(LEymd < Ymd_End3, LEymd, Ymd_End3)})

        Return al
    End Function
    ''' <summary>
    ''' Maps the quarter label to its first month. Any other label, including the first quarter,
    ''' gives 1.
    ''' </summary>
    Private Function GetMonthByBungi() As Integer
        Dim FirstMon As Integer = 1
        Select Case LBungi
            Case "2/4분기" : FirstMon = 4
            Case "3/4분기" : FirstMon = 7
            Case "4/4분기" : FirstMon = 10
        End Select

        Return FirstMon
    End Function
    ''' <summary>
    ''' Titles the three month labels from the quarter's first month and blanks their counts, which
    ''' Set_DBM fills later.
    ''' </summary>
    Private Sub Clear_DBM(ByVal year As Integer)
        Dim FirstMon As Integer = GetMonthByBungi()
        lbSub1.Text = String.Format("▶{0}년 {1:00}월 기재월수(월별)", year, FirstMon)
        lbSUb2.Text = String.Format("▶{0}년 {1:00}월 기재월수(월별)", year, FirstMon + 1)
        lbSub3.Text = String.Format("▶{0}년 {1:00}월 기재월수(월별)", year, FirstMon + 2)
        lbMon1.Text = " 명"
        lbMon2.Text = " 명"
        lbMon3.Text = " 명"
    End Sub
    ''' <summary>
    ''' Returns the slot 1–3 of a date within its quarter, counting the 15th onward as the next
    ''' month. Example: 20240214 stays in February, and 2 Mod 3 = 2. 20240315 moves to April, and 4
    ''' Mod 3 = 1.
    ''' </summary>
    Private Function GetIdx_DBM(ByVal ymd As String) As Integer
        Dim dt As Date = getDate(ymd, Date.MinValue)
        If dt.Day >= 15 Then dt = dt.AddMonths(1)
        Dim Idx As Integer = dt.Month Mod 3

        If Idx = 0 Then
            Idx = 3
        End If

        Return Idx
    End Function
    ''' <summary>
    ''' Writes one month's total into its slot and recomputes the average of all three labels.
    ''' </summary>
    Private Sub Set_DBM(ByVal ymd As String, ByVal value As Integer)
        Select Case GetIdx_DBM(ymd)
            Case 1 : lbMon1.Text = value & " 명"
            Case 2 : lbMon2.Text = value & " 명"
            Case 3 : lbMon3.Text = value & " 명"
        End Select

        ' Val reads the leading number of "120 명", and an unset " 명" reads as 0 but still counts
        ' in the divide by 3. Example: 100, 200 and an unset label give 300 / 3 = 100. CInt rounds
        ' a .5 result to even.
        lbMonAvrg.Text = CInt((Val(lbMon1.Text) + Val(lbMon2.Text) + Val(lbMon3.Text)) / 3) & " 명"
    End Sub
    ''' <summary>
    ''' Fills sprList0 with one row per ward (for 전체) or per room, counting patient-days by
    ''' insurance type in each month slice. A row sum and column totals are added as spreadsheet
    ''' formulas.
    ''' </summary>
    Private Sub BHlist(ByVal Year As String)
        Dim sqlText As String

        Dim ymd = GetYmdList(Year)
        ' SELECT 1 holds the first column so every generated column can begin with a comma.
        sqlText = " 
SELECT 1"

        For Each period As String() In ymd

            Dim start = period(0)
            Dim edDate = period(1)

            ' The column suffix is the slot 1–3 taken from the slice end, so it matches the
            ' sheet's 건강보험1..기타3 columns for any quarter.
            Dim Idx = GetIdx_DBM(edDate)

            ' 보훈 counts 04 or 05 rows whose it_gongsang is 4 or 7, so those patient-days also
            ' count under 건강보험 or 의료급여. 기타 takes every code except 04, 05, 07 and 08.
            sqlText += String.Format(" 
, SUM(CASE WHEN tt_a.날짜 BETWEEN '{0}' AND '{1}' AND ch_yuhyung = '04'  THEN 1 ELSE 0 END) AS '건강보험{2}' 
, SUM(CASE WHEN tt_a.날짜 BETWEEN '{3}' AND '{4}' AND ch_yuhyung = '05' THEN 1 ELSE 0 END) AS '의료급여{5}' 
, SUM(CASE WHEN tt_a.날짜 BETWEEN '{6}' AND '{7}' AND ch_yuhyung = '07' THEN 1 ELSE 0 END) AS '자보{8}' 
, SUM(CASE WHEN tt_a.날짜 BETWEEN '{9}' AND '{10}' AND (ch_yuhyung = '04' OR ch_yuhyung = '05') AND (it_gongsang = '4' OR it_gongsang = '7') THEN 1 ELSE 0 END) AS '보훈{11}' 
, SUM(CASE WHEN tt_a.날짜 BETWEEN '{12}' AND '{13}' AND ch_yuhyung = '08' THEN 1 ELSE 0 END) AS '산재{14}' 
, SUM(CASE WHEN tt_a.날짜 BETWEEN '{15}' AND '{16}' AND ch_yuhyung NOT IN('04', '05', '07', '08') THEN 1 ELSE 0 END) AS '기타{17}' ", start, edDate, Idx, start, edDate, Idx, start, edDate, Idx, start, edDate, Idx, start, edDate, Idx, start, edDate, Idx)
        Next

        ' The inner query yields one row per patient per counted day, using the same condition as
        ' 기재일수일자별.
        sqlText += String.Format(" 
, tt_a.bsh_bscode AS 'bsh_bscode' 
FROM (
SELECT ymd AS '날짜', ch_yuhyung, it_gongsang, bsh_bscode 
FROM `tempDBlist{0}` 
WHERE ( ( it_ibymd <= ymd AND (it_teymd = '' OR it_teymd > ymd )) Or ( it_ibymd = ymd AND it_teymd = ymd ) ) ", CName)

        ' For a ward selection, the inner rows are grouped by room, day and chart, so one chart
        ' counts once per room per day.
        If Trim(BsCode) <> "전체" AndAlso Strings.Left(BsCode, 1) = "W" Then
            sqlText += " AND bsh_bscode LIKE '" & MySqlHelper.EscapeString(Mid(BsCode, 2)) & "%'"
            sqlText += " GROUP BY LEFT(bsh_bscode, 7), ymd, it_chart "
        End If

        sqlText += " ) tt_a "

        ' 전체 groups by the 3-character ward, anything else by the 7-character room under the
        ' chosen prefix, or with an empty code for 미등록.
        If Trim(BsCode) = "전체" Then
            sqlText += " GROUP BY LEFT(tt_a.bsh_bscode, 3)"
        ElseIf Trim(BsCode) = "미등록" Then
            sqlText += " WHERE tt_a.bsh_bscode = ''"
            sqlText += " GROUP BY LEFT(tt_a.bsh_bscode, 7)"
        Else
            sqlText += " WHERE tt_a.bsh_bscode LIKE '" & MySqlHelper.EscapeString(Mid(BsCode, 2)) & "%'"
            sqlText += " GROUP BY LEFT(tt_a.bsh_bscode, 7)"
        End If

        ' ORDER BY sorts by ward only, so the order of rooms within a ward is left to the
        ' database.
        sqlText += " ORDER BY LEFT(tt_a.bsh_bscode, 3) ASC "

        Dim dt = My_SELECT(myCon, sqlText, "test")

        With sprList0.ActiveSheet
            Dim Idx As Integer = 0
            ' Row 2 is the first data row. It is reset so that an empty result shows zeros, not
            ' old counts.
            .Cells(Idx + 2, .Columns("병동별").Index).Value = ""
            .Cells(Idx + 2, .Columns("계").Index).Value = ""
            .Cells(Idx + 2, .Columns("건강보험1").Index).Value = 0
            .Cells(Idx + 2, .Columns("건강보험2").Index).Value = 0
            .Cells(Idx + 2, .Columns("건강보험3").Index).Value = 0
            .Cells(Idx + 2, .Columns("의료급여1").Index).Value = 0
            .Cells(Idx + 2, .Columns("의료급여2").Index).Value = 0
            .Cells(Idx + 2, .Columns("의료급여3").Index).Value = 0
            .Cells(Idx + 2, .Columns("자보1").Index).Value = 0
            .Cells(Idx + 2, .Columns("자보2").Index).Value = 0
            .Cells(Idx + 2, .Columns("자보3").Index).Value = 0
            .Cells(Idx + 2, .Columns("보훈1").Index).Value = 0
            .Cells(Idx + 2, .Columns("보훈2").Index).Value = 0
            .Cells(Idx + 2, .Columns("보훈3").Index).Value = 0
            .Cells(Idx + 2, .Columns("산재1").Index).Value = 0
            .Cells(Idx + 2, .Columns("산재2").Index).Value = 0
            .Cells(Idx + 2, .Columns("산재3").Index).Value = 0
            .Cells(Idx + 2, .Columns("기타1").Index).Value = 0
            .Cells(Idx + 2, .Columns("기타2").Index).Value = 0
            .Cells(Idx + 2, .Columns("기타3").Index).Value = 0

            ' Removes data rows left from an earlier run, keeping one row between startrow and
            ' endrow for the loop to reuse.
            If .Rows("endrow").Index > 3 Then
                Dim rowCount As Integer = .Rows("endrow").Index - .Rows("startrow").Index - 2
                .RemoveRows(.Rows("startrow").Index + 1, rowCount)
            End If


            For Each dr As DataRow In dt.Rows

                ' Returns 0 for a slot column the query lacks, as happens when the date range
                ' yields fewer than three slices.
                Dim rowValue = Function(ByVal mStr As String) As Object
                                   If Not dr.Table.Columns.Contains(mStr) Then Return 0
                                   Return dr(mStr & "")
                               End Function

                .Cells(Idx + 2, .Columns("건강보험1").Index).Value = Val(rowValue("건강보험1") & "")
                .Cells(Idx + 2, .Columns("건강보험2").Index).Value = Val(rowValue("건강보험2") & "")
                .Cells(Idx + 2, .Columns("건강보험3").Index).Value = Val(rowValue("건강보험3") & "")

                .Cells(Idx + 2, .Columns("의료급여1").Index).Value = Val(rowValue("의료급여1") & "")
                .Cells(Idx + 2, .Columns("의료급여2").Index).Value = Val(rowValue("의료급여2") & "")
                .Cells(Idx + 2, .Columns("의료급여3").Index).Value = Val(rowValue("의료급여3") & "")

                .Cells(Idx + 2, .Columns("자보1").Index).Value = Val(rowValue("자보1") & "")
                .Cells(Idx + 2, .Columns("자보2").Index).Value = Val(rowValue("자보2") & "")
                .Cells(Idx + 2, .Columns("자보3").Index).Value = Val(rowValue("자보3") & "")

                .Cells(Idx + 2, .Columns("보훈1").Index).Value = Val(rowValue("보훈1") & "")
                .Cells(Idx + 2, .Columns("보훈2").Index).Value = Val(rowValue("보훈2") & "")
                .Cells(Idx + 2, .Columns("보훈3").Index).Value = Val(rowValue("보훈3") & "")

                .Cells(Idx + 2, .Columns("산재1").Index).Value = Val(rowValue("산재1") & "")
                .Cells(Idx + 2, .Columns("산재2").Index).Value = Val(rowValue("산재2") & "")
                .Cells(Idx + 2, .Columns("산재3").Index).Value = Val(rowValue("산재3") & "")

                .Cells(Idx + 2, .Columns("기타1").Index).Value = Val(rowValue("기타1") & "")
                .Cells(Idx + 2, .Columns("기타2").Index).Value = Val(rowValue("기타2") & "")
                .Cells(Idx + 2, .Columns("기타3").Index).Value = Val(rowValue("기타3") & "")

                ' convertText gives the letters for a 0-based column, and Idx + 3 is the 1-based
                ' number of sheet row Idx + 2. So with Idx 0 the row sum covers spreadsheet row 3.
                Dim SCol = convertText(.Columns("건강보험1").Index)
                Dim ECol = convertText(.Columns("기타3").Index)
                .Cells(Idx + 2, .Columns("계").Index).Formula = convertFomula(Idx + 3, Idx + 3, SCol, ECol, "SUM")

                ' For 전체, rows are labelled with the ward name from the first 3 characters of the
                ' code. Otherwise characters 4–7, the room part of the 7-character code, are
                ' shown.
                If BsCode = "전체" Then
                    .Cells(0, 2).Value = "병동별"
                    .Cells(Idx + 2, .Columns("병동별").Index).Value = BDNameList(Strings.Left(Trim(rowValue("bsh_bscode") & ""), 3))
                Else
                    .Cells(0, 2).Value = "병실별"
                    .Cells(Idx + 2, .Columns("병동별").Index).Value = Mid(Trim(rowValue("bsh_bscode") & ""), 4, 4)
                End If

                If BDListName(Idx) = "" Then
                    .Cells(Idx + 2, .Columns("병동별").Index).Value = "무병실환자"
                End If

                ' Inserts a blank row below for the next result, except after the last result, so
                ' endrow follows the data directly.
                If Idx < dt.Rows.Count - 1 Then
                    .AddRows(Idx + 3, 1)
                End If

                Idx += 1
            Next


            For j As Integer = .Columns("구분").Index To .Columns("기타3").Index

                .Columns(j).HorizontalAlignment = CellHorizontalAlignment.Center
                .Columns(j).VerticalAlignment = CellVerticalAlignment.Center

                Dim SCol = convertText(j)
                Dim ECol = convertText(j)
                ' Column totals run from the first data row to the row above endrow. startrow's
                ' index + 2 is the 1-based number of the first data row, and endrow's 0-based
                ' index is the 1-based number of the row above it.
                If j >= .Columns("건강보험1").Index Then
                    .Cells(.Rows("endrow").Index, j).Formula = convertFomula(.Rows("startrow").Index + 2, .Rows("endrow").Index, SCol, ECol, "SUM")
                End If

            Next

            Dim gc As New GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType
            gc.Multiline = True
            ' The 구분 cell spans all Idx data rows, and a multiline text type keeps the line break
            ' in 일반/병동.
            .Cells(.Rows("startrow").Index + 1, .Columns("구분").Index).CellType = gc
            .Cells(.Rows("startrow").Index + 1, .Columns("구분").Index).Value = "일반" & vbLf & "병동"
            .Cells(.Rows("startrow").Index + 1, .Columns("구분").Index).RowSpan = Idx


            ' Titles the three slot column groups with consecutive months, starting from the
            ' quarter's first month.
            Dim firstMon As Integer = GetMonthByBungi()
            .Cells(0, .Columns("건강보험1").Index).Value = String.Format("{0}년 {1}월{2}(전월 15일 ~ 당월 14일)", Year, firstMon, vbLf)
            .Cells(0, .Columns("건강보험2").Index).Value = String.Format("{0}년 {1}월{2}(전월 15일 ~ 당월 14일)", Year, firstMon + 1, vbLf)
            .Cells(0, .Columns("건강보험3").Index).Value = String.Format("{0}년 {1}월{2}(전월 15일 ~ 당월 14일)", Year, firstMon + 2, vbLf)

        End With

    End Sub

    ''' <summary>
    ''' Converts a 0-based column index to spreadsheet letters. The last letter comes from Col Mod
    ''' 26, and Col \ 26 - 1 is the prefix, itself written in letters. Example: 27 gives find 1 and
    ''' cnt 0, so "A" then "B" makes "AB". 702 gives cnt 26, which splits into 26 and 0, making
    ''' "AAA".
    ''' </summary>
    Private Function convertText(ByVal Col As Integer) As String

        Dim find = Col Mod 26
        Dim cnt = Col \ 26 - 1

        Dim getA2ZText = Function(ByVal text As Integer) As String
                             If text >= 0 And text <= 25 Then
                                 Return Chr(text + 65)
                             Else
                                 Return ""
                             End If
                         End Function

        Dim Result As String = ""
        Dim finds As New List(Of Integer)

        finds.Add(cnt)
        While True
            Dim quot As Integer = cnt \ 26

            If quot > 0 Then
                finds.Add(cnt Mod 26)
                cnt = quot
            Else
                Exit While
            End If
        End While

        ' For columns under 26, cnt is -1 and -1 Mod 26 is -1, which getA2ZText turns into an
        ' empty prefix; 2 gives just "C".
        For i As Integer = 0 To finds.Count - 1
            cnt = finds(i) \ 26

            If cnt > 0 Then
                Result += getA2ZText(cnt - 1)
            Else
                Result += getA2ZText(finds(i) Mod 26)
            End If
        Next
        Result += getA2ZText(find)

        Return Result
    End Function
    ''' <summary>
    ''' Builds a range formula such as SUM(C3:T3) from a function name, column letters and 1-based
    ''' row numbers.
    ''' </summary>
    Private Function convertFomula(ByVal SRow As Integer,
                                   ByVal ERow As Integer,
                                   ByVal SCol As String,
                                   ByVal ECol As String,
                                   ByVal Text As String) As String

        Return Text & "(" & SCol & SRow & ":" & ECol & ERow & ")"
    End Function
#End Region
End Class
