Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports System.Data.SqlClient
Imports FarPoint.Win

Imports FarPoint.Win.Spread.Model
Imports ConvenientLib
Imports pelnodexModCommon
Imports pelnodexModComSpread

Partial Public Class FrmByungsil
    Inherits DevComponents.DotNetBar.OfficeForm

#Region "스프레드 설정"
    Private Function spreadBedSetting2(Ymd As String, Optional ByVal subSql As String = "") As Boolean
        Dim tSql As String = ""
        Dim Sql As String = ""
        Dim tRow As Integer
        Dim i As Integer

        Dim sDelimiter As String = "," ' 구분자

        Dim BDong() As String
        Dim nBDongCount() As String
        Dim CR As Integer
        Dim curRow As Integer
        Dim i2 As Integer, iCol As Integer
        Dim INHO() As String
        Dim INHO2() As String
        Dim INBED() As String
        Dim Jr As Integer
        Dim Jr2 As Integer

        Dim tDt As DataTable
        Dim nDt As DataTable
        Dim sDt As DataTable

        ' Rows count for a date only when their start is on or before Ymd and their end is on or
        ' after it, compared as strings. The same range test is repeated in every query of this
        ' function, so all of them see the same set of rooms.
        Sql = " select bs_dong, count(bs_sil) as HO_count from bs where bs_symd <= '" & Ymd & "' AND "
        Sql = Sql + " bs_eymd >= '" + Ymd + "'"

        ' 추가조건 있는경우(제증명 작성방법설정에서 복사시)

        Dim iCnt As Integer

        ' subSql is a comma list of ward codes, inserted without quotes. For example, "01,02,03"
        ' gives iCnt 2 and appends " AND ( bs_dong = 01 OR bs_dong = 02 OR bs_dong = 03 ) ". A
        ' single value such as "01" gives iCnt 0 and falls through to the plain equality test
        ' below.
        If Not subSql = "" Then
            iCnt = UBound(Split(subSql, sDelimiter))
            If iCnt <> 0 Then
                Dim Parts() As String = Split(subSql, ",")
                For i = 0 To iCnt
                    If (i = 0) And Not (i = iCnt) Then
                        Sql = Sql + " AND ( bs_dong = " & Parts(i) & " "
                    ElseIf (Not i = 0) And Not (i = iCnt) Then
                        Sql = Sql + " OR bs_dong = " & Parts(i) & " "
                    ElseIf Not (i = 0) And (i = iCnt) Then
                        Sql = Sql + " OR bs_dong = " & Parts(i) & " ) "
                    End If
                Next i
            Else
                Sql = Sql + " AND bs_dong = " & subSql & " "
            End If
        End If

        ' One result row per ward, with HO_count holding that ward's room count for the date.
        Sql = Sql + " GROUP BY bs_dong ORDER BY bs_dong, bs_sil "
        nDt = My_SELECT(myCon, Sql, WSREC.DBDir)

        ' CR starts at the Integer default of 0 and indexes BDong, nBDongCount and INHO2 in the
        ' same order as the ward rows.
        If nDt.Rows.Count <> 0 Then
            ReDim BDong(nDt.Rows.Count - 1)
            ReDim nBDongCount(nDt.Rows.Count - 1)
            ReDim Preserve INHO2(nDt.Rows.Count - 1)

            For Each NDR As DataRow In nDt.Rows
                BDong(CR) = NDR("bs_dong")
                nBDongCount(CR) = NDR("HO_count")

                ' Bed numbers are left-padded to two characters so that MAX compares "10" above
                ' "09" as text. IFNULL returns 0 when the ward has no rows. The result becomes the
                ' ward's row height on the board: beds up to "04" give 4 rows.
                tSql = " SELECT IFNULL(MAX(LPAD(bs_bed, 2, 0)), 0) AS beds FROM bs "
                tSql = tSql & " WHERE bs_symd <= '" & Ymd & "' "
                tSql = tSql & " AND bs_eymd >= '" & Ymd & "' "
                tSql = tSql & " AND bs_dong = '" & BDong(CR) & "' "

                tDt = My_SELECT(myCon, tSql, WSREC.DBDir)

                If tDt.Rows.Count <> 0 Then
                    ' Appending "" turns a DBNull into an empty string before Val, so a missing
                    ' value becomes 0.
                    INHO2(CR) = Val(Trim(tDt.Rows(0)("Beds") & ""))
                End If

                CR = CR + 1
            Next

        Else
            ' With no wards, every array still gets one slot so later indexing does not fail.
            ReDim BDong(0)
            ReDim nBDongCount(0)
            ReDim Preserve INHO2(0)
        End If

        ' DataTable 사용 후 메모리 정리
        tSql = Nothing
        tDt = Nothing

        ' Layout is suspended while hundreds of cells are styled. Each exit path below resumes it.
        Me.sprShort3.SuspendLayout()

        Dim clsSheet As SheetView = Me.sprShort3.ActiveSheet


        '스프레드 초기화
        '------------------------------------------------------------------------

        clsSheet.RowCount = 0
        ' Built-in grid lines are switched off because each room block gets its own border from
        ' BorderSet further down.
        clsSheet.VerticalGridLine = New GridLine(GridLineType.None)
        clsSheet.HorizontalGridLine = New GridLine(GridLineType.None)

        ' Finds the largest room count of any single ward, which sets the board width. For
        ' example, wards with 3 and 5 rooms give MaxRec 5.
        Dim Sql2 As String = " SELECT count(bs_sil) FROM bs where bs_symd <= '" & Ymd & "' AND " _
                            + "bs_eymd >= '" & Ymd & "' " _
                            + " GROUP BY bs_dong ORDER BY count(bs_sil) desc limit 1"

        Dim nDt2 As DataTable = My_SELECT(myCon, Sql2, WSREC.DBDir)
        Dim MaxRec As String

        ' No rooms exist for the date, so nothing is drawn and the caller gets False.
        If nDt2.Rows.Count = 0 Then
            Me.sprShort3.ResumeLayout()
            Return False
        Else
            MaxRec = nDt2.Rows(0)("count(bs_sil)")

            ' Each room takes a group of six columns: room, bed, name, sex, age and a spacer. With
            ' MaxRec 5 this gives 30 columns, indices 0 to 29. Column 0 is shared by the ward name
            ' and the first group's spacer position.
            clsSheet.ColumnCount = 6 * MaxRec

            ' curRow is still 0 here, so these labels go into header row 0.
            clsSheet.ColumnHeader.Cells(curRow, 0).Value = "병동"
            clsSheet.ColumnHeader.Cells(curRow, 1).Value = "호"
            clsSheet.ColumnHeader.Cells(curRow, 2).Value = "Bed"
            clsSheet.ColumnHeader.Cells(curRow, 3).Value = "이 름"
            clsSheet.ColumnHeader.Cells(curRow, 4).Value = "성"
            clsSheet.ColumnHeader.Cells(curRow, 5).Value = "나 이"
            clsSheet.ColumnHeader.Cells(curRow, 6).Value = ""

            ' I1 runs 1, 7, 13, … and marks the first column of each room group.
            For I1 As Double = 1 To 6 * MaxRec Step 6
                ' The last group starts at 6*MaxRec-5 (25 when MaxRec is 5). Its spacer would sit
                ' at index 30, one past the last column, so only five labels are written for it.
                If I1 = ((6 * MaxRec) - 5) Then
                    clsSheet.ColumnHeader.Cells(curRow, CInt(I1)).Value = "호"
                    clsSheet.ColumnHeader.Cells(curRow, CInt(I1 + 1)).Value = "Bed"
                    clsSheet.ColumnHeader.Cells(curRow, CInt(I1 + 2)).Value = "이 름"
                    clsSheet.ColumnHeader.Cells(curRow, CInt(I1 + 3)).Value = "성"
                    clsSheet.ColumnHeader.Cells(curRow, CInt(I1 + 4)).Value = "나 이"
                Else
                    clsSheet.ColumnHeader.Cells(curRow, CInt(I1)).Value = "호"
                    clsSheet.ColumnHeader.Cells(curRow, CInt(I1 + 1)).Value = "Bed"
                    clsSheet.ColumnHeader.Cells(curRow, CInt(I1 + 2)).Value = "이 름"
                    clsSheet.ColumnHeader.Cells(curRow, CInt(I1 + 3)).Value = "성"
                    clsSheet.ColumnHeader.Cells(curRow, CInt(I1 + 4)).Value = "나 이"
                    clsSheet.ColumnHeader.Cells(curRow, CInt(I1 + 5)).Value = ""
                End If
            Next

            '--------------------------------------------------------------------------

            For I0 As Integer = 0 To nDt.Rows.Count - 1

                ' Lists the ward's rooms in room order, with each room's bed count in bs_bed.
                tSql = " SELECT bs_dong, bs_sil, bs_bed FROM bs" _
                     & " WHERE bs_symd <= '" & Ymd & "' AND" _
                     & " bs_eymd >= '" & Ymd & "'" _
                     & " AND bs_dong = '" & BDong(I0) & "'" _
                     & " ORDER BY bs_sil "
                '------------------------------------------------------

                sDt = My_SELECT(myCon, tSql, WSREC.DBDir)

                ' Inserts the ward's block at tRow: one row per bed slot from INHO2, plus one
                ' blank separator row. Four beds add five rows.
                clsSheet.AddRows(tRow, CInt(INHO2(I0) + 1))

                If sDt.Rows.Count <> 0 Then
                    ReDim Preserve INHO(sDt.Rows.Count - 1)
                    ReDim Preserve INBED(sDt.Rows.Count - 1)

                    Dim iRow As Integer
                    iRow = 0

                    '-------------   병동-------------------------------------------------
                    clsSheet.Cells(curRow, 0).Value = bsBaseNameSeek(0, BDong(I0))
                    clsSheet.Cells(curRow, 0).Font = New Font("gulim", 9, FontStyle.Bold)
                    clsSheet.Cells(curRow, 0).Tag = BDong(I0)
                    clsSheet.Cells(curRow, 0).HorizontalAlignment = CellHorizontalAlignment.Center
                    clsSheet.Cells(curRow, 0).VerticalAlignment = CellVerticalAlignment.Top
                    '----------------------------------------------------------------------------------------
                    clsSheet.Cells(curRow, 1).Value = INHO(iRow)
                    clsSheet.Cells(curRow, 1).HorizontalAlignment = CellHorizontalAlignment.Center
                    clsSheet.Cells(curRow, 1).VerticalAlignment = CellVerticalAlignment.Top
                    ' At font size 9 the ward column keeps its preferred width. Otherwise the
                    ' width grows with the font: a preferred width of 60 at size 10 becomes
                    ' (60+5+10)*1.2 = 90.
                    If Not cmbFontSize.Text = "9" Then clsSheet.Columns(0).Width = ((clsSheet.Columns(0).GetPreferredWidth) + 5 + Val(cmbFontSize.Text)) * 1.2 Else clsSheet.Columns(0).Width = (clsSheet.Columns(0).GetPreferredWidth)
                    ' The ward name spans all bed rows of the block, but not the separator row.
                    clsSheet.AddSpanCell(curRow, 0, CInt(INHO2(I0)), 1)
                    clsSheet.Cells(curRow, 0).BackColor = Color.Pink


                    ' Each pass handles one room, in the six columns starting at iCol. iRow counts
                    ' rooms in the same order as sDt.
                    For iCol = 1 To sDt.Rows.Count * 6 Step 6

                        INHO(iRow) = sDt.Rows(iRow)("bs_sil")
                        INBED(iRow) = sDt.Rows(iRow)("bs_bed")

                        clsSheet.Cells(curRow, iCol).Value = INHO(iRow)

                        ' Writes bed labels "01", "02", … down from the block's first row and
                        ' tints the five data columns of each bed row. A room with fewer beds than
                        ' the ward maximum leaves its lower rows untinted.
                        For i2 = 1 To Val(INBED(iRow))
                            clsSheet.Cells(curRow - 1 + i2, iCol + 1).Value = Format(Val(i2), "00")
                            clsSheet.Cells(curRow - 1 + i2, iCol).BackColor = Color.AliceBlue
                            clsSheet.Cells(curRow - 1 + i2, iCol + 1).BackColor = Color.AliceBlue
                            clsSheet.Cells(curRow - 1 + i2, iCol + 2).BackColor = Color.AliceBlue
                            clsSheet.Cells(curRow - 1 + i2, iCol + 3).BackColor = Color.AliceBlue
                            clsSheet.Cells(curRow - 1 + i2, iCol + 4).BackColor = Color.AliceBlue
                        Next


                        clsSheet.Cells(curRow, iCol).HorizontalAlignment = CellHorizontalAlignment.Center
                        clsSheet.Columns(iCol).HorizontalAlignment = CellHorizontalAlignment.Center
                        clsSheet.Columns(iCol).VerticalAlignment = CellVerticalAlignment.Top

                        clsSheet.Columns(iCol + 1).HorizontalAlignment = CellHorizontalAlignment.Center
                        clsSheet.Columns(iCol + 1).VerticalAlignment = CellVerticalAlignment.Top

                        clsSheet.Columns(iCol + 2).HorizontalAlignment = CellHorizontalAlignment.Center
                        clsSheet.Columns(iCol + 2).VerticalAlignment = CellVerticalAlignment.Top

                        clsSheet.Columns(iCol + 3).HorizontalAlignment = CellHorizontalAlignment.Center
                        clsSheet.Columns(iCol + 3).VerticalAlignment = CellVerticalAlignment.Top

                        clsSheet.Columns(iCol + 4).HorizontalAlignment = CellHorizontalAlignment.Center
                        clsSheet.Columns(iCol + 4).VerticalAlignment = CellVerticalAlignment.Top


                        ' Widths scale with the chosen font size. At size 11 the name column gets
                        ' (50+11)*1.2 = 73.2, and at size 9 it gets the fixed 50.
                        If Not cmbFontSize.Text = "9" Then
                            clsSheet.Columns(iCol).Width = (40 + Val(cmbFontSize.Text)) * 1.2
                            clsSheet.Columns(iCol + 1).Width = (40 + Val(cmbFontSize.Text)) * 1.2
                            clsSheet.Columns(iCol + 2).Width = (50 + Val(cmbFontSize.Text)) * 1.2
                            clsSheet.Columns(iCol + 3).Width = (30 + Val(cmbFontSize.Text)) * 1.2
                            clsSheet.Columns(iCol + 4).Width = (35 + Val(cmbFontSize.Text)) * 1.2
                            ' As in the header loop, the last group has no spacer column.
                            If iCol <= (MaxRec * 6) - 6 Then
                                clsSheet.Columns(iCol + 5).Width = (20 + Val(cmbFontSize.Text)) * 1.3
                            End If
                        Else
                            clsSheet.Columns(iCol).Width = 40
                            clsSheet.Columns(iCol + 1).Width = 40
                            clsSheet.Columns(iCol + 2).Width = 50
                            clsSheet.Columns(iCol + 3).Width = 30
                            clsSheet.Columns(iCol + 4).Width = 35
                            If iCol <= (MaxRec * 6) - 6 Then clsSheet.Columns(iCol + 5).Width = 20
                        End If

                        ' The room number cell spans that room's own bed count.
                        clsSheet.AddSpanCell(curRow, iCol, CInt(INBED(iRow)), 1)

                        '-------------------------------------------------------------------------------

                        If Not tRow = 0 Then
                            If I0 = 1 Then
                                Jr = Val(INHO2(I0 - 1))
                                Jr2 = CInt(Jr + Val(INHO2(I0)))
                            End If


                            ' The first group's border starts at column 0 so the ward name is
                            ' boxed with the first room. Later groups box only their five data
                            ' columns.
                            If iCol - 1 = 0 Then
                                BorderSet(Me.sprShort3.Sheets(0), Jr + 1, 0, Jr2, 5, Nothing, True, True, True, True)
                            Else
                                BorderSet(Me.sprShort3.Sheets(0), Jr + 1, iCol, Jr2, iCol + 4, Nothing, True, True, True, True)
                            End If

                        Else
                            ' The first ward's block starts at row 0, so its border runs from row
                            ' 0 to INHO2(0)-1.
                            If iCol - 1 = 0 Then
                                BorderSet(Me.sprShort3.Sheets(0), 0, 0, (CInt(INHO2(I0) - 1)), 5, Nothing, True, True, True, True)
                            Else
                                BorderSet(Me.sprShort3.Sheets(0), 0, iCol, CInt(INHO2(I0) - 1), iCol + 4, Nothing, True, True, True, True)
                            End If
                        End If

                        iRow = iRow + 1

                    Next iCol

                    If Not tRow = 0 Then
                        ' Moves Jr past this block and its separator, and sets Jr2 to the next
                        ' ward's last bed row. In the 4/3 example Jr becomes 8, and the next block
                        ' starts at row 9, which is Jr+1.
                        Jr = CInt(Jr + (Val(INHO2(I0)) + 1))
                        If I0 < nDt.Rows.Count - 1 Then Jr2 = CInt(Jr + Val(INHO2(I0 + 1)))
                    End If
                End If

                ' The next ward starts after this ward's bed rows and one separator row.
                tRow = CInt(tRow + (INHO2(I0) + 1))
                curRow = tRow
            Next I0

            ' Drops the trailing separator row after the last ward. Math.Max keeps the count from
            ' going negative.
            clsSheet.RowCount = Math.Max(curRow - 1, 0)

            clsSheet = Nothing
            Me.sprShort3.ResumeLayout()

            Return True

        End If

    End Function

    ' 스프레드 클리어
    Private Sub spreadClear()
        ' 변수선언
        Dim clsSheet As SheetView

        '********************************
        '** 스프레드 초기화
        '********************************

        '*** 데이타 초기화
        clsSheet = ResultSheet.ActiveSheet
        ' Rows are removed only when present, so clearing an empty sheet makes no RemoveRows call.
        If clsSheet.RowCount > 0 Then clsSheet.RemoveRows(0, clsSheet.RowCount)
        clsSheet = Nothing

        clsSheet = sprShort.ActiveSheet
        If clsSheet.RowCount > 0 Then clsSheet.RemoveRows(0, clsSheet.RowCount)
        clsSheet = Nothing
    End Sub

    '--스프레드 인쇄
    Private Sub spreadPrint(ByVal sprObj As FpSpread, ByVal tTab As Integer, ByVal Preview As Boolean)
        Dim strTitle As String = "<     병    실    현    황     >"
        Dim strDetail As String

        ' Mid(…, 3) drops the leading code and space from entries such as "00 전체", leaving only
        ' the display name.
        strDetail = "병실현황-병동(" & Trim(Mid(cmbWard.Text, 3)) & "), " & "진료실(" & Trim(Mid(cmbJinchal.Text, 3)) & ")"

        With sprObj.ActiveSheet.PrintInfo
            ' In FarPoint header codes, /c, /l and /r align text, /n starts a line, /fn, /fz and
            ' /fb set font name, size and bold, and /p inserts the page number. The result is a
            ' centered title, then a line with the print date and filter detail on the left and
            ' the page number on the right.
            .Header = "/c/fn""돋움""/fz""18""/fb0/fu0/fs1/f1" & strTitle & "/l/fz""15"" /n/l/fz""15"" " _
                                             & "/n/l/fn""돋움""/fz""10""/fb0/fu0/fs1/f1" & "출력일자: " & Format(Date.Now, "yyyy-MM-dd") & "/fn/c/fn""돋움""/fz""10""/fb0/fu0/fs1/f1" _
                             & strDetail & "/fn/r/fn""돋움""/fz""10""/fb0/fu0/fs1/f1" & "#Page :" & "/p" & "/n/l/fz""10"" " & "/n"

            If chkLandscape.Checked Then
                .Orientation = PrintOrientation.Landscape
            Else
                .Orientation = PrintOrientation.Portrait
            End If


            .PrintType = PrintType.All
            .ShowBorder = True
            ' A setting of 0 prints in monochrome. Any other value keeps cell colors.
            If SettingsInt.병실현황판_출력색상 = 0 Then .ShowColor = False Else .ShowColor = True

            .Margin.Bottom = 20
            .Margin.Left = 10
            .Margin.Right = 0
            .Margin.Top = 10

            'SmartPrint 설정

            Dim smartRules As FarPoint.Win.Spread.SmartPrintRulesCollection = New FarPoint.Win.Spread.SmartPrintRulesCollection()

            ' The scale rule tries 100% and steps down by 1% to a floor of 30% until the sheet
            ' fits.
            smartRules.Add(New ScaleRule(ResetOption.All, 1.0F, 0.3F, 0.01F))
            .SmartPrintRules = smartRules
            ' The sheet is fitted to one page wide and may run up to 1000 pages tall, so only the
            ' width drives the scaling.
            .SmartPrintPagesWide = 1
            .SmartPrintPagesTall = 1000
            .UseSmartPrint = True

            .Preview = Preview
        End With

        If chkPrintLastCell.Checked = True Then SetEmptyTextToLastCell(sprObj.ActiveSheet)
        sprObj.SafePrint(sprObj, 0)
    End Sub

    Private Sub spreadSetting()

        '----------------------
        '   5. 스프레드 셋팅
        '----------------------

        '   5.1 스프레드 권한 설정
        '------------------------------------------
        With Me.ResultSheet
            ' Columns are locked unless the user's Bu is 06 or 11 or their Part is 9. poSave uses
            ' the same test before writing, so unlocked users are the only ones whose edits are
            ' saved.
            If Not CurrentUser.Bu = "06" AndAlso Not CurrentUser.Bu = "11" AndAlso Not CurrentUser.Part = "9" Then

                Dim clsSheet As SheetView = .Sheets(0)

                clsSheet.Columns(0, clsSheet.ColumnCount - 1).Locked = True

            End If
        End With

    End Sub

#End Region

    ''' <summary>
    ''' Returns the wj_tel value for the chart and passes wj_hptel back through HpTel. Both are
    ''' empty strings when no row matches.
    ''' </summary>
    Private Function TelSeek(ByVal Chart As String, ByRef HpTel As String) As String
        Dim Sql As String
        Dim TelDt As DataTable
        Sql = String.Format("
        SELECT wj_tel, wj_hptel FROM wj 
        WHERE wj_chart = '{0}' ", Chart)

        TelDt = My_SELECT(myCon, Sql, WSREC.DBDir)

        If TelDt.Rows.Count = 0 Then
            TelSeek = ""
            HpTel = ""
        Else
            TelSeek = Trim(TelDt.Rows(0)("wj_tel") & "")
            HpTel = Trim(TelDt.Rows(0)("wj_hptel") & "")
        End If
        TelDt.Dispose()
    End Function

    Public Sub UserCheck()
        cmbWard.Text = "00 전체"
        cmbJinchal.Text = "00 전체"

        ' Bu 06 can always choose a ward but chooses the doctor only with Part 9, and the user's
        ' own doctor code is preset. Bu 11 can always choose a doctor, and the ward list is
        ' unlocked only for Part 9 or doctor code "00". Its user code is preset as the ward, named
        ' through bsBaseNameSeek.
        Select Case Trim(CurrentUser.Bu)
            Case "06"        '--외래, 응급실
                cmbWard.Enabled = True
                If Trim(CurrentUser.Part) = "9" Then
                    cmbJinchal.Enabled = True
                Else
                    cmbJinchal.Enabled = False
                End If
                If Not CurrentUser.Jinchal = "00" Then
                    cmbJinchal.Text = CurrentUser.Jinchal & " " & jinchalMyungSeek(CurrentUser.Jinchal, Format(Now, "yyyyMMdd"), "")
                End If
            Case "11"          '--입원실,입급실
                cmbJinchal.Enabled = True
                If Trim(CurrentUser.Part) = "9" Or CurrentUser.Jinchal = "00" Then
                    cmbWard.Enabled = True
                Else
                    cmbWard.Enabled = False
                End If
                If Not CurrentUser.Jinchal = "00" Then
                    cmbWard.Text = CurrentUser.Jinchal & " " & bsBaseNameSeek("1", CurrentUser.Jinchal)
                End If
            Case Else
                cmbWard.Enabled = True
                cmbJinchal.Enabled = True
        End Select


        ' The dong combo is rebuilt after the ward and doctor defaults are set.
        Call DongComboSet()
        Me.Text = "병실현황판【" & CurrentUser.ID & "(" & CurrentUser.Name & ")】"
    End Sub


    Private Sub chkBlank_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBlank.CheckedChanged
        ' Ignored until the form has finished loading, so setting the checkbox during setup does
        ' not trigger row hiding.
        If _isLoaded = True Then
            Dim opt As Boolean = False
            If chkBlank.Checked = True Then opt = True
            blankRowHidden(opt)
        End If
    End Sub

    Private Sub btnBsOpRate_Click(sender As Object, e As EventArgs) Handles btnBsOpRate.Click
        DllReflection("welvaVik.dll", "clsWonmu").BsOpRate()
    End Sub


    Private Sub cmdExcel_Click(sender As Object, e As EventArgs) Handles cmdExcel.Click
        ' Export requires the user's aPrint flag to be "1". Anyone else gets a message and nothing
        ' is exported.
        If Not Trim(CurrentUser.aPrint) = "1" Then
            Msg(CurrentUser.Name & "님은 `인쇄`권한이 없습니다.!!" & vbCrLf & vbCrLf & "권한관리자에게 문의하세요.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        listToExcel()
    End Sub

    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    Private Sub cmdPrint_Click(sender As Object, e As EventArgs) Handles cmdPrint.Click
        listToPrint(False)
    End Sub

    Private Sub btnPreview_Click(sender As Object, e As EventArgs) Handles btnPreview.Click
        listToPrint(True)
    End Sub


End Class
