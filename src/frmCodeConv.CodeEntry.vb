' Handles code entry for two conversion grids, sprYs and sprSk, each pairing a 구코드 and a 신코드
' column with the matching 전 and 후 column groups. A code typed and confirmed with Enter, or picked
' through a search dialog, is looked up and its details are written into the group of the column
' it came from. The Ys grid uses the late-bound clsCalculate from cspCalculate.dll. The Sk grid
' queries the sk or hsk table directly. All lookups share the form's state: optHanbang picks the
' variant or table, dtpSymd supplies the yyyyMMdd reference date, and myCon with WSREC carries the
' connection. Checking chkSutak refills sprYs from a ys/jk query.
Imports pelnodexModCommon
Imports pelnodexCalculateStructure.clsCalculateStructure
Imports MySql.Data.MySqlClient
Partial Public Class frmCodeConv
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Loads the search class from cspSeek.dll by reflection and calls it late-bound. A non-blank
    ''' sCode is split into a chart and a second part, so "1234567801" gives chart "12345678" and
    ''' "01".
    ''' </summary>
    Private Sub injukSeek(Optional ByVal seekGubun As String = "수진자명", Optional ByVal sCode As String = "")
        Dim fr As Object
        Dim Chart As String

        fr = DllReflection("cspSeek.dll", "clsSeek")

        fr.InjukSearch(WSREC, myCon, seekGubun, sCode)
        If Trim(sCode) <> "" Then
            Chart = Format(dtpSymd.Value, "yyyyMMdd")
            injukLoad(Strings.Left(sCode, 8), Mid(sCode, 9, 2), Chart)
        End If

    End Sub

    ''' <summary>
    ''' Only Chart is used in the query. When wj has no matching row it returns False and leaves
    ''' both text boxes as they were. Otherwise it fills them from the first row.
    ''' </summary>
    Private Function injukLoad(ByVal Chart As String, ByVal Yuhyung As String, ByVal Ymd As String) As Boolean
        Dim TempTable As DataTable = Nothing

        Dim SqlStr As String

        SqlStr = " SELECT * FROM wj "
        SqlStr = SqlStr & " WHERE wj_chart = '" & MySqlHelper.EscapeString(Chart) & "' "
        TempTable = My_SELECT(myCon, SqlStr, WSREC.DBDir)

        If TempTable.Rows.Count = 0 Then
            TempTable.Dispose()
            TempTable = Nothing
            Return False
        End If
        txtChart.Text = Chart
        ' Appending "" turns a DBNull column into an empty string, so Trim never receives DBNull.
        txtSuname.Text = Trim(TempTable.Rows(0)("wj_suname") & "")

        TempTable.Dispose()
        TempTable = Nothing

        Return True

    End Function

    Private Sub tabCodeConv_SelectedTabChanged(sender As Object, e As DevComponents.DotNetBar.SuperTabStripSelectedTabChangedEventArgs) Handles tabCodeConv.SelectedTabChanged
        ' Only indexes 0 and 1 change chkSutak. Any other index leaves its visibility as it was.
        Select Case tabCodeConv.SelectedTabIndex
            Case 0
                chkSutak.Visible = True
            Case 1
                chkSutak.Visible = False
        End Select
    End Sub

    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Only the two button columns start a lookup. ysSeek writes into the column just left of the
    ''' clicked button, so each button column must sit right after its code column.
    ''' </summary>
    Private Sub sprYs_ButtonClicked(sender As Object, e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprYs.ButtonClicked
        With sprYs.ActiveSheet
            If e.Column = .Columns("버튼_전").Index _
                OrElse e.Column = .Columns("버튼_후").Index Then
                ysSeek(e.Row, e.Column)
            End If
        End With
    End Sub

    Private Sub ysSeek(ByVal Row As Integer, ByVal sCol As Integer)
        Dim fr As Object
        Dim Gubun As String = "Y"
        Dim Code As String = ""

        ' Gubun is "H" when optHanbang is checked and "Y" otherwise. It is passed to the search so
        ' it matches the variant ysCodeInsert will read.
        If optHanbang.Checked Then
            Gubun = "H"
        End If

        fr = DllReflection("cspSeek.dll", "clsSeek")

        ' Code is a local variable, so a ByRef parameter on the late-bound YsSearch can hand back
        ' the chosen code. A blank result skips the insert.
        fr.YsSearch(WSREC, myCon, "명칭", "", Code, Gubun)
        If Trim(Code) <> "" Then
            ysCodeInsert(Code, Row, sCol - 1)
        End If

    End Sub

    Private Sub sprYs_DialogKey(sender As Object, e As FarPoint.Win.Spread.DialogKeyEventArgs) Handles sprYs.DialogKey
        With sprYs.ActiveSheet
            Select Case e.KeyCode
                Case Keys.Enter
                    KeyEnterProc_Ys(.ActiveRowIndex, .ActiveColumnIndex)
                Case Keys.Delete
                    ' RemoveRows shrinks the sheet by one row. Resetting RowCount restores the
                    ' fixed 99999 rows, so entry space never runs out after deletions.
                    .RemoveRows(.ActiveRowIndex, 1)
                    .RowCount = 99999
            End Select
        End With
    End Sub

    Private Sub sprYs_KeyDown(sender As Object, e As KeyEventArgs) Handles sprYs.KeyDown
        With sprYs.ActiveSheet
            Select Case e.KeyCode
                Case Keys.Enter
                    ' KeyDown and DialogKey both route Enter to the same handler, so either path
                    ' validates and moves the cursor identically.
                    KeyEnterProc_Ys(.ActiveRowIndex, .ActiveColumnIndex)
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Validates or moves on Enter according to the column layout. A code cell is looked up and
    ''' cleared on failure, or the cursor jumps three columns right on success. A button cell jumps
    ''' two columns. Cells from 약수가명칭 to 일투 advance one column. 위탁기관_전 jumps to 신코드 on the same row,
    ''' and 위탁기관_후 starts the next row at column 0.
    ''' </summary>
    Private Sub KeyEnterProc_Ys(ByVal row As Integer, ByVal col As Integer)

        Dim ochk As Boolean
        Dim skCode As String

        With sprYs.ActiveSheet

            Select Case col
                Case .Columns("구코드").Index, .Columns("신코드").Index
                    ' The typed text goes through NumFormat before the lookup. A result that is
                    ' still blank is ignored, leaving the cell untouched.
                    skCode = NumFormat(.Cells(row, col).Text)
                    If Trim(skCode) <> "" Then
                        ochk = ysCodeInsert(skCode, row, col)
                        If Not ochk Then
                            .Cells(row, col).Text = ""
                        Else
                            .SetActiveCell(row, col + 3)
                        End If
                    End If
                Case .Columns("버튼_전").Index, .Columns("버튼_후").Index
                    .SetActiveCell(row, col + 2)

                ' These are index ranges, so each group's columns from 약수가명칭 to 일투 must be
                ' contiguous and in that order.
                Case .Columns("약수가명칭_전").Index To .Columns("일투_전").Index, _
                     .Columns("약수가명칭_후").Index To .Columns("일투_후").Index
                    .SetActiveCell(row, col + 1)

                Case .Columns("위탁기관_전").Index
                    .SetActiveCell(row, .Columns("신코드").Index)

                Case .Columns("위탁기관_후").Index
                    .SetActiveCell(row + 1, 0)

            End Select
        End With

    End Sub

    ''' <summary>
    ''' Returns False without touching the grid when the wysRecord has a non-empty ReadResult. On
    ''' success it writes the code and five detail fields. Any column other than 구코드 is treated as
    ''' the 후 group; for example, sCol equal to the 신코드 index gives Jeonhu "후", so the 후 columns are
    ''' filled.
    ''' </summary>
    Private Function ysCodeInsert(ByVal ysCode As String, ByVal Row As Integer, ByVal sCol As Integer) As Boolean
        Dim fr As Object
        Dim Ymd As String
        Dim hangbang As Boolean = False
        Dim myRet As wysRecord

        fr = DllReflection("cspCalculate.dll", "clsCalculate")
        If optHanbang.Checked Then
            hangbang = True
        End If
        Ymd = Format(dtpSymd.Value, "yyyyMMdd")

        ' optHanbang selects ysReadFromCodeH or ysReadFromCode. Both receive the same code, date
        ' and "04" argument.
        If hangbang = True Then
            myRet = fr.ysReadFromCodeH(ysCode, Ymd, "04")
        Else
            myRet = fr.ysReadFromCode(ysCode, Ymd, "04")
        End If


        If Trim(myRet.ReadResult) <> "" Then
            Return False
        Else

            With sprYs.ActiveSheet
                Dim Jeonhu As String = If(sCol = .Columns("구코드").Index, "전", "후")
                ' The code cell is rewritten with myRet.Code rather than the typed text.
                .Cells(Row, sCol).Text = myRet.Code
                .Cells(Row, .Columns($"약수가명칭_{Jeonhu}").Index).Text = myRet.korMyung
                .Cells(Row, .Columns($"항_{Jeonhu}").Index).Text = myRet.hCode
                .Cells(Row, .Columns($"목_{Jeonhu}").Index).Text = myRet.mCode
                .Cells(Row, .Columns($"약구_{Jeonhu}").Index).Text = myRet.Yakgu
                .Cells(Row, .Columns($"가산_{Jeonhu}").Index).Text = myRet.Gasan
            End With

            fr = Nothing
        End If

        Return True

    End Function

    ''' <summary>
    ''' Mirrors sprYs. skSeek also writes into the column just left of the clicked button.
    ''' </summary>
    Private Sub sprSk_ButtonClicked(sender As Object, e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprSk.ButtonClicked
        With sprSk.ActiveSheet
            If e.Column = .Columns("버튼_전").Index _
               OrElse e.Column = .Columns("버튼_후").Index Then
                skSeek(e.Row, e.Column)
            End If
        End With
    End Sub

    Private Sub skSeek(ByVal Row As Integer, ByVal sCol As Integer)
        Dim fr As Object
        Dim Gubun As String = "Y"
        Dim Code As String = ""
        Dim myName As String = ""
        Dim Ymd As String

        If optHanbang.Checked Then
            Gubun = "H"
        End If
        Ymd = Format(dtpSymd.Value, "yyyyMMdd")

        fr = DllReflection("cspSeek.dll", "clsSeek")

        ' Unlike the Ys search, the reference date is passed in, and Code and myName are local
        ' variables the late-bound call can fill.
        fr.skSearch(WSREC, myCon, Gubun, Code, myName, "명칭", Ymd)

        If Trim(Code) <> "" Then
            skCodeInsert(Code, Row, sCol - 1)
        End If

    End Sub

    Private Function GetSanghaeList() As List(Of String)
        ' wegu is "2" when optWe is checked and "1" otherwise. It selects which list clsCommon
        ' returns.
        Dim wegu = If(optWe.Checked, "2", "1")
        Dim m As List(Of String)

        m = clsCommon.GetSanghaeList(wegu, "07")

        Return m
    End Function
    ''' <summary>
    ''' A right-click on a 상 column header applies one chosen code to many rows. A left-click on a
    ''' 과목 or 상 cell sets up that cell's combo. Right-clicks on other headers and clicks on other
    ''' columns do nothing.
    ''' </summary>
    Private Sub sprSk_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprSk.CellClick
        Dim RowList As List(Of Integer)
        Dim rowVisit As Integer

        With sprSk.Sheets(0)
            If e.ColumnHeader Then
                Select Case e.Button
                    Case MouseButtons.Right
                        Select Case e.Column
                            Case .Columns("상_전").Index, .Columns("상_후").Index
                                ' Exit Select leaves only the innermost Select Case, skipping the
                                ' bulk apply on an empty sheet.
                                If .RowCount = 0 Then Exit Select
                                Dim m As List(Of String)
                                m = GetSanghaeList()
                                ' Each entry is keyed by its first character, so an entry starting
                                ' with "3" gets key "3". ToDictionary throws when two entries
                                ' share a first character, so the list needs distinct leading
                                ' characters.
                                Dim m1 = m.ToDictionary(Function(x) Strings.Left(x, 1), Function(x) x)
                                Dim myretCode As String
                                myretCode = myDialog.ShowList("일괄적용할 상해외인 코드를 선택하세요.", m1, New Size(320, 282))
                                ' Only the rows that GetRowList returns for the two code columns
                                ' receive the chosen value, written to the clicked column's cells.
                                RowList = GetRowList(sprSk.Sheets(0), {.Columns("구코드").Index, .Columns("신코드").Index})
                                If RowList.Count <> 0 Then
                                    For Each rowVisit In RowList
                                        .Cells(rowVisit, e.Column).Value = myretCode
                                    Next
                                End If
                        End Select

                End Select
            Else
                Select Case e.Button
                    Case MouseButtons.Left
                        Select Case e.Column
                            Case .Columns("과목_전").Index, .Columns("과목_후").Index
                                kwamokComboSet(e.Row, e.Column)

                            Case .Columns("상_전").Index, .Columns("상_후").Index
                                SanghaeComboSet(e.Row, e.Column)

                        End Select
                End Select
            End If
        End With

    End Sub

    ''' <summary>
    ''' Same navigation scheme as the Ys grid, but the raw cell text is passed on because
    ''' skCodeInsert strips the dots itself. 과목_후 ends the row and moves to column 0 of the next
    ''' one.
    ''' </summary>
    Private Sub KeyEnterProc_Sk(ByVal row As Integer, ByVal col As Integer)

        Dim ochk As Boolean
        Dim skCode As String

        With sprSk.ActiveSheet
            Select Case col
                Case .Columns("구코드").Index, .Columns("신코드").Index
                    skCode = .Cells(row, col).Text
                    If Trim(skCode) <> "" Then
                        ochk = skCodeInsert(skCode, row, col)
                        If Not ochk Then
                            .Cells(row, col).Text = ""
                        Else
                            .SetActiveCell(row, col + 3)
                        End If
                    End If
                Case .Columns("버튼_전").Index, .Columns("버튼_후").Index
                    .SetActiveCell(row, col + 2)

                Case .Columns("상병명칭_전").Index, .Columns("상병명칭_후").Index
                    .SetActiveCell(row, col + 1)

                Case .Columns("과목_전").Index
                    .SetActiveCell(row, col + 1)

                Case .Columns("과목_후").Index
                    .SetActiveCell(row + 1, 0)
            End Select
        End With

    End Sub

    Private Sub sprSk_DialogKey(sender As Object, e As FarPoint.Win.Spread.DialogKeyEventArgs) Handles sprSk.DialogKey
        With sprSk.ActiveSheet
            Select Case e.KeyCode
                Case Keys.Enter
                    ' Only Enter is routed here. Row removal is handled on sprYs alone.
                    KeyEnterProc_Sk(.ActiveRowIndex, .ActiveColumnIndex)
            End Select
        End With
    End Sub

    Private Sub sprSk_KeyDown(sender As Object, e As KeyEventArgs) Handles sprSk.KeyDown
        With sprSk.ActiveSheet
            Select Case e.KeyCode
                Case Keys.Enter
                    KeyEnterProc_Sk(.ActiveRowIndex, .ActiveColumnIndex)
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Dots are removed first, so "A01.2" becomes "A012". That dotless form is both looked up and
    ''' written back into the code cell. On a failed lookup the grid is left unchanged and False is
    ''' returned.
    ''' </summary>
    Private Function skCodeInsert(ByVal skCode As String, ByVal Row As Integer, ByVal sCol As Integer) As Boolean

        Dim tableGubun, Ymd As String
        Dim skName As String = ""

        skCode = Replace(skCode, ".", "")

        ' The table name comes only from these two literals, which is why skNameSeek can splice
        ' skTbl into the SQL unescaped.
        tableGubun = "sk"
        If optHanbang.Checked Then
            tableGubun = "hsk"
        End If

        Ymd = Format(dtpSymd.Value, "yyyyMMdd")

        If Not skNameSeek(skCode, Ymd, tableGubun, skName) Then
            Return False
        End If

        With sprSk.ActiveSheet
            Dim Jeonhu As String = If(sCol = .Columns("구코드").Index, "전", "후")
            .Cells(Row, sCol).Text = skCode
            .Cells(Row, .Columns($"상병명칭_{Jeonhu}").Index).Text = skName

        End With


        Return True

    End Function

    ''' <summary>
    ''' Returns through the function name. skName is assigned only when a row is found. Ordering by
    ''' sk_ymd descending makes row 0 the newest entry dated on or before Ymd; for example, entries
    ''' dated 20200101 and 20230101 with Ymd 20210615 yield the 20200101 name.
    ''' </summary>
    Private Function skNameSeek(ByVal skCode As String, ByVal Ymd As String, ByVal skTbl As String, ByRef skName As String) As Boolean

        Dim TempTable As DataTable = Nothing

        Dim SqlStr As String

        SqlStr = " SELECT * FROM " & skTbl & " "
        SqlStr = SqlStr & " WHERE sk_code = '" & MySqlHelper.EscapeString(skCode) & "' "
        ' Fixed-width yyyyMMdd strings compare as text in the same order as dates, so the string
        ' comparison works.
        SqlStr = SqlStr & " AND sk_ymd <= '" & MySqlHelper.EscapeString(Ymd) & "' "
        SqlStr = SqlStr & " ORDER BY sk_ymd DESC  "
        TempTable = My_SELECT(myCon, SqlStr, WSREC.DBDir)

        If TempTable.Rows.Count = 0 Then
            skNameSeek = False
        Else
            skName = Trim(TempTable.Rows(0)("sk_kormyung") & "")
            skNameSeek = True
        End If
        TempTable.Dispose()
        TempTable = Nothing

    End Function

    Private Sub chkSutak_CheckedChanged(sender As Object, e As EventArgs) Handles chkSutak.CheckedChanged

        ' Only checking triggers a load. Unchecking leaves the grid contents in place.
        If chkSutak.Checked = True Then
            Dim Ymd As String = Format(dtpSymd.Value, "yyyyMMdd")

            ' The buttons stay disabled while sutakLoading runs, because its loop calls DoEvents
            ' and would otherwise accept clicks mid-load.
            buttonEnabled(False)
            sutakLoading(Ymd)
            buttonEnabled(True)
        End If


    End Sub

    Private Function maxSutakGubunSeek() As String

        Dim TempTable As DataTable = Nothing
        Dim SqlStr As String
        Dim dpCode As String

        ' MAX without GROUP BY always yields one row, NULL when nothing matches. So an empty dp
        ' comes back as "" through the & "" step, not through the zero-row branch.
        SqlStr = " SELECT MAX(dp_code) AS dpcode FROM dp "
        SqlStr = SqlStr & " WHERE dp_gubun = '01' "
        TempTable = My_SELECT(myCon, SqlStr, WSREC.DBDir)

        If TempTable.Rows.Count < 1 Then
            dpCode = ""
        Else
            dpCode = Trim(TempTable.Rows(0)("dpcode") & "")
        End If

        TempTable.Dispose()
        TempTable = Nothing

        Return dpCode
    End Function

    ''' <summary>
    ''' Wipes sprYs by dropping to 0 rows, then restores 99999 empty rows. It fills one row per
    ''' qualifying ys code, writing the same code and name into both groups. The 후 side gets 일투
    ''' "1.1" and the dp code from maxSutakGubunSeek. When the query returns nothing, the grid is
    ''' left empty.
    ''' </summary>
    Private Sub sutakLoading(ByVal Ymd As String)
        Dim TempTable As DataTable = Nothing

        With sprYs.ActiveSheet
            .RowCount = 0
            .RowCount = 99999
        End With

        Dim SqlStr As String
        Dim mCode, mMyung As String
        Dim mSutakGu, mIlto As String
        Dim mHmCode, mYakgu, mBogasan As String
        Dim cntControl As Integer

        Dim sGiguan As String = maxSutakGubunSeek()

        SqlStr = " SELECT * FROM ys a, jk b "
        SqlStr = SqlStr & " WHERE ys_code = jk_code "
        SqlStr = SqlStr & " AND ys_sutakgu > '00' "
        SqlStr = SqlStr & " AND ys_hmcode LIKE '09%' "
        ' Keeps codes with a blank ys_jungji or one later than the reference date.
        SqlStr = SqlStr & " AND ( ys_jungji = ''  OR ys_jungji > '" & Ymd & "' )"
        ' The correlated subquery joins each ys code to its newest jk row dated on or before Ymd,
        ' so exactly one price row per code is used.
        SqlStr = SqlStr & " AND jk_ymd = ( SELECT MAX(jk_ymd) FROM cs2002.jk c WHERE c.jk_code = a.ys_code and c.jk_ymd <= '" & Ymd & "' )"
        SqlStr = SqlStr & " AND jk_bogasan = '1' "
        SqlStr = SqlStr & " ORDER BY ys_code ASC "

        TempTable = My_SELECT(myCon, SqlStr, WSREC.DBDir)

        If TempTable.Rows.Count = 0 Then
            TempTable.Dispose()
            TempTable = Nothing
            Return
        End If

        ' Starting at -1 makes the first increment write row 0.
        cntControl = -1

        With sprYs.ActiveSheet
            For Each tempR As DataRow In TempTable.Rows
                Application.DoEvents()
                mCode = Trim(tempR("ys_code") & "")
                mMyung = Trim(tempR("jk_kormyung") & "")
                mSutakGu = Trim(tempR("ys_sutakgu") & "")
                mIlto = myVal(Trim(tempR("ys_ilto") & ""))
                mHmCode = Trim(tempR("ys_hmcode") & "")
                mYakgu = Trim(tempR("ys_yakgu") & "")
                mBogasan = Trim(tempR("jk_bogasan") & "")

                cntControl = cntControl + 1

                .Cells(cntControl, .Columns("구코드").Index).Text = mCode

                .Cells(cntControl, .Columns("약수가명칭_전").Index).Text = mMyung
                ' ys_hmcode is split by position. For example, "0912" gives 항 "09" and 목 "12", the
                ' first two characters and the next two.
                .Cells(cntControl, .Columns("항_전").Index).Text = Strings.Left(mHmCode, 2)
                .Cells(cntControl, .Columns("목_전").Index).Text = Mid(mHmCode, 3, 2)
                .Cells(cntControl, .Columns("약구_전").Index).Text = mYakgu
                .Cells(cntControl, .Columns("가산_전").Index).Text = mBogasan

                .Cells(cntControl, .Columns("신코드").Index).Text = mCode

                .Cells(cntControl, .Columns("약수가명칭_후").Index).Text = mMyung
                .Cells(cntControl, .Columns("일투_후").Index).Text = "1.1"
                .Cells(cntControl, .Columns("위탁기관_후").Index).Text = sGiguan
                .Cells(cntControl, .Columns("항_후").Index).Text = Strings.Left(mHmCode, 2)
                .Cells(cntControl, .Columns("목_후").Index).Text = Mid(mHmCode, 3, 2)
                .Cells(cntControl, .Columns("약구_후").Index).Text = mYakgu
                .Cells(cntControl, .Columns("가산_후").Index).Text = mBogasan

            Next
        End With

        TempTable.Dispose()
        TempTable = Nothing

    End Sub


End Class
