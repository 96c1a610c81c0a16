' Lists history rows from the it and bsh tables, in one of two kinds chosen when the form is
' built, for a date range and an optional room-code prefix filter. The kind sets the window title,
' one column header, the query's change filter and what the previous-location column shows.
' btnSearch_Click builds the SQL, loads a doctor lookup list and fills sprList row by row; closing
' the form clears that list. The sheet can then be printed or saved to Excel. The FormLoad flag
' keeps the combo cascade idle until Load has filled both combos.
Imports pelnodexModCommon
Imports pelnodexModComSpread
Imports FarPoint.Win.Spread

Public Class frmBsHistory
    Enum DispKind
        전동전실리스트 = 0
        전과리스트 = 1
    End Enum

    ''' <summary>
    ''' Holds the display text for a kind; any value other than 전과리스트 yields "전동/전실". It is used for
    ''' the title, the empty-result message, the print header and the Excel file name.
    ''' </summary>
    Structure KindValue
        Public text As String
        Public Sub New(kind As DispKind)
            If kind = DispKind.전과리스트 Then
                text = "전과"
            Else
                text = "전동/전실"
            End If
        End Sub
    End Structure

    ''' <summary>
    ''' Defaults to the 전동전실리스트 kind.
    ''' </summary>
    Public Sub New()

        NewLoad(DispKind.전동전실리스트)
    End Sub

    Public Sub New(kind As DispKind)

        NewLoad(kind)
    End Sub

    ''' <summary>
    ''' InitializeComponent has to run first because SetTitle and SetSpreadColumnHeaderText touch
    ''' the form and sprList.
    ''' </summary>
    Private Sub NewLoad(kind As DispKind)
        InitializeComponent()
        SetKind(kind)
        SetTitle()
        SetSpreadColumnHeaderText()
    End Sub

    Dim kind As DispKind
    Dim kValue As KindValue
    ''' <summary>
    ''' When True, Bstrim gets 1 instead of 0 for both room columns; it is read on each search.
    ''' </summary>
    Public bsNameUse As Boolean
    Private Sub SetKind(kind As DispKind)
        Me.kind = kind
        kValue = New KindValue(kind)
    End Sub

    Private Sub SetTitle()
        Me.Text = String.Format("{0} 리스트", kValue.text)
    End Sub

    ''' <summary>
    ''' Only the visible header text changes; the column keeps the key "이전병실", so btnSearch_Click
    ''' can still find it for both kinds.
    ''' </summary>
    Private Sub SetSpreadColumnHeaderText()
        With sprList.Sheets(0)
            Dim col = .Columns("이전병실").Index
            .ColumnHeader.Cells(0, col).Value = If(kind = DispKind.전과리스트, "이전진료실", "이전병실")
        End With
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        Dim SQL As String
        Dim Rtn As DataTable

        Dim sDate = Replace(dtpsYmd.Text, "-", "")
        Dim eDate = Replace(dtpeYmd.Text, "-", "")

        Dim BoDong As String
        Dim tempYmd As String = ""
        Dim i As Integer

        ' "00" in cmbBD2 means no sub-selection. In that case a non-"00" cmbBD value is turned by
        ' stationSeek into the IN list, and "00" in both combos leaves BoDong empty, which drops
        ' the prefix filter.
        If cmbBD2.SelectedValue = "00" Then
            BoDong = IIf(cmbBD.SelectedValue <> "00", stationSeek(cmbBD.SelectedValue), "")
        Else
            BoDong = cmbBD2.SelectedValue
        End If

        SQL = " SELECT * FROM it, bsh "
        SQL = SQL & vbLf & " WHERE it_auto= bsh_itauto"
        SQL = SQL & vbLf & " AND it_chart = bsh_chart "
        SQL = SQL & vbLf & " ANd it_ibymd = bsh_ibymd "

        ' Hyphens are stripped from the picker text so it compares against bsh_ymd as a string.
        SQL = SQL & vbLf & " AND bsh_ymd >= '" & sDate & "' "
        SQL = SQL & vbLf & " AND bsh_ymd <= '" & eDate & "' "
        ' Excludes history rows dated on the admission day itself.
        SQL = SQL & vbLf & " AND bsh_ymd <> bsh_ibymd "

        If BoDong <> "" Then
            SQL = SQL & vbLf & " AND SUBSTRING(bsh_bscode,1, 3) IN ( " & BoDong & " ) "
        End If

        ' The kind decides which change qualifies a row: a different bsh_jinchal for 전과리스트,
        ' otherwise a different bsh_bscode.
        If kind = DispKind.전과리스트 Then
            SQL = SQL & vbLf & " AND bsh_jinchal <>  bsh_fromjinchal "
        Else
            SQL = SQL & vbLf & " AND bsh_bscode <>  bsh_frombscode "
        End If

        SQL = SQL & vbLf & " ORDER BY bsh_ymd, bsh_chart, bsh_bscode "

        Call ErrLog2(SQL, False)

        Rtn = My_SELECT(myCon, SQL, "")

        ' Empties the sheet and returns, so no rows from the previous search stay on screen.
        If Rtn.Rows.Count = 0 Then
            sprList.Sheets(0).RowCount = 0
            Msg(String.Format("해당일자에 {0} 환자가 없습니다!", kValue.text), MessageBoxButtons.OK, 1, "")
            Rtn.Dispose()
            Rtn = Nothing
            Exit Sub
        End If

        ' Loads the list that GetModel reads for the 진료실 and previous-location columns below.
        DoctorData.Find.SetList("")

        With sprList.Sheets(0)
            Dim nxDigit As Integer = If(bsNameUse, 1, 0)

            .RowCount = Rtn.Rows.Count

            For Each dr As DataRow In Rtn.Rows
                ' When checked, every row shows its date. Otherwise only the first row of each run
                ' with the same bsh_ymd does, which depends on the ORDER BY putting bsh_ymd first.
                If chkDup.CheckState = CheckState.Checked Then
                    .Cells(i, .Columns("일자").Index).Value = Dtrim(dr("bsh_ymd"))
                Else
                    If tempYmd = "" Or tempYmd <> dr("bsh_ymd") Then
                        .Cells(i, .Columns("일자").Index).Value = Dtrim(dr("bsh_ymd"))
                    Else
                        .Cells(i, .Columns("일자").Index).Value = ""
                    End If
                End If

                Dim ssCode = Trim(dr("bsh_jinchal") & "")

                Dim nDate = Trim(dr("bsh_ymd") & "")
                Dim nBsc = Trim(dr("bsh_bscode") & "")
                Dim nFJ = Trim(dr("bsh_fromjinchal") & "")
                Dim nFB = Trim(dr("bsh_frombscode") & "")

                .Cells(i, .Columns("차트번호").Index).Value = dr("it_chart")
                .Cells(i, .Columns("수진자명").Index).Value = dr("it_suname")
                ' Only the first three characters of AgeCalculate's result go through Val, so any
                ' trailing text is dropped.
                .Cells(i, .Columns("성/나이").Index).Value = dr("it_sex") & " / " & Val(Microsoft.VisualBasic.Left(AgeCalculate(dr("bsh_ymd"), dr("it_birthday")), 3))
                .Cells(i, .Columns("입원일자").Index).Value = Dtrim(dr("it_ibymd"))
                .Cells(i, .Columns("퇴원일자").Index).Value = Dtrim(dr("it_teymd"))
                .Cells(i, .Columns("진료실").Index).Value = ssCode & " " & DoctorData.Find.GetModel(ssCode, nDate).myung
                If kind = DispKind.전과리스트 Then
                    ' For 전과리스트 this column shows the previous jinchal code and name rather than a
                    ' room.
                    .Cells(i, .Columns("이전병실").Index).Value = nFJ & " " & DoctorData.Find.GetModel(nFJ, nDate).myung
                Else
                    .Cells(i, .Columns("이전병실").Index).Value = Bstrim(nFB, nxDigit)
                End If
                .Cells(i, .Columns("병실").Index).Value = Bstrim(nBsc, nxDigit)
                .Cells(i, .Columns("사유").Index).Value = dr("bsh_sayu")

                ' tempYmd carries the previous row's date for the blanking rule above, and i is
                ' the sheet row being filled.
                tempYmd = dr("bsh_ymd")

                i += 1
            Next
        End With
    End Sub

    Private Sub frmBsHistory_Load(sender As Object, e As EventArgs) Handles Me.Load
        SpreadSetCursor(Me)

        dtpsYmd.Text = System.DateTime.Now
        dtpeYmd.Text = System.DateTime.Now

        ComboBsbase(cmbBD, True)
        ComboBsbase_sub(cmbBD2, "")

        ' Set last so that any SelectedIndexChanged raised while cmbBD is being filled does not
        ' reload cmbBD2.
        FormLoad = True
    End Sub
    Private FormLoad As Boolean = False

    Private Sub cmbBD_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbBD.SelectedIndexChanged
        If FormLoad Then
            ComboBsbase_sub(cmbBD2, cmbBD.SelectedValue)
        End If
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Call Me.Close()
    End Sub

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        ' Printing is skipped when the sheet has no data rows.
        If sprList.Sheets(0).GetLastNonEmptyRow(NonEmptyItemFlag.Data) >= 0 Then
            With sprList.Sheets(0).PrintInfo
                .Header = "/c/fn""돋움""/fz""18""/fb0/fu0/fs1/f1" & _
                    String.Format("{0} 리스트", kValue.text) & "/l/fz""15"" /n/l/fz""15"" /n/l/fn""돋움""/fz""10""/fb0/fu0/fs1/f1" & _
                    "출력일자   " & Format(Date.Now, "yyyy-MM-dd") & _
                    "/fn/c/fn""돋움""/fz""10""/fb0/fu0/fs1/f1" & _
                    "기간 : " & dtpsYmd.Text & " ~ " & dtpeYmd.Text & _
                    "/fn/r/fn""돋움""/fz""10""/fb0/fu0/fs1/f1" & _
                    "#Page :/p/n/l/fz""10"" /n"
                .Orientation = FarPoint.Win.Spread.PrintOrientation.Landscape
                .UseMax = True
                .PrintType = FarPoint.Win.Spread.PrintType.All
                Dim Rules As SmartPrintRulesCollection = New SmartPrintRulesCollection()
                Rules.Add(New ScaleRule(ResetOption.All, 1.0F, 0.3F, 0.01F)) 'SPR줄어드는 한계 0.01로설정
                .SmartPrintRules = Rules
                .SmartPrintRules = Rules
                ' Scales the sheet to one page wide and lets it run up to 1000 pages tall.
                .SmartPrintPagesWide = 1
                .SmartPrintPagesTall = 1000
                .UseSmartPrint = True
                sprList.PrintSheet(0)
            End With
        End If
    End Sub

    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        ' Any answer other than No goes ahead with the save.
        If Msg("엑셀파일로 저장하시겠습니까?", MessageBoxButtons.YesNo, 1, "") <> DialogResult.No Then
            ' The slash is removed from the kind text before it is used as the file name.
            SaveExcel(String.Format("{0}리스트", Replace(kValue.text, "/", "")), sprList, True)
        End If
    End Sub

    ''' <summary>
    ''' Enter only moves focus to the search button; it does not start the search.
    ''' </summary>
    Private Sub dtpeYmd_KeyDown(sender As Object, e As KeyEventArgs) Handles dtpeYmd.KeyDown
        If e.KeyCode = Keys.Enter Then
            btnSearch.Focus()
        End If
    End Sub

    Private Sub frmBsHistory_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Releases the doctor list loaded by btnSearch_Click.
        DoctorData.Find.Clear()
    End Sub
End Class
