' Lists the payadded rows for the owner form's site, care number and date range that still carry a
' pa_etc4 mark. It lets the user retype resident numbers, save, delete or print those rows. Load
' reads the parameters from the owning frmPaySubmit and passes them to ErrorLoad, which fills
' sprError. ErrorSave and the delete handlers then work row by row from that grid, using the pa_no
' stored in each row. The owner's check boxes decide both which rows the query returns and which
' ones the loop shows. BtnClose asks PublicMain to recount, and every close path ends in
' FormClosed.
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread
Imports pelnodexModCommon.modCommon
Imports System.Drawing.Printing
Imports pelnodexModComSpread.modComSpread

Public Class frmPayError
    ''' <summary>
    ''' Set from Owner in Load; every query, filter and delete reads this form's controls, so this
    ''' form must be shown with a frmPaySubmit as owner.
    ''' </summary>
    Dim frmPaySubmit As frmPaySubmit

    Public PublicMain As Object
    ''' <summary>
    ''' Set True by btnExitNomore and by FormClosed; it is not read anywhere in this class.
    ''' </summary>
    Public NoCounting As Boolean = False
    Dim printsetting As PrinterSettings
    ''' <summary>
    ''' One flag shared by both sortable header columns in sprError_CellClick; each header click
    ''' flips it.
    ''' </summary>
    Public Sortdesc As Boolean
    Public SaupNO, YoyangNO, Symd, Eymd As String

    Public notBigup As String

    Public Sub New()
        InitializeComponent()
        ' BtnClose is wired here rather than through a Handles clause.
        AddHandler BtnClose.Click, AddressOf BtnClose_Click
    End Sub

    ''' <summary>
    ''' 종료 및 재집계: the submission form counts the period again with the values it handed over,
    ''' then this list closes.
    ''' </summary>
    Private Sub BtnClose_Click(sender As Object, e As EventArgs)
        PublicMain.ReCount(Symd, Eymd, SaupNO, YoyangNO, notBigup)
        Me.Close()
    End Sub

    Private Sub frmPayError_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SpreadSetCursor(Me)

        ' The implicit cast fails if the owner is not a frmPaySubmit.
        frmPaySubmit = Me.Owner

        ' The site number is the first 12 characters of the combo text with dashes removed; the
        ' care number is characters 16 to 23.
        Dim SaupNO As String = Strings.Left(frmPaySubmit.cmbSaup.Text, 12)
        SaupNO = Replace(SaupNO, "-", "")

        Dim YoyangNO As String = Mid(frmPaySubmit.cmbSaup.Text, 16, 8)

        ' Picker values become text with dashes stripped, so they can be compared against pa_ymd
        ' as 8-digit strings.
        Dim Symd As String = Replace(frmPaySubmit.StartDatePicker.Value, "-", "")
        Dim Eymd As String = Replace(frmPaySubmit.EndDatePicker.Value, "-", "")
        ' Centres the form on the working area of the first screen.
        Top = (Screen.AllScreens(0).WorkingArea.Height - Height) / 2
        Left = (Screen.AllScreens(0).WorkingArea.Width - Width) / 2
        ErrorLoad(Symd, Eymd, "", SaupNO, YoyangNO)
    End Sub

    Private Sub frmPayError_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        sprError.Focus()
        ' Editing starts at row 0 in the resident number column.
        sprError.ActiveSheet.SetActiveCell(0, 3)
    End Sub

    Private Function SqlText(Value As String) As String
        ' Backslashes are doubled first, then single quotes, so O'Neil becomes O''Neil and stays
        ' inside the quoted literal.
        Return Replace(Replace(Value, "\", "\\"), "'", "''")
    End Function

    Private Sub ErrorLoad(Symd As String, Eymd As String, AddChasu As String, SaupNO As String, YoyangNO As String)
        '-------------------------------------------------------------------
        ' 오류 Load
        '-------------------------------------------------------------------
        Dim RecError As DataTable = Nothing
        Dim SQL As String = ""

        ' The resident number comes back through the Decryptsql expression and is passed again
        ' through DecryptValue for each row.
        SQL = " SELECT pa_no, pa_ymd, pa_chart, pa_suname, " & Decryptsql("pa_jumin", "pa_jumin") & ", pa_sunap , pa_jiyeok, pa_bigup, pa_enctype "
        SQL += " FROM payadded "
        SQL += " WHERE pa_ymd >= '" & SqlText(Symd) & "' "
        SQL += " AND pa_ymd <= '" & SqlText(Eymd) & "' "
        ' Every caller passes "", so only rows with an empty pa_etc1 match.
        SQL += " AND pa_etc1 = '" & SqlText(AddChasu) & "' "
        SQL += " AND pa_etc2 = '" & SqlText(SaupNO) & "' "
        SQL += " AND pa_etc3 = '" & SqlText(YoyangNO) & "' "
        ' ErrorSave clears pa_etc4 for numbers that IsJuminNum accepts, so those rows drop out on
        ' the next load.
        SQL += " AND pa_etc4 <> '' "
        ' With the regional option unchecked, pa_jiyeok '1' rows are excluded.
        If frmPaySubmit.IncludeRegionalCheck.Checked = False Then
            SQL += " AND pa_jiyeok <> '1' "
        End If
        If frmPaySubmit.chkNotBigup.Checked Then
            SQL += " AND pa_sunap <> 0 "
        End If
        SQL += " ORDER BY pa_ymd ASC, pa_chart ASC "

        RecError = My_SELECT(myCon, SQL, WSREC.DBDir)

        ' An empty result clears the grid, so rows from a previous load vanish, for example after
        ' a delete.
        If RecError.Rows.Count = 0 Then
            sprError.Sheets(0).RowCount = 0
            RecError.Dispose()
            RecError = Nothing
            Return
        End If

        Dim Row As Integer
        Dim PayNo As Integer
        Dim pa_ymd, pa_chart, pa_suname, pa_jumin As String
        Dim pa_sunap, pa_bigup As Double
        Dim pa_jiyeok As String
        Dim Cnt = 0
        Dim j = 0
        With sprError.Sheets(0)
            Row = RecError.Rows.Count
            ' RowCount starts at the record count and shrinks by one per skipped record, while j
            ' advances only for kept rows, so kept rows fill 0..j-1 without gaps; 5 records with 2
            ' skipped leave 3 rows.
            .RowCount = Row

            For Each rec As DataRow In RecError.Rows
                Cnt += 1

                PayNo = rec("pa_no")
                pa_ymd = Trim(rec("pa_ymd") & "")
                pa_chart = Trim(rec("pa_chart") & "")
                pa_suname = Trim(rec("pa_suname") & "")
                pa_jumin = DecryptValue(Trim(rec("pa_jumin") & ""), "")
                pa_sunap = CDbl(rec("pa_sunap"))
                pa_bigup = CDbl(rec("pa_bigup"))
                pa_jiyeok = CStr(rec("pa_jiyeok"))

                ' And binds tighter than Or, so a row is kept if it is dated 20081001 or later, or
                ' its pa_jiyeok is "2", or it is earlier with chkBoHeom checked, or earlier with
                ' chkBoHeom unchecked and pa_bigup above 0. Example: "20080915" with chkBoHeom
                ' unchecked, pa_bigup 0 and pa_jiyeok "1" is skipped. String comparison works
                ' because dates are 8-digit yyyyMMdd.
                If pa_ymd < "20081001" And frmPaySubmit.chkBoHeom.Checked = False And pa_bigup > 0 And pa_jiyeok <> "2" _
                        Or pa_ymd < "20081001" And frmPaySubmit.chkBoHeom.Checked _
                        Or pa_ymd >= "20081001" Or pa_jiyeok = "2" Then
                    ' Val then the mask turns "20081015" into "2008-10-15".
                    .Cells(j, 0).Value = Format(Val(pa_ymd), "0000-00-00")
                    .Cells(j, 1).Value = pa_chart
                    .Cells(j, 2).Value = pa_suname
                    .Cells(j, 3).Value = pa_jumin
                    ' Tints the column that the user edits.
                    .Cells(j, 3).BackColor = Color.FromArgb(223, 234, 215)
                    ' "0" shows blank, "1" shows ○, and any other value shows △.
                    If pa_jiyeok = "1" Then
                        .Cells(j, 4).Value = "○"
                    ElseIf pa_jiyeok = "0" Then
                        .Cells(j, 4).Value = ""
                    Else
                        .Cells(j, 4).Value = "△"
                    End If
                    ' The "#,###" mask shows 12345 as "12,345" and zero as blank.
                    .Cells(j, 5).Value = Format(Val(pa_sunap), "#,###")
                    .Cells(j, 6).Value = Format(Val(pa_bigup), "#,###")

                    .Cells(j, 7).Value = 0

                    ' ErrorSave reads pa_no from column 8; the delete handlers read it by the
                    ' "payno" column name.
                    .Cells(j, 8).Value = PayNo

                    j += 1
                Else
                    Row -= 1
                    .RowCount = Row
                End If

            Next

            .SetActiveCell(0, 3)
        End With

        RecError.Dispose()
        RecError = Nothing


    End Sub

    Private Sub sprError_DialogKey(sender As Object, e As DialogKeyEventArgs) Handles sprError.DialogKey
        Dim Row As Integer
        Dim Col As Integer
        With sprError.ActiveSheet
            Row = .ActiveRowIndex
            Col = .ActiveColumnIndex

            Select Case e.KeyCode
                Case Keys.Enter
                    ' On Enter in column 3, the value must be numeric and exactly 13 characters. A
                    ' failing value is cleared and the cursor stays put; otherwise it moves one
                    ' row down. Other columns and keys get no handling here.
                    If Col = 3 Then
                        If IsNumeric(.Cells(Row, 3).Value) = False Then
                            Msg("숫자로만 입력하여 주십시오.", MessageBoxButtons.OK, 1, "")
                            .Cells(Row, 3).Value = ""
                            .SetActiveCell(Row, 3)
                            Exit Sub
                        End If

                        If Len(.Cells(Row, 3).Value) <> 13 Then
                            Msg("주민번호는 13자리입니다. 다시 확인해 주십시오.", MessageBoxButtons.OK, 1, "")
                            .Cells(Row, 3).Value = ""
                            .SetActiveCell(Row, 3)
                            Exit Sub
                        End If

                        .SetActiveCell(Row + 1, 3)
                    End If
            End Select

        End With
    End Sub

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        ErrorSave()
    End Sub

    Private Sub ErrorSave()
        '-------------------------------------------------------------------
        ' 오류 Save
        '-------------------------------------------------------------------
        Dim SQL As String = ""
        Dim Row As Integer
        Dim pa_ymd, pa_chart, pa_jumin, pa_enctype As String
        Dim PayNo As Double

        With sprError.Sheets(0)
            ' An empty grid saves nothing and shows no message.
            If .RowCount = 0 Then Exit Sub

            For Row = 0 To .RowCount - 1
                ' The displayed date and resident number pass through NumericConcat before going
                ' into the SET and WHERE clauses.
                pa_ymd = NumericConcat(.Cells(Row, 0).Value)
                pa_chart = Trim(.Cells(Row, 1).Value)
                pa_jumin = NumericConcat(.Cells(Row, 3).Value)

                PayNo = 0
                If IsNumeric(PayNo) Then PayNo = CDbl(.Cells(Row, 8).Value)

                ' pa_etc4 becomes "1" when IsJuminNum rejects the number and empty when it accepts
                ' it, which ties into the pa_etc4 filter in ErrorLoad.
                If IsJuminNum(pa_jumin) = False Then
                    pa_enctype = "1"
                Else
                    pa_enctype = ""
                End If

                ' Each row gets its own UPDATE, matched on date, chart and pa_no together; the
                ' confirmation appears once, after the loop.
                SQL = " UPDATE payadded SET "
                SQL += " pa_jumin = " & Encryptsql(pa_jumin) & ", "
                SQL += " pa_etc4 = '" & pa_enctype & "' "
                SQL += " WHERE pa_ymd = '" & SqlText(pa_ymd) & "' "
                SQL += " AND pa_chart = '" & SqlText(pa_chart) & "' "
                SQL += " AND pa_no = '" & PayNo & "' "

                My_EXECUTE(myCon, SQL, WSREC.DBDir)

            Next
        End With

        Msg("저장되었습니다.", MessageBoxButtons.OK, 1, "")
    End Sub

    Private Sub BtnPrintSet_Click(sender As Object, e As EventArgs) Handles BtnPrintSet.Click
        Dim dlg As New PrintDialog()

        dlg.UseEXDialog = True

        ' The previous choice pre-fills the dialog, and accepting it prints at once.
        dlg.PrinterSettings = printsetting

        If dlg.ShowDialog() = DialogResult.OK Then
            printsetting = dlg.PrinterSettings
            errPrint()
        End If
    End Sub

    Private Sub BtnPrint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click
        errPrint()
    End Sub

    Private Sub errPrint()

        Dim ptf As New PrintInfo '출력 할 때 옵션설정
        Dim ptm As New PrintMargin


        Dim MyRD As String
        MyRD = Format(Date.Now, "yyyyMMdd")

        If sprError.Sheets(0).RowCount = 0 Then
            Msg("출력할 자료가 없습니다.", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        If Msg("에러리스트를 출력하시겠습니까?", MessageBoxButtons.YesNo, 1, "") = DialogResult.No Then Exit Sub

        Dim oddtital As String
        oddtital = "에러리스트"

        ' Splits the yyyyMMdd string into year, month and day, separated by " - ".
        Dim rightprintstr As String = "출력일자 : " & Strings.Left(MyRD, 4) & " - " & Mid(MyRD, 5, 2) & " - " & Mid(MyRD, 7)

        ' FarPoint header codes: /fn font name, /fz size, /fb /fi /fu /fk bold, italic, underline
        ' and strikeout, /fs saves the font under a number. In the header, /f1 and /f2 recall
        ' those fonts, /l /c /r align, /p is the page number and /n is a new line.
        Dim fontstr1 = "/fn""돋움""/fz""22""/fb1/fi0/fu1/fk0/fs1"
        Dim fontstr2 = "/fn""돋움""/fz""10""/fb0/fi0/fu0/fk0/fs2"

        Dim ODDHeader As String = "/f1/c" & fontstr1 & oddtital & "/n/n"
        ODDHeader = ODDHeader & "/f2/l" & fontstr2 & rightprintstr & "/f2/c/f2/r#Page : /p/n"

        With sprError.Sheets(0).PrintInfo
            .Header = ODDHeader
            .Margin.Left = 10
            .Margin.Right = 10
            .Margin.Top = 20
            .Margin.Bottom = 20
            .Orientation = FarPoint.Win.Spread.PrintOrientation.Portrait
            .Centering = Centering.Horizontal
            .Preview = True
            ' The printer and paper size apply only after a choice through BtnPrintSet.
            If printsetting IsNot Nothing Then
                .Printer = printsetting.PrinterName
                .PaperSize = printsetting.DefaultPageSettings.PaperSize
            End If

            Dim r As SmartPrintRulesCollection = New SmartPrintRulesCollection
            ' Scales from 1 down to 0.6 in 0.01 steps to fit one page wide; 1000 pages tall leaves
            ' the length practically open.
            r.Add(New ScaleRule(ResetOption.Current, 1, 0.6, 0.01))
            .SmartPrintRules = r

            .SmartPrintPagesWide = 1
            .SmartPrintPagesTall = 1000
            .UseSmartPrint = True
        End With
        sprError.SafePrint(sprError, 0)

    End Sub

    ''' <summary>
    ''' Leaves without calling ReCount.
    ''' </summary>
    Private Sub btnExitNomore_Click(sender As Object, e As EventArgs) Handles btnExitNomore.Click
        NoCounting = True
        Me.Dispose()
    End Sub

    Private Sub frmPayError_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Runs after every close, including BtnClose, so NoCounting ends True on that path too.
        NoCounting = True
        Me.Dispose()
    End Sub

    Private Sub sprError_CellClick(sender As Object, e As CellClickEventArgs) Handles sprError.CellClick
        With sprError.Sheets(0)
            If e.ColumnHeader = True Then
                ' Columns are found by header label. The first click on either column sorts
                ' descending and the next ascending, with one flag for both.
                If e.Column = .Columns("차트번호").Index Then
                    If Sortdesc = False Then
                        .SortRows(.Columns("차트번호").Index, False, False)
                        Sortdesc = True
                    Else
                        .SortRows(.Columns("차트번호").Index, True, False)
                        Sortdesc = False
                    End If
                ElseIf e.Column = .Columns("수납일자").Index Then
                    If Sortdesc = False Then
                        .SortRows(.Columns("수납일자").Index, False, False)
                        Sortdesc = True
                    Else
                        .SortRows(.Columns("수납일자").Index, True, False)
                        Sortdesc = False
                    End If
                End If
            End If
        End With
    End Sub

    Private Sub 삭제ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 삭제ToolStripMenuItem.Click
        With sprError.ActiveSheet
            Dim xPayNo As Double

            ' A multi-row selection deletes every selected row; otherwise only the active row is
            ' deleted.
            If IsBlockedSpread(sprError, 0) Then
                If Msg("선택된 자료들을 전부 삭제하시겠습니까?", MessageBoxButtons.YesNo, 1, "") = DialogResult.Yes Then
                    MultiBlockDelete()
                    Msg("삭제되었습니다.", MessageBoxButtons.OK, 1, "")
                End If
            Else
                xPayNo = CellX(sprError.ActiveSheet, .ActiveRowIndex, "payno").Value                   'PayNo

                If Msg(CellX(sprError.ActiveSheet, .ActiveRowIndex, "수납일자").Value & "의 자료를 삭제하시겠습니까?", MessageBoxButtons.YesNo, 1, "") = DialogResult.Yes Then
                    DeletePayAdded(xPayNo)
                    Msg("삭제되었습니다.", MessageBoxButtons.OK, 1, "")
                End If
            End If

            ' Rebuilds the same parameters as Load; the list is reloaded from the database even
            ' when the user answers No.
            Dim SaupNO As String = Strings.Left(frmPaySubmit.cmbSaup.Text, 12)
            SaupNO = Replace(SaupNO, "-", "")

            Dim YoyangNO As String = Mid(frmPaySubmit.cmbSaup.Text, 16, 8)

            Dim Symd As String = Replace(frmPaySubmit.StartDatePicker.Value, "-", "")
            Dim Eymd As String = Replace(frmPaySubmit.EndDatePicker.Value, "-", "")

            ErrorLoad(Symd, Eymd, "", SaupNO, YoyangNO)
        End With
    End Sub

    Private Sub DeletePayAdded(Auto As Double)
        ' Parameterised delete; @Auto binds to the Auto property of the anonymous object.
        Dim SQL As String = " DELETE FROM payadded WHERE pa_no = @Auto "
        DpExecute(myCon, SQL, New With {.Auto = Auto}, "cs2002")
    End Sub

    Private Sub MultiBlockDelete()
        With sprError.ActiveSheet
            Dim xPayNo As Double
            Dim BlockedRows As List(Of Integer) = New List(Of Integer)

            BlockedRows = Get_BlockedRowList(sprError.ActiveSheet)

            For Each Rows In BlockedRows
                xPayNo = CellX(sprError.ActiveSheet, Rows, "payno").Value                   'PayNo
                DeletePayAdded(xPayNo)
            Next

        End With
    End Sub

    Private Function Get_BlockedRowList(Sv As SheetView) As List(Of Integer)
        Get_BlockedRowList = New List(Of Integer)

        With Sv
            ' Scans up to the last row holding data and counts a row when its cell in the active
            ' column is selected, so a block must include the active column.
            For I = 0 To .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
                If .IsSelected(I, .ActiveColumnIndex) Then
                    Get_BlockedRowList.Add(I)
                End If
            Next
        End With

    End Function

    Private Sub 전체삭제ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 전체삭제ToolStripMenuItem.Click
        With sprError.ActiveSheet
            Dim xPayNo As Double

            If Msg("자료를 모두 삭제하시겠습니까?", MessageBoxButtons.YesNo, 1, "") = DialogResult.Yes Then
                With sprError.ActiveSheet

                    ' Deletes every grid row by its payno, then empties the grid without querying
                    ' again.
                    For I = 0 To .RowCount - 1
                        xPayNo = CellX(sprError.ActiveSheet, I, "payno").Value
                        DeletePayAdded(xPayNo)
                    Next

                    Msg("삭제되었습니다.", MessageBoxButtons.OK, 1, "")

                    .RowCount = 0
                End With
            End If
        End With

    End Sub
End Class
