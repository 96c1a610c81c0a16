' Fills the payment grid with one row per payment record, sorted by end date, and adds a running
' total row beneath them. The same totals are copied into the summary labels. Whether a record is
' inpatient ("1") and whether chkSn is checked decide how its date cell reads. An end date longer
' than eight characters also turns that row red.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Partial Public Class frmPayList
    Inherits DevComponents.DotNetBar.OfficeForm

#Region "스프레드에 자료 출력"
    Private Sub SpreadDisplay(ByVal PayR() As PayRec)
        Dim Rstbon As Double = 0
        Dim rstchong As Double, rstchung As Double, RstBBon As Double, rstall100 As Double
        Dim rstbigup As Double, rstcard As Double, rstcashyong As Double, rstcash As Double
        Dim rstdckumak As Double, rstSunap As Double
        Dim rstExclude As Double = 0
        Dim iMaxRow As Integer, i As Integer, k As Integer
        Dim swPayRec As PayRec
        ' Builds a dotted date from characters 1–4, 5–6 and 7–8 of a YYYYMMDD-style string,
        ' dropping anything after the eighth character.
        Dim valymd = Function(ymd As String) Strings.Left(ymd, 4) & "." & Mid(ymd, 5, 2) & "." & Mid(ymd, 7, 2)

        ' A Nothing array only shows the message and leaves the grid as it was.
        If PayR Is Nothing Then
            MsgBox("자료가 없습니다.", MsgBoxStyle.Information, "다온메디")
            Return
        End If
        ' For an empty array UBound is -1, so the grid gets a single row and neither loop runs.
        iMaxRow = UBound(PayR)
        ' Exchange sort, ascending by Eymd as a string comparison. The array is a reference, so
        ' the caller's array ends up reordered too.
        For i = 0 To iMaxRow
            For k = i + 1 To iMaxRow
                If PayR(i).Eymd > PayR(k).Eymd Then
                    swPayRec = PayR(i)
                    PayR(i) = PayR(k)
                    PayR(k) = swPayRec
                End If
            Next k
        Next i
        With sprPayList.Sheets(0)
            ' Records fill rows 0 to iMaxRow, and the extra last row holds the totals.
            .RowCount = iMaxRow + 2
            For i = 0 To iMaxRow
                If Trim(PayR(i).Weibgu) = "1" Then
                    ' Inpatient rows show the stay as "start~end" unless chkSn is checked, which
                    ' reduces them to the end date only.
                    If chkSn.Checked Then
                        .Cells(i, 0).Value = valymd(PayR(i).Eymd)
                    Else
                        If Len(PayR(i).Eymd) > 8 Then  '결재 중지
                            ' The text after the eighth character is appended to the formatted
                            ' date.
                            .Cells(i, 0).Value = valymd(PayR(i).Eymd) & Mid(PayR(i).Eymd, 9)
                            .Cells(i, 0, i, .ColumnCount - 1).ForeColor = Color.Red
                        Else
                            .Cells(i, 0).Value = valymd(PayR(i).Symd) & "~" & valymd(PayR(i).Eymd)
                        End If
                    End If
                Else
                    If Len(PayR(i).Eymd) > 8 Then  '결재 중지
                        .Cells(i, 0).Value = valymd(PayR(i).Eymd) & Mid(PayR(i).Eymd, 9)
                        .Cells(i, 0, i, .ColumnCount - 1).ForeColor = Color.Red
                    Else
                        .Cells(i, 0).Value = valymd(PayR(i).Eymd)
                    End If
                End If
                If Trim(PayR(i).Weibgu) = "1" Then
                    .Cells(i, 1).Value = "입원"
                Else
                    .Cells(i, 1).Value = "외래"
                End If
                ' The "#,###" format renders a zero amount as an empty cell.
                .Cells(i, 2).Value = Format(PayR(i).Chong, "#,###")
                .Cells(i, 3).Value = Format(PayR(i).Chung, "#,###")
                ' Column 4 is Bon less All100 and Bigup, while column 7 shows the full Bon. For
                ' example, Bon 50,000, All100 10,000 and Bigup 5,000 give 35,000 here and 50,000
                ' in column 7.
                .Cells(i, 4).Value = Format(PayR(i).Bon - PayR(i).All100 - PayR(i).Bigup, "#,###")
                .Cells(i, 5).Value = Format(PayR(i).All100, "#,###")
                .Cells(i, 6).Value = Format(PayR(i).Bigup, "#,###")
                .Cells(i, 7).Value = Format(PayR(i).Bon, "#,###")
                .Cells(i, 8).Value = Format(PayR(i).Card, "#,###")
                .Cells(i, 9).Value = Format(PayR(i).CashYong, "#,###")
                .Cells(i, 10).Value = Format(PayR(i).Cash, "#,###")
                .Cells(i, 11).Value = Format(PayR(i).DcKumak, "#,###")
                ' The exclusion column is found by its column key rather than by a fixed index.
                .Cells(i, .Columns("제외금액").Index).Value = Format(PayR(i).exKumak, "#,###")

                '//계
                rstchong += PayR(i).Chong
                rstchung += PayR(i).Chung
                RstBBon += PayR(i).Bon - PayR(i).All100 - PayR(i).Bigup
                rstall100 += PayR(i).All100
                Rstbon += PayR(i).Bon
                rstbigup += PayR(i).Bigup
                rstcash += PayR(i).Cash
                rstcard += PayR(i).Card
                rstcashyong += PayR(i).CashYong
                rstdckumak += PayR(i).DcKumak
                rstSunap += PayR(i).Sunap
                rstExclude += PayR(i).exKumak
                '//계
                .Cells(i + 1, 0).Value = "계"
                .Cells(i + 1, 1).Value = ""
                .Cells(i + 1, 2).Value = Format(rstchong, "#,###")
                .Cells(i + 1, 3).Value = Format(rstchung, "#,###")
                .Cells(i + 1, 4).Value = Format(RstBBon, "#,###")
                .Cells(i + 1, 5).Value = Format(rstall100, "#,###")
                .Cells(i + 1, 6).Value = Format(rstbigup, "#,###")
                .Cells(i + 1, 7).Value = Format(Rstbon, "#,###")
                .Cells(i + 1, 8).Value = Format(rstcard, "#,###")
                .Cells(i + 1, 9).Value = Format(rstcashyong, "#,###")
                .Cells(i + 1, 10).Value = Format(rstcash, "#,###")
                .Cells(i + 1, 11).Value = Format(rstdckumak, "#,###")
                .Cells(i + 1, .Columns("제외금액").Index).Value = Format(rstExclude, "#,###")
                ' RowCount - 1 is the total row, the same row as i + 1 after the final record.
                .Rows(.RowCount - 1).Font = New Font("돋움", 9, FontStyle.Bold)

                ' Column colours are reapplied on every pass with the same values, so the result
                ' matches setting them once.
                .Columns(8).BackColor = Color.FromArgb(223, 240, 248)
                .Columns(9).BackColor = Color.FromArgb(223, 240, 248)
                .Columns(10).BackColor = Color.FromArgb(223, 240, 248)
                .Columns(11).BackColor = Color.FromArgb(209, 237, 214)

                ' The labels are overwritten each pass and end with the same grand totals as the
                ' total row.
                lblChong.Text = Format(rstchong, "#,###")
                lblChung.Text = Format(rstchung, "#,###")
                lblBBon.Text = Format(RstBBon, "#,###")
                lblAll100.Text = Format(rstall100, "#,###")
                lblBigup.Text = Format(rstbigup, "#,###")
                lblBon.Text = Format(Rstbon, "#,###")
                lblCard.Text = Format(rstcard, "#,###")
                lblCashyong.Text = Format(rstcashyong, "#,###")
                lblCash.Text = Format(rstcash, "#,###")
                LblDcKumak.Text = Format(rstdckumak, "#,###")
            Next i
        End With
    End Sub
#End Region
End Class
