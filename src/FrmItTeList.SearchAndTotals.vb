' Runs a patient list search form. cmdStart_Click checks the user's view permission, then either
' hands off to ibwonCountStart on the second tab or clears the summary grid and the three list
' sheets before they are filled, by IbwonList on one path or by JaeQuery followed by DataSum on
' the other. DataSum reads the labelled rows the query left in sprSum, sums the "재원환자" rows and
' the "퇴원환자" rows column by column, and writes their difference as a closing total row. It also
' appends a per-category count line under each list, using counters held in form fields. The two
' option handlers refill cmbGubun with either doctors or business groups, and cmdStart reads the
' first two characters of the chosen item as the code. Double-clicking a list row opens the record
' for the 8-character ID in column 0, with a date rebuilt from column 4.
Imports pelnodexModCommon.modCommon
Imports FarPoint.Win.Spread

Partial Public Class FrmItTeList
    Inherits DevComponents.DotNetBar.OfficeForm

    Private Sub cmdStart_Click(sender As Object, e As EventArgs) Handles cmdStart.Click
        ' The search runs only when aSelect, after trimming, is exactly "1"; any other value shows
        ' the message and stops before any sheet is touched.
        If Trim(_userRecord.aSelect) <> "1" Then
            Msg(_userRecord.Name & "님은 `조회`권한이 없습니다.!!" & vbCrLf & vbCrLf &
                "권한관리자에게 문의하세요.!!", MessageBoxButtons.OK, 1, "")
            Return
        End If

        ' The second tab is handled entirely by ibwonCountStart, so nothing below runs for it.
        If tabList.SelectedTabPageIndex = 1 Then
            '입원환자 관리
            ibwonCountStart()
            Return
        End If
        '----------------------------------------------------------

        '2021-08-13
        Dim strDocCode As String
        Dim I As Integer  'index

        ' On this path the sheets are reset and IbwonList fills them; the method returns without
        ' running JaeQuery or DataSum.
        If chkNotDuplicate.Checked Then
            '전체인경우
            '전체
            With sprSum.Sheets(0)
                ' Setting RowCount to 0 and then to 100 drops the old rows and recreates 100 empty
                ' ones; unlike the path below, no ClearRange runs first.
                .RowCount = 0
                .RowCount = 100
            End With

            With StayingSheet.Sheets(0)
                ' RemoveRows is called only when rows exist, leaving each list empty for the
                ' refill.
                If .RowCount > 0 Then .RemoveRows(0, .RowCount)
            End With

            With AdmissionSheet.Sheets(0)
                If .RowCount > 0 Then .RemoveRows(0, .RowCount)
            End With

            With DischargeSheet.Sheets(0)
                If .RowCount > 0 Then .RemoveRows(0, .RowCount)
            End With

            '2021-08-13
            '전환된 환자제외
            IbwonList()

            Return
        End If


        With sprSum.Sheets(0)
            ' ClearRange with the data-only flag set wipes the cell values before the grid is
            ' resized to 100 empty rows.
            If .RowCount > 0 Then .ClearRange(0, 0, .RowCount, .ColumnCount, True) '창션영역지우기
            .RowCount = 0
            .RowCount = 100
        End With

        With StayingSheet.Sheets(0)
            If .RowCount > 0 Then .RemoveRows(0, .RowCount)
        End With

        With AdmissionSheet.Sheets(0)
            If .RowCount > 0 Then .RemoveRows(0, .RowCount)
        End With

        With DischargeSheet.Sheets(0)
            If .RowCount > 0 Then .RemoveRows(0, .RowCount)
        End With

        With sprSum.Sheets(0)
            ' Blanks the row header labels of the first rows. RowCount was just set to 100, so all
            ' four headers are reached here.
            If .RowCount > 0 Then
                .RowHeader.Cells(0, 0).Value = " "
                .RowHeader.Cells(1, 0).Value = " "
                .RowHeader.Cells(2, 0).Value = " "
                If .RowCount > 3 Then .RowHeader.Cells(3, 0).Value = " "
            End If
        End With

        '----------------------------------------------------------
        If Strings.Left(cmbGubun.Text, 2) = "00" Then
            strDocCode = Format(myVal(I), "00")
            JaeQuery(strDocCode)
        Else
            ' Any other item passes its two-character prefix to JaeQuery, so an item "12 name"
            ' gives "12".
            strDocCode = Strings.Left(cmbGubun.Text, 2)
            JaeQuery(strDocCode)
        End If

        ' DataSum must come after JaeQuery because it totals the rows JaeQuery wrote into sprSum
        ' and reads the counter fields the query set.
        DataSum()
    End Sub

    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        Close()
    End Sub

    ''' <summary>
    ''' Both option handlers run the same check, so the combo is rebuilt from whichever option is
    ''' checked, whichever control raised the event.
    ''' </summary>
    Private Sub optSaup_CheckedChanged(sender As Object, e As EventArgs) Handles optSaup.CheckedChanged
        If optSaup.Checked Then
            SaupAdd()
        Else
            JinchalAdd()
        End If
    End Sub

    Private Sub optjinchal_CheckedChanged(sender As Object, e As EventArgs) Handles optJinchal.CheckedChanged
        If optSaup.Checked Then
            SaupAdd()
        Else
            JinchalAdd()
        End If
    End Sub

    Private Sub sprIb_CellClick(sender As Object, e As CellClickEventArgs) Handles AdmissionSheet.CellClick
        '헤드타이틀 클릭시 정렬

        '왼쪽 마우스인경우
        If e.Button = MouseButtons.Left Then
            If e.ColumnHeader Then
                ' Only a left click on a column header sorts; clicks on data cells are ignored.
                AdmissionSheet.ActiveSheet.AutoSortColumn(e.Column)
            End If
        End If
    End Sub

    Private Sub sprIb_CellDoubleClick(sender As Object, e As CellClickEventArgs) Handles AdmissionSheet.CellDoubleClick
        '----------------------------------------------------------
        Dim ptID As String = ""
        Dim ptDate As String

        Dim ItWon As New clsWonmu

        Dim sView As SheetView = AdmissionSheet.ActiveSheet

        ' Only rows whose column 0 is non-blank and exactly 8 characters long open a record. The
        ' footer line that DataSum puts in column 0 is longer than 8 characters, so
        ' double-clicking it does nothing.
        If (e.Row >= 0) _
            AndAlso ((Trim(sView.GetText(e.Row, 0)) <> "") _
            And (Len(sView.GetText(e.Row, 0)) = 8)) _
            Then

            ptID = sView.GetText(e.Row, 0)
            ' Column 4 is read as a dashed date: "YYYY-MM-DD" gives Left 4 "YYYY", Mid from
            ' position 6 "MM" and Right 2 "DD", joined as "YYYYMMDD".
            ptDate = Strings.Left(sView.GetText(e.Row, 4), 4) & Mid(sView.GetText(e.Row, 4), 6, 2) & Strings.Right(sView.GetText(e.Row, 4), 2)

            ' Called with empty strings and False in the later arguments, the same as the
            ' DischargeSheet handler.
            ItWon.ItLoad(myCon, WSREC, WKSREC, ptID, _userRecord, ptDate, "", "", "", False, False)

            ItWon = Nothing
            sView = Nothing
            Return
        End If

    End Sub

    Private Sub sprJae_CellClick(sender As Object, e As CellClickEventArgs) Handles StayingSheet.CellClick
        '헤드타이틀 클릭시 정렬

        '왼쪽 마우스인경우
        If e.Button = MouseButtons.Left Then
            If e.ColumnHeader Then
                StayingSheet.ActiveSheet.AutoSortColumn(e.Column)
            End If
        End If
    End Sub

    Private Sub SprJae_CellDoubleClick(sender As Object, e As CellClickEventArgs) Handles StayingSheet.CellDoubleClick
        '----------------------------------------------------------
        Dim ptID As String = ""
        Dim ptDate As String

        Dim ItWon As New clsWonmu

        Dim sView As SheetView = StayingSheet.ActiveSheet

        If (e.Row >= 0) _
            AndAlso ((Trim(sView.GetText(e.Row, 0)) <> "") _
            And (Len(sView.GetText(e.Row, 0)) = 8)) _
            Then

            ptID = sView.GetText(e.Row, 0)
            ptDate = Strings.Left(sView.GetText(e.Row, 4), 4) & Mid(sView.GetText(e.Row, 4), 6, 2) & Strings.Right(sView.GetText(e.Row, 4), 2)

            ' Unlike the other two double-click handlers, this one passes Application.StartupPath
            ' and True as the seventh and eighth arguments.
            ItWon.ItLoad(myCon, WSREC, WKSREC, ptID, _userRecord, ptDate, Application.StartupPath, True, "", False, False) '등록번호로 검색.

            sView = Nothing
            Return
        End If
    End Sub

    Private Sub sprTe_CellClick(sender As Object, e As CellClickEventArgs) Handles DischargeSheet.CellClick
        '헤드타이틀 클릭시 정렬

        '왼쪽 마우스인경우
        If e.Button = MouseButtons.Left Then
            If e.ColumnHeader Then
                DischargeSheet.ActiveSheet.AutoSortColumn(e.Column)
            End If
        End If
    End Sub

    Private Sub SprTe_CellDoubleClick(sender As Object, e As CellClickEventArgs) Handles DischargeSheet.CellDoubleClick
        '----------------------------------------------------------
        Dim ptID As String = ""
        Dim ptDate As String

        Dim ItWon As New clsWonmu
        '----------------------------------------------------------
        Dim sView As SheetView = DischargeSheet.ActiveSheet

        If (e.Row >= 0) _
            AndAlso ((Trim(sView.GetText(e.Row, 0)) <> "") _
            And (Len(sView.GetText(e.Row, 0)) = 8)) _
            Then

            ptID = sView.GetText(e.Row, 0)
            ptDate = Strings.Left(sView.GetText(e.Row, 4), 4) & Mid(sView.GetText(e.Row, 4), 6, 2) & Strings.Right(sView.GetText(e.Row, 4), 2)

            ' Same argument pattern as the AdmissionSheet handler; only the source sheet differs.
            ItWon.ItLoad(myCon, WSREC, WKSREC, ptID, _userRecord, ptDate, "", "", "", False, False)

            sView = Nothing
            Return
        End If
    End Sub

    Private Sub DataSum()
        ' Jae* hold each row's values and end up holding the difference. JaeChul* accumulate the
        ' "재원환자" rows, and Stay* and TeRow* handle the "퇴원환자" rows.
        Dim JaeTotal As Long
        Dim JaeBohum As Long
        Dim JaeBoho As Long
        Dim JaeILban As Long
        Dim JaeJabo As Long
        Dim JaeSanjae As Long
        Dim JaeBo100 As Long

        Dim TeTotal As Long
        Dim TeRowBohum As Long
        Dim TeRowBoho As Long
        Dim TeRowILban As Long
        Dim TeRowJabo As Long
        Dim TeRowSanjae As Long
        Dim TeRowBo100 As Long

        Dim JaeChulTotal As Long
        Dim JaeChulBohum As Long
        Dim JaeChulBoho As Long
        Dim JaeChulILban As Long
        Dim JaeChulJabo As Long
        Dim JaeChulSanjae As Long
        Dim JaeChulBo100 As Long

        Dim StayTotal As Long
        Dim StayBohum As Long
        Dim StayBoho As Long
        Dim StayILban As Long
        Dim StayJabo As Long
        Dim StaySanjae As Long
        Dim StayBo100 As Long

        Dim sView As SheetView = sprSum.ActiveSheet
        Dim lastRow As Integer
        ' lastRow is the last row holding data. RowCount becomes lastRow + 2, so exactly one empty
        ' row at lastRow + 1 is left to receive the total.
        lastRow = sView.GetLastNonEmptyRow(NonEmptyItemFlag.Data)
        sView.RowCount = lastRow + 2

        ' Rows are matched on the trimmed label in column 0. In columns 1 to 7 a value is added
        ' only when it is non-blank and numeric; any other cell counts as 0 for that row and is
        ' not added.
        For i As Integer = 0 To lastRow
            If Trim(sView.Cells(i, 0).Value) = "재원환자" Then
                If Trim(sView.Cells(i, 1).Value) <> "" And IsNumeric(sView.Cells(i, 1).Value) Then
                    JaeTotal = sView.Cells(i, 1).Value
                    JaeChulTotal += JaeTotal
                Else
                    JaeTotal = 0
                End If
                If Trim(sView.Cells(i, 2).Value) <> "" And IsNumeric(sView.Cells(i, 2).Value) Then
                    JaeBohum = sView.Cells(i, 2).Value
                    JaeChulBohum += JaeBohum
                Else
                    JaeBohum = 0
                End If
                If Trim(sView.Cells(i, 3).Value) <> "" And IsNumeric(sView.Cells(i, 3).Value) Then
                    JaeBoho = sView.Cells(i, 3).Value
                    JaeChulBoho += JaeBoho
                Else
                    JaeBoho = 0
                End If
                If Trim(sView.Cells(i, 4).Value) <> "" And IsNumeric(sView.Cells(i, 4).Value) Then
                    JaeILban = sView.Cells(i, 4).Value
                    JaeChulILban += JaeILban
                Else
                    JaeILban = 0
                End If
                If Trim(sView.Cells(i, 5).Value) <> "" And IsNumeric(sView.Cells(i, 5).Value) Then
                    JaeJabo = sView.Cells(i, 5).Value
                    JaeChulJabo += JaeJabo
                Else
                    JaeJabo = 0
                End If
                If Trim(sView.Cells(i, 6).Value) <> "" And IsNumeric(sView.Cells(i, 6).Value) Then
                    JaeSanjae = sView.Cells(i, 6).Value
                    JaeChulSanjae += JaeSanjae
                Else
                    JaeSanjae = 0
                End If
                If Trim(sView.Cells(i, 7).Value) <> "" And IsNumeric(sView.Cells(i, 7).Value) Then
                    JaeBo100 = sView.Cells(i, 7).Value
                    JaeChulBo100 += JaeBo100
                Else
                    JaeBo100 = 0
                End If
            End If
        Next
        ' Second pass with the same column layout, summing the "퇴원환자" rows into the Stay* totals.
        For i As Integer = 0 To lastRow
            If Trim(sView.Cells(i, 0).Value) = "퇴원환자" Then
                If Trim(sView.Cells(i, 1).Value) <> "" And IsNumeric(sView.Cells(i, 1).Value) Then
                    TeTotal = sView.Cells(i, 1).Value
                    StayTotal += TeTotal
                Else
                    TeTotal = 0
                End If
                If Trim(sView.Cells(i, 2).Value) <> "" And IsNumeric(sView.Cells(i, 2).Value) Then
                    TeRowBohum = sView.Cells(i, 2).Value
                    StayBohum += TeRowBohum
                Else
                    TeRowBohum = 0
                End If
                If Trim(sView.Cells(i, 3).Value) <> "" And IsNumeric(sView.Cells(i, 3).Value) Then
                    TeRowBoho = sView.Cells(i, 3).Value
                    StayBoho += TeRowBoho
                Else
                    TeRowBoho = 0
                End If
                If Trim(sView.Cells(i, 4).Value) <> "" And IsNumeric(sView.Cells(i, 4).Value) Then
                    TeRowILban = sView.Cells(i, 4).Value
                    StayILban += TeRowILban
                Else
                    TeRowILban = 0
                End If
                If Trim(sView.Cells(i, 5).Value) <> "" And IsNumeric(sView.Cells(i, 5).Value) Then
                    TeRowJabo = sView.Cells(i, 5).Value
                    StayJabo += TeRowJabo
                Else
                    TeRowJabo = 0
                End If
                If Trim(sView.Cells(i, 6).Value) <> "" And IsNumeric(sView.Cells(i, 6).Value) Then
                    TeRowSanjae = sView.Cells(i, 6).Value
                    StaySanjae += TeRowSanjae
                Else
                    TeRowSanjae = 0
                End If
                If Trim(sView.Cells(i, 7).Value) <> "" And IsNumeric(sView.Cells(i, 7).Value) Then
                    TeRowBo100 = sView.Cells(i, 7).Value
                    StayBo100 += TeRowBo100
                Else
                    TeRowBo100 = 0
                End If
            End If
        Next
        ' Both branches compute the same differences and differ only in label and colour. For
        ' example, "재원환자" rows of 10 and 20 in column 1 against one "퇴원환자" row of 5 give a total
        ' of 30 − 5 = 25.
        If optSaup.Checked Then
            JaeTotal = JaeChulTotal - StayTotal
            JaeBohum = JaeChulBohum - StayBohum
            JaeBoho = JaeChulBoho - StayBoho
            JaeILban = JaeChulILban - StayILban
            JaeJabo = JaeChulJabo - StayJabo
            JaeSanjae = JaeChulSanjae - StaySanjae
            JaeBo100 = JaeChulBo100 - StayBo100
            sView.RowHeader.Cells(lastRow + 1, 0).Value = " "
            sView.Rows.Get(lastRow + 1).Height = 29
            sView.Cells(lastRow + 1, 0).Value = "계"
            sView.Cells(lastRow + 1, 1).Value = JaeTotal
            sView.Cells(lastRow + 1, 2).Value = JaeBohum
            sView.Cells(lastRow + 1, 3).Value = JaeBoho
            sView.Cells(lastRow + 1, 4).Value = JaeILban
            sView.Cells(lastRow + 1, 5).Value = JaeJabo
            sView.Cells(lastRow + 1, 6).Value = JaeSanjae
            sView.Cells(lastRow + 1, 7).Value = JaeBo100
            ' Colours only the value cells of the total row, from column 1 to the last column.
            sView.Cells(lastRow + 1, 1, lastRow + 1, sView.ColumnCount - 1).BackColor = Color.FromArgb(255, 224, 192)
        Else
            JaeTotal = JaeChulTotal - StayTotal
            JaeBohum = JaeChulBohum - StayBohum
            JaeBoho = JaeChulBoho - StayBoho
            JaeILban = JaeChulILban - StayILban
            JaeJabo = JaeChulJabo - StayJabo
            JaeSanjae = JaeChulSanjae - StaySanjae
            JaeBo100 = JaeChulBo100 - StayBo100
            sView.RowHeader.Cells(lastRow + 1, 0).Value = " "
            sView.Rows.Get(lastRow + 1).Height = 29
            ' The label depends on the same checkbox that picks the IbwonList path in
            ' cmdStart_Click.
            If chkNotDuplicate.Checked Then
                sView.Cells(lastRow + 1, 0).Value = "현재원총계"
            Else
                sView.Cells(lastRow + 1, 0).Value = "총계"
            End If
            sView.Cells(lastRow + 1, 1).Value = JaeTotal
            sView.Cells(lastRow + 1, 2).Value = JaeBohum
            sView.Cells(lastRow + 1, 3).Value = JaeBoho
            sView.Cells(lastRow + 1, 4).Value = JaeILban
            sView.Cells(lastRow + 1, 5).Value = JaeJabo
            sView.Cells(lastRow + 1, 6).Value = JaeSanjae
            sView.Cells(lastRow + 1, 7).Value = JaeBo100
            sView.Cells(lastRow + 1, 1, lastRow + 1, sView.ColumnCount - 1).BackColor = Color.FromArgb(239, 135, 135)
        End If
        sView = Nothing

        '---------------------------------------
        sView = StayingSheet.ActiveSheet
        ' Adds one empty row after the last data row for the footer; AllowCellOverflow lets the
        ' long text spill into the empty cells to its right.
        sView.RowCount = sView.GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 2
        StayingSheet.AllowCellOverflow = True
        sView.Cells(sView.RowCount - 1, 0).Font = New Font("돋움", 10.5, FontStyle.Bold)
        sView.Cells(sView.RowCount - 1, 0).ForeColor = Color.FromArgb(128, 0, 0)
        ' The counts come from form fields that are not set in this method, so the query must have
        ' filled them before DataSum runs.
        sView.Cells(sView.RowCount - 1, 0).Value = "#보험:" & Bohum & "  #보호:" & Boho & "  #일반:" & ILban & "  #자보:" & Jabo & "  #산재:" & Sanjae & "  #100%:" & FullyCoveredTotal
        ' Only this one cell is left-aligned, while the other two sheets left-align the whole of
        ' column 0.
        sView.Cells(sView.RowCount - 1, 0).HorizontalAlignment = CellHorizontalAlignment.Left
        sView = Nothing

        '---------------------------------------
        sView = AdmissionSheet.ActiveSheet
        sView.RowCount = sView.GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 2
        AdmissionSheet.AllowCellOverflow = True
        sView.Cells(sView.RowCount - 1, 0).Font = New Font("돋움", 10.5, FontStyle.Bold)
        sView.Cells(sView.RowCount - 1, 0).ForeColor = Color.FromArgb(128, 0, 0)
        sView.Cells(sView.RowCount - 1, 0).Value = "#보험:" & IBBohum & "  #보호:" & IBBoho & "  #일반:" & IBILban & "  #자보:" & IBJabo & "  #산재:" & IBSanjae & "  #100%:" & AdmissionFullyCoveredTotal
        sView.Columns(0).HorizontalAlignment = CellHorizontalAlignment.Left
        sView = Nothing

        '---------------------------------------
        sView = DischargeSheet.ActiveSheet
        sView.RowCount = sView.GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 2
        DischargeSheet.AllowCellOverflow = True
        sView.Cells(sView.RowCount - 1, 0).Font = New Font("돋움", 10.5, FontStyle.Bold)
        sView.Cells(sView.RowCount - 1, 0).ForeColor = Color.FromArgb(128, 0, 0)
        sView.Cells(sView.RowCount - 1, 0).Value = "#보험:" & TeBohum & "  #보호:" & TeBoho & "  #일반:" & TeILban & "  #자보:" & TeJabo & "  #산재:" & TeSanjae & "  #100%:" & DischargeFullyCoveredTotal
        sView.Columns(0).HorizontalAlignment = CellHorizontalAlignment.Left
        sView = Nothing
        '---------------------------------------

    End Sub

    Private Sub JinchalAdd()
        '2017-10-22
        Dim sSQL As String = ""
        Dim Results As DataTable
        Dim TPR_NO As String = ""
        Dim sDoCode As String
        Dim sDoMyung As String

        cmbGubun.Items.Clear()

        Try
            ' Lists doctors whose doctor_ymd is not after Eymd and whose doctor_jungji is empty or
            ' later than Symd. Eymd and Symd are joined into the SQL text directly.
            sSQL = " SELECT doctor_code, doctor_myung FROM doctor "
            sSQL = sSQL & " WHERE doctor_ymd <= '" & Eymd & "' "
            sSQL = sSQL & " AND ( doctor_jungji = '' OR ( doctor_jungji <> '' AND doctor_jungji > '" & Symd & "' )) "

            ' Ordering by code and then by doctor_ymd descending puts all rows for one code
            ' together, newest first. The check below keeps only the first row per code, so each
            ' code appears once with its latest name.
            sSQL = sSQL & " ORDER BY doctor_code ASC, doctor_ymd DESC "

            Results = My_SELECT(myCon, sSQL, WSREC.DBDir)

        Catch ex As Exception
            ' On a query failure the SQL is logged and the combo is left empty.
            ErrLog2(sSQL, False)
            Return
        End Try


        ' With no rows the combo stays empty and gets no "00" item.
        If Results.Rows.Count > 0 Then
            '-------------------
            For Each Rows As DataRow In Results.Rows
                sDoCode = Trim(Rows("doctor_code") & "")
                sDoMyung = Trim(Rows("doctor_myung") & "")

                If Trim(TPR_NO) <> Trim(sDoCode) Then
                    cmbGubun.Items.Add(sDoCode & " " & sDoMyung)
                    TPR_NO = Trim(sDoCode)
                End If
            Next
            '-------------------
            cmbGubun.Items.Add("00 전  체")
            cmbGubun.SelectedIndex = cmbGubun.Items.Count - 1
        End If

        Results.Dispose()
        Results = Nothing
    End Sub

    Private Sub SaupAdd()
        Dim Results As DataTable
        Dim sSQL As String = ""

        cmbGubun.Items.Clear()

        Try
            ' DISTINCT gives one entry per doctor_saup value, ordered ascending.
            sSQL = " SELECT DISTINCT doctor_saup FROM doctor "
            sSQL = sSQL & " ORDER BY doctor_saup ASC "

            Results = My_SELECT(myCon, sSQL, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(sSQL, False)
            Return
        End Try

        ' With no groups the combo is disabled and left empty.
        If Results.Rows.Count = 0 Then
            cmbGubun.Enabled = False
            Results.Dispose()
            Results = Nothing
            Return
        End If
        For Each Rows As DataRow In Results.Rows
            ' cmdStart_Click uses the first two characters of this text as the code it passes to
            ' JaeQuery.
            cmbGubun.Items.Add(Rows("doctor_saup") & " 사업자")
        Next
        Results.Dispose()
        Results = Nothing

        cmbGubun.Items.Add("00 전  체")
        ' Unlike JinchalAdd, this selects index 0, the first group, rather than the "00" item at
        ' the end.
        cmbGubun.SelectedIndex = 0
    End Sub

End Class
