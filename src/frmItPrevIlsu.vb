' Shows a patient's earlier admissions before a given admission date in a spread grid, lets the
' user tick rows, and totals the ticked stay days for the caller. firstSetting fills the grid
' through listLoad and reports whether any earlier stay qualified; the caller then shows the form
' and reads prevIlsu after it closes. Ticking a row checkbox or the header cell reruns
' ilsuCalculate, which writes the total to txtIlsu. IlsuAdd copies that text into prevIlsu before
' closing.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports pelnodexModCommon
Imports pelnodexModComSpread
Public Class frmItPrevIlsu
    Public Sub New()
        InitializeComponent()

        SpreadSetCursor(Me)
    End Sub

    ''' <summary>
    ''' Result the caller reads after the form closes; IlsuAdd sets it to txtIlsu's value, or 0 if
    ''' that text is not numeric. Closing through btnExit leaves it unchanged.
    ''' </summary>
    Friend prevIlsu As Integer
    ''' <summary>
    ''' Returns False without filling the text boxes when listLoad finds no qualifying earlier stay;
    ''' msgShow decides whether the user is told.
    ''' </summary>
    Public Function firstSetting(Chart As String, sIbymd As String, Suname As String, Optional msgShow As Boolean = False) As Boolean

        If (listLoad(Chart, sIbymd, msgShow) = False) Then Return False

        txtChart.Text = Chart
        txtSuname.Text = Suname

        Return True
    End Function

    Private Function listLoad(Chart As String, sIbymd As String, Optional msgShow As Boolean = False) As Boolean
        Dim sSql As String

        sprList.Sheets(0).RowCount = 0


        '-- 이전 재원정보 검색
        Dim sPrevIbymd As String = ""

        ' Dates are compared as strings, so they must share one fixed layout. The newest earlier
        ' stay comes first, which the 90-day chain below depends on.
        sSql = " SELECT it_fymd, it_ibymd, it_teymd, it_tetime, it_etc11 FROM it "
        sSql = sSql & " WHERE it_chart = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Chart & "") & "' "
        sSql = sSql & " AND it_ibymd < '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(sIbymd & "") & "' "
        sSql &= " ORDER BY it_ibymd DESC "

        Dim dt As DataTable
        dt = My_SELECT(myCon, sSql, WSREC.DBDir)
        If dt.Rows.Count = 0 Then
            dt.Dispose()
            dt = Nothing

            If (msgShow = True) Then
                Msg("이전 입원건이 없습니다.!!", MessageBoxButtons.OK, 1, "")
            End If

            Return False
        End If

        ' sPrevIbymd holds the admission date of the stay just after the current row. It starts at
        ' the current admission and moves back one stay per written row.
        sPrevIbymd = Format(Val(sIbymd), "0000-00-00")

        With sprList.Sheets(0)
            ' Rows are sized to the query result up front, so a row skipped by Continue For stays
            ' blank and adds nothing to the totals.
            .RowCount = dt.Rows.Count

            Dim i As Integer = -1

            For Each Row As DataRow In dt.Rows
                Dim fymd As String = Trim(Row("it_fymd") & "")
                Dim ibymd As String = Trim(Row("it_ibymd") & "")
                Dim teymd As String = Trim(Row("it_teymd") & "")
                Dim vteymd As String = teymd
                '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                '최초입원일자
                '입원일자
                '퇴원일자
                '입원일수
                '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

                If (Trim(vteymd) = "") Then vteymd = Format(DateTime.Now, "yyyyMMdd")

                Dim iIlsu As Integer = 0

                Dim sFrom As String = Format(Val(ibymd), "0000-00-00")
                Dim sTo As String = Format(Val(vteymd), "0000-00-00")

                Dim tetime As String = Trim(Row("it_tetime") & "")
                Dim etc11 As String = Trim(Row("it_etc11") & "")

                '-- 전원의뢰서 퇴원 후 90일까지는 연속으로 인정
                Dim ilsu90 As Integer = 0
                ' A discharged stay counts only if the gap from its discharge to the next
                ' admission is 0 to 90 days. For example, discharge 20240115 and next admission
                ' 20240301 give 46, so the row is kept. A negative gap, or an unparsable date that
                ' leaves -1, skips the row. A gap over 90 ends the chain for all older stays.
                If (Trim(teymd) <> "") Then
                    ilsu90 = -1


                    If (IsDate(Format(Val(teymd), "0000-00-00")) And
                             IsDate(sPrevIbymd)) Then
                        ilsu90 = (CDate(sPrevIbymd) -
                                  CDate(Format(Val(teymd), "0000-00-00"))).Days
                    End If
                    If (ilsu90 < 0) Then Continue For
                    If (ilsu90 > 90) Then Exit For
                End If

                If (IsDate(sFrom) And IsDate(sTo)) Then
                    ' Days are counted inclusively, then one is dropped when a discharge time is
                    ' recorded or it_etc11 is not "1". For example, 20240101 to 20240115 gives 15,
                    ' or 14 after the drop. A stay with no discharge date runs to today.
                    iIlsu = (CDate(sTo) - CDate(sFrom)).Days + 1

                    '-- 입원일 이후로 재입원한 경우
                    '-- 같은 날 재원상태인 경우 1일로 계산
                    If (Trim(tetime) <> "" Or Trim(etc11) <> "1") Then
                        iIlsu = iIlsu - 1
                    End If
                End If

                i = i + 1
                .Cells(i, .Columns("최초입원일자").Index).Value = Format(Val(fymd), "0000-00-00")
                .Cells(i, .Columns("입원일자").Index).Value = sFrom
                .Cells(i, .Columns("퇴원일자").Index).Value = sTo

                .Cells(i, .Columns("입원일수").Index).Value = iIlsu
                ' Moves the reference back, so the next older stay is measured against this one's
                ' admission.
                sPrevIbymd = sFrom
            Next

            '-- 이전 입원정보가 없으면 취소
            If (.GetLastNonEmptyRow(NonEmptyItemFlag.Data) < 0) Then

                ' Reached when every row was skipped or the chain broke at the first row, leaving
                ' no data in the grid.
                dt.Dispose()
                dt = Nothing

                If (msgShow = True) Then
                    Msg("이전 입원건이 없습니다.!!", MessageBoxButtons.OK, 1, "")
                End If

                Return False
            End If
        End With

        dt.Dispose()
        dt = Nothing

        Return True

    End Function


    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        '-- 이전 입원일수 추가요청
        IlsuAdd()
    End Sub

    Private Sub IlsuAdd()
        prevIlsu = 0

        If (IsNumeric(txtIlsu.Text) = True) Then
            prevIlsu = CInt(txtIlsu.Text)
        End If

        Me.Close()
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        '-- 이전 입원일수 추가 취소
        Me.Close()
    End Sub

    Private Sub sprList_ButtonClicked(sender As Object, e As EditorNotifyEventArgs) Handles sprList.ButtonClicked
        With sprList.Sheets(0)
            ' Only the button column named "C" recomputes the total.
            If (e.Column = .Columns("C").Index) Then
                '-- 이전입원일수 계산
                ilsuCalculate()
            End If
        End With

    End Sub


    Private Sub ilsuCalculate()
        Dim sumTotal As Integer = 0

        With sprList.Sheets(0)
            For i As Integer = 0 To .RowCount - 1
                ' Column 0 holds the row checkbox; unchecked or blank cells are not added.
                If CBool(.Cells(i, 0).Value) Then
                    sumTotal = sumTotal + Val(.Cells(i, .Columns("입원일수").Index).Value)
                End If
            Next
        End With

        txtIlsu.Text = Format(sumTotal, "#,##0")
    End Sub


    Private Sub sprList_CellClick(sender As Object, e As CellClickEventArgs) Handles sprList.CellClick
        Dim blnChecked As Boolean = False

        If (e.ColumnHeader = True) Then
            With sprList.Sheets(0)
                Select Case (e.Column)
                    Case 0
                        ' The header cell's Tag records whether the last header click checked all
                        ' rows, so successive clicks alternate between checking and clearing every
                        ' row.
                        blnChecked = Not (UCase(.ColumnHeader.Cells(0, 0).Tag) = "C")
                        ' 전체체크
                        allChecked(blnChecked)
                        '-- 입원일수 계산
                        ilsuCalculate()

                        .ColumnHeader.Cells(0, 0).Tag = If(blnChecked = True, "C", "")
                End Select
            End With
        End If

    End Sub

    Private Sub allChecked(nChecked As Boolean)
        With sprList.Sheets(0)
            For i As Integer = 0 To .RowCount - 1
                .Cells(i, 0).Value = nChecked
            Next
        End With

    End Sub
End Class
