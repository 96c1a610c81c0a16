Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread

Partial Public Class FrmItTeList
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Builds the sprSum summary from AdmissionSheet, StayingSheet and DischargeSheet. For each
    ''' department it gives counts of six insurance types plus their sum, then a row of staying
    ''' minus discharged. When Code is neither "00" nor empty, output is limited to the combo item
    ''' whose first two characters equal Code.
    ''' </summary>
    Private Sub SumJinryo(ByVal Code As String)
        ' i walks the combo items. k walks source-sheet rows in the compact layout and in the
        ' first pass of the fixed layout. j does the same in the later fixed passes and in the
        ' single-department layout.
        Dim i As Integer, j As Integer, k As Integer
        ' Admitted-patient counters, one per insurance type, filled from AdmissionSheet. The T_
        ' set is filled from StayingSheet and the J_ set from DischargeSheet. Each set is written
        ' into columns 1 to 6 in this same type order.
        Dim c_Bo As Long, c_Eup As Long, c_Il As Long, c_ZaBo As Long, c_San As Long, c_Bo100 As Long
        Dim T_Bo As Long, T_Eup As Long, T_Il As Long, T_ZaBo As Long, T_San As Long, T_Bo100 As Long
        Dim J_Bo As Long, J_Eup As Long, J_Il As Long, J_ZaBo As Long, J_San As Long, J_Bo100 As Long
        ' Per-department totals of the three counter sets. Only the compact layout assigns and
        ' reads them, to choose a block shape. The other layouts leave them unused.
        Dim Su1 As Integer, Su2 As Integer, Su3 As Integer
        ' Clearing the rows first drops the previous summary before the new row count is set.
        sprSum.Sheets(0).RowCount = 0

        ' A selected item starting with "00" means all departments. Anything else gives the single
        ' four-row layout.
        If Strings.Left(cmbGubun.SelectedItem, 2) = "00" Then
            ' Four rows per item, covering every item except the last, so 6 items give 5 × 4 = 20
            ' rows. The compact layout below writes 2, 3 or 4 rows per department and skips empty
            ' ones, so any rows it does not reach stay blank at the bottom.
            sprSum.Sheets(0).RowCount = cmbGubun.Items.Count * 4 - 4
            ' Checked gives the compact layout, in which departments pack tightly and empty ones
            ' are dropped. Unchecked gives a fixed block of four rows per combo item.
            If (chkNotDuplicate.Checked = True) Then
                ' sumRow is the next free row of sprSum. It starts at 0 and moves down by exactly the
                ' number of rows each block used, so the blocks sit back to back.
                Dim sumRow As Integer
                ' The loop stops at Count - 2, so the last combo item is never counted, which
                ' matches the row count set above.
                For i = 0 To cmbGubun.Items.Count - 2
                    ' The counters are declared once for the whole method, so they are cleared for
                    ' each department before counting.
                    c_Bo = 0 : c_Eup = 0 : c_Il = 0 : c_ZaBo = 0 : c_San = 0 : c_Bo100 = 0
                    ' The staying and discharged counters are cleared together with the admitted
                    ' ones, because all three sets are filled for the same department before any
                    ' of its rows is written.
                    T_Bo = 0 : T_Eup = 0 : T_Il = 0 : T_ZaBo = 0 : T_San = 0 : T_Bo100 = 0
                    J_Bo = 0 : J_Eup = 0 : J_Il = 0 : J_ZaBo = 0 : J_San = 0 : J_Bo100 = 0
                    ' Admissions are counted first. The compact layout needs all three sums of one
                    ' department before it can decide which rows that department gets.
                    With AdmissionSheet.Sheets(0) '입원
                        ' Each department rescans the whole source sheet, from row 0 to the last
                        ' row holding data.
                        For k = 0 To .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
                            ' The department code is the first two characters of the combo item,
                            ' compared with the cell under the 진료실코드 column.
                            If .Cells(k, .Columns("진료실코드").Index).Value = Strings.Left(cmbGubun.Items(i), 2) Then
                                ' Column 1 holds the insurance type label and must match exactly,
                                ' including the inner space as in "보 험". Any other value falls in
                                ' no case and is left out of the total as well.
                                Select Case .Cells(k, 1).Value
                                    Case "보 험"
                                        c_Bo = c_Bo + 1
                                    Case "급 여"
                                        c_Eup = c_Eup + 1
                                    Case "일 반"
                                        c_Il = c_Il + 1
                                    Case "자 보"
                                        c_ZaBo = c_ZaBo + 1
                                    Case "산 재"
                                        c_San = c_San + 1
                                    ' Unlike the other five labels, 보100 has no inner space, so it
                                    ' is matched exactly as written here.
                                    Case "보100"
                                        c_Bo100 = c_Bo100 + 1
                                End Select
                            End If
                        Next
                        ' Su1, Su2 and Su3 only choose which rows the department's block gets. The
                        ' cells themselves are filled from the per-type counters.
                        Su1 = c_Bo + c_Eup + c_Il + c_ZaBo + c_San + c_Bo100
                    End With
                    ' The staying sheet is scanned with the same code-column lookup and the same
                    ' six labels, feeding the T_ counters.
                    With StayingSheet.Sheets(0) '재원
                        For k = 0 To .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
                            ' Columns("진료실코드") is resolved by its header label on every row
                            ' tested, so all three scans in this layout depend on each source
                            ' sheet keeping that header text.
                            If .Cells(k, .Columns("진료실코드").Index).Value = Strings.Left(cmbGubun.Items(i), 2) Then
                                Select Case .Cells(k, 1).Value
                                    Case "보 험"
                                        T_Bo = T_Bo + 1
                                    Case "급 여"
                                        T_Eup = T_Eup + 1
                                    Case "일 반"
                                        T_Il = T_Il + 1
                                    Case "자 보"
                                        T_ZaBo = T_ZaBo + 1
                                    Case "산 재"
                                        T_San = T_San + 1
                                    Case "보100"
                                        T_Bo100 = T_Bo100 + 1
                                End Select
                            End If
                        Next
                        ' Su2 is the department's staying count over the six listed types. A
                        ' staying row whose label matches no case adds to no counter and so not to
                        ' Su2.
                        Su2 = T_Bo + T_Eup + T_Il + T_ZaBo + T_San + T_Bo100
                    End With
                    ' Discharges are counted last, into the J_ counters, with the same department
                    ' test and labels.
                    With DischargeSheet.Sheets(0) '퇴원
                        For k = 0 To .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
                            If .Cells(k, .Columns("진료실코드").Index).Value = Strings.Left(cmbGubun.Items(i), 2) Then
                                Select Case .Cells(k, 1).Value
                                    Case "보 험"
                                        J_Bo = J_Bo + 1
                                    Case "급 여"
                                        J_Eup = J_Eup + 1
                                    Case "일 반"
                                        J_Il = J_Il + 1
                                    Case "자 보"
                                        J_ZaBo = J_ZaBo + 1
                                    Case "산 재"
                                        J_San = J_San + 1
                                    Case "보100"
                                        J_Bo100 = J_Bo100 + 1
                                End Select
                            End If
                        Next
                        ' For example, 3 admitted, 0 staying and 2 discharged give Su1 = 3, Su2 =
                        ' 0 and Su3 = 2. That selects the admitted-and-discharged branch below,
                        ' which writes three rows.
                        Su3 = J_Bo + J_Eup + J_Il + J_ZaBo + J_San + J_Bo100
                    End With

                    ' A department with no matching rows on any of the three sheets gets no block
                    ' and uses no rows.
                    If Not (Su1 = 0 And Su2 = 0 And Su3 = 0) Then

                        ' Which sums are non-zero decides the block shape. Each non-zero sheet
                        ' gets a row, in the order admitted, staying, discharged, followed by one
                        ' total row. The department name goes on the first row of the block.
                        If Su1 <> 0 And Su2 <> 0 And Su3 <> 0 Then
                            ' All three sheets have rows for this department, so it gets the full
                            ' four-row block: admitted, staying, discharged and total, laid out
                            ' like one block of the fixed layout.
                            With sprSum.Sheets(0)
                                ' Each row the block uses is set to height 29. Rows the compact
                                ' layout never reaches keep the height they were given when the
                                ' row count was set.
                                .Rows.Get(sumRow).Height = 29
                                ' Department names longer than ten characters get a 9-point gulim
                                ' font in the row header. Shorter ones keep the sheet's default
                                ' font.
                                If Len(cmbGubun.Items(i)) > 10 Then
                                    ' The font is assigned only in this branch. The Else branch
                                    ' sets the name alone and leaves the header cell's font as it
                                    ' is.
                                    .RowHeader.Cells(sumRow, 0).Font = New System.Drawing.Font("gulim", 9)
                                    .RowHeader.Cells(sumRow, 0).Value = cmbGubun.Items(i)
                                Else
                                    .RowHeader.Cells(sumRow, 0).Value = cmbGubun.Items(i)
                                End If
                                ' Column 0 holds the kind of row. The department name goes in the
                                ' row header, not in the cells.
                                .Cells(sumRow, 0).Value = "입원환자"
                                ' Columns 1 to 6 hold 보 험, 급 여, 일 반, 자 보, 산 재 and 보100 in that
                                ' order, and column 7 holds their sum. Every block in both layouts
                                ' writes the same column order.
                                .Cells(sumRow, 1).Value = c_Bo
                                .Cells(sumRow, 2).Value = c_Eup
                                .Cells(sumRow, 3).Value = c_Il
                                .Cells(sumRow, 4).Value = c_ZaBo
                                .Cells(sumRow, 5).Value = c_San
                                .Cells(sumRow, 6).Value = c_Bo100
                                ' Column 7 is summed again from the six counters rather than
                                ' copied from Su1. Both give the same number.
                                .Cells(sumRow, 7).Value = c_Bo + c_Eup + c_Il + c_ZaBo + c_San + c_Bo100

                                .Rows.Get(sumRow + 1).Height = 29
                                ' Continuation rows get a header of two spaces, so only the first
                                ' row of a block shows the department name.
                                .RowHeader.Cells(sumRow + 1, 0).Value = "  "
                                ' The staying row sits directly under the admitted row, at sumRow
                                ' + 1.
                                .Cells(sumRow + 1, 0).Value = "재원환자"
                                .Cells(sumRow + 1, 1).Value = T_Bo
                                .Cells(sumRow + 1, 2).Value = T_Eup
                                .Cells(sumRow + 1, 3).Value = T_Il
                                .Cells(sumRow + 1, 4).Value = T_ZaBo
                                .Cells(sumRow + 1, 5).Value = T_San
                                .Cells(sumRow + 1, 6).Value = T_Bo100
                                .Cells(sumRow + 1, 7).Value = T_Bo + T_Eup + T_Il + T_ZaBo + T_San + T_Bo100

                                .Rows.Get(sumRow + 2).Height = 29
                                .RowHeader.Cells(sumRow + 2, 0).Value = "  "
                                ' The discharge row is third, at sumRow + 2. The total row reads
                                ' it back below.
                                .Cells(sumRow + 2, 0).Value = "퇴원환자"
                                .Cells(sumRow + 2, 1).Value = J_Bo
                                .Cells(sumRow + 2, 2).Value = J_Eup
                                .Cells(sumRow + 2, 3).Value = J_Il
                                .Cells(sumRow + 2, 4).Value = J_ZaBo
                                .Cells(sumRow + 2, 5).Value = J_San
                                .Cells(sumRow + 2, 6).Value = J_Bo100
                                .Cells(sumRow + 2, 7).Value = J_Bo + J_Eup + J_Il + J_ZaBo + J_San + J_Bo100

                                .Rows.Get(sumRow + 3).Height = 29
                                .RowHeader.Cells(sumRow + 3, 0).Value = "  "
                                ' This branch runs only after the checkbox was found checked, so
                                ' it writes 현재원계 unless the box changed while an earlier DoEvents
                                ' let events run.
                                If chkNotDuplicate.Checked = True Then
                                    .Cells(sumRow + 3, 0).Value = "현재원계"
                                Else
                                    .Cells(sumRow + 3, 0).Value = "계"
                                End If
                                ' Current stay per insurance type is staying minus discharged,
                                ' read back from the two rows just written. For example, 5 staying
                                ' and 2 discharged under 보 험 give 3.
                                .Cells(sumRow + 3, 1).Value = Val(.Cells(sumRow + 1, 1).Value) - Val(.Cells(sumRow + 2, 1).Value)
                                ' Val turns each stored count into a Double. The total row
                                ' therefore holds Double values, while the count rows hold the
                                ' Long counters.
                                .Cells(sumRow + 3, 2).Value = Val(.Cells(sumRow + 1, 2).Value) - Val(.Cells(sumRow + 2, 2).Value)
                                .Cells(sumRow + 3, 3).Value = Val(.Cells(sumRow + 1, 3).Value) - Val(.Cells(sumRow + 2, 3).Value)
                                .Cells(sumRow + 3, 4).Value = Val(.Cells(sumRow + 1, 4).Value) - Val(.Cells(sumRow + 2, 4).Value)
                                .Cells(sumRow + 3, 5).Value = Val(.Cells(sumRow + 1, 5).Value) - Val(.Cells(sumRow + 2, 5).Value)
                                .Cells(sumRow + 3, 6).Value = Val(.Cells(sumRow + 1, 6).Value) - Val(.Cells(sumRow + 2, 6).Value)
                                ' Column 7 is staying total minus discharged total, which equals
                                ' the sum of the six differences above. For example, 12 − 5 = 7.
                                .Cells(sumRow + 3, 7).Value = Val(.Cells(sumRow + 1, 7).Value) - Val(.Cells(sumRow + 2, 7).Value)
                                ' A light orange background from column 1 to the last column marks
                                ' the total row. Column 0 keeps the label's default colour.
                                .Cells(sumRow + 3, 1, sumRow + 3, .ColumnCount - 1).BackColor = Color.FromArgb(255, 224, 192)

                                ' This block used four rows, so the next department's block starts
                                ' right after this total row.
                                sumRow += 4
                                ' DoEvents processes pending window messages so the sheet repaints
                                ' between departments. Any queued event handler on this form can
                                ' also run at this point.
                                Application.DoEvents()
                            End With
                        ElseIf Su1 <> 0 And Su2 <> 0 And Su3 = 0 Then
                            ' Admitted and staying, but nothing discharged: three rows, with no
                            ' discharge row between the staying row and the total.
                            With sprSum.Sheets(0)
                                .Rows.Get(sumRow).Height = 29
                                If Len(cmbGubun.Items(i)) > 10 Then
                                    .RowHeader.Cells(sumRow, 0).Font = New System.Drawing.Font("gulim", 9)
                                    .RowHeader.Cells(sumRow, 0).Value = cmbGubun.Items(i)
                                Else
                                    .RowHeader.Cells(sumRow, 0).Value = cmbGubun.Items(i)
                                End If
                                .Cells(sumRow, 0).Value = "입원환자"
                                .Cells(sumRow, 1).Value = c_Bo
                                .Cells(sumRow, 2).Value = c_Eup
                                .Cells(sumRow, 3).Value = c_Il
                                .Cells(sumRow, 4).Value = c_ZaBo
                                .Cells(sumRow, 5).Value = c_San
                                .Cells(sumRow, 6).Value = c_Bo100
                                .Cells(sumRow, 7).Value = c_Bo + c_Eup + c_Il + c_ZaBo + c_San + c_Bo100

                                .Rows.Get(sumRow + 1).Height = 29
                                .RowHeader.Cells(sumRow + 1, 0).Value = "  "
                                .Cells(sumRow + 1, 0).Value = "재원환자"
                                .Cells(sumRow + 1, 1).Value = T_Bo
                                .Cells(sumRow + 1, 2).Value = T_Eup
                                .Cells(sumRow + 1, 3).Value = T_Il
                                .Cells(sumRow + 1, 4).Value = T_ZaBo
                                .Cells(sumRow + 1, 5).Value = T_San
                                .Cells(sumRow + 1, 6).Value = T_Bo100
                                .Cells(sumRow + 1, 7).Value = T_Bo + T_Eup + T_Il + T_ZaBo + T_San + T_Bo100


                                ' The total row takes the place the discharge row has in the
                                ' four-row block.
                                .Rows.Get(sumRow + 2).Height = 29
                                .RowHeader.Cells(sumRow + 2, 0).Value = "  "
                                If chkNotDuplicate.Checked = True Then
                                    .Cells(sumRow + 2, 0).Value = "현재원계"
                                Else
                                    .Cells(sumRow + 2, 0).Value = "계"
                                End If
                                ' With no discharges, the current stay equals the staying count,
                                ' so each column is copied from the staying row. For example, 6
                                ' staying 보 험 patients give 6.
                                .Cells(sumRow + 2, 1).Value = Val(.Cells(sumRow + 1, 1).Value)
                                .Cells(sumRow + 2, 2).Value = Val(.Cells(sumRow + 1, 2).Value)
                                .Cells(sumRow + 2, 3).Value = Val(.Cells(sumRow + 1, 3).Value)
                                .Cells(sumRow + 2, 4).Value = Val(.Cells(sumRow + 1, 4).Value)
                                .Cells(sumRow + 2, 5).Value = Val(.Cells(sumRow + 1, 5).Value)
                                .Cells(sumRow + 2, 6).Value = Val(.Cells(sumRow + 1, 6).Value)
                                .Cells(sumRow + 2, 7).Value = Val(.Cells(sumRow + 1, 7).Value)
                                .Cells(sumRow + 2, 1, sumRow + 2, .ColumnCount - 1).BackColor = Color.FromArgb(255, 224, 192)

                                ' Three rows were used: admitted, staying and total.
                                sumRow += 3
                                Application.DoEvents()
                            End With
                        ElseIf Su1 <> 0 And Su2 = 0 And Su3 <> 0 Then
                            ' Admitted and discharged, with no one staying: three rows, and the
                            ' block has no staying row.
                            With sprSum.Sheets(0)
                                .Rows.Get(sumRow).Height = 29
                                If Len(cmbGubun.Items(i)) > 10 Then
                                    .RowHeader.Cells(sumRow, 0).Font = New System.Drawing.Font("gulim", 9)
                                    .RowHeader.Cells(sumRow, 0).Value = cmbGubun.Items(i)
                                Else
                                    .RowHeader.Cells(sumRow, 0).Value = cmbGubun.Items(i)
                                End If
                                .Cells(sumRow, 0).Value = "입원환자"
                                .Cells(sumRow, 1).Value = c_Bo
                                .Cells(sumRow, 2).Value = c_Eup
                                .Cells(sumRow, 3).Value = c_Il
                                .Cells(sumRow, 4).Value = c_ZaBo
                                .Cells(sumRow, 5).Value = c_San
                                .Cells(sumRow, 6).Value = c_Bo100
                                .Cells(sumRow, 7).Value = c_Bo + c_Eup + c_Il + c_ZaBo + c_San + c_Bo100

                                .Rows.Get(sumRow + 1).Height = 29
                                .RowHeader.Cells(sumRow + 1, 0).Value = "  "
                                ' The discharge row is at sumRow + 1 here because no staying row
                                ' comes before it.
                                .Cells(sumRow + 1, 0).Value = "퇴원환자"
                                .Cells(sumRow + 1, 1).Value = J_Bo
                                .Cells(sumRow + 1, 2).Value = J_Eup
                                .Cells(sumRow + 1, 3).Value = J_Il
                                .Cells(sumRow + 1, 4).Value = J_ZaBo
                                .Cells(sumRow + 1, 5).Value = J_San
                                .Cells(sumRow + 1, 6).Value = J_Bo100
                                .Cells(sumRow + 1, 7).Value = J_Bo + J_Eup + J_Il + J_ZaBo + J_San + J_Bo100
                                .Rows.Get(sumRow + 2).Height = 29
                                .RowHeader.Cells(sumRow + 2, 0).Value = "  "
                                If chkNotDuplicate.Checked = True Then
                                    .Cells(sumRow + 2, 0).Value = "현재원계"
                                Else
                                    .Cells(sumRow + 2, 0).Value = "계"
                                End If

                                ' In this shape the total row is written as fixed zeros, not
                                ' derived from the rows above.
                                .Cells(sumRow + 2, 1).Value = 0
                                .Cells(sumRow + 2, 2).Value = 0
                                .Cells(sumRow + 2, 3).Value = 0
                                .Cells(sumRow + 2, 4).Value = 0
                                .Cells(sumRow + 2, 5).Value = 0
                                .Cells(sumRow + 2, 6).Value = 0
                                .Cells(sumRow + 2, 7).Value = 0
                                .Cells(sumRow + 2, 1, sumRow + 2, .ColumnCount - 1).BackColor = Color.FromArgb(255, 224, 192)
                                ' Three rows were used: admitted, discharged and total.
                                sumRow += 3
                                Application.DoEvents()
                            End With
                        ElseIf Su1 = 0 And Su2 <> 0 And Su3 <> 0 Then
                            ' Staying and discharged, with no admissions: the block opens with the
                            ' staying row, so the department name sits beside 재원환자.
                            With sprSum.Sheets(0)
                                .Rows.Get(sumRow).Height = 29
                                If Len(cmbGubun.Items(i)) > 10 Then
                                    .RowHeader.Cells(sumRow, 0).Font = New System.Drawing.Font("gulim", 9)
                                    .RowHeader.Cells(sumRow, 0).Value = cmbGubun.Items(i)
                                Else
                                    .RowHeader.Cells(sumRow, 0).Value = cmbGubun.Items(i)
                                End If
                                .RowHeader.Cells(sumRow + 1, 0).Value = "  "
                                .Cells(sumRow, 0).Value = "재원환자"
                                .Cells(sumRow, 1).Value = T_Bo
                                .Cells(sumRow, 2).Value = T_Eup
                                .Cells(sumRow, 3).Value = T_Il
                                .Cells(sumRow, 4).Value = T_ZaBo
                                .Cells(sumRow, 5).Value = T_San
                                .Cells(sumRow, 6).Value = T_Bo100
                                .Cells(sumRow, 7).Value = T_Bo + T_Eup + T_Il + T_ZaBo + T_San + T_Bo100

                                .Rows.Get(sumRow + 1).Height = 29
                                .RowHeader.Cells(sumRow + 1, 0).Value = "  "
                                ' The discharge row follows the staying row directly, at sumRow +
                                ' 1.
                                .Cells(sumRow + 1, 0).Value = "퇴원환자"
                                .Cells(sumRow + 1, 1).Value = J_Bo
                                .Cells(sumRow + 1, 2).Value = J_Eup
                                .Cells(sumRow + 1, 3).Value = J_Il
                                .Cells(sumRow + 1, 4).Value = J_ZaBo
                                .Cells(sumRow + 1, 5).Value = J_San
                                .Cells(sumRow + 1, 6).Value = J_Bo100
                                .Cells(sumRow + 1, 7).Value = J_Bo + J_Eup + J_Il + J_ZaBo + J_San + J_Bo100
                                .Rows.Get(sumRow + 2).Height = 29
                                .RowHeader.Cells(sumRow + 2, 0).Value = "  "
                                If chkNotDuplicate.Checked = True Then
                                    .Cells(sumRow + 2, 0).Value = "현재원계"
                                Else
                                    .Cells(sumRow + 2, 0).Value = "계"
                                End If


                                ' The staying row is at sumRow here, not sumRow + 1, because no admission
                                ' row comes before it.
                                .Cells(sumRow + 2, 1).Value = Val(.Cells(sumRow, 1).Value) - Val(.Cells(sumRow + 1, 1).Value)
                                .Cells(sumRow + 2, 2).Value = Val(.Cells(sumRow, 2).Value) - Val(.Cells(sumRow + 1, 2).Value)
                                .Cells(sumRow + 2, 3).Value = Val(.Cells(sumRow, 3).Value) - Val(.Cells(sumRow + 1, 3).Value)
                                .Cells(sumRow + 2, 4).Value = Val(.Cells(sumRow, 4).Value) - Val(.Cells(sumRow + 1, 4).Value)
                                .Cells(sumRow + 2, 5).Value = Val(.Cells(sumRow, 5).Value) - Val(.Cells(sumRow + 1, 5).Value)
                                .Cells(sumRow + 2, 6).Value = Val(.Cells(sumRow, 6).Value) - Val(.Cells(sumRow + 1, 6).Value)
                                .Cells(sumRow + 2, 7).Value = Val(.Cells(sumRow, 7).Value) - Val(.Cells(sumRow + 1, 7).Value)
                                .Cells(sumRow + 2, 1, sumRow + 2, .ColumnCount - 1).BackColor = Color.FromArgb(255, 224, 192)
                                ' Three rows were used: staying, discharged and total.
                                sumRow += 3
                                Application.DoEvents()
                            End With
                        ElseIf Su1 = 0 And Su2 <> 0 And Su3 = 0 Then
                            ' Staying only: two rows, the staying row and then the total row.
                            With sprSum.Sheets(0)
                                .Rows.Get(sumRow).Height = 29
                                If Len(cmbGubun.Items(i)) > 10 Then
                                    .RowHeader.Cells(sumRow, 0).Font = New System.Drawing.Font("gulim", 9)
                                    .RowHeader.Cells(sumRow, 0).Value = cmbGubun.Items(i)
                                Else
                                    .RowHeader.Cells(sumRow, 0).Value = cmbGubun.Items(i)
                                End If
                                .RowHeader.Cells(sumRow + 1, 0).Value = "  "
                                .Cells(sumRow, 0).Value = "재원환자"
                                .Cells(sumRow, 1).Value = T_Bo
                                .Cells(sumRow, 2).Value = T_Eup
                                .Cells(sumRow, 3).Value = T_Il
                                .Cells(sumRow, 4).Value = T_ZaBo
                                .Cells(sumRow, 5).Value = T_San
                                .Cells(sumRow, 6).Value = T_Bo100
                                .Cells(sumRow, 7).Value = T_Bo + T_Eup + T_Il + T_ZaBo + T_San + T_Bo100

                                .Rows.Get(sumRow + 1).Height = 29
                                .RowHeader.Cells(sumRow + 1, 0).Value = "  "
                                If chkNotDuplicate.Checked = True Then
                                    .Cells(sumRow + 1, 0).Value = "현재원계"
                                Else
                                    .Cells(sumRow + 1, 0).Value = "계"
                                End If

                                ' Only the staying row has counts, so the total copies it column
                                ' by column. For example, 4 staying under 일 반 give 4.
                                .Cells(sumRow + 1, 1).Value = Val(.Cells(sumRow, 1).Value)
                                .Cells(sumRow + 1, 2).Value = Val(.Cells(sumRow, 2).Value)
                                .Cells(sumRow + 1, 3).Value = Val(.Cells(sumRow, 3).Value)
                                .Cells(sumRow + 1, 4).Value = Val(.Cells(sumRow, 4).Value)
                                .Cells(sumRow + 1, 5).Value = Val(.Cells(sumRow, 5).Value)
                                .Cells(sumRow + 1, 6).Value = Val(.Cells(sumRow, 6).Value)
                                .Cells(sumRow + 1, 7).Value = Val(.Cells(sumRow, 7).Value)
                                .Cells(sumRow + 1, 1, sumRow + 1, .ColumnCount - 1).BackColor = Color.FromArgb(255, 224, 192)
                                ' Two rows were used: staying and total.
                                sumRow += 2
                                Application.DoEvents()
                            End With

                        ElseIf Su1 = 0 And Su2 = 0 And Su3 <> 0 Then
                            ' Discharged only: two rows, the discharge row and then the total row.
                            With sprSum.Sheets(0)
                                .Rows.Get(sumRow).Height = 29
                                If Len(cmbGubun.Items(i)) > 10 Then
                                    .RowHeader.Cells(sumRow, 0).Font = New System.Drawing.Font("gulim", 9)
                                    .RowHeader.Cells(sumRow, 0).Value = cmbGubun.Items(i)
                                Else
                                    .RowHeader.Cells(sumRow, 0).Value = cmbGubun.Items(i)
                                End If
                                .RowHeader.Cells(sumRow + 1, 0).Value = "  "
                                .Cells(sumRow, 0).Value = "퇴원환자"
                                .Cells(sumRow, 1).Value = J_Bo
                                .Cells(sumRow, 2).Value = J_Eup
                                .Cells(sumRow, 3).Value = J_Il
                                .Cells(sumRow, 4).Value = J_ZaBo
                                .Cells(sumRow, 5).Value = J_San
                                .Cells(sumRow, 6).Value = J_Bo100
                                .Cells(sumRow, 7).Value = J_Bo + J_Eup + J_Il + J_ZaBo + J_San + J_Bo100

                                .Rows.Get(sumRow + 1).Height = 29
                                .RowHeader.Cells(sumRow + 1, 0).Value = "  "
                                If chkNotDuplicate.Checked = True Then
                                    .Cells(sumRow + 1, 0).Value = "현재원계"
                                Else
                                    .Cells(sumRow + 1, 0).Value = "계"
                                End If

                                ' As in the admitted-and-discharged shape, the total row is
                                ' written as fixed zeros.
                                .Cells(sumRow + 1, 1).Value = 0
                                .Cells(sumRow + 1, 2).Value = 0
                                .Cells(sumRow + 1, 3).Value = 0
                                .Cells(sumRow + 1, 4).Value = 0
                                .Cells(sumRow + 1, 5).Value = 0
                                .Cells(sumRow + 1, 6).Value = 0
                                .Cells(sumRow + 1, 7).Value = 0
                                .Cells(sumRow + 1, 1, sumRow + 1, .ColumnCount - 1).BackColor = Color.FromArgb(255, 224, 192)
                                sumRow += 2
                                Application.DoEvents()
                            End With
                        ElseIf Su1 <> 0 And Su2 = 0 And Su3 = 0 Then
                            ' Admitted only: the admission row, then a total row of zeros.
                            With sprSum.Sheets(0)
                                .Rows.Get(sumRow).Height = 29
                                If Len(cmbGubun.Items(i)) > 10 Then
                                    .RowHeader.Cells(sumRow, 0).Font = New System.Drawing.Font("gulim", 9)
                                    .RowHeader.Cells(sumRow, 0).Value = cmbGubun.Items(i)
                                Else
                                    .RowHeader.Cells(sumRow, 0).Value = cmbGubun.Items(i)
                                End If
                                .Cells(sumRow, 0).Value = "입원환자"
                                .Cells(sumRow, 1).Value = c_Bo
                                .Cells(sumRow, 2).Value = c_Eup
                                .Cells(sumRow, 3).Value = c_Il
                                .Cells(sumRow, 4).Value = c_ZaBo
                                .Cells(sumRow, 5).Value = c_San
                                .Cells(sumRow, 6).Value = c_Bo100
                                .Cells(sumRow, 7).Value = c_Bo + c_Eup + c_Il + c_ZaBo + c_San + c_Bo100

                                .Rows.Get(sumRow + 1).Height = 29
                                .RowHeader.Cells(sumRow + 1, 0).Value = "  "
                                If chkNotDuplicate.Checked = True Then
                                    .Cells(sumRow + 1, 0).Value = "현재원계"
                                Else
                                    .Cells(sumRow + 1, 0).Value = "계"
                                End If

                                ' No staying or discharged rows exist for this department, so
                                ' every total column is set to 0.
                                .Cells(sumRow + 1, 1).Value = 0
                                .Cells(sumRow + 1, 2).Value = 0
                                .Cells(sumRow + 1, 3).Value = 0
                                .Cells(sumRow + 1, 4).Value = 0
                                .Cells(sumRow + 1, 5).Value = 0
                                .Cells(sumRow + 1, 6).Value = 0
                                .Cells(sumRow + 1, 7).Value = 0
                                .Cells(sumRow + 1, 1, sumRow + 1, .ColumnCount - 1).BackColor = Color.FromArgb(255, 224, 192)
                                ' Two rows were used: admitted and total.
                                sumRow += 2
                                Application.DoEvents()
                            End With
                        End If
                    End If
                Next
            Else
                ' In the fixed layout each item's block is rows i*4 to i*4+3, whatever other items
                ' show. The four passes below each fill one row type across all items.
                For i = 0 To cmbGubun.Items.Count - 2
                    ' Each pass of the fixed layout resets only its own counter set, because the
                    ' passes run one after another.
                    c_Bo = 0 : c_Eup = 0 : c_Il = 0 : c_ZaBo = 0 : c_San = 0 : c_Bo100 = 0
                    ' An item that does not match Code jumps to the end of this pass, leaving its
                    ' row in the block empty and at default height.
                    If Code <> "00" And Code <> "" Then
                        ' Code is a parameter separate from the combo selection. When it is
                        ' neither "00" nor empty, an item whose first two characters differ is
                        ' skipped in this pass.
                        If Not Code = Strings.Left(cmbGubun.Items(i), 2) Then
                            ' The label sits just before Next, so the jump skips both the counting
                            ' and the writing for this item. Its admission row stays empty.
                            GoTo 1010
                        End If
                    End If

                    ' In the fixed layout, every item that passes the filter gets its admission
                    ' row, even when all its counts are zero. This differs from the compact
                    ' layout, which drops empty departments.
                    With AdmissionSheet.Sheets(0) '입원
                        For k = 0 To .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
                            If .Cells(k, .Columns("진료실코드").Index).Value = Strings.Left(cmbGubun.Items(i), 2) Then
                                Select Case .Cells(k, 1).Value
                                    Case "보 험"
                                        c_Bo = c_Bo + 1
                                    Case "급 여"
                                        c_Eup = c_Eup + 1
                                    Case "일 반"
                                        c_Il = c_Il + 1
                                    Case "자 보"
                                        c_ZaBo = c_ZaBo + 1
                                    Case "산 재"
                                        c_San = c_San + 1
                                    Case "보100"
                                        c_Bo100 = c_Bo100 + 1
                                End Select
                            End If
                        Next
                    End With

                    With sprSum.Sheets(0)
                        ' Item 3's admission row is row 12, and its staying, discharge and total
                        ' rows follow at 13, 14 and 15.
                        .Rows.Get((i) * 4).Height = 29
                        ' The font is set only for names longer than ten characters. Shorter names
                        ' leave the header font as it is.
                        If Len(cmbGubun.Items(i)) > 10 Then
                            .RowHeader.Cells((i) * 4, 0).Font = New System.Drawing.Font("gulim", 9)
                            .RowHeader.Cells((i) * 4, 0).Value = cmbGubun.Items(i)
                        Else
                            .RowHeader.Cells((i) * 4, 0).Value = cmbGubun.Items(i)
                        End If
                        ' The block's first row carries both the department name in the header and
                        ' 입원환자 in column 0.
                        .Cells((i) * 4, 0).Value = "입원환자"
                        .Cells((i) * 4, 1).Value = c_Bo
                        .Cells((i) * 4, 2).Value = c_Eup
                        .Cells((i) * 4, 3).Value = c_Il
                        .Cells((i) * 4, 4).Value = c_ZaBo
                        .Cells((i) * 4, 5).Value = c_San
                        .Cells((i) * 4, 6).Value = c_Bo100
                        ' Column 7 is the sum of the six admission counters just written.
                        .Cells(i * 4, 7).Value = c_Bo + c_Eup + c_Il + c_ZaBo + c_San + c_Bo100
                    End With
1010:
                Next


                ' The second pass fills the staying rows. It uses the same Code filter, so a
                ' skipped item is skipped in every pass.
                For i = 0 To cmbGubun.Items.Count - 2
                    ' Only the T_ counters are reset, because this pass uses no others.
                    T_Bo = 0 : T_Eup = 0 : T_Il = 0 : T_ZaBo = 0 : T_San = 0 : T_Bo100 = 0
                    If Code <> "00" And Code <> "" Then
                        If Not Code = Strings.Left(cmbGubun.Items(i), 2) Then
                            GoTo 1020
                        End If
                    End If
                    ' The staying sheet is scanned for every passing item, again finding the code
                    ' column by its 진료실코드 header.
                    With StayingSheet.Sheets(0) '재원
                        For j = 0 To .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
                            If .Cells(j, .Columns("진료실코드").Index).Value = Strings.Left(cmbGubun.Items(i), 2) Then
                                Select Case .Cells(j, 1).Value
                                    Case "보 험"
                                        T_Bo = T_Bo + 1
                                    Case "급 여"
                                        T_Eup = T_Eup + 1
                                    Case "일 반"
                                        T_Il = T_Il + 1
                                    Case "자 보"
                                        T_ZaBo = T_ZaBo + 1
                                    Case "산 재"
                                        T_San = T_San + 1
                                    Case "보100"
                                        T_Bo100 = T_Bo100 + 1
                                End Select
                            End If
                        Next
                    End With

                    With sprSum.Sheets(0)
                        ' The staying row is the second row of the item's block. For item 0 that
                        ' is row 1.
                        .Rows.Get((i) * 4 + 1).Height = 29
                        .RowHeader.Cells((i) * 4 + 1, 0).Value = "  "
                        .Cells((i) * 4 + 1, 0).Value = "재원환자"
                        .Cells((i) * 4 + 1, 1).Value = T_Bo
                        .Cells((i) * 4 + 1, 2).Value = T_Eup
                        .Cells((i) * 4 + 1, 3).Value = T_Il
                        .Cells((i) * 4 + 1, 4).Value = T_ZaBo
                        .Cells((i) * 4 + 1, 5).Value = T_San
                        .Cells((i) * 4 + 1, 6).Value = T_Bo100
                        .Cells((i) * 4 + 1, 7).Value = T_Bo + T_Eup + T_Il + T_ZaBo + T_San + T_Bo100
                    End With
1020:
                Next

                ' The third pass fills the discharge rows at i*4+2 with the J_ counters.
                For i = 0 To cmbGubun.Items.Count - 2
                    J_Bo = 0 : J_Eup = 0 : J_Il = 0 : J_ZaBo = 0 : J_San = 0 : J_Bo100 = 0

                    If Code <> "00" And Code <> "" Then
                        If Not Code = Strings.Left(cmbGubun.Items(i), 2) Then
                            GoTo 1030
                        End If
                    End If

                    ' The discharge sheet is scanned with the same header lookup and the same six
                    ' labels as the other two sheets.
                    With DischargeSheet.Sheets(0)
                        For j = 0 To .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
                            If .Cells(j, .Columns("진료실코드").Index).Value = Strings.Left(cmbGubun.Items(i), 2) Then
                                Select Case .Cells(j, 1).Value
                                    Case "보 험"
                                        J_Bo = J_Bo + 1
                                    Case "급 여"
                                        J_Eup = J_Eup + 1
                                    Case "일 반"
                                        J_Il = J_Il + 1
                                    Case "자 보"
                                        J_ZaBo = J_ZaBo + 1
                                    Case "산 재"
                                        J_San = J_San + 1
                                    Case "보100"
                                        J_Bo100 = J_Bo100 + 1
                                End Select
                            End If
                        Next
                    End With

                    With sprSum.Sheets(0)
                        ' For item 1 the discharge row is row 6, between its staying row 5 and its
                        ' total row 7.
                        .Rows.Get((i) * 4 + 2).Height = 29
                        .RowHeader.Cells((i) * 4 + 2, 0).Value = "  "
                        .Cells((i) * 4 + 2, 0).Value = "퇴원환자"
                        .Cells((i) * 4 + 2, 1).Value = J_Bo
                        .Cells((i) * 4 + 2, 2).Value = J_Eup
                        .Cells((i) * 4 + 2, 3).Value = J_Il
                        .Cells((i) * 4 + 2, 4).Value = J_ZaBo
                        .Cells((i) * 4 + 2, 5).Value = J_San
                        .Cells((i) * 4 + 2, 6).Value = J_Bo100
                        .Cells(i * 4 + 2, 7).Value = J_Bo + J_Eup + J_Il + J_ZaBo + J_San + J_Bo100
                    End With
1030:
                Next

                ' This pass only reads back rows i*4+1 and i*4+2, so it must run after the staying
                ' and discharge passes have filled them. For item 2 the block is rows 8 to 11, and
                ' row 11 gets row 9 minus row 10. For example, 7 staying and 3 discharged 보 험
                ' patients give 4.
                For i = 0 To cmbGubun.Items.Count - 2

                    ' The fourth pass applies the same filter. A skipped item gets no total row,
                    ' so its four rows all stay empty.
                    If Code <> "00" And Code <> "" Then
                        If Not Code = Strings.Left(cmbGubun.Items(i), 2) Then
                            GoTo 1040
                        End If
                    End If

                    With sprSum.Sheets(0)
                        ' The total row is the last of the item's four rows, at i*4+3.
                        .Rows.Get((i) * 4 + 3).Height = 29
                        .RowHeader.Cells((i) * 4 + 3, 0).Value = "  "
                        ' This layout runs only after the checkbox was found unchecked and calls
                        ' no DoEvents, so this test writes 계 here.
                        If chkNotDuplicate.Checked = True Then
                            .Cells(i * 4 + 3, 0).Value = "현재원계"
                        Else
                            .Cells(i * 4 + 3, 0).Value = "계"
                        End If
                        ' Val reads the staying and discharge counts back as Doubles. A blank cell
                        ' would read as 0.
                        .Cells(i * 4 + 3, 1).Value = Val(.Cells((i) * 4 + 1, 1).Value) - Val(.Cells((i) * 4 + 2, 1).Value)
                        .Cells(i * 4 + 3, 2).Value = Val(.Cells((i) * 4 + 1, 2).Value) - Val(.Cells((i) * 4 + 2, 2).Value)
                        .Cells(i * 4 + 3, 3).Value = Val(.Cells((i) * 4 + 1, 3).Value) - Val(.Cells((i) * 4 + 2, 3).Value)
                        .Cells(i * 4 + 3, 4).Value = Val(.Cells((i) * 4 + 1, 4).Value) - Val(.Cells((i) * 4 + 2, 4).Value)
                        .Cells(i * 4 + 3, 5).Value = Val(.Cells((i) * 4 + 1, 5).Value) - Val(.Cells((i) * 4 + 2, 5).Value)
                        .Cells(i * 4 + 3, 6).Value = Val(.Cells((i) * 4 + 1, 6).Value) - Val(.Cells((i) * 4 + 2, 6).Value)
                        .Cells(i * 4 + 3, 7).Value = Val(.Cells((i) * 4 + 1, 7).Value) - Val(.Cells((i) * 4 + 2, 7).Value)
                        ' The orange fill covers columns 1 to the last column of each item's total
                        ' row. The label in column 0 keeps its default colour.
                        .Cells(i * 4 + 3, 1, i * 4 + 3, .ColumnCount - 1).BackColor = Color.FromArgb(255, 224, 192)
                    End With
1040:
                Next
            End If
        Else
            ' With a single department selected the sheet has exactly four rows, and every item
            ' that passes the Code filter writes into rows 0 to 3. When Code is "00" or empty no
            ' item is filtered out, so each item overwrites the one before and the rows end up
            ' holding the item at index Count - 2.
            sprSum.Sheets(0).RowCount = 4
            ' The combo items are matched only against Code here. The selected item is not read
            ' again after the "00" test above.
            For i = 0 To cmbGubun.Items.Count - 2
                c_Bo = 0 : c_Eup = 0 : c_Il = 0 : c_ZaBo = 0 : c_San = 0 : c_Bo100 = 0
                ' With Code "00" or empty, nothing is skipped, and each item overwrites rows 0 to
                ' 3 in turn.
                If Code <> "00" And Code <> "" Then
                    If Not Code = Strings.Left(cmbGubun.Items(i), 2) Then
                        GoTo 1050
                    End If
                End If
                With AdmissionSheet.Sheets(0)
                    ' j runs over every data row of the admission sheet for each item that passes
                    ' the filter.
                    For j = 0 To .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
                        ' This layout reads the department code from column 11 by position, while
                        ' the all-department layout looks the column up by its 진료실코드 header. The
                        ' three source sheets must keep that column at index 11 for these counts
                        ' to be right.
                        If .Cells(j, 11).Value = Strings.Left(cmbGubun.Items(i), 2) Then
                            Select Case .Cells(j, 1).Value
                                Case "보 험"
                                    c_Bo = c_Bo + 1
                                Case "급 여"
                                    c_Eup = c_Eup + 1
                                Case "일 반"
                                    c_Il = c_Il + 1
                                Case "자 보"
                                    c_ZaBo = c_ZaBo + 1
                                Case "산 재"
                                    c_San = c_San + 1
                                Case "보100"
                                    c_Bo100 = c_Bo100 + 1
                            End Select
                        End If
                    Next
                End With
                ' Rows 0 to 3 are fixed here: admitted, staying, discharged, then the total.
                With sprSum.Sheets(0)
                    ' Row 0 is the admission row. It also carries the department name in its
                    ' header.
                    .Rows.Get(0).Height = 29
                    ' A gulim font set here by an earlier item in this loop stays on the header
                    ' when a later, shorter name overwrites it, because the Else branch does not
                    ' reset the font.
                    If Len(cmbGubun.Items(i)) > 10 Then
                        .RowHeader.Cells(0, 0).Font = New System.Drawing.Font("gulim", 9)
                        .RowHeader.Cells(0, 0).Value = cmbGubun.Items(i)
                    Else
                        .RowHeader.Cells(0, 0).Value = cmbGubun.Items(i)
                    End If
                    .Cells(0, 0).Value = "입원환자"
                    .Cells(0, 1).Value = c_Bo
                    .Cells(0, 2).Value = c_Eup
                    .Cells(0, 3).Value = c_Il
                    .Cells(0, 4).Value = c_ZaBo
                    .Cells(0, 5).Value = c_San
                    .Cells(0, 6).Value = c_Bo100
                    ' Column 7 is the admission total, the sum of the six counters.
                    .Cells(0, 7).Value = c_Bo + c_Eup + c_Il + c_ZaBo + c_San + c_Bo100
                End With
1050:
            Next
            ' The second pass writes the staying counts into row 1, with the same filter as the
            ' first pass.
            For i = 0 To cmbGubun.Items.Count - 2
                T_Bo = 0 : T_Eup = 0 : T_Il = 0 : T_ZaBo = 0 : T_San = 0 : T_Bo100 = 0
                If Code <> "00" And Code <> "" Then
                    If Not Code = Strings.Left(cmbGubun.Items(i), 2) Then
                        GoTo 1060
                    End If
                End If
                With StayingSheet.Sheets(0)
                    For j = 0 To .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
                        ' The code column is again taken by position 11, as in the admission scan.
                        If .Cells(j, 11).Value = Strings.Left(cmbGubun.Items(i), 2) Then
                            Select Case .Cells(j, 1).Value
                                Case "보 험"
                                    T_Bo = T_Bo + 1
                                Case "급 여"
                                    T_Eup = T_Eup + 1
                                Case "일 반"
                                    T_Il = T_Il + 1
                                Case "자 보"
                                    T_ZaBo = T_ZaBo + 1
                                Case "산 재"
                                    T_San = T_San + 1
                                Case "보100"
                                    T_Bo100 = T_Bo100 + 1
                            End Select
                        End If
                    Next
                End With
                ' Row 1 gets a two-space header, so only row 0 shows the department name.
                With sprSum.Sheets(0)
                    .Rows.Get(1).Height = 29
                    .RowHeader.Cells(1, 0).Value = "  "
                    .Cells(1, 0).Value = "재원환자"
                    .Cells(1, 1).Value = T_Bo
                    .Cells(1, 2).Value = T_Eup
                    .Cells(1, 3).Value = T_Il
                    .Cells(1, 4).Value = T_ZaBo
                    .Cells(1, 5).Value = T_San
                    .Cells(1, 6).Value = T_Bo100
                    .Cells(1, 7).Value = T_Bo + T_Eup + T_Il + T_ZaBo + T_San + T_Bo100
                End With
1060:
            Next
            ' The third pass writes the discharge counts into row 2.
            For i = 0 To cmbGubun.Items.Count - 2
                J_Bo = 0 : J_Eup = 0 : J_Il = 0 : J_ZaBo = 0 : J_San = 0 : J_Bo100 = 0
                If Code <> "00" And Code <> "" Then
                    If Not Code = Strings.Left(cmbGubun.Items(i), 2) Then
                        GoTo 1070
                    End If
                End If
                With DischargeSheet.Sheets(0)
                    For j = 0 To .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
                        ' As in the other passes of this layout, column 11 is compared with the
                        ' item's first two characters.
                        If .Cells(j, 11).Value = Strings.Left(cmbGubun.Items(i), 2) Then
                            Select Case .Cells(j, 1).Value
                                Case "보 험"
                                    J_Bo = J_Bo + 1
                                Case "급 여"
                                    J_Eup = J_Eup + 1
                                Case "일 반"
                                    J_Il = J_Il + 1
                                Case "자 보"
                                    J_ZaBo = J_ZaBo + 1
                                Case "산 재"
                                    J_San = J_San + 1
                                Case "보100"
                                    J_Bo100 = J_Bo100 + 1
                            End Select
                        End If
                    Next
                End With
                ' Row 2 is read back by the total pass below, so this pass must finish first.
                With sprSum.Sheets(0)
                    .Rows.Get(2).Height = 29
                    .RowHeader.Cells(2, 0).Value = "  "
                    .Cells(2, 0).Value = "퇴원환자"
                    .Cells(2, 1).Value = J_Bo
                    .Cells(2, 2).Value = J_Eup
                    .Cells(2, 3).Value = J_Il
                    .Cells(2, 4).Value = J_ZaBo
                    .Cells(2, 5).Value = J_San
                    .Cells(2, 6).Value = J_Bo100
                    .Cells(2, 7).Value = J_Bo + J_Eup + J_Il + J_ZaBo + J_San + J_Bo100
                End With
1070:
            Next
            ' Like the fixed layout, this total pass reads rows 1 and 2, so it must stay after the
            ' staying and discharge passes.
            For i = 0 To cmbGubun.Items.Count - 2
                ' The total pass applies the same Code filter, so row 3 is written only when some
                ' item passed.
                If Code <> "00" And Code <> "" Then
                    If Not Code = Strings.Left(cmbGubun.Items(i), 2) Then
                        GoTo 1080
                    End If
                End If

                With sprSum.Sheets(0)
                    .Rows.Get(3).Height = 29
                    .RowHeader.Cells(3, 0).Value = "  "
                    ' The checkbox changes only this row's label. The arithmetic below is the same
                    ' either way.
                    If chkNotDuplicate.Checked = True Then
                        .Cells(3, 0).Value = "현재원계"
                    Else
                        .Cells(3, 0).Value = "계"
                    End If
                    ' Row 3 is row 1 minus row 2 for each column, staying minus discharged, so the
                    ' staying and discharge rows must be filled before it.
                    .Cells(3, 1).Value = Val(.Cells(1, 1).Value) - Val(.Cells(2, 1).Value)
                    .Cells(3, 2).Value = Val(.Cells(1, 2).Value) - Val(.Cells(2, 2).Value)
                    .Cells(3, 3).Value = Val(.Cells(1, 3).Value) - Val(.Cells(2, 3).Value)
                    .Cells(3, 4).Value = Val(.Cells(1, 4).Value) - Val(.Cells(2, 4).Value)
                    .Cells(3, 5).Value = Val(.Cells(1, 5).Value) - Val(.Cells(2, 5).Value)
                    .Cells(3, 6).Value = Val(.Cells(1, 6).Value) - Val(.Cells(2, 6).Value)
                    .Cells(3, 7).Value = Val(.Cells(1, 7).Value) - Val(.Cells(2, 7).Value)
                    ' As in the other layouts, the orange fill runs from column 1 to the last
                    ' column of the total row.
                    .Cells(3, 1, 3, .ColumnCount - 1).BackColor = Color.FromArgb(255, 224, 192)
                End With
1080:
            Next
        End If

    End Sub

End Class
