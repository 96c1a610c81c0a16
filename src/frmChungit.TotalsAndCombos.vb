' Fills a three-sheet totals grid from counter arrays and builds per-cell dropdown lists for the
' claim grid sprChung, with a few lookup checks and focus handlers alongside. Each lookup builds
' SQL text, sends it through My_SELECT with the shared myCon connection and WSREC.DBDir, and
' disposes the returned DataTable once it has been read. The dropdown builders collect one string
' per result row into an array and assign it as a ComboBoxCellType to a single cell. A left click
' on a sprChung column chooses which builder runs, so each list is rebuilt for the clicked row
' every time.
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread
Imports DevComponents.DotNetBar
Imports ConvenientLib
Imports pelnodexModCommon.modCommon

Partial Public Class frmChungit
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Writes the counters from Total into sprTotal as text, then adds up the written cells to fill
    ''' each row-total column.
    ''' </summary>
    Private Sub TotalSetting()
        Dim i As Integer = 0
        Dim Row_Sum As Long, Row_Man As Long, Row_Dang As Long

        ' When WSREC.HanbangYn is False, row 1 is hidden on all three sheets; the row is still
        ' filled below, so totals are unaffected.
        If WSREC.HanbangYn = False Then
            For i = 0 To 2
                sprTotal.Sheets(i).Rows(1).Visible = False
            Next
        End If
        Row_Sum = 0
        Row_Man = 0
        Row_Dang = 0

        ' Sheets 0 and 1 use rows 0 and 1 for the two counter arrays, row 2 for their per-column
        ' sum, columns 0 to 5 for the six slots, and column 6 for the row total.
        With sprTotal.Sheets(0)
            For i = 0 To 5
                .Cells(0, i).Value = Str(Total.ib_yang_cnt(i))
                .Cells(1, i).Value = Str(Total.ib_han_cnt(i))
                .Cells(2, i).Value = Str(Total.ib_yang_cnt(i) + Total.ib_han_cnt(i))
                ' Totals are re-read from the cells rather than the arrays; Str adds a leading
                ' space for non-negative numbers and Int still parses it, so yang counts
                ' 1,2,0,0,0,3 give " 6" in column 6.
                Row_Sum = Row_Sum + Int(.Cells(0, i).Value)
                Row_Man = Row_Man + Int(.Cells(1, i).Value)
                Row_Dang = Row_Dang + Int(.Cells(2, i).Value)
            Next
            .Cells(0, 6).Value = Str(Row_Sum)
            .Cells(1, 6).Value = Str(Row_Man)
            .Cells(2, 6).Value = Str(Row_Dang)
        End With

        Row_Sum = 0
        Row_Man = 0
        Row_Dang = 0

        ' Same layout as sheet 0, fed from the hyup counter pair.
        With sprTotal.Sheets(1)
            For i = 0 To 5
                .Cells(0, i).Value = Str(Total.hyup_yang_cnt(i))
                .Cells(1, i).Value = Str(Total.hyup_han_cnt(i))
                .Cells(2, i).Value = Str(Total.hyup_yang_cnt(i) + Total.hyup_han_cnt(i))
                Row_Sum = Row_Sum + Int(.Cells(0, i).Value)
                Row_Man = Row_Man + Int(.Cells(1, i).Value)
                Row_Dang = Row_Dang + Int(.Cells(2, i).Value)
            Next
            .Cells(0, 6).Value = Str(Row_Sum)
            .Cells(1, 6).Value = Str(Row_Man)
            .Cells(2, 6).Value = Str(Row_Dang)
        End With

        Row_Sum = 0
        Row_Man = 0
        Row_Dang = 0

        ' Sheet 2 holds three groups of three columns: 0 to 2 for jang, 3 to 5 for teuk, 6 to 8
        ' for jea. Row 0 holds the yang count only and row 1 holds yang plus han.
        With sprTotal.Sheets(2)
            For i = 0 To 2
                .Cells(0, i).Value = Str(Total.jang_yang_cnt(i))
                .Cells(1, i).Value = Str(Total.jang_yang_cnt(i) + Total.jang_han_cnt(i))
                .Cells(0, i + 3).Value = Str(Total.teuk_yang_cnt(i))
                .Cells(1, i + 3).Value = Str(Total.teuk_yang_cnt(i) + Total.teuk_han_cnt(i))
                .Cells(0, i + 6).Value = Str(Total.jea_yang_cnt(i))
                .Cells(1, i + 6).Value = Str(Total.jea_yang_cnt(i) + Total.jea_han_cnt(i))
            Next
            Dim ss As Integer = 0
            ' Column i + 3 * ss walks columns 0 to 8 in order, for example ss = 2 and i = 1 reads
            ' column 7; the sums go to column 9.
            For ss = 0 To 2
                For i = 0 To 2
                    Row_Sum = Row_Sum + Int(.Cells(0, i + 3 * ss).Value)
                    Row_Man = Row_Man + Int(.Cells(1, i + 3 * ss).Value)
                Next
            Next
            .Cells(0, 9).Value = Str(Row_Sum)
            .Cells(1, 9).Value = Str(Row_Man)
        End With

    End Sub

    ''' <summary>
    ''' Returns True when the table named by Jrtable holds at least one row with jr_weibgu '1' and
    ''' the given saup, chart and yuhyung values.
    ''' </summary>
    Private Function CheckJrExists(ByVal Jrtable As String, ByVal Saup As String, ByVal Chart As String, ByVal Yuhyung As String, ByVal Jinchal As String) As Boolean
        Dim mySql As String = ""
        Dim mydt As DataTable
        CheckJrExists = False

        On Error GoTo ErrHandle
        mySql = " SELECT jr_auto FROM " & Jrtable & " "
        ' Backslashes are doubled and single quotes doubled before each value is placed inside
        ' quotes, so the text cannot end the SQL literal early.
        mySql = mySql & " WHERE jr_saup = '" & Replace(Replace(Saup, "\", "\\"), "'", "''") & "' "
        mySql = mySql & " AND jr_weibgu = '1' "
        mySql = mySql & " AND jr_chart = '" & Replace(Replace(Chart, "\", "\\"), "'", "''") & "' "
        mySql = mySql & " AND jr_yuhyung = '" & Replace(Replace(Yuhyung, "\", "\\"), "'", "''") & "' "

        mydt = My_SELECT(myCon, mySql, WSREC.DBDir)
        If mydt.Rows.Count = 0 Then
            CheckJrExists = False
        Else
            CheckJrExists = True
        End If

        mydt.Dispose()

        Exit Function

' Any runtime error, including a failed query, makes the function report False instead of raising.
ErrHandle:
        CheckJrExists = False
    End Function

    ''' <summary>
    ''' Counts rows of the chosen ItemSheet sheet by the codes in columns 13 and 11, keeping the
    ''' counts in local variables.
    ''' </summary>
    Private Sub Inwon(ByVal Sheet As Integer)
        Dim RowIGate As Integer
        Dim InwonCount As Integer = 0
        Dim Man_Senior As Integer = 0, Cha_Senior As Integer = 0
        Dim Man_Junior As Integer = 0, Cha_Junior As Integer = 0
        Dim Row As Integer = 0

        With ItemSheet.Sheets(Sheet)
            ' GetLastNonEmptyRow returns -1 on an empty sheet, so RowIGate is 0 and the counting
            ' is skipped.
            RowIGate = .GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1

            If RowIGate <> 0 Then
                InwonCount = 0
                Select Case Sheet
                    Case 2
                        For Row = 0 To .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
                            ' In column 13, "01" adds to InwonCount and "02" adds to Cha_Senior;
                            ' any other value is not counted.
                            If Trim(.GetText(Row, 13)) = "01" Then
                                InwonCount = InwonCount + 1
                            ElseIf Trim(.GetText(Row, 13)) = "02" Then
                                Cha_Senior = Cha_Senior + 1
                            End If
                        Next
                        For Row = 0 To .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
                            ' Only sheet 2 also sorts every row by column 11: "분" and "퇴" go to
                            ' their own counters and every other value, blank included, goes to
                            ' Man_Senior.
                            If Trim(.GetText(Row, 11)) = "분" Then
                                Cha_Junior = Cha_Junior + 1
                            ElseIf Trim(.GetText(Row, 11)) = "퇴" Then
                                Man_Junior = Man_Junior + 1
                            Else
                                Man_Senior = Man_Senior + 1
                            End If
                        Next

                    Case Else
                        For Row = 0 To .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
                            If Trim(.GetText(Row, 13)) = "01" Then
                                InwonCount = InwonCount + 1
                            ElseIf Trim(.GetText(Row, 13)) = "02" Then
                                Cha_Senior = Cha_Senior + 1
                            End If
                        Next
                End Select
            End If

        End With
    End Sub

    ''' <summary>
    ''' Enter and Down both move focus to dtpIbYmd, and Up moves it back to txtName.
    ''' </summary>
    Private Sub MSkJumin_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles mskJumin.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                Me.dtpIbYmd.Focus()
            Case Keys.Up
                Me.txtName.Focus()
            Case Keys.Down
                Me.dtpIbYmd.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Gives column 8 of the row a dropdown of the distinct bh_jongbl values recorded for the chart
    ''' number in txtChart.
    ''' </summary>
    Public Sub chungJongblAdd(ByVal Row As Long)
        Dim myData As DataTable = Nothing
        Dim mySql As String = ""
        Dim sTempChart As String = Trim(txtChart.Text)

        ' The list is built only when the first two characters of column 0 are "05" and a chart
        ' number is entered; otherwise the cell type is left unchanged.
        If Trim(Microsoft.VisualBasic.Left(sprChung.ActiveSheet.GetText(Row, 0), 2)) = "05" Then
            If Trim(sTempChart) <> "" Then
                Try
                    mySql = " SELECT DISTINCT bh_jongbl FROM bh "
                    mySql = mySql & " WHERE bh_chart = '" & Replace(Replace(sTempChart, "\", "\\"), "'", "''") & "' "
                    mySql = mySql & " ORDER BY bh_chymd DESC "

                    myData = My_SELECT(myCon, mySql, WSREC.DBDir)
                Catch ex As Exception
                    ErrLog2(mySql, True)
                    Exit Sub
                End Try

                If myData.Rows.Count = 0 Then
                    myData.Dispose()
                    myData = Nothing
                    Exit Sub
                End If

                Dim myT() As String = Nothing
                Dim myCnt As Integer
                Dim sTempStr As String
                Dim myTypeCommand As ComboBoxCellType

                ' The array starts with one slot and is regrown by one element per result row, so
                ' its length matches the row count exactly.
                ReDim Preserve myT(0)

                myCnt = 0
                With sprChung.ActiveSheet
                    For Each myRow As DataRow In myData.Rows
                        sTempStr = Trim(myRow("bh_jongbl") & "")
                        ReDim Preserve myT(myCnt)
                        ' Each item is the code, a space, then the text CodeMyungSeek returns for
                        ' that code.
                        myT(myCnt) = sTempStr & " " & CodeMyungSeek("종별", sTempStr, False, "", False)
                        myCnt = myCnt + 1
                    Next
                End With

                myData.Dispose()
                myData = Nothing

                myTypeCommand = New ComboBoxCellType
                myTypeCommand.Editable = True
                myTypeCommand.ListWidth = 100
                myTypeCommand.Editable = True
                myTypeCommand.Items = myT

                sprChung.ActiveSheet.Cells(Row, 8).CellType = myTypeCommand
            End If
        End If
    End Sub

    ''' <summary>
    ''' Gives column 6 of the row an editable dropdown built from the kt table.
    ''' </summary>
    Public Sub chungKwamokAdd(ByVal Row As Integer)
        Dim myData As DataTable = Nothing
        Dim mySql As String = ""

        ' Rows with nothing in column 0 get no list.
        If Trim(sprChung.ActiveSheet.GetText(Row, 0)) = "" Then Exit Sub

        Try
            ' MID takes characters 3 and 4 of the code, so '1612' becomes '12' and the item reads
            ' "12" followed by kt_myung.
            mySql = " SELECT MID(kt_code, 3, 2) AS kwamok, kt_myung FROM kt "
            ' The bounds compare text, so codes sorting strictly between '1600' and '1700' are
            ' kept and both bounds are excluded.
            mySql = mySql & " WHERE kt_code > '1600' "
            mySql = mySql & " AND kt_code < '1700' "
            mySql = mySql & " ORDER BY kt_code ASC "

            myData = My_SELECT(myCon, mySql, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(mySql, True)
            Exit Sub
        End Try

        If myData.Rows.Count = 0 Then
            myData.Dispose()
            myData = Nothing
            Exit Sub
        End If

        Dim myT() As String = Nothing
        Dim myCnt As Integer
        Dim myTypeCommand As ComboBoxCellType

        ReDim Preserve myT(0)

        myCnt = 0
        With sprChung
            For Each myRow As DataRow In myData.Rows
                ReDim Preserve myT(myCnt)
                myT(myCnt) = Trim(myRow("Kwamok") & "") & " " & Trim(myRow("kt_myung") & "")
                myCnt = myCnt + 1
            Next
        End With

        myData.Dispose()
        myData = Nothing

        myTypeCommand = New ComboBoxCellType
        myTypeCommand.Editable = True
        myTypeCommand.ListWidth = 250
        myTypeCommand.Editable = True
        myTypeCommand.Items = myT

        sprChung.ActiveSheet.Cells(Row, 6).CellType = myTypeCommand
    End Sub

    Public Sub chungKwamokQuery(ByVal Rowcnt As Long)

    End Sub

    ''' <summary>
    ''' Returns True only when the doctor chosen in JinCombo has doctor_kwamok "03" on the dtpIbYmd
    ''' date; a query error or no match returns False.
    ''' </summary>
    Private Function DocKwamokChk() As Boolean
        Dim myData As DataTable = Nothing
        Dim mySql As String = ""
        Dim sTempCode As String
        Dim sTempDaTime As String

        DocKwamokChk = False
        ' The doctor code is the first two characters of the combo text, and the date becomes
        ' yyyyMMdd text so it compares correctly as a string.
        sTempCode = Microsoft.VisualBasic.Left(JinCombo.Text, 2)
        sTempDaTime = Format(dtpIbYmd.Value, "yyyyMMdd")

        Try
            mySql = " SELECT doctor_kwamok FROM doctor "
            mySql = mySql & " WHERE doctor_code = '" & Replace(Replace(sTempCode, "\", "\\"), "'", "''") & "' "
            ' A record counts when it started on or before the date and either has a blank
            ' doctor_jungji or a doctor_jungji on or after the date.
            mySql = mySql & " AND (( doctor_jungji = ''  AND doctor_ymd <= '" & sTempDaTime & "' ) OR ( doctor_jungji <> '' AND doctor_ymd <= '" & sTempDaTime & "' AND doctor_jungji >= '" & sTempDaTime & "' ))"
            mySql = mySql & " oRDER BY doctor_ymd DESC "

            myData = My_SELECT(myCon, mySql, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(mySql, True)
            Exit Function
        End Try

        If myData.Rows.Count > 0 Then
            If String.IsNullOrEmpty(myData.Rows(0)("doctor_kwamok")) = False Then
                ' Only the first row, the newest doctor_ymd in range, decides the result.
                If myData.Rows(0)("doctor_kwamok") & "" = "03" Then
                    DocKwamokChk = True
                End If
            End If
        End If

        myData.Dispose()
        myData = Nothing
    End Function

    ''' <summary>
    ''' Header clicks are ignored; a left click on columns 0 or 6 to 11 rebuilds that column's
    ''' dropdown for the clicked row.
    ''' </summary>
    Private Sub sprChung_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprChung.CellClick
        If e.ColumnHeader = False Then
            If e.Button = MouseButtons.Left Then
                Select Case e.Column
                    Case 0
                        chungYuhyungAdd(e.Row)
                    Case 6
                        chungKwamokAdd(e.Row)
                    Case 7
                        chungSaupAdd(e.Row)
                    Case 8
                        chungJongblAdd(e.Row)
                    Case 9
                        LtcDRGComboAdd(e.Row)
                    Case 10
                        ingComboAdd(e.Row)
                    Case 11
                        vCodeComboAdd(e.Row)
                End Select
            Else
                ' Any other button shows the context menu, but only on rows whose column 0 has a
                ' value.
                If Trim(sprChung.ActiveSheet.Cells(e.Row, 0).Value) = "" Then Exit Sub
                MenuBar.SetContextMenuEx(sprChung, 청구)
            End If
        End If
    End Sub

    Private Sub sprChung_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles sprChung.Enter
        lblInfo.Text = "☞ 분리청구시 데이타 입력  ! "
    End Sub

End Class
