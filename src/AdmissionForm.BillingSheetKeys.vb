' Keyboard and mouse handlers for the admission form's billing grid and the text boxes around it.
' The sprChung DialogKey handler drives row entry: Enter checks the active column's value and
' moves focus to the next column, skipping columns the row's type or status makes irrelevant.
' Double-clicks or Enter on the sprIb and sprIt lists, and Enter in the chart box, all load a
' record through ibwonLoad, while a right-click on sprSunap opens a context menu. Each header text
' box selects its text on focus, chains focus on Enter, Down and Up, and normalizes its text when
' left.
Imports VB = Microsoft.VisualBasic
Imports pelnodexModCommon.modCommon
Imports DevExpress.XtraEditors
Imports DevComponents.DotNetBar.Controls
Imports FarPoint.Win.Spread

Partial Public Class AdmissionForm
    Inherits XtraForm

    ''' <summary>
    ''' Enter does nothing while txtChart is blank. Every column except the first re-checks the row
    ''' type in column 0 and sends focus back there if it is out of range. So a row can only be
    ''' filled left to right once its type is valid.
    ''' </summary>
    Private Sub sprChung_DialogKey(sender As Object, e As DialogKeyEventArgs) Handles sprChung.DialogKey
        Dim nRow As Integer
        Dim nCol As Integer
        Dim strSeq As String
        Dim strValue As String, strValue2 As String, strValue3 As String
        Dim ls_Temp As String

        With Me.sprChung.ActiveSheet
            nRow = .ActiveRowIndex
            nCol = .ActiveColumnIndex

            Select Case e.KeyCode
                Case Keys.Enter
                    If Trim(txtChart.Text) = "" Then Exit Sub
                    Select Case nCol
                        Case .Columns("유형").Index
                            ' The first two characters of column 0 must evaluate to 4 through 9.
                            ' For example, "05..." gives 5 and passes, while "10..." gives 10 and
                            ' a blank cell gives 0, and both are rejected.
                            strSeq = VB.Left(.Cells(nRow, 0).Value, 2)
                            If Val(strSeq) < 4 Or Val(strSeq) > 9 Then
                                Msg("유형을 잘 못 입력하였습니다.!!", MessageBoxButtons.OK, 1, "")
                                Exit Sub
                            End If

                            ' An empty start cell is prefilled rather than rejected: row 0 takes
                            ' the billing record's Ibymd, and later rows take whatever
                            ' newStartSeek returns for that row index. Focus stays on the cell so
                            ' the value can be checked.
                            ls_Temp = Trim(Replace(.GetText(nRow, 1), "-", ""))
                            If Trim(ls_Temp) = "" Then
                                If nRow = 0 Then
                                    .Cells(nRow, 1).Value = _billingRecord.Ibymd
                                Else
                                    ls_Temp = newStartSeek(nRow)
                                    .Cells(nRow, 1).Value = ls_Temp
                                End If
                                .SetActiveCell(nRow, 1)
                                sprChung.Focus()
                            Else
                                .SetActiveCell(nRow, 2)
                                sprChung.Focus()
                            End If

                        Case .Columns("진료시작").Index
                            strSeq = VB.Left(.Cells(nRow, 0).Value, 2)
                            If Val(strSeq) < 4 Or Val(strSeq) > 9 Then
                                .SetActiveCell(nRow, 0)
                                sprChung.Focus()
                                Exit Sub
                            End If

                            ' Dashes are stripped and the digits are laid out as "0000-00-00"
                            ' before IsDate. For example, "12345678" becomes "1234-56-78", which
                            ' is not a date, so the message is shown and focus stays put. A blank
                            ' start leaves focus where it is.
                            strValue = Replace(.Cells(nRow, 1).Value, "-", "")
                            If Trim(strValue) = "" Then
                            Else
                                If IsDate(Format(myVal(strValue), "0000-00-00")) = False Then
                                    Msg("시작일자를 확인하세요.!!", MessageBoxButtons.OK, 1, "")
                                    Exit Sub
                                End If
                                .SetActiveCell(nRow, 2)
                                sprChung.Focus()
                            End If

                        Case .Columns("진료마감").Index
                            strSeq = VB.Left(.Cells(nRow, 0).Value, 2)
                            If Val(strSeq) < 4 Or Val(strSeq) > 9 Then
                                .SetActiveCell(nRow, 0)
                                sprChung.Focus()
                                Exit Sub
                            End If

                            ' A blank end date sets column 3 to "0. 계속", clears column 4 and jumps
                            ' straight to column 5. Columns 3 and 4 are skipped because they only
                            ' matter once an end date exists.
                            strValue = Replace(.Cells(nRow, 2).Value, "-", "")
                            If Trim(strValue) = "" Then
                                .Cells(nRow, 3).Value = "0. 계속"
                                .Cells(nRow, 4).Value = ""
                                .SetActiveCell(nRow, 5)
                                sprChung.Focus()
                                Exit Sub
                            Else
                                If IsDate(Format(myVal(strValue), "0000-00-00")) = False Then
                                    Msg("시작일자를 확인하세요.!!", MessageBoxButtons.OK, 1, "")
                                    Exit Sub
                                End If
                            End If
                            .SetActiveCell(nRow, 3)
                            sprChung.Focus()

                        Case .Columns("구분").Index
                            strSeq = VB.Left(.Cells(nRow, 0).Value, 2)
                            If Val(strSeq) < 4 Or Val(strSeq) > 9 Then
                                .SetActiveCell(nRow, 0)
                                sprChung.Focus()
                                Exit Sub
                            End If
                            ' Only a status whose first character is "2" leads into the 퇴원시간
                            ' column (4); any other status skips to column 5.
                            strValue = Trim(VB.Left(.Cells(nRow, 3).Value, 1))
                            Select Case strValue
                                Case "2"
                                    .SetActiveCell(nRow, 4)
                                    sprChung.Focus()
                                Case Else
                                    .SetActiveCell(nRow, 5)
                                    sprChung.Focus()
                            End Select

                        Case .Columns("퇴원시간").Index
                            strSeq = VB.Left(.Cells(nRow, 0).Value, 2)
                            If Val(strSeq) < 4 Or Val(strSeq) > 9 Then
                                .SetActiveCell(nRow, 0)
                                sprChung.Focus()
                                Exit Sub
                            End If

                            ' Column 4 is tied to status "2": with that status a blank time raises
                            ' a warning, and with any other status the time is cleared after a
                            ' warning. In both cases focus still moves on to column 5.
                            strValue = VB.Left(.Cells(nRow, 3).Value, 1)
                            strValue2 = Trim(.Cells(nRow, 4).Value)
                            strValue3 = Trim(strValue)

                            Select Case strValue3
                                Case "2"
                                    If Trim(strValue2) = "" Then
                                        Msg("퇴원시에는 퇴원시간을 입력해야 합니다.!!", MessageBoxButtons.OK, 1, "")
                                    End If

                                Case Else
                                    If Trim(strValue2) <> "" Then
                                        Msg("퇴원시에만 퇴원시간을 입력합니다.!!", MessageBoxButtons.OK, 1, "")
                                    End If
                                    .Cells(nRow, 4).Value = ""
                            End Select
                            .SetActiveCell(nRow, 5)
                            sprChung.Focus()

                        Case .Columns("협진").Index
                            strSeq = VB.Left(.Cells(nRow, 0).Value, 2)
                            If Val(strSeq) < 4 Or Val(strSeq) > 9 Then
                                .SetActiveCell(nRow, 0)
                                sprChung.Focus()
                                Exit Sub
                            End If
                            .SetActiveCell(nRow, 6)
                            sprChung.Focus()

                        Case .Columns("과목").Index
                            strSeq = VB.Left(.Cells(nRow, 0).Value, 2)
                            If Val(strSeq) < 4 Or Val(strSeq) > 9 Then
                                .SetActiveCell(nRow, 0)
                                sprChung.Focus()
                                Exit Sub
                            End If

                            ' The first two characters of column 6 are valid only when
                            ' IbKwamokNameSeek returns a non-blank name for them. Otherwise the
                            ' message is shown and focus stays on the column.
                            If IbKwamokNameSeek(VB.Left(.Cells(nRow, 6).Value, 2)) = "" Then
                                Msg("과목입력이 잘 못 되었습니다.!!", MessageBoxButtons.OK, 1, "")
                                Exit Sub
                            End If
                            .SetActiveCell(nRow, 7)
                            sprChung.Focus()

                        Case .Columns("사업").Index
                            strSeq = VB.Left(.Cells(nRow, 0).Value, 2)
                            If Val(strSeq) < 4 Or Val(strSeq) > 9 Then
                                .SetActiveCell(nRow, 0)
                                sprChung.Focus()
                                Exit Sub
                            End If

                            ' The first two characters of column 7 must evaluate to at least 1. A
                            ' blank or "00" value is rejected.
                            If Val(VB.Left(.Cells(nRow, 7).Value, 2)) < 1 Then
                                Msg("사업자를 선택하세요.!!", MessageBoxButtons.OK, 1, "")
                                Exit Sub
                            End If
                            ' The comparison is on the raw two-character text, so only a type
                            ' stored exactly as "05" opens column 8. Every other type ends the row
                            ' here and moves to column 0 of the next row.
                            strValue = Trim(strSeq)
                            Select Case strValue
                                Case "05"
                                    .SetActiveCell(nRow, 8)
                                    sprChung.Focus()
                                Case Else
                                    .SetActiveCell(nRow + 1, 0)
                                    sprChung.Focus()
                            End Select

                        Case .Columns("종별").Index
                            strSeq = VB.Left(.Cells(nRow, 0).Value, 2)
                            If Val(strSeq) < 4 Or Val(strSeq) > 9 Then
                                .SetActiveCell(nRow, 0)
                                sprChung.Focus()
                                Exit Sub
                            End If
                            strValue = VB.Left(.Cells(nRow, 8).Value, 1)

                            ' The 종별 first character is restricted to 1, 2, 4, 7 or 9 only for
                            ' type "05"; rows of any other type accept it unchecked.
                            Select Case Trim(strSeq)
                                Case "05"
                                    Select Case Trim(strValue)
                                        Case "1", "2", "4", "7", "9"
                                        Case Else
                                            Msg("종별을 잘 못 입력하였습니다.!!", MessageBoxButtons.OK, 1, "")
                                            Exit Sub
                                    End Select
                            End Select
                            .SetActiveCell(nRow + 1, 0)
                            sprChung.Focus()
                    End Select

                Case Keys.Insert
                    ' Insert adds one row at the active index, so the current row and those below
                    ' it shift down by one.
                    Call .AddRows(nRow, 1)
                ' Delete acts only in column 0 and hides the row rather than removing it. Row
                ' indices stay unchanged, and focus moves to the next row.
                Case Keys.Delete
                    If nCol > 0 Then Exit Sub
                    If nCol = 0 Then
                        .Rows(nRow).Visible = False
                        .SetActiveCell(nRow + 1, 0)
                    End If
            End Select
        End With

    End Sub

    Private Sub sprChung_GotFocus(sender As Object, e As EventArgs) Handles sprChung.GotFocus

    End Sub

    ''' <summary>
    ''' Reloads using the chart of the record already on screen and the column 6 value with its
    ''' dashes removed. It does nothing when the list is empty or no record is loaded.
    ''' </summary>
    Private Sub sprIb_CellDoubleClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprIb.CellDoubleClick
        Dim strSeq As String
        Dim strIbMay As String
        Dim nRow As Integer
        With sprIb.ActiveSheet
            nRow = .ActiveRowIndex
            If .RowCount = 0 Then Exit Sub
            If Trim(_billingRecord.Chart) = "" Then Exit Sub
            strSeq = Replace(.GetText(nRow, 0), "-", "")
            strIbMay = Replace(.GetText(nRow, 6), "-", "")

            Call ibwonLoad(_billingRecord.Chart, strIbMay, False)

        End With
    End Sub

    ''' <summary>
    ''' Double-click and Enter share one routine, so mouse and keyboard selection load the same row
    ''' in the same way.
    ''' </summary>
    Private Sub sprIt_CellDoubleClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprIt.CellDoubleClick
        IbwonLoad_SpreadSelected(e.Row)
    End Sub

    Private Sub sprIt_KeyDown(sender As Object, e As KeyEventArgs) Handles sprIt.KeyDown
        If e.KeyCode = Keys.Enter Then
            IbwonLoad_SpreadSelected(sprIt.ActiveSheet.ActiveRowIndex)
        End If
    End Sub

    ''' <summary>
    ''' Unlike sprIb, the chart comes from the row itself (column 0), so this list can open any
    ''' chart. The key is column 5 with its dashes stripped.
    ''' </summary>
    Private Sub IbwonLoad_SpreadSelected(Row As Integer)
        Dim strChart As String
        Dim strSeq As String
        With sprIt.ActiveSheet
            If .RowCount = 0 Then Exit Sub
            strChart = .Cells(Row, 0).Value
            strSeq = Replace(.Cells(Row, 5).Value, "-", "")
            Call ibwonLoad(strChart, strSeq, False)
        End With

    End Sub

    ''' <summary>
    ''' Only right-clicks act. txtChart must be non-blank first; after that, the chart is re-read
    ''' from column 0 of the clicked row. The key is the first two characters of column 1 and the
    ''' status is the first character of column 2. The menu opens at the screen mouse position only
    ''' when all three are non-empty.
    ''' </summary>
    Private Sub sprSunap_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprSunap.CellClick
        Dim strChart As String
        Dim strSeq As String
        Dim strGubun As String
        Dim strName As String

        If e.Button = MouseButtons.Right Then
            strChart = Trim(txtChart.Text)
            If strChart = "" Then
                Msg("차트번호를 확인하세요.!!!", MessageBoxButtons.OK, 1, "")
                txtChart.Focus()
                Exit Sub
            End If
            strSeq = VB.Left(sprSunap.ActiveSheet.GetText(e.Row, 1), 2)
            strChart = sprSunap.ActiveSheet.GetText(e.Row, 0)
            strGubun = VB.Left(Trim(sprSunap.ActiveSheet.GetText(e.Row, 2)), 1)
            strName = txtName.Text

            If strChart = "" Or strSeq = "" Or strGubun = "" Or strChart = "" Then Exit Sub
            Me.mnuSunap.Show(MousePosition, ToolStripDropDownDirection.BelowRight)
        End If
    End Sub

    ''' <summary>
    ''' The timer is stopped while todayList runs and restarted afterwards. So the next interval is
    ''' counted from the end of the refresh rather than overlapping it.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Timer1.Stop()
        Call todayList()
        Timer1.Start()
    End Sub

    ''' <summary>
    ''' Handling MouseDown as well as GotFocus means a click into an already focused box still
    ''' selects its whole text.
    ''' </summary>
    Private Sub txtCha_GotFocus(sender As Object, e As EventArgs) Handles txtCha.GotFocus, txtCha.MouseDown
        With txtCha
            .SelectionStart = 0
            .SelectionLength = Len(.Text)
        End With
    End Sub

    ''' <summary>
    ''' Enter and Down move forward to txtSik; Up moves back to IbYuhyungComboBox.
    ''' </summary>
    Private Sub txtCha_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCha.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                txtSik.Focus()
            Case Keys.Down
                txtSik.Focus()
            Case Keys.Up
                IbYuhyungComboBox.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' The text is upper-cased on every exit, whichever key or click caused it.
    ''' </summary>
    Private Sub txtCha_Leave(sender As Object, e As EventArgs) Handles txtCha.Leave
        txtCha.Text = UCase(txtCha.Text)
    End Sub

    Private Sub txtChamgo_GotFocus(sender As Object, e As EventArgs) Handles txtChamgo.GotFocus, txtChamgo.MouseDown
        With txtChamgo
            .SelectionStart = 0
            .SelectionLength = Len(.Text)
        End With
    End Sub

    ''' <summary>
    ''' Enter and Down move forward to the room fields (txtLBs); Up moves back to txtJuso.
    ''' </summary>
    Private Sub txtChamgo_KeyDown(sender As Object, e As KeyEventArgs) Handles txtChamgo.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                txtLBs.Focus()
            Case Keys.Down
                txtLBs.Focus()
            Case Keys.Up
                txtJuso.Focus()
        End Select
    End Sub

    Private Sub txtChart_GotFocus(sender As Object, e As EventArgs) Handles txtChart.GotFocus, txtChart.MouseDown
        With txtChart
            .SelectionStart = 0
            .SelectionLength = Len(.Text)
        End With
    End Sub

    ''' <summary>
    ''' A numeric chart is zero-padded to eight digits, so "123" is loaded as "00000123".
    ''' Non-numeric text, including blank, is passed on as typed after trimming. The empty second
    ''' argument loads by chart alone.
    ''' </summary>
    Private Sub txtChart_KeyDown(sender As Object, e As KeyEventArgs) Handles txtChart.KeyDown
        Dim strChart As String

        Select Case e.KeyCode
            Case Keys.Enter
                strChart = Trim(txtChart.Text)
                If IsNumeric(strChart) = True Then
                    strChart = Format(myVal(strChart), "00000000")
                End If

                Call ibwonLoad(strChart, "", False)
        End Select

    End Sub

    ''' <summary>
    ''' Handles GotFocus only, unlike txtCha, so clicking into this box while it already has focus
    ''' does not reselect the text.
    ''' </summary>
    Private Sub txtDrg_GotFocus(sender As Object, e As EventArgs) Handles txtDrg.GotFocus
        With txtDrg
            .SelectionStart = 0
            .SelectionLength = Len(.Text)
        End With
    End Sub

    ''' <summary>
    ''' Only Enter runs NumFormat on the text before moving on; Down moves to cmbGongsang without
    ''' formatting.
    ''' </summary>
    Private Sub txtDrg_KeyDown(sender As Object, e As KeyEventArgs) Handles txtDrg.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                txtDrg.Text = NumFormat(txtDrg.Text)
                cmbGongsang.Focus()
            Case Keys.Down
                cmbGongsang.Focus()
            Case Keys.Up
                txtSik.Focus()
        End Select
    End Sub

    Private Sub txtDrg_Leave(sender As Object, e As EventArgs) Handles txtDrg.Leave
        txtDrg.Text = UCase(txtDrg.Text)
    End Sub

    ''' <summary>
    ''' Enter jumps into the billing grid at row 0, column 0, and scrolls that row to the top of the
    ''' viewport. Grid entry therefore always starts from the first row.
    ''' </summary>
    Private Sub txtItChamgo_KeyDown(sender As Object, e As KeyEventArgs) Handles txtItChamgo.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                sprChung.ActiveSheet.SetActiveCell(0, 0)
                sprChung.SetViewportTopRow(0, 0)
                sprChung.Focus()

        End Select

    End Sub

    Private Sub txtJuso_GotFocus(sender As Object, e As EventArgs) Handles txtJuso.GotFocus
        With txtJuso
            .SelectionStart = 0
            .SelectionLength = Len(.Text)
        End With
    End Sub

    Private Sub txtJuso_KeyDown(sender As Object, e As KeyEventArgs) Handles txtJuso.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                txtChamgo.Focus()
            Case Keys.Down
                txtChamgo.Focus()
            Case Keys.Up
                txtTel.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' The room code is rebuilt as 3 + 4 + 2 digits. For example, 12, 345 and 6 become "012" &amp;
    ''' "0345" &amp; "06" = "012034506". Because Format always yields digits, the string is never
    ''' blank, so a read-only room box always blocks the picker.
    ''' </summary>
    Private Sub txtLBs_DoubleClick(sender As Object, e As EventArgs) Handles txtLBs.DoubleClick
        Dim strBs As String

        strBs = Format(Val(txtLBs.Text), "000") & Format(Val(txtMBs.Text), "0000") & Format(Val(txtSBs.Text), "00")

        If Trim(strBs) <> "" Then
            If txtLBs.ReadOnly = True Then
                Msg(" [변경] 버튼을 이용하여 병실을 변경하세요.!!", MessageBoxButtons.OK, 1, "")
                Exit Sub
            End If

        End If

        ' The picked code is split back in the same 3/4/2 layout. Left, Mid and Right return only
        ' what exists, so a shorter result fills the boxes partially.
        strBs = bsItLoad()

        Me.txtLBs.Text = VB.Left(strBs, 3)
        Me.txtMBs.Text = Mid(strBs, 4, 4)
        Me.txtSBs.Text = VB.Right(strBs, 2)
    End Sub

    Private Sub txtLBs_GotFocus(sender As Object, e As EventArgs) Handles txtLBs.GotFocus, txtLBs.MouseDown
        With txtLBs
            .SelectionStart = 0
            .SelectionLength = Len(.Text)
        End With
    End Sub

    ''' <summary>
    ''' Enter, Down and Right pad the value to three digits before moving to txtMBs, so "7" becomes
    ''' "007". Up moves back without padding, leaving it to the Leave handler.
    ''' </summary>
    Private Sub txtLBs_KeyDown(sender As Object, e As KeyEventArgs) Handles txtLBs.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                With txtLBs
                    .Text = Format(myVal(.Text), "000")
                    txtMBs.Focus()
                End With
            Case Keys.Down
                With txtLBs
                    .Text = Format(myVal(.Text), "000")
                    txtMBs.Focus()
                End With
            Case Keys.Right
                With txtLBs
                    .Text = Format(myVal(.Text), "000")
                    txtMBs.Focus()
                End With
            Case Keys.Up
                txtChamgo.Focus()

        End Select
    End Sub

    ''' <summary>
    ''' Only numeric text is padded on exit; non-numeric text is left exactly as typed.
    ''' </summary>
    Private Sub txtLBs_Leave(sender As Object, e As EventArgs) Handles txtLBs.Leave
        If IsNumeric(txtLBs.Text) = True Then
            txtLBs.Text = Format(myVal(txtLBs.Text), "000")
        End If


    End Sub

    ''' <summary>
    ''' Like the other room box, MouseDown is handled too, so a click selects the whole value for
    ''' overtyping.
    ''' </summary>
    Private Sub txtMBs_GotFocus(sender As Object, e As EventArgs) Handles txtMBs.GotFocus, txtMBs.MouseDown
        With txtMBs
            .SelectionStart = 0
            .SelectionLength = Len(.Text)
        End With
    End Sub
End Class
