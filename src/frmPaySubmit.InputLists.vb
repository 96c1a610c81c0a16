' Fills the frmPaySubmit grids from the payadded table and turns grid double-clicks and search-box
' input into a selected chart or date, which DataRead then uses. PayChartListLoad and
' PayYmdListLoad build the distinct chart list and the distinct date list for one pa_etc2/pa_etc3
' pair and year. They store the passed Saup and Yy in trailing columns, which the double-click
' handlers read back. PaySubmitLoad0 fills the detail grid for one day, and PayYmdLoad does the
' same for one chart across a year. Chart lookups go through ChartSeek1, which fills lblChart,
' txtSuname and txtJumin from wj before DataRead is called. Every text value concatenated into SQL
' passes through SqlEscape first.
Imports pelnodexModCommon
Imports MySql.Data.MySqlClient

Partial Public Class frmPaySubmit
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Escapes quotes and backslashes so the value stays inside the single-quoted SQL literal it is
    ''' concatenated into; a Nothing value becomes an empty string rather than failing.
    ''' </summary>
    Private Shared Function SqlEscape(ByVal value As String) As String
        Return MySqlHelper.EscapeString(If(value, ""))
    End Function

    Private Sub PaySubmitLoad0(ByVal saup As String, ByVal Yy As String, ByVal Snymd As String)
        Dim SQL As String
        Dim DtTemp As DataTable

        Dim MaxRow As Integer, i As Integer, k As Integer
        Dim GsNo As Integer
        Dim PaNo As Integer, PaChart As String, PaSuname As String, PaJumin As String, PaSunap As Double, PaEtc1 As String, PaEtc4 As String
        Dim PaBigup As Double
        Dim R_saup As String, R_LsNo As String

        ' cmbSaup.Text is read by position: the first 12 characters, with hyphens removed, give
        ' the pa_etc2 value, and the 8 characters from position 16 give pa_etc3. For example,
        ' "123-45-67890 - ABCDEFGH" yields 1234567890 and ABCDEFGH.
        R_saup = Replace(Microsoft.VisualBasic.Left(cmbSaup.Text, 12), "-", "")
        R_LsNo = Mid(cmbSaup.Text, 16, 8)

        ' The jumin column is selected through Decryptsql, and each returned value is then passed
        ' through DecryptValue together with that row's pa_enctype.
        SQL = " SELECT pa_no, pa_chart, pa_suname, " & Decryptsql("pa_jumin", "pa_jumin") & ", pa_sunap, pa_etc1, pa_etc4, pa_jiyeok, pa_bigup, pa_enctype "
        SQL = SQL & " FROM payadded "
        ' When cmbSaup is disabled, the pa_etc2/pa_etc3 filter is dropped and every row for the
        ' day Snymd is loaded.
        If cmbSaup.Enabled Then
            SQL = SQL & " WHERE pa_etc2 = '" & SqlEscape(R_saup) & "' "
            SQL = SQL & " AND pa_etc3 = '" & SqlEscape(R_LsNo) & "' "
            SQL = SQL & " AND pa_ymd = '" & SqlEscape(Snymd) & "' "
        Else
            SQL = SQL & " WHERE pa_ymd = '" & SqlEscape(Snymd) & "' "
        End If
        SQL = SQL & " ORDER BY pa_no ASC "
        DtTemp = My_SELECT(myCon, SQL, WSREC.DBDir)
        ' With no rows, the method returns early and does not touch the sheet's RowCount, so the
        ' grid keeps whatever rows it already had.
        If DtTemp.Rows.Count = 0 Then
            Call DtTemp.Dispose()
            DtTemp = Nothing
            Exit Sub
        End If

        GsNo = 0
        i = 0

        With sprPaySubmit.Sheets(0)
            MaxRow = DtTemp.Rows.Count
            ' The sheet is sized to the result set; i is the sheet row written in each pass and
            ' advances once per data row.
            .RowCount = MaxRow

            For Each dr As DataRow In DtTemp.Rows
                GsNo = GsNo + 1
                PaNo = dr("pa_no")
                PaChart = Trim(dr("pa_chart") & "")
                PaSuname = Trim(dr("pa_suname") & "")
                PaJumin = DecryptValue(Trim(dr("pa_jumin") & ""), Trim(dr("pa_enctype") & ""))
                PaSunap = dr("pa_sunap")
                PaEtc1 = Trim(dr("pa_etc1") & "")
                PaEtc4 = Trim(dr("pa_etc4") & "")
                PaBigup = dr("pa_bigup")
                ' A pa_etc4 value of "1" paints the text of every column of the row red.
                If PaEtc4 = "1" Then
                    For k = 0 To .ColumnCount - 1
                        .Cells(i, k).ForeColor = Color.Red
                    Next k
                End If
                .Cells(i, 0).Value = PaChart
                .Cells(i, 1).Value = PaSuname
                ' The seventh character of the decrypted value picks the suffix: odd digits give
                ' one marker and even digits the other. Any other character, or a value shorter
                ' than seven characters, leaves column 2 unset.
                Select Case Mid(PaJumin, 7, 1)
                    Case "1", "3", "5", "7", "9"
                        .Cells(i, 2).Value = Microsoft.VisualBasic.Left(PaJumin, 6) & "/남"
                    Case "2", "4", "6", "8", "0"
                        .Cells(i, 2).Value = Microsoft.VisualBasic.Left(PaJumin, 6) & "/여"
                End Select
                ' pa_jiyeok "1" shows a circle and "0" shows nothing; any other value, including
                ' blank, shows a triangle.
                If Trim(dr("pa_jiyeok")) = "1" Then
                    .Cells(i, 3).Value = "○"
                ElseIf Trim(dr("pa_jiyeok")) = "0" Then
                    .Cells(i, 3).Value = ""
                Else
                    .Cells(i, 3).Value = "△"
                End If
                ' The "#,###" format groups thousands and renders zero as an empty string, so
                ' 1234567 shows as 1,234,567 and 0 shows as a blank cell.
                .Cells(i, 4).Value = Format(Val(PaSunap), "#,###")
                .Cells(i, 5).Value = Format(Val(PaBigup), "#,###")
                .Cells(i, 6).Value = PaEtc1
                ' A pa_no of zero or less leaves column 7 blank instead of showing the number.
                If PaNo > 0 Then
                    .Cells(i, 7).Value = PaNo
                Else
                    .Cells(i, 7).Value = ""
                End If
                ' Column 8 holds the full decrypted value, unlike column 2, which shows only its
                ' first six characters plus the suffix.
                .Cells(i, 8).Value = PaJumin
                ' The background tint starts at column 1, so column 0 keeps its default colour.
                For k = 1 To .ColumnCount - 1
                    .Cells(i, k).BackColor = Color.FromArgb(232, 242, 252)
                Next k
                i = i + 1
            Next
        End With
        Call DtTemp.Dispose()
        DtTemp = Nothing
    End Sub

    ''' <summary>
    ''' Lists the payadded rows of one chart for the year Yy into sprPayYmd, ordered by date and
    ''' then pa_no.
    ''' </summary>
    Private Sub PayYmdLoad(ByVal Saup As String, ByVal Yy As String, ByVal Chart As String)
        Dim SQL As String
        Dim DtTemp As DataTable

        Dim MaxRow As Integer, i As Integer, k As Integer
        Dim GsNo As Integer
        Dim PaNo As Integer, PaYmd As String, PaSunap As Double, PaEtc1 As String
        Dim PaBigup As Double
        Dim R_saup As String, R_LsNo As String

        R_saup = Replace(Microsoft.VisualBasic.Left(cmbSaup.Text, 12), "-", "")
        R_LsNo = Mid(cmbSaup.Text, 16, 8)

        SQL = " SELECT pa_no, pa_ymd, pa_sunap, pa_etc1, pa_jiyeok, pa_bigup "
        SQL = SQL & " FROM payadded "
        If cmbSaup.Enabled Then
            SQL = SQL & " WHERE pa_etc2 = '" & SqlEscape(R_saup) & "' "
            SQL = SQL & " AND pa_etc3 = '" & SqlEscape(R_LsNo) & "' "
            ' LEFT(pa_ymd, 4) compares the first four characters of the stored date with Yy, so
            ' pa_ymd is expected to begin with the year.
            SQL = SQL & " AND LEFT(pa_ymd, 4) = '" & SqlEscape(Yy) & "' "
        Else
            SQL = SQL & " WHERE LEFT(pa_ymd, 4) = '" & SqlEscape(Yy) & "' "
        End If
        ' The chart filter is appended with AND after either branch, which works because both
        ' branches open a WHERE clause.
        SQL = SQL & " AND pa_chart = '" & SqlEscape(Chart) & "' "
        SQL = SQL & " ORDER BY pa_ymd ASC, pa_no ASC "
        DtTemp = My_SELECT(myCon, SQL, WSREC.DBDir)
        If DtTemp.Rows.Count = 0 Then
            Call DtTemp.Dispose()
            DtTemp = Nothing
            Exit Sub
        End If

        GsNo = 0
        i = 0

        With sprPayYmd.Sheets(0)
            MaxRow = DtTemp.Rows.Count
            .RowCount = MaxRow

            For Each dr As DataRow In DtTemp.Rows
                GsNo = GsNo + 1
                PaNo = dr("pa_no")
                PaYmd = Trim(dr("pa_ymd") & "")
                PaSunap = dr("pa_sunap")
                PaEtc1 = Trim(dr("pa_etc1") & "")
                PaBigup = dr("pa_bigup")

                ' Val of an eight-digit value formatted as "0000-00-00" inserts hyphens, so
                ' 12345678 becomes 1234-56-78; a blank pa_ymd gives 0000-00-00.
                .Cells(i, 0).Value = Format(Val(PaYmd), "0000-00-00")
                If dr("pa_jiyeok") = "1" Then
                    .Cells(i, 1).Value = "○"
                ElseIf dr("pa_jiyeok") = "0" Then
                    .Cells(i, 1).Value = ""
                Else
                    .Cells(i, 1).Value = "△"
                End If
                .Cells(i, 2).Value = Format(Val(PaSunap), "#,###")
                .Cells(i, 3).Value = Format(Val(PaBigup), "#,###")
                .Cells(i, 4).Value = PaEtc1
                If PaNo > 0 Then
                    .Cells(i, 5).Value = PaNo
                Else
                    .Cells(i, 5).Value = ""
                End If
                ' The tint covers every column except the last.
                For k = 0 To .ColumnCount - 2
                    .Cells(i, k).BackColor = Color.FromArgb(232, 242, 252)
                Next k
                i = i + 1
            Next
        End With
        Call DtTemp.Dispose()
        DtTemp = Nothing
    End Sub

    ''' <summary>
    ''' Takes the pa_etc2/pa_etc3 values as parameters rather than reading them from cmbSaup.
    ''' </summary>
    Private Sub PayChartListLoad(ByVal Saup As String, ByVal Yy As String, ByVal SaupNO As String, ByVal YoyangNO As String)
        Dim SQL As String
        Dim DtTemp As DataTable
        Dim MaxRow As Integer, i As Integer, SS As Integer, k As Integer
        Dim GsNo As Integer
        Dim PaChart As String, PaSuname As String, PaJumin As String

        ' The grid is emptied first, so an empty result leaves an empty list rather than stale
        ' rows.
        sprChartList.Sheets(0).RowCount = 0

        PapBar.Visible = True
        PapBar.Value = 0

        ' DISTINCT applies to all selected columns, so one chart appears on several rows if, for
        ' example, its pa_etc4 or pa_enctype differs between records.
        SQL = " SELECT DISTINCT pa_chart, pa_saup, pa_suname, " & Decryptsql("pa_jumin", "pa_jumin") & ", pa_etc4, pa_enctype "
        SQL = SQL & " FROM payadded "
        SQL = SQL & " WHERE pa_etc2 = '" & SqlEscape(SaupNO) & "' "
        SQL = SQL & " AND pa_etc3 = '" & SqlEscape(YoyangNO) & "' "
        SQL = SQL & " AND LEFT(pa_ymd, 4) = '" & SqlEscape(Yy) & "' "
        SQL = SQL & " ORDER BY pa_chart ASC "
        DtTemp = My_SELECT(myCon, SQL, WSREC.DBDir)
        If DtTemp.Rows.Count = 0 Then
            PapBar.Visible = False
            Call DtTemp.Dispose()
            DtTemp = Nothing
            Exit Sub
        End If

        GsNo = 0
        SS = 0

        With sprChartList.Sheets(0)
            MaxRow = DtTemp.Rows.Count
            .RowCount = MaxRow

            For Each dr As DataRow In DtTemp.Rows

                ' DoEvents lets the form repaint the progress bar during the loop; it also lets
                ' other queued UI events run while the load is still in progress.
                Application.DoEvents()

                SS = SS + 1

                PaChart = Trim(dr("pa_chart") & "")
                PaSuname = Trim(dr("pa_suname") & "")
                PaJumin = DecryptValue(Trim(dr("pa_jumin") & ""), Trim(dr("pa_enctype") & ""))

                If Trim(dr("pa_etc4") & "") = "1" Then
                    For k = 0 To .ColumnCount - 1
                        .Cells(i, k).ForeColor = Color.Red
                    Next k
                End If

                .Cells(i, 0).Value = PaChart
                .Cells(i, 1).Value = PaSuname
                Select Case Mid(PaJumin, 7, 1)
                    Case "1", "3", "5", "7", "9"
                        .Cells(i, 2).Value = Microsoft.VisualBasic.Left(PaJumin, 6) & "/남"
                    Case "2", "4", "6", "8", "0"
                        .Cells(i, 2).Value = Microsoft.VisualBasic.Left(PaJumin, 6) & "/여"
                End Select
                ' Saup and Yy are stored in every row so that sprChartList_CellDoubleClick can
                ' read them back from columns 3 and 4.
                .Cells(i, 3).Value = Saup
                .Cells(i, 4).Value = Yy
                i = i + 1
                ' Progress is the share of rows done, scaled to 100; with 4 rows it steps through
                ' 25, 50, 75 and 100.
                PapBar.Value = (SS / MaxRow) * 100
            Next

        End With
        Call DtTemp.Dispose()
        DtTemp = Nothing
        PapBar.Visible = False
    End Sub

    Private Sub PayYmdListLoad(ByVal Saup As String, ByVal Yy As String, ByVal SaupNO As String, ByVal YoyangNO As String)
        Dim SQL As String
        Dim DtTemp As DataTable
        Dim MaxRow As Integer, i As Integer, SS As Integer
        Dim GsNo As Integer
        Dim PaYmd As String

        sprPaySList.Sheets(0).RowCount = 0

        PapBar.Visible = True
        PapBar.Value = 0

        ' Only the distinct dates are fetched, giving one row per day that has records for this
        ' pa_etc2/pa_etc3 pair and year.
        SQL = " SELECT DISTINCT pa_ymd "
        SQL = SQL & " FROM payadded "
        SQL = SQL & " WHERE pa_etc2 = '" & SqlEscape(SaupNO) & "' "
        SQL = SQL & " AND pa_etc3 = '" & SqlEscape(YoyangNO) & "' "
        SQL = SQL & " AND LEFT(pa_ymd, 4) = '" & SqlEscape(Yy) & "' "
        SQL = SQL & " ORDER BY pa_ymd ASC "
        DtTemp = My_SELECT(myCon, SQL, WSREC.DBDir)
        If DtTemp.Rows.Count = 0 Then
            PapBar.Visible = False
            Call DtTemp.Dispose()
            DtTemp = Nothing
            Exit Sub
        End If

        GsNo = 0
        SS = 0

        With sprPaySList.Sheets(0)
            MaxRow = DtTemp.Rows.Count
            .RowCount = MaxRow

            For Each dr As DataRow In DtTemp.Rows

                Application.DoEvents()

                SS = SS + 1

                PaYmd = Trim(dr("pa_ymd") & "")

                ' Columns 0 and 1 repeat the passed Saup and Yy; the double-click handler reads
                ' back the first 2 and first 4 characters of them.
                .Cells(i, 0).Value = Saup
                .Cells(i, 1).Value = Yy
                .Cells(i, 2).Value = Format(Val(PaYmd), "0000-00-00")
                i = i + 1
                PapBar.Value = (SS / MaxRow) * 100
            Next

        End With
        Call DtTemp.Dispose()
        DtTemp = Nothing
        PapBar.Visible = False
    End Sub

    Private Sub SuperTabItem2_Click(sender As Object, e As EventArgs) Handles SuperTabItem2.Click
        ' Reloads the data and then puts focus in the search box, so typing can start immediately.
        Call DataLoad()
        txtSeekCode.Focus()
    End Sub

    Private Sub SuperTabItem1_Click(sender As Object, e As EventArgs) Handles SuperTabItem1.Click
        Call DataLoad()
    End Sub

    Private Sub sprChartList_CellDoubleClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprChartList.CellDoubleClick
        Dim r_Chart As String
        Dim r_Suname As String
        Dim r_Jumin As String
        Dim r_saup As String
        Dim r_Lsno As String

        ' Values are read from the active row rather than from the clicked cell in e.
        With sprChartList.ActiveSheet
            r_Chart = .Cells(.ActiveRowIndex, 0).Value
            r_Suname = .Cells(.ActiveRowIndex, 1).Value
            r_Jumin = Replace(.Cells(.ActiveRowIndex, 2).Value, "-", "")
            r_saup = Microsoft.VisualBasic.Left(.Cells(.ActiveRowIndex, 3).Value, 2)
            r_Lsno = Microsoft.VisualBasic.Left(.Cells(.ActiveRowIndex, 4).Value, 4)
        End With

        ' A blank chart cell stops the handler before any lookup.
        If Trim(r_Chart) = "" Then Exit Sub

        ' DataRead runs whether or not ChartSeek1 found the chart in wj.
        Call ChartSeek1(r_Chart)

        Call DataRead()
    End Sub

    ''' <summary>
    ''' Returns True after filling lblChart, txtSuname and txtJumin from the first matching wj row;
    ''' when there is no match it returns False and leaves those controls unchanged.
    ''' </summary>
    Private Function ChartSeek1(ByVal Chart As String) As Boolean
        Dim SQL As String
        Dim Rs As DataTable, CSuname As String, Jumin As String

        SQL = " SELECT wj_suname, wj_csuname, " & Decryptsql("wj_jumin", "wj_jumin") & ", wj_enctype FROM wj "
        SQL = SQL & " WHERE wj_chart = '" & SqlEscape(Chart) & "' "
        Rs = My_SELECT(myCon, SQL, WSREC.DBDir)
        If Rs.Rows.Count = 0 Then
            Call Rs.Dispose()
            Rs = Nothing
            ChartSeek1 = False
            Exit Function
        End If
        ' txtSuname is filled from wj_csuname, not wj_suname.
        CSuname = Trim(Rs.Rows(0)("wj_csuname") & "")
        Jumin = DecryptValue(Trim(Rs.Rows(0)("wj_jumin") & ""), Trim(Rs.Rows(0)("wj_enctype") & ""))
        Call Rs.Dispose()
        Rs = Nothing

        lblChart.Text = Trim(Chart)
        txtSuname.Text = Trim(CSuname)
        ' Val drops leading zeros, and the format pads the number back to 13 digits with a hyphen
        ' after the sixth, so "0123456789012" shows as 012345-6789012.
        txtJumin.Text = Format(Val(Jumin), "000000-0000000")
        ChartSeek1 = True

    End Function


    Private Sub sprPaySList_CellDoubleClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprPaySList.CellDoubleClick
        Dim r_Ymd As String
        Dim R_saup As String
        Dim R_Lsno As String

        With sprPaySList.ActiveSheet
            R_saup = Microsoft.VisualBasic.Left(.Cells(.ActiveRowIndex, 0).Value, 2)
            R_Lsno = Microsoft.VisualBasic.Left(.Cells(.ActiveRowIndex, 1).Value, 4)
            ' Column 2 holds the hyphenated date written by PayYmdListLoad; the hyphens are
            ' stripped here and put back in the next step.
            r_Ymd = Replace(.Cells(.ActiveRowIndex, 2).Value, "-", "")
        End With

        ' Rebuilds the hyphenated form before assigning it to dtpYmd, so that DataRead sees the
        ' chosen day.
        dtpYmd.Value = Format(Val(r_Ymd), "0000-00-00")

        Call DataRead()

    End Sub

    Private Sub txtSeekCode_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSeekCode.KeyDown
        Dim SearchStr As String
        ' Only Enter triggers a search; all other keys pass through untouched.
        Select Case e.KeyCode
            Case Keys.Enter
                SearchStr = Trim(txtSeekCode.Text)
                ' When searching by name, numeric input is rejected with a message and focus
                ' returns to the box, with the text kept.
                If optSuname.Checked Then
                    If IsNumeric(SearchStr) = True Then
                        Msg("수진자명으로 체크되어 있습니다. 차트번호 검색은 차트번호를 체크한 후 검색해 주세요!", MessageBoxButtons.OK, 1, "")
                        txtSeekCode.Focus()
                        Exit Sub
                    End If
                End If

                If optChart.Checked Then
                    If IsNumeric(SearchStr) = True Then
                        ' A numeric chart number is zero-padded to eight digits, so "123" becomes
                        ' 00000123 before the lookup.
                        SearchStr = Format(Val(SearchStr), "00000000")
                    Else
                        Msg("차트번호로 체크되어 있습니다. 수진자명 검색은 수진자명을 체크한 후 검색해 주세요!", MessageBoxButtons.OK, 1, "")
                        txtSeekCode.Focus()
                        Exit Sub
                    End If

                    If ChartSeek1(SearchStr) Then
                        Call DataRead()
                    Else
                        ' If the chart is not found, ClearPA("") runs instead of DataRead.
                        Call ClearPA("")
                    End If

                Else
                    ' A name search passes the trimmed text unchanged to WjSeek.
                    If WjSeek(SearchStr) Then
                        Call DataRead()
                    Else
                        Call ClearPA("")
                    End If
                End If
                ' The box is cleared only after a search has run; the rejected-input paths exit
                ' earlier and keep the text.
                txtSeekCode.Text = ""

        End Select
    End Sub

    Private Function InjukSeek(ByVal Row As Integer, Optional ByVal Chart As String = "") As Boolean
        ' clsSeek is loaded from pelnodexSeek.dll at runtime and held as Object, so the
        ' InjukSearch2 call below is resolved late-bound.
        Dim SeekWonjang As Object = DllReflection("pelnodexSeek.dll", "clsSeek")

        SeekWonjang.InjukSearch2(WSREC, myCon, "", Chart)

        ' A blank Chart returns False without a lookup. Otherwise its first 8 characters go to
        ' ChartSeek for Row, and on success column 0 of that row receives the chart zero-padded to
        ' 8 digits.
        If Trim(Chart) <> "" Then
            If ChartSeek(Row, Microsoft.VisualBasic.Left(Chart, 8)) Then
                sprPaySubmit.Sheets(0).Cells(Row, 0).Value = Format(Val(Microsoft.VisualBasic.Left(Chart, 8)), "00000000")
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function

End Class
