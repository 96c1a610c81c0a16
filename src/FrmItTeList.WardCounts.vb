' Builds per-ward counts of admitted, staying and discharged patients from the three patient
' sheets, and prints or exports those sheets. Ticking chkBs runs BsitCreate, BsitSave and BsJipgae
' in that order. BsitCreate empties a MySQL table named from COMNAME, BsitSave copies qualifying
' sheet rows into it with a type code, and BsJipgae counts those rows per station into sprBs.
' BsJipgae runs only when BsitSave reports success. The print and Excel handlers share one gate:
' the user record's print flag must be "1". Tab index 1 hands off to the statistics routines, and
' otherwise each patient sheet is output only when its box is ticked and it has at least two rows.
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread
Imports VB = Microsoft.VisualBasic
Imports pelnodexModCommon.modCommon
Imports pelnodexModComSpread.modComSpread
Imports DevExpress.XtraBars
Imports DevComponents.DotNetBar
Imports pelnodexCalculateStructure
Imports pelnodexModels
Imports welvaVik.PrintData
Imports MySql.Data.MySqlClient

Partial Public Class FrmItTeList
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' The table is rebuilt and refilled on every tick, so the counts always reflect the sheets at
    ''' that moment. When the save fails, the ward grid is emptied rather than left showing earlier
    ''' counts.
    ''' </summary>
    Private Sub chkBs_CheckedChanged(sender As Object, e As EventArgs) Handles chkBs.CheckedChanged
        If chkBs.Checked = True Then
            BsPan.Visible = True
            Dim testTbl = "bsit" & COMNAME

            BsitCreate(testTbl)
            If BsitSave(testTbl) Then
                BsJipgae(testTbl)
            ElseIf sprBs.ActiveSheet.RowCount > 0 Then
                sprBs.ActiveSheet.RemoveRows(0, sprBs.ActiveSheet.RowCount)
            End If
        Else
            BsPan.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Dropping and recreating leaves the table empty before each save. On Error Resume Next lets
    ''' the DROP pass when the table does not exist yet, and it also swallows a failed CREATE. The
    ''' key (bsit_gubun, bsit_chart, bsit_ibymd) allows one row per chart and admission date within
    ''' each type.
    ''' </summary>
    Private Sub BsitCreate(testTbl As String)
        Dim sql As String = ""

        'test DB
        On Error Resume Next

        sql = $" DROP TABLE {testTbl} "
        My_EXECUTE(myCon, sql, "test")

        sql = $" CREATE TABLE {testTbl} ( "
        sql = sql & " bsit_gubun VARCHAR(1) NOT NULL, "
        sql = sql & " bsit_chart VARCHAR(8) NOT NULL, "
        sql = sql & " bsit_ibymd VARCHAR(8) NOT NULL, "
        sql = sql & " bsit_teymd VARCHAR(8) NOT NULL, "
        sql = sql & " bsit_bscode VARCHAR(9) NOT NULL, "
        sql = sql & " PRIMARY KEY ( bsit_gubun, bsit_chart, bsit_ibymd )) "
        My_EXECUTE(myCon, sql, "test")

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Nothing becomes an empty string so concatenation never meets a null. Other text is escaped
    ''' by MySqlHelper.EscapeString so it can sit inside the single-quoted literals built below.
    ''' </summary>
    Private Shared Function SqlText(value As String) As String
        If value Is Nothing Then Return ""
        Return MySqlHelper.EscapeString(value)
    End Function

    ''' <summary>
    ''' The three sheets are copied in a fixed order and tagged '2' for DischargeSheet, '0' for
    ''' StayingSheet and '1' for AdmissionSheet, the codes BsJipgae counts by. The method returns
    ''' True only when every attempted statement ran; the first exception logs the SQL and returns
    ''' False.
    ''' </summary>
    Private Function BsitSave(testTbl As String) As Boolean
        Dim sql As String = ""

        Dim I As Integer, lastRow As Integer, chart As String, sCS As String, eCS As String, tDate As String

        With DischargeSheet.ActiveSheet
            ' GetLastNonEmptyRow gives a zero-based index. The lastRow > 0 test skips the sheet
            ' when that index is 0 or negative, so a sheet whose only data sits in row 0 adds
            ' nothing.
            lastRow = .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
            If lastRow > 0 Then
                For I = 0 To lastRow
                    chart = .GetText(I, 0)
                    ' A row is copied only when column 0 is non-blank and numeric. Chart goes into
                    ' the SQL without SqlText.
                    If Trim(chart) <> "" And IsNumeric(chart) Then
                        ' Columns 4 and 5 lose their dashes, so yyyy-MM-dd text becomes eight
                        ' characters that fit VARCHAR(8). Column 10 loses dashes and slashes and
                        ' becomes bsit_bscode, whose first three characters BsJipgae matches
                        ' against the station code.
                        sCS = SqlText(Replace(.GetText(I, 4), "-", ""))
                        eCS = SqlText(Replace(.GetText(I, 5), "-", ""))
                        tDate = SqlText(Replace(Replace(.GetText(I, 10), "-", ""), "/", ""))
                        Try
                            ' DBEtc "3" and "4" build the same statement, and values fill gubun,
                            ' chart, ibymd, teymd and bscode by position. REPLACE INTO overwrites
                            ' a row with the same key instead of failing, so a chart listed twice
                            ' on one sheet with the same admission date is stored once.
                            Select Case WSREC.DBEtc
                                Case "3"
                                    sql = " REPLACE INTO " & testTbl & " "
                                    sql = sql & " VALUES ( "
                                    sql = sql & " " & "'2'" & " , '" & chart & "' , '" & sCS & "' , '" & eCS & "' , '" & tDate & "' ) "
                                Case "4"
                                    sql = " REPLACE INTO " & testTbl & " "
                                    sql = sql & " VALUES ( "
                                    sql = sql & " " & "'2'" & " , '" & chart & "' , '" & sCS & "' , '" & eCS & "' , '" & tDate & "' ) "
                            End Select

                            My_EXECUTE(myCon, sql, "test")

                        Catch ex As Exception
                            ErrLog2(sql, False)
                            ' A failed insert ends the whole save, so sheets after this one
                            ' (staying, then admission) are not copied and the ward counts are
                            ' not built.
                            Return False
                        End Try
                    End If
                Next
            End If

        End With

        ' Staying rows get type '0'. Because the type is part of the key, a chart already saved
        ' from the discharge sheet gets a separate row here and is not replaced.
        With StayingSheet.ActiveSheet
            lastRow = .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
            If lastRow > 0 Then
                For I = 0 To lastRow
                    chart = .GetText(I, 0)
                    If Trim(chart) <> "" And IsNumeric(chart) Then
                        sCS = SqlText(Replace(.GetText(I, 4), "-", ""))
                        eCS = SqlText(Replace(.GetText(I, 5), "-", ""))
                        tDate = SqlText(Replace(Replace(.GetText(I, 10), "-", ""), "/", ""))
                        Try
                            Select Case WSREC.DBEtc
                                Case "3"
                                    sql = " REPLACE INTO " & testTbl
                                    sql = sql & " VALUES ( "
                                    sql = sql & " " & "'0'" & " , '" & chart & "' , '" & sCS & "' , '" & eCS & "' , '" & tDate & "' ) "
                                Case "4"
                                    sql = " REPLACE INTO " & testTbl
                                    sql = sql & " VALUES ( "
                                    sql = sql & " " & "'0'" & " , '" & chart & "' , '" & sCS & "' , '" & eCS & "' , '" & tDate & "' ) "
                            End Select

                            My_EXECUTE(myCon, sql, "test")

                        Catch ex As Exception
                            ErrLog2(sql, False)
                            Return False
                        End Try
                    End If
                Next
            End If

        End With

        ' Admission rows are saved last. A failure here returns False even though the discharge
        ' and staying rows are already in the table.
        With AdmissionSheet.ActiveSheet
            lastRow = .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
            If lastRow > 0 Then
                For I = 0 To lastRow
                    chart = .GetText(I, 0)
                    If Trim(chart) <> "" And IsNumeric(chart) Then
                        sCS = SqlText(Replace(.GetText(I, 4), "-", ""))
                        eCS = SqlText(Replace(.GetText(I, 5), "-", ""))
                        tDate = SqlText(Replace(Replace(.GetText(I, 10), "-", ""), "/", ""))
                        Try
                            Select Case WSREC.DBEtc
                                Case "3"
                                    sql = " REPLACE INTO " & testTbl & " VALUES ( "
                                    sql = sql & " " & "'1'" & ", '" & chart & "', '" & sCS & "', '" & eCS & "', '" & tDate & "' ) "
                                Case "4"
                                    sql = " REPLACE INTO " & testTbl & " VALUES ( "
                                    sql = sql & " " & "'1'" & ", '" & chart & "', '" & sCS & "', '" & eCS & "', '" & tDate & "' ) "
                            End Select

                            My_EXECUTE(myCon, sql, "test")

                        Catch ex As Exception
                            ErrLog2(sql, False)
                            Return False
                        End Try
                    End If

                Next
            End If

        End With

        Return True

    End Function

    ''' <summary>
    ''' Builds one sprBs row per bsbase station with bsb_index '0', in ascending order. Each row
    ''' holds three COUNT results: admissions in column 1, staying in column 2 and discharges in
    ''' column 3, with column 4 holding staying minus discharges. A totals row follows the stations.
    ''' A failed query leaves the method at once, keeping the rows filled so far and adding no
    ''' totals row.
    ''' </summary>
    Private Sub BsJipgae(testTbl As String)

        Dim sql As String = "", tRs As DataTable, tRs1 As DataTable, bCode As String
        Dim I As Integer, IPCnt As Long, TECnt As Long, JCnt As Long

        With sprBs.ActiveSheet
            If .RowCount > 0 Then .RemoveRows(0, .RowCount)
        End With

        ' IPCnt totals admissions, JCnt staying patients and TECnt discharges for the last row.
        Bar.Value = 0
        IPCnt = 0

        TECnt = 0
        JCnt = 0

        Try
            sql = "  SELECT bsb_station FROM bsbase "
            sql = sql & " WHERE bsb_index = '0' "
            sql = sql & " ORDER BY bsb_station ASC "
            tRs = My_SELECT(myCon, sql, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(sql, False)
            Exit Sub
        End Try

        ' With no stations, nothing is added, not even the totals row.
        If tRs.Rows.Count > 0 Then
            Dim k As Integer = 0

            Bar.Maximum = tRs.Rows.Count

            With sprBs.ActiveSheet

                For Each tR As DataRow In tRs.Rows
                    Application.DoEvents()

                    ' The bar advances only while the next value stays below Maximum, so it stops
                    ' one step short of full.
                    If Bar.Value + 1 < Bar.Maximum Then Bar.Value = Bar.Value + 1

                    ' The grid grows one row per station, so k is both the station's position and
                    ' its target row.
                    .RowCount = k + 1
                    bCode = Trim(tR.Item("bsb_station") & "")
                    .Cells(k, 0).Value = bCode

                    ' The order 0, 1, 2 matters for column 4: the staying count is written first
                    ' and discharges are subtracted after. For example, 5 staying and 2 discharged
                    ' gives column 4 = 3. With 0 staying and 2 discharged, the staying branch
                    ' writes 0 and the discharge branch writes -2.
                    For i = 0 To 2
                        '0 은 재원 1 은 입원 2 는 퇴원
                        Try
                            sql = "  SELECT COUNT(bsit_chart) AS cnt FROM " & testTbl & " "
                            ' i is appended without quotes, so MySQL compares the character column
                            ' bsit_gubun with a number after converting it. LEFT(bsit_bscode, 3)
                            ' groups each row under the first three characters of its column 10
                            ' value.
                            sql &= "  WHERE bsit_gubun = " & i & " "
                            sql &= "  AND LEFT( bsit_bscode, 3) = '" & SqlText(bCode) & "' "
                            tRs1 = My_SELECT(myCon, sql, "test")
                        Catch ex As Exception
                            ErrLog2(sql, False)
                            Exit Sub
                        End Try

                        If tRs1.Rows.Count > 0 Then
                            ' The query aliases the count as cnt. DataTable name lookup falls back
                            ' to a case-insensitive match, so "Cnt" finds it. Val turns empty text
                            ' into 0.
                            Dim cnt As Long = CLng(Val(Trim(tRs1.Rows(0)("Cnt") & "")))
                            If i = 1 Then
                                IPCnt = IPCnt + cnt
                                .Cells(k, 1).Value = cnt
                            ElseIf i = 0 Then
                                JCnt = JCnt + cnt
                                .Cells(k, 2).Value = cnt
                                If Val(.Cells(k, 4).Value) = 0 Then
                                    .Cells(k, 4).Value = cnt
                                Else
                                    .Cells(k, 4).Value = Val(.Cells(k, 4).Value) + cnt
                                End If
                            ElseIf i = 2 Then
                                TECnt = TECnt + cnt
                                .Cells(k, 3).Value = cnt
                                If Val(.Cells(k, 4).Value) = 0 Then
                                    .Cells(k, 4).Value = -cnt
                                Else
                                    .Cells(k, 4).Value = Val(.Cells(k, 4).Value) - cnt
                                End If
                            End If
                        End If

                        tRs1 = Nothing
                    Next

                    k = k + 1
                Next

                ' The totals row applies the same JCnt - TECnt formula as each station row, so its
                ' column 4 equals the sum of column 4 above it.
                .RowCount = .RowCount + 1
                .Cells(.RowCount - 1, 0).Value = "계===>"
                .Cells(.RowCount - 1, 1).Value = IPCnt
                .Cells(.RowCount - 1, 2).Value = JCnt
                .Cells(.RowCount - 1, 3).Value = TECnt
                .Cells(.RowCount - 1, 4).Value = JCnt - TECnt

            End With
        End If


        tRs.Dispose()

        tRs = Nothing

    End Sub

    ''' <summary>
    ''' The list is reloaded through bsLoad each time it drops down.
    ''' </summary>
    Private Sub cmbEBs_DropDown(sender As Object, e As EventArgs) Handles cmbEBs.DropDown
        bsLoad(cmbEBs)

    End Sub

    ''' <summary>
    ''' Enter moves focus from cmbSBs to cmbEBs and then to cmdStart, so the range can be entered
    ''' from the keyboard.
    ''' </summary>
    Private Sub cmbEBs_KeyDown(sender As Object, e As KeyEventArgs) Handles cmbEBs.KeyDown
        If e.KeyCode = Keys.Enter Then cmdStart.Focus()
    End Sub

    ''' <summary>
    ''' Tab index 1 goes to printStat. Otherwise the admission, staying and discharge sheets print
    ''' in that order, then the summary sheet. The completion message shows even when nothing was
    ''' printed.
    ''' </summary>
    Private Sub cmdPrint_Click(sender As Object, e As EventArgs) Handles cmdPrint.Click
        Dim pDate As String = Format(Date.Now, "yyyyMMdd")
        Dim sDateA As String = dtpSymd.Value.ToString("yyyy-MM-dd")
        Dim eDateA As String = dtpEymd.Value.ToString("yyyy-MM-dd")

        ' Output is allowed only when the trimmed print flag is exactly "1". Any other value shows
        ' a message naming the user and ends the handler.
        If Trim(_userRecord.aPrint) <> "1" Then
            Msg(_userRecord.Name & "님은 `인쇄`권한이 없습니다.!!" & vbCrLf & vbCrLf & "권한관리자에게 문의하세요.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        If Msg("출력하시겠습니까?", MessageBoxButtons.OKCancel, 1, "") = Windows.Forms.DialogResult.Cancel Then Exit Sub

        If tabList.SelectedTabPageIndex = 1 Then
            printStat()
            Exit Sub
        End If

        Dim unUseIb = False
        Dim unUseJae = False
        Dim unUseTe = False

        ' A sheet is left out when its box is unticked or it has fewer than two rows.
        ' cmdExcel_Click uses the same threshold as RowCount > 1.
        If chkIb.Checked = False Or (chkIb.Checked = True And AdmissionSheet.ActiveSheet.RowCount < 2) Then
            unUseIb = True
        End If

        If chkJae.Checked = False Or (chkJae.Checked = True And StayingSheet.ActiveSheet.RowCount < 2) Then
            unUseJae = True
        End If

        If chkTe.Checked = False Or (chkTe.Checked = True And DischargeSheet.ActiveSheet.RowCount < 2) Then
            unUseTe = True
        End If

        If unUseIb = False Then

            With AdmissionSheet.ActiveSheet.PrintInfo
                ' These are FarPoint header codes: /c, /l and /r align, /fn and /fz set font name
                ' and size, /n breaks a line and /p inserts the page number. The yyyyMMdd print
                ' date goes through myVal and the "0000-00-00" format to gain its dashes.
                .Header = "/c/fn""돋움""/fz""18""/fb0/fu0/fs1/f1입  원  환  자  출  력/l/fz""15"" /n/l/fz""15"" /n/l/fn""돋움""/fz""10""/fb0/fu0/fs1/f1출력일자   " _
                   & Format(myVal(pDate), "0000-00-00") & "/fn/c/fn""돋움""/fz""10""/fb0/fu0/fs1/f1기간 : " & sDateA & "~" & eDateA & "/fn/r/fn""돋움""/fz""10""/fb0/fu0/fs1/f1#Page :/p/n/l/fz""10"" /n"
                .Orientation = PrintOrientation.Landscape
                .UseMax = True      '## ReduceOnly <-> UseMax
                .PrintType = PrintType.All
                Dim spireCol As New SmartPrintRulesCollection
                ' Smart printing keeps each sheet one page wide. The scale rule tries factors from
                ' 1.0 down to 0.3 in steps of 0.01, and the 1000-page height limit lets long
                ' sheets run on.
                spireCol.Add(New ScaleRule(ResetOption.All, 1.0F, 0.3F, 0.01F))
                .SmartPrintRules = spireCol
                .SmartPrintRules = spireCol
                .SmartPrintPagesWide = 1
                .SmartPrintPagesTall = 1000
                .UseSmartPrint = True

            End With

            AdmissionSheet.PrintSheet(0)
        End If

        If unUseJae = False Then

            With StayingSheet.ActiveSheet.PrintInfo
                .Header = "/c/fn""돋움""/fz""18""/fb0/fu0/fs1/f1재  원  환  자  출  력/l/fz""15"" /n/l/fz""15"" /n/l/fn""돋움""/fz""10""/fb0/fu0/fs1/f1출력일자   " _
                   & Format(myVal(pDate), "0000-00-00") & "/fn/c/fn""돋움""/fz""10""/fb0/fu0/fs1/f1                   기간 : " & sDateA & "~" & eDateA & "/fn/r/fn""돋움""/fz""10""/fb0/fu0/fs1/f1#Page :/p/n/l/fz""10"" /n"
                .Orientation = PrintOrientation.Landscape
                .UseMax = True      '## ReduceOnly <-> UseMax
                .PrintType = PrintType.All
                Dim spireCol As New SmartPrintRulesCollection
                spireCol.Add(New ScaleRule(ResetOption.All, 1.0F, 0.3F, 0.01F))
                .SmartPrintRules = spireCol
                .SmartPrintRules = spireCol
                .SmartPrintPagesWide = 1
                .SmartPrintPagesTall = 1000
                .UseSmartPrint = True

            End With

            StayingSheet.PrintSheet(0)
        End If

        If unUseTe = False Then

            With DischargeSheet.ActiveSheet.PrintInfo
                .Header = "/c/fn""돋움""/fz""18""/fb0/fu0/fs1/f1퇴  원  환  자  출  력/l/fz""15"" /n/l/fz""15"" /n/l/fn""돋움""/fz""11""/fb0/fu0/fs1/f1출력일자   " _
                    & Format(myVal(pDate), "0000-00-00") & "/fn/c/fn""돋움""/fz""11""/fb0/fu0/fs1/f1                   기간 : " & sDateA & "~" & eDateA & "/fn/r/fn""돋움""/fz""11""/fb0/fu0/fs1/f1#Page :/p/n/l/fz""10"" /n"
                .Orientation = PrintOrientation.Landscape
                .UseMax = True      '## ReduceOnly <-> UseMax
                .PrintType = PrintType.All
                Dim spireCol As New SmartPrintRulesCollection
                spireCol.Add(New ScaleRule(ResetOption.All, 1.0F, 0.3F, 0.01F))
                .SmartPrintRules = spireCol
                .SmartPrintRules = spireCol
                .SmartPrintPagesWide = 1
                .SmartPrintPagesTall = 1000
                .UseSmartPrint = True

            End With

            DischargeSheet.PrintSheet(0)
        End If

        ' The summary sheet is tested with GetLastNonEmptyRow rather than RowCount, so it prints
        ' only when data reaches past zero-based row 1. It also prints in portrait, unlike the
        ' patient sheets.
        If (chkSum.Checked = True) And sprSum.ActiveSheet.GetLastNonEmptyRow(NonEmptyItemFlag.Data) > 1 Then
            With sprSum.ActiveSheet.PrintInfo
                .Header = "/c/fn""돋움""/fz""18""/fb0/fu0/fs1/f1입 퇴 원 환 자 집 계 출 력/l/fz""15"" /n/l/fz""15"" /n/l/fn""돋움""/fz""11""/fb0/fu0/fs1/f1출력일자   " _
                    & Format(myVal(pDate), "0000-00-00") & "/fn/c/fn""돋움""/fz""11""/fb0/fu0/fs1/f1                   기간 : " & sDateA & "~" & eDateA & "/fn/r/fn""돋움""/fz""11""/fb0/fu0/fs1/f1#Page :/p/n/l/fz""10"" /n"
                .Orientation = PrintOrientation.Portrait
                .UseMax = True      '## ReduceOnly <-> UseMax
                .PrintType = PrintType.All
                Dim spireCol As New SmartPrintRulesCollection
                spireCol.Add(New ScaleRule(ResetOption.All, 1.0F, 0.3F, 0.01F))
                .SmartPrintRules = spireCol
                .SmartPrintRules = spireCol
                .SmartPrintPagesWide = 1
                .SmartPrintPagesTall = 1000
                .UseSmartPrint = True

            End With

            sprSum.PrintSheet(0)
        End If

        Msg("출력이 완료되었습니다.", MessageBoxButtons.OK, 1, "")

    End Sub

    ''' <summary>
    ''' Rounds up to whole pages of 30 rows. MaxNum 61 gives 61 \ 30 = 2 with remainder 1, so 3
    ''' pages. MaxNum 60 gives exactly 2.
    ''' </summary>
    Private Sub PageCount(MaxNum As Single, iPage As Integer)
        Dim pages As Integer

        pages = CLng(MaxNum) \ 30
        If CInt(MaxNum Mod 30) = 0 Then
            iPage = pages
        Else
            iPage = pages + 1
        End If

    End Sub

    Private Sub cmbSBs_DropDown(sender As Object, e As EventArgs) Handles cmbSBs.DropDown
        bsLoad(cmbSBs)

    End Sub

    Private Sub cmbSBs_KeyDown(sender As Object, e As KeyEventArgs) Handles cmbSBs.KeyDown
        If e.KeyCode = Keys.Enter Then cmbEBs.Focus()
    End Sub

    ''' <summary>
    ''' Prints the ward grid filled by BsJipgae. The period dates are taken as yyyyMMdd and
    ''' reformatted through myVal and "0000-00-00", so the header shows them with dashes.
    ''' </summary>
    Private Sub cmdBsPrint_Click(sender As Object, e As EventArgs) Handles cmdBsPrint.Click
        Dim pDate As String = Format(Date.Now, "yyyyMMdd")
        Dim sDateA As String = dtpSymd.Value.ToString("yyyyMMdd")
        Dim eDateA As String = dtpEymd.Value.ToString("yyyyMMdd")

        If Trim(_userRecord.aPrint) <> "1" Then
            Msg(_userRecord.Name & "님은 `인쇄`권한이 없습니다.!!" & vbCrLf & vbCrLf & "권한관리자에게 문의하세요.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        ' Nothing prints when the last data row is 0 or the sheet is empty.
        If sprBs.ActiveSheet.GetLastNonEmptyRow(NonEmptyItemFlag.Data) <= 0 Then Exit Sub

        ' A return of 2 is DialogResult.Cancel, the same test cmdPrint_Click writes by name.
        If Msg("출력하시겠습니까?", MessageBoxButtons.OKCancel, 1, "") = 2 Then Exit Sub

        With sprBs.ActiveSheet.PrintInfo
            .Header = "/fn""돋움""/fz""" & 18 & """" & "/c병 실 별 입 퇴 원 환 자 출 력/n/n/n" _
            & "/fn""돋움""/fz""" & 10 & """/l출력일자   " _
            & Format(myVal(pDate), "0000-00-00") & "                   기간 : " _
            & Format(myVal(sDateA), "0000-00-00") & "~" & Format(myVal(eDateA), "0000-00-00") _
            & Space(12) & "#Page :/p/n"

            .Orientation = PrintOrientation.Landscape
            .UseMax = True      '## ReduceOnly <-> UseMax
            .PrintType = PrintType.All
            Dim spireCol As New SmartPrintRulesCollection
            spireCol.Add(New ScaleRule(ResetOption.All, 1.0F, 0.3F, 0.01F))
            .SmartPrintRules = spireCol
            .SmartPrintRules = spireCol
            .SmartPrintPagesWide = 1
            .SmartPrintPagesTall = 1000
            .UseSmartPrint = True

        End With

        sprBs.PrintSheet(0)

    End Sub

    ''' <summary>
    ''' Unticking chkBs raises its CheckedChanged handler, which takes its unchecked branch and
    ''' hides the panel. The table and grid contents stay as they are.
    ''' </summary>
    Private Sub cmdEnd_Click(sender As Object, e As EventArgs) Handles cmdEnd.Click
        BsPan.Visible = False
        chkBs.Checked = False

    End Sub

    ''' <summary>
    ''' Excel export is gated by the same print flag. Tab index 1 goes to saveExcelStat. Otherwise
    ''' each ticked patient sheet with more than one row is passed to SaveExcel with its own title.
    ''' </summary>
    Private Sub cmdExcel_Click(sender As Object, e As EventArgs) Handles cmdExcel.Click

        If Trim(_userRecord.aPrint) <> "1" Then
            Msg(_userRecord.Name & "님은 `인쇄`권한이 없습니다.!!" & vbCrLf & vbCrLf & "권한관리자에게 문의하세요.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        If tabList.SelectedTabPageIndex = 1 Then
            saveExcelStat()
            Exit Sub
        End If

        If chkIb.Checked = True And AdmissionSheet.ActiveSheet.RowCount > 1 Then
            SaveExcel("입퇴원현황_입원환자", AdmissionSheet, False)
        End If

        If chkJae.Checked = True And StayingSheet.ActiveSheet.RowCount > 1 Then
            SaveExcel("입퇴원현황_재원환자", StayingSheet, False)
        End If

        If chkTe.Checked = True And DischargeSheet.ActiveSheet.RowCount > 1 Then
            SaveExcel("입퇴원현황_퇴원환자", DischargeSheet, False)
        End If

    End Sub
End Class
