' Holds the keyboard handlers for the two entry grids, the delete handler for the list grid and
' the option and toolbar handlers of frmPaySubmit, plus the routine that loads one business site.
' The two entry grids move the cursor across their columns on Enter, normalise codes, dates and
' amounts in place, and add rows at the bottom. SaupLoad reads three server settings into
' WKSREC(Saup), stops at the first empty one, then fills the header labels and calls PaySListLoad.
' PaySListLoad reads the payslist rows for one site and year into sprPaySList1, moving the Bar
' progress bar as it goes.
Imports DevComponents.DotNetBar

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports System.Drawing.Printing


Imports System.IO
Imports FarPoint.Excel
Imports FarPoint.Win.Spread.Model
Imports pelnodexModels
Imports pelnodexModCommon
Imports FarPoint.Win
Imports MySql.Data.MySqlClient
Imports VB = Microsoft.VisualBasic

Partial Public Class frmPaySubmit
    Inherits DevComponents.DotNetBar.OfficeForm




    ''' <summary>
    ''' Enter moves the cursor through the columns of the active row. Delete hides the row, but only
    ''' from column 0. Insert appends a row and moves to it.
    ''' </summary>
    Private Sub sprPaySubmit_DialogKey(sender As Object, e As DialogKeyEventArgs) Handles sprPaySubmit.DialogKey

        Dim SS0 As SheetView = sprPaySubmit.ActiveSheet
        Dim lRow As Integer
        Dim lCol As Integer

        lRow = SS0.ActiveRowIndex
        lCol = SS0.ActiveColumnIndex

        Select Case e.KeyCode

            Case Keys.Enter

                Select Case lCol

                    Case 0

                        ' If column 1 of this row already holds a value, the lookup is skipped and
                        ' the cursor goes straight to column 3.
                        If VB.Trim(SS0.Cells(lRow, 1).Value) <> "" Then
                            SS0.SetActiveCell(lRow, 3)
                            Return
                        End If

                        Dim strCode As String = VB.Trim(SS0.Cells(lRow, 0).Value)
                        Dim vCode As String = VB.Trim(strCode)

                        If vCode = "" Then
                            Return
                        End If

                        ' A numeric code is zero-padded to eight digits and looked up with
                        ' ChartSeek, for example "123" becomes "00000123". Any other text goes to
                        ' InjukSeek as typed. If either lookup returns False, column 0 is cleared
                        ' and the cursor stays in place.
                        If IsNumeric(strCode) = True Then       '수치가 있는 경우
                            strCode = Format(Val(strCode), "00000000")
                            SS0.Cells(lRow, 0).Value = strCode
                            If ChartSeek(lRow, strCode) = False Then
                                SS0.Cells(lRow, 0).Value = ""
                                Exit Sub
                            End If
                        Else
                            If InjukSeek(lRow, strCode) = False Then
                                SS0.Cells(lRow, 0).Value = ""
                                Exit Sub
                            End If
                        End If

                        SS0.SetActiveCell(lRow, 4)
                    Case 1
                        SS0.SetActiveCell(lRow, 4)
                    Case 2
                        SS0.SetActiveCell(lRow, 4)
                    Case 4
                        ' Commas are stripped and the amount is reformatted, for example "1234567"
                        ' becomes "1,234,567". Because of the "#,###" mask, a zero or non-numeric
                        ' entry becomes an empty string.
                        SS0.Cells(lRow, 4).Value = VB.Format(Val(VB.Replace(SS0.Cells(lRow, 4).Value & "", ",", "")), "#,###")
                        SS0.SetActiveCell(lRow, 5)
                    Case 5
                        SS0.Cells(lRow, 5).Value = VB.Format(Val(VB.Replace(SS0.Cells(lRow, 5).Value & "", ",", "")), "#,###")
                        ' Enter in the last amount column appends a new row, puts the cursor on
                        ' its column 0 and scrolls it to the centre.
                        SS0.RowCount += 1
                        sprPaySubmit.ActiveSheet.SetActiveCell(sprPaySubmit.ActiveSheet.RowCount - 1, 0)
                        sprPaySubmit.ShowActiveCell(VerticalPosition.Center, HorizontalPosition.Center)
                    Case 7
                        SS0.SetActiveCell(lRow + 1, 0)
                End Select

            Case Keys.F1
                ' F1 calls InjukSeek with an empty code, and only when column 0 of the row is
                ' blank. The cursor moves to column 4 only if InjukSeek returns True.
                Dim chkChart As String = VB.Trim(SS0.Cells(lRow, 0).Value)

                If chkChart = "" Then
                    '환자 선택조회
                    If InjukSeek(lRow, "") Then
                        SS0.SetActiveCell(lRow, 4)
                    End If

                End If
            Case Keys.Delete
                If lCol <> 0 Then
                    Exit Select
                End If

                ' The row is hidden rather than removed, so RowCount and the indexes of the other
                ' rows stay the same. Any code that walks this grid must skip invisible rows
                ' itself.
                SS0.Rows(lRow).Visible = False

            Case Keys.Insert
                sprPaySubmit.Sheets(0).RowCount += 1
                sprPaySubmit.ActiveSheet.SetActiveCell(sprPaySubmit.ActiveSheet.RowCount - 1, 0)
                sprPaySubmit.ShowActiveCell(VerticalPosition.Center, HorizontalPosition.Center)

        End Select
        SS0 = Nothing
    End Sub

    ''' <summary>
    ''' Keyboard handling for the date grid, following the same pattern as sprPaySubmit: Enter
    ''' validates and advances, Delete hides a row from column 0, and Insert appends a row.
    ''' </summary>
    Private Sub sprPayYmd_DialogKey(sender As Object, e As DialogKeyEventArgs) Handles sprPayYmd.DialogKey
        Dim SS1 As SheetView = sprPayYmd.ActiveSheet
        Dim lRow As Integer
        Dim lCol As Integer
        Dim chartNo As String

        lRow = SS1.ActiveRowIndex
        lCol = SS1.ActiveColumnIndex

        Select Case e.KeyCode

            Case Keys.Enter

                Select Case lCol
                    Case 0
                        ' Both branches turn the entry into eight digits and then into
                        ' "0000-00-00". For example, "20240315" and "2024-03-15" both become
                        ' "2024-03-15". A blank cell, or a result IsDate rejects, shows a message
                        ' and leaves the cell as typed.
                        If IsNumeric(SS1.Cells(lRow, 0).Value) = True Then
                            If VB.Trim(SS1.Cells(lRow, 0).Value) = "" Or IsDate(VB.Format(Val(SS1.Cells(lRow, 0).Value), "0000-00-00")) = False Then
                                Msg("날짜 형식이 맞지 않습니다!!", MessageBoxButtons.OK, 1, "")
                                Exit Sub
                            End If
                            SS1.Cells(lRow, 0).Value = VB.Format(Val(SS1.Cells(lRow, 0).Value), "0000-00-00")
                        Else
                            Dim strDate As String = SS1.Cells(lRow, 0).Value
                            strDate = VB.Replace(strDate, "-", "")
                            If VB.Trim(SS1.Cells(lRow, 0).Value) = "" Or IsDate(VB.Format(Val(strDate), "0000-00-00")) = False Then
                                Msg("날짜 형식이 맞지 않습니다!!", MessageBoxButtons.OK, 1, "")
                                Exit Sub
                            End If
                            SS1.Cells(lRow, 0).Value = VB.Format(Val(strDate), "0000-00-00")


                        End If

                        ' After the date is accepted, ChartSeek gets this row index and the chart
                        ' number currently shown in lblChart. On False the date cell is cleared.
                        chartNo = lblChart.Text
                        If ChartSeek(lRow, chartNo) = False Then
                            SS1.Cells(lRow, 0).Value = ""
                            Exit Sub
                        End If
                        SS1.SetActiveCell(lRow, 2)

                    Case 2
                        ' Same comma-strip and "#,###" reformatting as the other grid, so zero
                        ' becomes empty.
                        SS1.Cells(lRow, 2).Value = VB.Format(Val(VB.Replace(SS1.Cells(lRow, 2).Value & "", ",", "")), "#,###")
                        SS1.SetActiveCell(lRow, 3)

                    Case 3
                        SS1.Cells(lRow, 3).Value = VB.Format(Val(VB.Replace(SS1.Cells(lRow, 3).Value & "", ",", "")), "#,###")
                        With sprPayYmd.Sheets(0)
                            ' Enter in column 3 appends a new row and moves to its column 0.
                            .RowCount += 1
                            .SetActiveCell(.RowCount - 1, 0)
                        End With
                        sprPayYmd.ShowActiveCell(VerticalPosition.Center, HorizontalPosition.Center)

                    Case 4
                        SS1.SetActiveCell(lRow + 1, 0)
                End Select

            Case Keys.Delete
                If lCol <> 0 Then
                    Exit Select
                End If

                SS1.Rows(lRow).Visible = False

            Case Keys.Insert
                With sprPayYmd.Sheets(0)
                    .RowCount += 1
                    .SetActiveCell(.RowCount - 1, 0)
                End With
                sprPayYmd.ShowActiveCell(VerticalPosition.Center, HorizontalPosition.Center)

        End Select
        SS1 = Nothing
    End Sub

    ''' <summary>
    ''' Every text change of the date picker reloads the data through DataRead, including changes
    ''' made from code.
    ''' </summary>
    Private Sub dtpYmd_TextChanged(sender As Object, e As EventArgs) Handles dtpYmd.TextChanged
        DataRead()

    End Sub

    Private Sub optChart_Click(sender As Object, e As EventArgs) Handles optChart.Click
        txtSeekCode.Focus()
    End Sub

    Private Sub optSuname_Click(sender As Object, e As EventArgs) Handles optSuname.Click
        txtSeekCode.Focus()
    End Sub

    Private Sub sprPaySList_KeyDown(sender As Object, e As KeyEventArgs) Handles sprPaySList.KeyDown
        ' The site code and the two numbers come from fixed character positions in the cmbSaup
        ' text: two characters from position 27, the first 12 characters, and eight characters
        ' from position 16. The last two are passed through NumericConcat. The year is the first
        ' four characters of YearSelector.
        Dim payAdd As New payAddpage

        payAdd.Saup = VB.Mid(cmbSaup.Text, 27, 2)
        payAdd.SaupNO = NumericConcat(VB.Left(cmbSaup.Text, 12))
        payAdd.Yoyangkiho = NumericConcat(VB.Mid(cmbSaup.Text, 16, 8))
        payAdd.Yy = VB.Left(YearSelector.Text, 4)
        Select Case e.KeyCode

            Case Keys.Delete

                '차수리스트의 차수선택부분이 선택되면
                If TabPayAdd.SelectedTabIndex = 0 Then
                    payAdd.Ymd = VB.Format(dtpYmd.Value, "yyyyMMdd")
                    With sprPaySList.ActiveSheet
                        If .RowCount > 0 Then
                            If VB.Replace(.Cells(.ActiveRowIndex, 2).Value, "-", "") <> payAdd.Ymd Then
                                Msg("더블 클릭하여 날짜를 선택한 후 삭제해 주십시오.!!", MessageBoxButtons.OK, 1, "")
                                Exit Sub
                            End If
                        End If

                    End With
                    DeleteSunap(payAdd.Saup, payAdd.Yy, payAdd.Ymd, payAdd.SaupNO, payAdd.Yoyangkiho)
                Else
                    ' On any other tab, the delete is keyed on the chart number in lblChart, and a
                    ' blank label does nothing.
                    Dim chartNo As String = VB.Trim(lblChart.Text)
                    If VB.Trim(chartNo) = "" Then
                        Exit Sub
                    End If
                    DeleteChart(payAdd.Saup, payAdd.Yy, chartNo, payAdd.SaupNO, payAdd.Yoyangkiho)   '날짜-차트번호에 따른 수납자료를 삭제한다.
                End If


                ' ClearPA("1") runs only after one of the delete calls. The two early exits skip
                ' it.
                ClearPA("1")

        End Select

    End Sub

    ''' <summary>
    ''' DataCountE runs whichever tab is current. From any tab except "자료집계", the panel switches to
    ''' tab index 2 first. From "자료집계" itself, BtnSave and BtnCountMake are enabled afterwards. A
    ''' tab caption outside the four listed does nothing.
    ''' </summary>
    Private Sub BtnDataCount_Click(sender As Object, e As EventArgs) Handles BtnDataCount.Click
        Select Case panelmain.SelectedTab.ToString
            Case "수납이동"
                panelmain.SelectedTabIndex = 2
                DataCountE()
            Case "자료입력"
                panelmain.SelectedTabIndex = 2
                DataCountE()
            Case "자료집계"
                DataCountE()
                BtnSave.Enabled = True
                BtnCountMake.Enabled = True
            Case "자료제출"
                panelmain.SelectedTabIndex = 2
                DataCountE()
        End Select

    End Sub

    ''' <summary>
    ''' Same tab routing as BtnDataCount_Click, but calls CountMakeE and enables no buttons.
    ''' </summary>
    Private Sub BtnCountMake_Click(sender As Object, e As EventArgs) Handles BtnCountMake.Click
        Select Case panelmain.SelectedTab.ToString
            Case "수납이동"
                panelmain.SelectedTabIndex = 2
                CountMakeE()
            Case "자료입력"
                panelmain.SelectedTabIndex = 2
                CountMakeE()
            Case "자료집계"
                CountMakeE()
            Case "자료제출"
                panelmain.SelectedTabIndex = 2
                CountMakeE()
        End Select
    End Sub

    Private Sub MakeDir()
        Dim dirx As String = Application.StartupPath & "\PAYSUB"
        ' Dir returns an empty string when the folder is absent, so PAYSUB under the startup path
        ' is created only once.
        If Dir(dirx, FileAttribute.Directory) = "" Then
            MkDir(dirx)
        End If
    End Sub

    ''' <summary>
    ''' The three settings must all be non-empty. The function returns False with a message at the
    ''' first blank one, and the labels are not touched. Once all three are present it returns True,
    ''' fills the labels from WKSREC(Saup) and resets the totals to zero. It returns True even when
    ''' PaySListLoad then finds no rows.
    ''' </summary>
    Private Function SaupLoad(ByVal Saup As String) As Boolean

        WKSREC(Saup).kSetup6 = ServerSetupRead(Saup, "028")
        WKSREC(Saup).kSetup7 = ServerSetupRead(Saup, "029")
        WKSREC(Saup).kSetup8 = ServerSetupRead(Saup, "030")


        If VB.Trim(WKSREC(Saup).kSetup6) = "" Then
            Msg("담당부서가 입력되어 있지 않습니다.!!" & vbNewLine & "환경설정(사업자정보) 28번을 확인하세요.!!", MessageBoxButtons.OK, 1, "")
            Return False
        End If

        If VB.Trim(WKSREC(Saup).kSetup7) = "" Then
            Msg("담당자가 입력되어 있지 않습니다.!!" & vbNewLine & "환경설정(사업자정보) 29번을 확인하세요.!!", MessageBoxButtons.OK, 1, "")
            Return False
        End If

        If VB.Trim(WKSREC(Saup).kSetup8) = "" Then
            Msg("담당자 연락처가 입력되어 있지 않습니다.!!" & vbNewLine & "환경설정(사업자정보) 30번을 확인하세요.!!", MessageBoxButtons.OK, 1, "")
            Return False
        End If

        SaupLoad = True

        lblSaupNO.Text = VB.Trim(WKSREC(Saup).SaupNo)
        lblYoyangKiho.Text = VB.Trim(WKSREC(Saup).Yoyangno)
        lblSangho.Text = VB.Trim(WKSREC(Saup).SangHo)
        RepresentativeBox.Text = VB.Trim(WKSREC(Saup).Daepyo)
        PhoneBox.Text = VB.Trim(WKSREC(Saup).TelNo)


        lblBuseo.Text = VB.Trim(WKSREC(Saup).kSetup6)
        lblDamdang.Text = VB.Trim(WKSREC(Saup).kSetup7)
        lblDamdangTel.Text = VB.Trim(WKSREC(Saup).kSetup8)

        lblGunsu.Text = 0
        lblSunap.Text = 0
        lblBigupChong.Text = 0

        ' The list is loaded last, after the header labels, so it runs only for a site whose
        ' settings passed the checks above.
        PaySListLoad(Saup)


    End Function


    Private Sub PaySListLoad(Saup As String)

        Dim SQL As String
        Dim myTable As DataTable


        Dim vRecCount As Double        '데이터 건수
        Dim lCount As Double = 0      '데이터 건수



        Dim Xrow As Long


        Dim psl_no As Long             'PSL 일련번호
        Dim psl_year As String         '연도
        Dim psl_chasu As String         '차수
        Dim psl_chasuilyun As Integer           '차수일련번호
        Dim psl_addchasu As String         '추가신고차수
        Dim psl_saupno As String         '사업자번호
        Dim psl_yoyangkiho As String             '사업장요양기호
        Dim psl_sangho As String             '상호
        Dim psl_daepyo As String             '대표자명
        Dim psl_tel As String             '전화번호
        Dim psl_ymd As String             '요양년월
        Dim psl_buseo As String             '담당부서
        Dim psl_damdang As String             '담당자
        Dim psl_damdangtel As String             '담당자전화번호
        Dim psl_symd As String             '수납기간시작일
        Dim psl_eymd As String             '수납기간종료일
        Dim psl_gunsu As Double          '수납건수
        Dim psl_sunap As Double          '수납금액

        Dim psl_fymd As String             '첫수납일자
        Dim psl_lymd As String             '최종수납일자
        Dim psl_jaryo As String             '자료분류
        Dim psl_jiyeok As String             '지역

        Dim psl_etc1 As String             '기타1
        Dim psl_etc2 As String             '기타2


        Dim oldYear As String = ""

        '기존출력물 삭제
        sprPaySList1.Sheets(0).RowCount = 0

        Bar.Visible = True
        Bar.Value = 0

        '============================================================================================================
        Dim sysToday As String = VB.Format(Date.Now, "yyyyMMdd")


        ' Until firstCheck is set, the year comes from today's system date. After that, it is the
        ' first four characters of YearSelector. Rows are ordered by year, then chasu, then
        ' chasuilyun.
        If Not firstCheck Then
            SQL = " SELECT * FROM payslist "
            SQL = SQL & " WHERE psl_saup = '" & MySqlHelper.EscapeString(Saup) & "' "
            SQL = SQL & " AND psl_year = '" & VB.Left(sysToday, 4) & "' "
            SQL = SQL & " ORDER BY psl_year DESC, psl_chasu ASC, psl_chasuilyun ASC "
        Else
            SQL = " SELECT * FROM payslist "
            SQL = SQL & " WHERE psl_saup = '" & MySqlHelper.EscapeString(Saup) & "' "
            SQL = SQL & " AND psl_year = '" & MySqlHelper.EscapeString(VB.Left(YearSelector.Text, 4)) & "' "
            SQL = SQL & " ORDER BY psl_year DESC, psl_chasu ASC, psl_chasuilyun ASC "
        End If

        ' The list is filled from the rows My_SELECT returns. With no rows, the table is disposed
        ' and the progress bar hidden, and the method returns.
        myTable = My_SELECT(myCon, SQL, WSREC.DBDir)
        If myTable.Rows.Count = 0 Then
            myTable.Dispose()
            myTable = Nothing
            Bar.Visible = False
            Exit Sub
        End If


        lCount = 0
        Xrow = 0

        With sprPaySList1.Sheets(0)
            vRecCount = myTable.Rows.Count
            .RowCount = vRecCount

            For Each Row As DataRow In myTable.Rows
                ' DoEvents keeps the form repainting and the progress bar moving while a long list
                ' is filled. It also lets other events run in the middle of the loop.
                System.Windows.Forms.Application.DoEvents()
                lCount += 1

                ' psl_no, psl_chasuilyun, psl_gunsu and psl_sunap are converted directly, so a
                ' NULL in any of them throws. The text columns are concatenated with "" and
                ' trimmed, so NULL becomes an empty string.
                psl_no = CLng(Row("psl_no"))             'PSL 일련번호
                psl_year = VB.Trim(Row("psl_year") & "")         '연도
                psl_chasu = VB.Trim(Row("psl_chasu") & "")         '차수
                psl_chasuilyun = CType(Row("psl_chasuilyun"), Integer)           '차수일련번호
                psl_addchasu = VB.Trim(Row("psl_addchasu") & "")         '추가신고차수
                psl_saupno = VB.Trim(Row("psl_saupno") & "")             '사업자번호
                psl_yoyangkiho = VB.Trim(Row("psl_yoyangkiho") & "")             '사업장요양기호
                psl_sangho = VB.Trim(Row("psl_sangho") & "")             '상호
                psl_daepyo = VB.Trim(Row("psl_daepyo") & "")             '대표자명
                psl_tel = VB.Trim(Row("psl_tel") & "")             '전화번호
                psl_ymd = VB.Trim(Row("psl_ymd") & "")             '요양년월
                psl_buseo = VB.Trim(Row("psl_buseo") & "")             '담당부서
                psl_damdang = VB.Trim(Row("psl_damdang") & "")             '담당자
                psl_damdangtel = VB.Trim(Row("psl_damdangtel") & "")             '담당자전화번호
                psl_symd = VB.Trim(Row("psl_symd") & "")             '수납기간시작일
                psl_eymd = VB.Trim(Row("psl_eymd") & "")             '수납기간종료일
                psl_gunsu = CType(Row("psl_gunsu"), Double)          '수납건수
                psl_sunap = CType(Row("psl_sunap"), Double)          '수납금액

                psl_fymd = VB.Trim(Row("psl_fymd") & "")             '첫수납일자
                psl_lymd = VB.Trim(Row("psl_lymd") & "")             '최종수납일자
                psl_jaryo = VB.Trim(Row("psl_jaryo") & "")             '자료분류
                psl_jiyeok = VB.Trim(Row("psl_jiyeok") & "")             '지역

                psl_etc1 = VB.Trim(Row("psl_etc1") & "")             '기타1
                psl_etc2 = VB.Trim(Row("psl_etc2") & "")             '기타2


                ' psl_etc1 is reduced to "1" or "0", so anything other than "1", including blank,
                ' is written to column 24 as "0".
                If VB.Trim(psl_etc1) <> "1" Then
                    psl_etc1 = "0"
                End If

                ' The year goes into column 0 only on the first row of each year, which leaves the
                ' rest of that year's group blank there. Column 19 still carries the year on every
                ' row.
                If VB.Trim(oldYear) <> Trim(psl_year) Then
                    .Cells(Xrow, 0).Value = VB.Trim(psl_year)
                    oldYear = VB.Trim(psl_year)
                End If
                .Cells(Xrow, 1).Value = psl_chasu & " 차"         '차수
                .Cells(Xrow, 2).Value = psl_chasuilyun         '차수일련번호
                .Cells(Xrow, 3).Value = psl_addchasu         '추가신고차수
                ' The stored eight-digit dates are shown as "0000-00-00", for example 20240315
                ' becomes "2024-03-15". An empty value gives Val 0 and displays as "0000-00-00".
                .Cells(Xrow, 4).Value = VB.Format(Val(psl_ymd), "0000-00-00")         '요양년월
                .Cells(Xrow, 5).Value = VB.Format(Val(psl_symd), "0000-00-00")         '수납기간시작일
                .Cells(Xrow, 6).Value = VB.Format(Val(psl_eymd), "0000-00-00")         '수납기간종료일
                .Cells(Xrow, 7).Value = psl_saupno         '사업자번호
                .Cells(Xrow, 8).Value = psl_yoyangkiho         '사업장요양기호
                .Cells(Xrow, 9).Value = psl_sangho         '상호
                .Cells(Xrow, 10).Value = psl_daepyo         '대표자명
                ' Column 11 holds the site code passed in and column 12 the payslist key psl_no.
                ' Other code can use these to find the source record of a grid row.
                .Cells(Xrow, 11).Value = Saup              '사업장구분코드
                .Cells(Xrow, 12).Value = psl_no            'PSL 일련번호
                .Cells(Xrow, 13).Value = psl_tel             '전화번호
                .Cells(Xrow, 14).Value = psl_buseo             '담당부서
                .Cells(Xrow, 15).Value = psl_damdang             '담당자
                .Cells(Xrow, 16).Value = psl_damdangtel             '담당자전화번호
                .Cells(Xrow, 17).Value = Format(Val(psl_gunsu), "###,###,##0")          '수납건수
                .Cells(Xrow, 18).Value = Format(Val(psl_sunap), "#,###,###,###,##0")          '수납금액
                .Cells(Xrow, 19).Value = psl_year             '연도
                .Cells(Xrow, 20).Value = VB.Format(Val(psl_fymd), "0000-00-00")          '첫수납일자
                .Cells(Xrow, 21).Value = VB.Format(Val(psl_lymd), "0000-00-00")          '최종수납일자
                .Cells(Xrow, 22).Value = psl_jaryo          '자료분류
                .Cells(Xrow, 23).Value = psl_jiyeok          '지역
                .Cells(Xrow, 24).Value = psl_etc1          '기타1
                .Cells(Xrow, 25).Value = psl_etc2          '기타2

                Xrow += 1

                ' Progress is the share of rows processed so far, for example row 3 of 12 sets Bar
                ' to 25.
                Bar.Value = lCount / vRecCount * 100
            Next

        End With


        '==================================================================================




        myTable.Dispose()
        myTable = Nothing


        Bar.Visible = False

    End Sub


    ''' <summary>
    ''' Choosing "all" clears and hides the chart and name boxes and comJo, so a later query sees
    ''' blank filter text.
    ''' </summary>
    Private Sub optAll_CheckedChanged(sender As Object, e As EventArgs) Handles optAll.CheckedChanged
        If optAll.Checked = True Then
            txtChart.Text = ""
            txtName.Text = ""
            txtChart.Visible = False
            txtName.Visible = False
            comJo.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Choosing the individual option shows the two filter boxes and comJo, and puts the cursor in
    ''' the chart box.
    ''' </summary>
    Private Sub optGain_CheckedChanged(sender As Object, e As EventArgs) Handles optGain.CheckedChanged
        If optGain.Checked = True Then
            txtChart.Visible = True
            txtName.Visible = True
            comJo.Visible = True
            txtChart.Focus()
        End If
    End Sub


End Class
