' Fills FarPoint sheets for an inpatient list form and looks up related records for each patient.
' SpreadInput appends one patient row per call and bumps caller-owned per-type counters. The
' lookup routines build SQL from their arguments and run it through modCommon.My_SELECT on
' modCommon.myCon. Each takes the first row of an ordered result, and on a query exception it logs
' the SQL with ErrLog2 and returns early. The count display routines write their own header and
' then all pass through dataToSpread, which fills the day, Sum and Avg rows before
' spreadTotalDisplay.
Option Strict Off
Option Explicit On

Imports FarPoint.Win.Spread
Imports pelnodexModCommon

Partial Public Class FrmItTeList
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Writes each call to the row after the last row holding data on sheet 0, so rows stack in
    ''' call order. The six ByRef counters are running totals owned by the caller, and only the one
    ''' matching the type code is incremented; an unmatched code increments none and leaves column 1
    ''' empty.
    ''' </summary>
    Private Sub SpreadInput(sprObj As FpSpread, ilIndex As Integer, ByVal Chart As String, ByVal Yuhyung As String, ByVal Jongbl As String, ByVal Suname As String, ByVal Ibymd As String, ByVal Teymd As String, ByVal Sex As String, ByVal Age As String, ByVal birthDay As String, ByVal Jinchal As String, ByVal JinchalMyung As String, bsCode As String, ByVal ilGubun As String, ByRef tBohum As Long, ByRef tBoho As Long, ByRef tIlban As Long, ByRef tJabo As Long, ByRef tSanjae As Long, ByRef tBo100 As Long)
        Dim SrowIndex As Int32
        Dim sv As SheetView = sprObj.Sheets(0)
        SrowIndex = sv.GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1
        sv.Cells(SrowIndex, 0).Value = Trim(Chart)
        ' Codes "01" and "04" share one label and one counter, so Yuhyung " 04 " trims to "04",
        ' writes "보 험" and adds 1 to tBohum.
        Select Case Trim(Yuhyung)
            Case "01", "04"
                sv.Cells(SrowIndex, 1).Value = "보 험"
                tBohum = tBohum + 1
            Case "05"
                sv.Cells(SrowIndex, 1).Value = "급 여"
                ' Val makes Jongbl numeric and, with Option Strict Off, the string cases are
                ' converted for the comparison, so "01" matches "1"; any other value leaves column
                ' 2 blank.
                Select Case Val(Jongbl)
                    Case "1"
                        sv.Cells(SrowIndex, 2).Value = "1 종"
                    Case "2"
                        sv.Cells(SrowIndex, 2).Value = "2 종"
                    Case "4"
                        sv.Cells(SrowIndex, 2).Value = "행려"
                    Case "5"
                        sv.Cells(SrowIndex, 2).Value = "성병"
                    Case "7"
                        sv.Cells(SrowIndex, 2).Value = "2장애"
                End Select
                tBoho = tBoho + 1
            Case "06"
                sv.Cells(SrowIndex, 1).Value = "일 반"
                tIlban = tIlban + 1
            Case "07"
                sv.Cells(SrowIndex, 1).Value = "자 보"
                tJabo = tJabo + 1
            Case "08"
                sv.Cells(SrowIndex, 1).Value = "산 재"
                tSanjae = tSanjae + 1
            Case "09"
                sv.Cells(SrowIndex, 1).Value = "보100"
                tBo100 = tBo100 + 1
        End Select

        sv.Cells(SrowIndex, 3).Value = Trim(Suname)

        If UCase(sprObj.Name) = "SPRTE" Then
            ' Formatting the numeric value with 0000-00-00 puts dashes after the fourth and sixth
            ' digits of an eight-digit yyyymmdd value.
            sv.Cells(SrowIndex, 4).Value = Format(myVal(Ibymd), "0000-00-00")
            sv.Cells(SrowIndex, 5).Value = ""
            ' The discharge column stays blank for an empty Teymd rather than showing a formatted
            ' zero.
            If Trim(Teymd) <> "" Then sv.Cells(SrowIndex, 5).Value = Format(myVal(Teymd), "0000-00-00")
        Else
            sv.Cells(SrowIndex, 4).Value = Format(myVal(Ibymd), "0000-00-00")
            sv.Cells(SrowIndex, 5).Value = ""
            If Trim(Teymd) <> "" Then sv.Cells(SrowIndex, 5).Value = Format(myVal(Teymd), "0000-00-00")
        End If

        sv.Cells(SrowIndex, 6).Value = Sex
        sv.Cells(SrowIndex, 7).Value = Age
        sv.Cells(SrowIndex, 8).Value = Format(myVal(birthDay), "0000-00-00")
        sv.Cells(SrowIndex, 9).Value = Trim(JinchalMyung)
        sv.Cells(SrowIndex, 10).Value = ""
        ' Column 10 is cleared first so a blank bsCode never leaves the value from a previous
        ' fill.
        If Trim(bsCode) <> "" Then sv.Cells(SrowIndex, 10).Value = Bstrim(bsCode, 0)

        sv.Cells(SrowIndex, 11).Value = Trim(Jinchal)

        ' Colouring applies only when ilIndex is 2 and spans every column of the new row; any
        ' ilGubun other than "1", "2" or "3" resets the row to white.
        If ilIndex = 2 Then
            Select Case Trim(ilGubun)
                Case "1"
                    sv.Cells(SrowIndex, 0, SrowIndex, sv.ColumnCount - 1).BackColor = Color.FromArgb(135, 214, 153)
                Case "2"
                    sv.Cells(SrowIndex, 0, SrowIndex, sv.ColumnCount - 1).BackColor = Color.FromArgb(223, 202, 145)
                Case "3"
                    sv.Cells(SrowIndex, 0, SrowIndex, sv.ColumnCount - 1).BackColor = Color.FromArgb(223, 192, 254)
                Case Else
                    sv.Cells(SrowIndex, 0, SrowIndex, sv.ColumnCount - 1).BackColor = Color.White
            End Select
        End If

        sv = Nothing
    End Sub

    ''' <summary>
    ''' Both outputs are cleared first, so callers get empty strings when no row matches or the
    ''' query fails. The join filters on chart, type and bh_chymd on or before Startymd, and the
    ''' descending sort makes row 0 the latest such record.
    ''' </summary>
    Private Sub SaupKihoSeek(Chart As String, Yuhyung As String, Startymd As String, ByRef SaupKiho As String, ByRef SaupMyung As String)
        Dim SQL As String = ""
        Dim AdoData As DataTable

        SaupKiho = ""
        SaupMyung = ""

        Try
            SQL = " SELECT bh_saupkiho, jh_saupmyung FROM bh, jh "
            SQL = SQL + " WHERE bh_saupkiho = jh_saupkiho "
            SQL = SQL & " AND bh_chart = '" & SqlText(Chart) & "' "
            SQL = SQL & " AND bh_yuhyung = '" & SqlText(Yuhyung) & "' "
            SQL = SQL & " AND bh_chymd <= '" & SqlText(Startymd) & "' "
            SQL = SQL + " ORDER BY bh_chymd DESC "

            AdoData = modCommon.My_SELECT(modCommon.myCon, SQL, modCommon.WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(SQL, False)
            Exit Sub
        End Try

        If AdoData.Rows.Count > 0 Then
            SaupKiho = Trim(AdoData.Rows(0).Item("bh_saupkiho") + "")
            SaupMyung = Trim(AdoData.Rows(0).Item("jh_saupmyung") + "")
        End If

        AdoData.Dispose()
        AdoData = Nothing
    End Sub

    ''' <summary>
    ''' Myung is written only when a row is found; otherwise, including on a query error, it keeps
    ''' the caller's value. A doctor row qualifies when doctor_ymd is on or before Ymd and
    ''' doctor_jungji is either empty or on or after Ymd. These are string comparisons, so all dates
    ''' must share one fixed-width format.
    ''' </summary>
    Private Sub JinchalQuery(Jinchal As String, ByRef Myung As String, Ymd As String)
        Dim SQL As String = ""
        Dim AdoData As DataTable

        Try
            SQL = " SELECT doctor_myung FROM doctor "
            SQL += " WHERE doctor_code = '" & SqlText(Jinchal) & "' "
            SQL += " AND (( doctor_jungji = '' AND doctor_ymd <= '" & SqlText(Ymd) & "' ) "
            SQL += " OR ( doctor_jungji <> '' AND doctor_ymd <= '" & SqlText(Ymd) & "' AND doctor_jungji >= '" & SqlText(Ymd) & "' ))"

            SQL += " ORDER BY doctor_code ASC, doctor_ymd DESC "

            AdoData = modCommon.My_SELECT(modCommon.myCon, SQL, modCommon.WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(SQL, False)
            Exit Sub
        End Try

        If AdoData.Rows.Count > 0 Then
            Myung = Trim(AdoData.Rows(0).Item("doctor_myung") + "")
        End If

        AdoData.Dispose()
        AdoData = Nothing

    End Sub

    ''' <summary>
    ''' Declared without a return type, so callers receive an Object holding a trimmed date string.
    ''' A query error or an empty result returns Ibymd.
    ''' </summary>
    Private Function ReIbwonIl(Chart As String, Ibymd As String, Startymd As String)
        Dim SQL As String = ""
        Dim AdoData As DataTable
        Dim Rtemp As String
        Dim tild As Boolean
        Dim tmpymd As String

        Try
            SQL = " SELECT ch_gubun, ch_startymd FROM ich "
            SQL = SQL + " WHERE ch_chart = '" & SqlText(Chart) & "' "
            SQL = SQL + " AND ch_ibymd = '" & SqlText(Ibymd) & "' "
            SQL = SQL + " AND ch_startymd < '" & SqlText(Startymd) & "' "
            SQL = SQL + " AND ch_jabo < '1' "
            SQL = SQL + " ORDER BY ch_startymd DESC "

            AdoData = modCommon.My_SELECT(modCommon.myCon, SQL, modCommon.WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(SQL, False)
            Return Trim(Ibymd)
        End Try

        If AdoData.Rows.Count = 0 Then
            AdoData.Dispose()
            AdoData = Nothing
            Return Trim(Ibymd)
        End If

        tild = False
        tmpymd = ""

        ' Rows run newest first. Each row whose ch_gubun is not "2" records its start date, and
        ' the first "2" stops the walk. For example, rows gubun 1 at B, 1 at A, then 2 leave
        ' tmpymd at A, the oldest start before the break.
        For Each row As DataRow In AdoData.Rows
            If Trim(Trim(row.Item("ch_gubun") + "")) = "2" Then
                tild = True
                Exit For
            Else
                tmpymd = Trim(row.Item("ch_startymd") + "")
            End If
        Next

        AdoData.Dispose()
        AdoData = Nothing

        ' If a "2" was found on the newest row, nothing was recorded and Startymd is used. If no
        ' "2" appears at all, the stay counts from Ibymd.
        If tild Then
            If Trim(tmpymd) = "" Then
                tmpymd = Trim(Startymd)
            End If
        Else
            tmpymd = Ibymd
        End If

        Rtemp = Trim(tmpymd)

        Return Rtemp
    End Function

    ''' <summary>
    ''' Sums inclusive day counts over ich rows for this chart and Ibymd with ch_jabo "0" whose
    ''' start lies from NewIbYmd to the upper bound. Kwamok narrows the rows only when it is
    ''' non-blank. JungiLsu gets each row clipped at Eymd, and YIlsu gets each row's overlap with
    ''' Symd through Eymd. On a query error YIlsu has already been reset to 0, while JungiLsu keeps
    ''' the caller's value.
    ''' </summary>
    Public Sub IlsuGaesan(Chart As String, Ibymd As String, NewIbYmd As String, Teymd As String, Kwamok As String, ByRef JungiLsu As Single, Optional Symd As String = "", Optional Eymd As String = "", Optional ByRef YIlsu As Single = 0)
        ' 입원 기간내의 총 입원일수 산출 [ 입원일자, 입수일자 비교 ]
        Dim SQL As String = ""
        Dim AdoData As DataTable
        Dim Sdate As String, Edate As String, TIlsu As Single
        Dim tJungiLsu As Single = 0
        YIlsu = 0

        Dim tmpEymd As String = Eymd

        ' A non-blank Teymd replaces Eymd as the query's upper bound, but the clipping below still
        ' uses Eymd.
        If Trim(Teymd) <> "" Then
            tmpEymd = Teymd
        End If

        Try
            SQL = " SELECT ch_startymd, ch_endymd FROM ich "
            SQL = SQL + " WHERE ch_chart = '" & SqlText(Chart) & "' "
            SQL = SQL + " AND ch_ibymd = '" & SqlText(Ibymd) & "' "
            SQL = SQL + " AND ch_jabo = '0' "
            SQL = SQL + " AND ch_startymd >= '" & SqlText(NewIbYmd) & "' "
            SQL = SQL + " AND ch_startymd <= '" & SqlText(tmpEymd) & "' "
            If Trim(Kwamok) <> "" Then
                SQL = SQL & " AND ch_kwamok = '" & SqlText(Kwamok) & "'  "
            End If
            SQL = SQL + " ORDER BY ch_startymd ASC "

            AdoData = modCommon.My_SELECT(modCommon.myCon, SQL, modCommon.WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(SQL, False)
            Exit Sub
        End Try

        If AdoData.Rows.Count > 0 Then
            For Each row As DataRow In AdoData.Rows
                TIlsu = 0

                Sdate = Trim(row.Item("ch_startymd") + "")
                Edate = Trim(row.Item("ch_endymd") + "")

                ' A row is skipped entirely if its start, or its non-blank end, does not format
                ' into a valid date.
                If IsDate(Format(myVal(Sdate), "0000-00-00")) Then
                    If Trim(Edate) = "" OrElse IsDate(Format(myVal(Edate), "0000-00-00")) Then
                        ' Open rows and rows ending after Eymd are cut at Eymd. For example, a
                        ' start on day 10 and Eymd on day 12 of the same month gives DateDiff 2
                        ' plus 1, which is 3 days.
                        If Trim(Sdate) <= Trim(Eymd) Then
                            If Trim(Edate) = "" Then
                                TIlsu = DateDiff("d", Format(myVal(Sdate), "0000-00-00"), Format(myVal(Eymd), "0000-00-00")) + 1
                            ElseIf Trim(Edate) > Trim(Eymd) Then
                                TIlsu = DateDiff("d", Format(myVal(Sdate), "0000-00-00"), Format(myVal(Eymd), "0000-00-00")) + 1
                            Else
                                TIlsu = DateDiff("d", Format(myVal(Sdate), "0000-00-00"), Format(myVal(Edate), "0000-00-00")) + 1
                            End If
                            tJungiLsu = tJungiLsu + TIlsu
                        End If
                        ' The overlap runs from the later of Sdate and Symd to Eymd for an open
                        ' row, or to the earlier of Edate and Eymd. For example, with Symd on day
                        ' 5 and a row from day 1 to day 8, it counts day 5 to day 8, which is 4
                        ' days.
                        If Trim(Edate) = "" Then
                            If Trim(Sdate) <= Trim(Symd) Then
                                YIlsu = YIlsu + DateDiff("d", Format(myVal(Symd), "0000-00-00"), Format(myVal(Eymd), "0000-00-00")) + 1
                            ElseIf Trim(Sdate) <= Trim(Eymd) Then
                                YIlsu = YIlsu + DateDiff("d", Format(myVal(Sdate), "0000-00-00"), Format(myVal(Eymd), "0000-00-00")) + 1
                            End If
                        ElseIf Trim(Edate) >= Symd And Trim(Sdate) <= Trim(Eymd) Then
                            If Trim(Sdate) <= Trim(Symd) Then
                                If Trim(Edate) <= Trim(Eymd) Then
                                    YIlsu = YIlsu + DateDiff("d", Format(myVal(Symd), "0000-00-00"), Format(myVal(Edate), "0000-00-00")) + 1
                                Else
                                    YIlsu = YIlsu + DateDiff("d", Format(myVal(Symd), "0000-00-00"), Format(myVal(Eymd), "0000-00-00")) + 1
                                End If
                            Else
                                If Trim(Edate) <= Trim(Eymd) Then
                                    YIlsu = YIlsu + DateDiff("d", Format(myVal(Sdate), "0000-00-00"), Format(myVal(Edate), "0000-00-00")) + 1
                                Else
                                    YIlsu = YIlsu + DateDiff("d", Format(myVal(Sdate), "0000-00-00"), Format(myVal(Eymd), "0000-00-00")) + 1
                                End If
                            End If
                        End If
                    End If
                End If
            Next
        End If

        AdoData.Dispose()
        AdoData = Nothing

        ' Assigned only after the loop, so the caller sees the full total or nothing.
        JungiLsu = tJungiLsu

    End Sub

    ''' <summary>
    ''' Uses the same mapping as SpreadInput, but without Trim, so a padded code such as " 01"
    ''' matches nothing and Myu is left unchanged.
    ''' </summary>
    Private Sub YuhyungMyung(Yuh As String, ByRef Myu As String)
        Select Case Yuh
            Case "01", "04"
                Myu = "보 험"
            Case "05"
                Myu = "급 여"
            Case "06"
                Myu = "일 반"
            Case "07"
                Myu = "자 보"
            Case "08"
                Myu = "산 재"
            Case "09"
                Myu = "보100"
        End Select
    End Sub

    ''' <summary>
    ''' As in SpreadInput, Val lets "01" match "1"; unmatched values leave Myu unchanged.
    ''' </summary>
    Private Sub BohoJongMyung(Jong As String, ByRef Myu As String)
        Select Case Val(Jong)
            Case "1"
                Myu = "1 종"
            Case "2"
                Myu = "2 종"
            Case "4"
                Myu = "행려"
            Case "5"
                Myu = "성병"
            Case "7"
                Myu = "2장애"
        End Select
    End Sub
#Region "Display"

#End Region

    ''' <summary>
    ''' Enter moves focus to the end date picker, which lets the user step through the inputs by
    ''' keyboard.
    ''' </summary>
    Private Sub dtpSymd_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dtpSymd.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                dtpEymd.Focus()
        End Select
    End Sub

    Private Sub dtpEymd_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dtpEymd.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                '진료과 콤보로
                cmbSBs.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' The list is rebuilt by JinchalAdd on every drop-down, but only while optJinchal is checked.
    ''' </summary>
    Private Sub cmbGubun_DropDown(sender As Object, e As System.EventArgs) Handles cmbGubun.DropDown
        If optJinchal.Checked = True Then
            JinchalAdd()
        End If
    End Sub

    ''' <summary>
    ''' pnlDisplay is visible only on the first tab; indices other than 0 and 1 leave it as it was.
    ''' </summary>
    Private Sub tabList_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabList.SelectedPageChanged
        Select Case tabList.SelectedTabPageIndex
            Case 0
                pnlDisplay.Visible = True
            Case 1
                pnlDisplay.Visible = False
        End Select
    End Sub

#Region "tab0 시트별 디스플레이"

    ''' <summary>
    ''' Clears data only in rows 0 to 30 across all columns, then in rows 31 and 32 from column 1
    ''' onward, which keeps column 0 of those rows. In rows 33 to 37 only the "일반" and "재원" cells
    ''' are blanked.
    ''' </summary>
    Private Sub spreadClear(sprObj As FpSpread)
        Dim sv As SheetView = sprObj.ActiveSheet

        sv.ClearRange(0, 0, 31, sv.ColumnCount, True)
        sv.ClearRange(31, 1, 2, sv.ColumnCount - 1, True)

        For i As Integer = 33 To 37
            sv.Cells(i, sv.Columns("일반").Index).Text = ""
            sv.Cells(i, sv.Columns("재원").Index).Text = ""
        Next
        sv = Nothing
    End Sub
    ''' <summary>
    ''' disIndex 1 and 2 set the previous-month and previous-year labels with the change ratio to at
    ''' most two decimals; any other value sets the current-month title. The data goes to sheet 0
    ''' through dataToSpread.
    ''' </summary>
    Private Sub countDisplay(sprObj As FpSpread, oicR As ibwonCountRecord, Optional disIndex As Integer = 0)
        Select Case disIndex
            Case 1
                lblPrevTitle.Text = "전월(" & Format(Val(oicR.Ym), "0000년 00월") & ") 입원환자수       증감율    " & Format(oicR.plusMinusPer, "##0.0#") & "%"
            Case 2
                lblYearTitle.Text = "전년(" & Format(Val(oicR.Ym), "0000년 00월") & ") 입원환자수       증감율    " & Format(oicR.plusMinusPer, "##0.0#") & "%"
            Case Else
                lblCustTitle.Text = "당월(" & Format(Val(oicR.Ym), "0000년 00월") & ") 입원환자수"
        End Select

        dataToSpread(sprObj, oicR)
    End Sub

    ''' <summary>
    ''' The month heading goes into the "H3" row under the "입원" column before the shared fill.
    ''' </summary>
    Private Sub printDisplay(sprObj As FpSpread, oicR As ibwonCountRecord)
        Dim sv As SheetView = sprObj.Sheets(0)

        sv.Cells(sv.Rows("H3").Index, sv.Columns("입원").Index).Value = Format(Val(oicR.Ym), "0000년 00월")

        sv = Nothing
        dataToSpread(sprObj, oicR)
    End Sub

    ''' <summary>
    ''' Works on sheet 1; addChar is a column-name suffix that picks which "일자" column gets the
    ''' title, and it is passed on so the data lands in the matching columns.
    ''' </summary>
    Private Sub excelDisplay(sprObj As FpSpread, oicR As ibwonCountRecord, tTitle As String, Optional addChar As String = "")
        Dim sv As SheetView = sprObj.Sheets(1)

        sv.Cells(sv.Rows("H2").Index, sv.Columns("일자" & addChar).Index).Value = tTitle
        sv = Nothing

        dataToSpread(sprObj, oicR, 1, addChar)
    End Sub

#End Region

#Region "tab1 디스플레이"
    ''' <summary>
    ''' Day rows are found by name, "D01" up to the two-digit oicR.Days, and read from icsR starting
    ''' at index 1. A Days of 0 writes only the Sum and Avg rows, which use modes 1 and 2;
    ''' spreadTotalDisplay always runs last.
    ''' </summary>
    Private Sub dataToSpread(sprObj As FpSpread, oicR As ibwonCountRecord, Optional nSheet As Integer = 0, Optional addChar As String = "")
        Dim sv As SheetView = sprObj.Sheets(nSheet)

        For i As Integer = 1 To oicR.Days
            spreadDisplay(sprObj, sv.Rows("D" & Format(i, "00")).Index, oicR.icsR(i), 0, nSheet, addChar)
        Next
        spreadDisplay(sprObj, sv.Rows("Sum").Index, oicR.ticsR, 1, nSheet, addChar)
        spreadDisplay(sprObj, sv.Rows("Avg").Index, oicR.picsR, 2, nSheet, addChar)

        sv = Nothing

        spreadTotalDisplay(sprObj, oicR, nSheet, addChar)
    End Sub
#End Region
End Class
