' Looks up a patient by chart number, resets the search form, and prints the grid's payment rows
' as a paged report. Pressing Enter in the chart box pads the number, reads name and ID through
' WjSuname into the text boxes, and clears the grid. Print builds a PrintDocument:
' Printdoc_BeginPrint fills the shared pList record with header fields, the row limit and the page
' count, then PrintPage_event runs once per page. Each page draws the frame, heading, up to 19
' rows, page totals and one combined payment amount, advancing pList.nLineIndex and pList.nPage
' for the next call.
Imports pelnodexDrawPrint
Imports pelnodexModCommon.modCommon
Imports System.Drawing.Printing

Partial Public Class frmPayList
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Only the card amount in column 8 is checked; non-numeric text, including an empty cell,
    ''' shows the message and stops the handler.
    ''' </summary>
    Private Sub sprPayList_EditChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprPayList.EditChange

        Dim nRow As Integer = e.Row

        With sprPayList.Sheets(0)
            If IsNumeric(.Cells(nRow, 8).Text) Then
                Dim nCard As Double = CDbl(Trim(.Cells(nRow, 8).Text))
            Else
                Msg("카드금액 입력이 잘못 되었습니다.!!", MessageBoxButtons.OK, 1, "")
                Exit Sub
            End If
            If IsNumeric(.Cells(nRow, 6).Text) Then
                Dim nCashYong As Double = CDbl(Trim(.Cells(nRow, 6).Text))
            End If
            If IsNumeric(.Cells(nRow, 7).Text) Then
                Dim nCash As Double = CDbl(Trim(.Cells(nRow, 7).Text))
            End If
            If IsNumeric(.Cells(nRow, 8).Text) Then
                Dim nBigup As Double = CDbl(Trim(.Cells(nRow, 8).Text))
            End If
            If IsNumeric(.Cells(nRow, 9).Text) Then
                Dim nBon As Double = CDbl(Trim(.Cells(nRow, 9).Text))
            End If
        End With

    End Sub


    ''' <summary>
    ''' Only Enter is handled. Numeric input is zero-padded to eight digits, so "123" becomes
    ''' "00000123". Non-numeric input leaves sChart empty, so no lookup or clearing happens.
    ''' </summary>
    Private Sub txtChart_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtChart.KeyDown
        Dim sChart As String = ""
        Select Case e.KeyCode
            Case Keys.Enter
                If IsNumeric(txtChart.Text) Then
                    sChart = txtChart.Text
                    txtChart.Text = Format(Val(sChart), "00000000")
                End If

                '차트번호로 성명 가져오기
                If Trim(sChart) <> "" Then
                    If Len(Trim(txtChart.Text)) > 0 Then
                        Dim Suname As String = ""
                        Suname = WjSuname(txtChart.Text)

                        ' WjSuname signals failure with a leading "N" followed by a space, and Mid
                        ' from position 3 shows only the message text. Exit Sub here also skips
                        ' SheetClear, so the grid is kept when the lookup fails.
                        If Microsoft.VisualBasic.Left(Suname, 1) = "N" Then
                            Msg(Mid(Suname, 3), MessageBoxButtons.OK, 1, "") : Exit Sub
                        Else
                            WjSuname(txtChart.Text)
                        End If
                        dtpSymd.Focus()
                    End If
                    ' The grid is emptied after a successful lookup, so rows from the previous
                    ' patient are not shown or printed with the new header.
                    SheetClear()
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Both the payment grid and Spr are emptied so that neither keeps rows from an earlier search.
    ''' </summary>
    Private Sub SheetClear()
        sprPayList.Sheets(0).Rows.Clear()
        Spr.Sheets(0).RowCount = 0
    End Sub
    ''' <summary>
    ''' Resets the search to the current calendar year and blanks every header and total field. For
    ''' current year Y, the year list holds 2000 through Y+1, and the date range runs from Y-01-01
    ''' to Y-12-31.
    ''' </summary>
    Friend Sub FormClear()
        Dim sToday As String = ""
        sToday = Format(Date.Now, "yyyy")

        cmbYear.Items.Clear() : cmbYear.Text = ""
        For nYear As Integer = 2000 To CInt(sToday) + 1
            cmbYear.Items.Add(nYear)
        Next
        cmbYear.SelectedText = sToday

        Dim sStrymd As String = sToday & "-01-01"
        Dim sEndymd As String = sToday & "-12-31"

        dtpSymd.Value = Convert.ToDateTime(sStrymd)
        dtpEymd.Value = Convert.ToDateTime(sEndymd)
        dtpYmd.Value = Date.Now


        txtChart.Text = ""
        txtSuname.Text = ""
        txtJumin.Text = ""
        txtSaupNO.Text = ""
        txtSangho.Text = ""
        txtDaepyo.Text = ""
        txtJuso.Text = ""

        '총계 부분
        lblChong.Text = ""        '정상금액
        lblChung.Text = ""        '중증 비급여금액
        lblBBon.Text = ""         '비본인부담금액
        lblAll100.Text = ""       '100퍼센트 본인부담금액
        lblBigup.Text = ""        '비급여산정특례본인식대
        lblBon.Text = ""          '급여지출금
        lblCard.Text = ""         '카드금액
        lblCashyong.Text = ""     '현금영수증금액
        lblCash.Text = ""         '현금금액
        LblDcKumak.Text = ""      '할인부분금액


        'spread 부분
        sprPayList.Sheets(0).Rows.Clear()
        Spr.Sheets(0).RowCount = 0
    End Sub

    '====================================================='
    '차트번호로 이름 가져오기
    '====================================================='
    Public Function WjSuname(ByVal Chart As String, Optional ByRef Suname As String = "wj_suname", Optional ByRef Jumin As String = "wj_jumin") As String
        ' Returns an empty string on success, or "N " plus a message when no row matches. Through
        ' ByRef it also hands back the name and decrypted ID, and it fills txtSuname and txtJumin
        ' directly.
        Dim strQuery As String = ""

        strQuery = " SELECT wj_suname, " & Decryptsql("wj_jumin", "wj_jumin") & " FROM wj "
        ' Backslashes are doubled before single quotes, so the chart text cannot end the quoted
        ' literal.
        strQuery = strQuery & " WHERE wj_chart = '" & Replace(Replace(Chart, "\", "\\"), "'", "''") & "' "

        Dim dt As DataTable = My_SELECT(myCon, strQuery, WSREC.DBDir)


        If dt.Rows.Count = 0 Then
            WjSuname = "N 인적사항이 없습니다. 확인하세요."
        Else
            With Spr.Sheets(0)
                ' If several rows match, the fields end up holding the last row.
                For Each dr As DataRow In dt.Rows
                    Suname = Trim(dr("wj_suname") & "")
                    Jumin = DecryptValue(Trim(dr("wj_jumin") & ""), "")
                    ' The Tag keeps the full decrypted ID for printing, while the text box shows
                    ' only a masked form.
                    txtJumin.Tag = Jumin
                    ' Only the first seven characters pass through Val and the mask. For example,
                    ' "1234567…" becomes "123456-7******".
                    Dim stmpJumin As String = Format(Val(Microsoft.VisualBasic.Left(Jumin, 7)), "000000-0******")

                    txtSuname.Text = Suname
                    txtJumin.Text = stmpJumin
                Next
            End With

            WjSuname = ""
        End If

        dt.Dispose() : dt = Nothing
    End Function

    '==========================================================================================================
    '차트 인쇄
    '==========================================================================================================
    Private Sub Print(Optional ByVal Preview As Boolean = False)
        ' Printing needs at least one grid row; otherwise a message is shown and no document is
        ' created.
        If sprPayList.Sheets(0).RowCount = 0 Then
            Msg("인쇄할 데이터가 존재하지 않습니다.", MessageBoxButtons.OK, 1, "") : Exit Sub
        End If

        Dim Printdoc As New PrintDocument

        Printdoc.PrinterSettings = Me.PrintSetting
        ' StandardPrintController sends pages without the default progress dialog.
        Printdoc.PrintController = New StandardPrintController()
        AddHandler Printdoc.BeginPrint, AddressOf Printdoc_BeginPrint
        AddHandler Printdoc.PrintPage, AddressOf PrintPage_event

        If Preview Then
            Dim preview_dia As New PrintPreviewDialog
            preview_dia.ClientSize = New Drawing.Size(1000, 1500)
            preview_dia.Document = Printdoc
            preview_dia.ShowDialog()
            preview_dia.Dispose()
        Else
            Printdoc.Print()
        End If
        Printdoc.Dispose()

    End Sub
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click

        If cmbSaup.Text = "전체" Then
            Msg("전체로 출력할 경우 사업자정보는 01 사업자 기준으로 출력됩니다.", MessageBoxButtons.OK, 1, "")
        End If

        ' FormClear runs right after Print returns, so a printed report clears the form, while a
        ' preview does not.
        Print()
        FormClear()
    End Sub

    Private Sub Printdoc_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs)
        Dim SearchChar As String
        Dim SearchNum As Integer

        Dim strSaupName As String = ""
        ' "전체" and an unchecked box both fall back to business code "01" for the logo, which
        ' matches the warning shown in cmdPrint_Click.
        If cmbSaup.Text = "전체" Then
            strSaupName = "01"
        ElseIf Me.chkSaupCode.Checked = True Then
            ' The combo text is expected as "... / NN...", and the two characters after " / " (or the
            ' first two, without one) select the business code used for the logo.
            strSaupName = Microsoft.VisualBasic.Strings.Left((Split(Me.cmbSaup.Text, " / ")).Last(), 2)
        Else
            strSaupName = "01"
        End If

        ' Resetting pList zeroes nPage and nLineIndex before each print run, so a preview followed
        ' by a real print starts again from page 1 and row 0.
        pList = Nothing
        pList.Suname = txtSuname.Text

        ' A setup flag starting with "Y" prints the masked ID from the text box. Otherwise the
        ' full ID stored in the Tag is formatted as 6 digits, a dash and 7 digits.
        If Microsoft.VisualBasic.Left(WSREC.Setup14, 1) = "Y" Then
            pList.Jumin = txtJumin.Text
        Else
            pList.Jumin = Format(Val(txtJumin.Tag), "000000-0000000")
        End If

        pList.SaupNo = txtSaupNO.Text
        pList.Sangho = txtSangho.Text
        pList.Tel = txtTel.Text

        SearchChar = txtJuso.Text

        ' The address is split just after the first "동 " (or "면 " when no "동 " exists). For "A동
        ' B", Address1 is "A동" and address2 is " B". With neither marker, address2 keeps its reset
        ' value.
        SearchNum = InStr(1, SearchChar, "동 ")                  '주소 동분 
        If SearchNum > 0 Then
            pList.Address1 = Microsoft.VisualBasic.Left(SearchChar, SearchNum)
            pList.address2 = Mid(SearchChar, SearchNum + 1)
        Else
            SearchNum = InStr(1, SearchChar, "면 ")               '주소 면분   
            If SearchNum > 0 Then
                pList.Address1 = Microsoft.VisualBasic.Left(SearchChar, SearchNum)
                pList.address2 = Mid(SearchChar, SearchNum + 1)
            Else
                pList.Address1 = SearchChar
            End If
        End If

        pList.Daepyo = txtDaepyo.Text

        pList.Pyy = dtpYmd.Value.Year
        pList.Pmm = dtpYmd.Value.Month
        pList.Pdd = dtpYmd.Value.Day

        ' The last filled row is the 계 row that SpreadDisplay adds, so it is neither printed nor totalled.
        pList.tLineIndex = Me.sprPayList.Sheets(0).GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data)

        ' Each page holds 19 rows, with the count rounded up and at least one page. For example,
        ' tLineIndex 40 gives 40 \ 19 = 2 plus a remainder of 2, so 3 pages. For 0 it gives 1
        ' page.
        pList.TotPage = pList.tLineIndex \ 19
        If (pList.tLineIndex Mod 19) > 0 Then pList.TotPage += 1
        If pList.TotPage = 0 Then pList.TotPage = 1

        ' logoLoad fills imgLogo and reports whether a logo exists, which myLayOut checks before
        ' drawing it.
        pList.logoExist = logoLoad(strSaupName, pList.imgLogo)
    End Sub

    Private Sub cmdPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPreview.Click
        '화면에서 출력물 보기
        Print(True)
    End Sub

    '============================================================================>
    ' 실제 출력부분
    '============================================================================>
    Private Sub PrintPage_event(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim myPrint As New clsDrawPrint

        ' Empty or non-numeric cells and labels count as 0, so a blank amount neither throws nor
        ' changes a total.
        Dim cNumeric = Function(tStr As String) As Double
                           If IsNumeric(tStr) Then
                               Return CDbl(tStr)
                           Else
                               Return 0
                           End If
                       End Function

        myPrint.Set_Position(e, 74, 60, 0, 0)

        ' The page number is advanced before drawing and compared with TotPage at the end to
        ' decide HasMorePages.
        pList.nPage += 1

        '틀 만들어주기
        myLayOut(myPrint)

        '헤드부분
        Heading(myPrint)

        ' nKR is created for each page, so the totals printed in the band at rows 35–37 are page
        ' subtotals, not running totals.
        Dim nKR As KumakRecord
        ' Data rows start at layout row 16, just below the header rule. Nineteen rows fill rows
        ' 16–34, ending at the rule on row 35.
        Dim nRowIndex As Integer = 16
        Dim nLI As Integer
        For nLI = pList.nLineIndex To pList.nLineIndex + 18
            ' Indices from tLineIndex onward are not printed, and the check also ends the last
            ' page early when fewer than 19 rows remain.
            If nLI > pList.tLineIndex - 1 Then
                Exit For
            End If

            Dim rGec As KumakRecord

            With Me.sprPayList.Sheets(0)
                rGec.Kigan = Trim(.Cells(nLI, 0).Value)
                rGec.Gubun = Trim(.Cells(nLI, 1).Value)

                rGec.Chong = cNumeric(.Cells(nLI, 2).Value)                  '정상금액
                rGec.Chung = cNumeric(.Cells(nLI, 3).Value)                  '중증비급여금액
                rGec.BBon = cNumeric(.Cells(nLI, 4).Value)                   '비급여금액
                rGec.All100 = cNumeric(.Cells(nLI, 5).Value)                 '100%금액
                rGec.Bigup = cNumeric(.Cells(nLI, 6).Value)
                rGec.Bon = cNumeric(.Cells(nLI, 7).Value)
                rGec.Card = cNumeric(.Cells(nLI, 8).Value)
                rGec.CashYong = cNumeric(.Cells(nLI, 9).Value)
                rGec.Cash = cNumeric(.Cells(nLI, 10).Value)

            End With

            PayPrint(myPrint, nRowIndex, rGec)

            '전체 합산
            nKR.Chong += rGec.Chong
            nKR.Chung += rGec.Chung
            nKR.BBon += rGec.BBon
            nKR.All100 += rGec.All100
            nKR.Bigup += rGec.Bigup
            nKR.Bon += rGec.Bon
            nKR.Card += rGec.Card
            nKR.CashYong += rGec.CashYong
            nKR.Cash += rGec.Cash

            nRowIndex += 1
        Next

        ' After Exit For, nLI equals tLineIndex. After a full page it equals the start index plus
        ' 19. Either way the next page resumes at the first unprinted row.
        pList.nLineIndex = nLI

        TotalPrint(myPrint, nKR)

        '카드 현금 현금영수증 합 금액 
        nKR.Card = 0
        If Trim(lblCard.Text) <> "" Then
            nKR.Card = cNumeric(lblCard.Text)
        End If
        nKR.CashYong = 0
        If Trim(lblCashyong.Text) <> "" Then
            nKR.CashYong = cNumeric(lblCashyong.Text)
        End If
        nKR.Cash = 0
        If Trim(lblCash.Text) <> "" Then
            nKR.Cash = cNumeric(lblCash.Text)
        End If

        myPrint.myCelText_ForVB(Format(nKR.Cash + nKR.CashYong + nKR.Card, "#,###"), 37, 39, 50, 72, "R", 0, 0, Nothing, -1, False, 0.45F) ' 금액 현금 + 카드


        ' Printing stops once the page counter reaches the count computed in BeginPrint.
        If pList.nPage >= pList.TotPage Then
            e.HasMorePages = False
        Else
            e.HasMorePages = True
        End If


    End Sub

    ''' <summary>
    ''' Draws one grid row across layout rows nRow to nRow+1. The column bounds 18, 24, 30 … 72
    ''' match the vertical rules drawn in myLayOut. Because of the "#,###" format, a zero amount
    ''' prints as blank.
    ''' </summary>
    Private Sub PayPrint(ByVal dPrt As clsDrawPrint, ByVal nRow As Integer, ByVal kR As KumakRecord)
        dPrt.Font("돋움", 8, FontStyle.Regular, GraphicsUnit.Point, 1, False)

        dPrt.myCelText_ForVB(kR.Kigan, nRow, nRow + 1, 2, 15, "C", 0, 0, Nothing, -1, False, 0.45F)
        dPrt.myCelText_ForVB(kR.Gubun, nRow, nRow + 1, 14, 19, "C", 0, 0, Nothing, -1, False, 0.45F)
        dPrt.myCelText_ForVB(Format(kR.Chong, "#,###"), nRow, nRow + 1, 18, 24, "R", 0, 0, Nothing, -1, False, 0.45F)
        dPrt.myCelText_ForVB(Format(kR.Chung, "#,###"), nRow, nRow + 1, 24, 30, "R", 0, 0, Nothing, -1, False, 0.45F)
        dPrt.myCelText_ForVB(Format(kR.BBon, "#,###"), nRow, nRow + 1, 30, 36, "R", 0, 0, Nothing, -1, False, 0.45F)
        dPrt.myCelText_ForVB(Format(kR.All100, "#,###"), nRow, nRow + 1, 36, 42, "R", 0, 0, Nothing, -1, False, 0.45F)
        dPrt.myCelText_ForVB(Format(kR.Bigup, "#,###"), nRow, nRow + 1, 42, 48, "R", 0, 0, Nothing, -1, False, 0.45F)
        dPrt.myCelText_ForVB(Format(kR.Bon, "#,###"), nRow, nRow + 1, 48, 54, "R", 0, 0, Nothing, -1, False, 0.45F)
        dPrt.myCelText_ForVB(Format(kR.Card, "#,###"), nRow, nRow + 1, 54, 60, "R", 0, 0, Nothing, -1, False, 0.45F)
        dPrt.myCelText_ForVB(Format(kR.CashYong, "#,###"), nRow, nRow + 1, 60, 66, "R", 0, 0, Nothing, -1, False, 0.45F)
        dPrt.myCelText_ForVB(Format(kR.Cash, "#,###"), nRow, nRow + 1, 66, 72, "R", 0, 0, Nothing, -1, False, 0.45F)

    End Sub

    ''' <summary>
    ''' Writes the page subtotals into the band between the rules at rows 35 and 37, using the same
    ''' column bounds as PayPrint so that totals line up under their columns.
    ''' </summary>
    Private Sub TotalPrint(ByVal dPrt As clsDrawPrint, ByVal tkR As KumakRecord)
        dPrt.Font("돋움", 8, FontStyle.Regular, GraphicsUnit.Point, 1, False)

        dPrt.myCelText_ForVB(Format(tkR.Chong, "#,###"), 35, 37, 18, 24, "R", 0, 0, Nothing, -1, False, 0.45F)
        dPrt.myCelText_ForVB(Format(tkR.Chung, "#,###"), 35, 37, 24, 30, "R", 0, 0, Nothing, -1, False, 0.45F)
        dPrt.myCelText_ForVB(Format(tkR.BBon, "#,###"), 35, 37, 30, 36, "R", 0, 0, Nothing, -1, False, 0.45F)
        dPrt.myCelText_ForVB(Format(tkR.All100, "#,###"), 35, 37, 36, 42, "R", 0, 0, Nothing, -1, False, 0.45F)
        dPrt.myCelText_ForVB(Format(tkR.Bigup, "#,###"), 35, 37, 42, 48, "R", 0, 0, Nothing, -1, False, 0.45F)
        dPrt.myCelText_ForVB(Format(tkR.Bon, "#,###"), 35, 37, 48, 54, "R", 0, 0, Nothing, -1, False, 0.45F)
        dPrt.myCelText_ForVB(Format(tkR.Card, "#,###"), 35, 37, 54, 60, "R", 0, 0, Nothing, -1, False, 0.45F)
        dPrt.myCelText_ForVB(Format(tkR.CashYong, "#,###"), 35, 37, 60, 66, "R", 0, 0, Nothing, -1, False, 0.45F)
        dPrt.myCelText_ForVB(Format(tkR.Cash, "#,###"), 35, 37, 66, 72, "R", 0, 0, Nothing, -1, False, 0.45F)

    End Sub

    ''' <summary>
    ''' Draws the fixed frame in the same grid units used by the text calls. myDrawBox calls with
    ''' equal start and end coordinates produce single horizontal or vertical rules. The logo is
    ''' drawn only when BeginPrint found one for the chosen business code.
    ''' </summary>
    Private Sub myLayOut(ByVal dPrt As clsDrawPrint)
        If pList.logoExist Then
            dPrt.myDrawPic(pList.imgLogo, 67, 43, 73, 47, 0, 0, 0, 0)
        End If

        dPrt.myDrawBox(2, 4, 72, 56)    ' 전체창

        dPrt.myDrawBox(2, 8, 72, 8)     ' 가로 긴 1번째
        dPrt.myDrawBox(2, 10, 72, 10)     ' 가로 긴 1번째
        dPrt.myDrawBox(18, 12, 72, 12)      ' 가로 중간 2번째
        dPrt.myDrawBox(24, 13, 48, 13)      ' 중증비급여로
        dPrt.myDrawBox(24, 14, 36, 14)      ' 중증비급여로
        dPrt.myDrawBox(2, 16, 72, 16)     ' 가로 긴 18번째
        dPrt.myDrawBox(2, 35, 72, 35)     ' 가로 긴 Line (상단)
        dPrt.myDrawBox(2, 37, 72, 37)     ' 가로 긴 Line (상단)
        dPrt.myDrawBox(2, 39, 72, 39)       ' 가로 중간 2번째
        dPrt.myDrawBox(2, 42, 72, 42)       ' 가로 중간 2번째
        dPrt.myDrawBox(2, 44, 72, 44)       ' 가로 중간 2번째
        dPrt.myDrawBox(2, 46, 72, 46)       ' 가로 중간 2번째
        dPrt.myDrawBox(2, 48, 72, 48)
        dPrt.myDrawBox(2, 54, 72, 54)       ' 가로 중간 2번째

        dPrt.myDrawBox(15, 8, 15, 35)       ' 두번째 세로 기간
        dPrt.myDrawBox(15, 39, 15, 46)       ' 두번째 세로 기간

        dPrt.myDrawBox(18, 10, 18, 37)       ' 두번째 세로 정상금
        dPrt.myDrawBox(24, 12, 24, 37)       ' 두번째 세로 비급여
        dPrt.myDrawBox(25, 42, 25, 44)       ' 100퍼센트
        dPrt.myDrawBox(30, 14, 30, 37)       ' 비본인
        dPrt.myDrawBox(36, 8, 36, 10)   ' 급여


        dPrt.myDrawBox(36, 13, 36, 37) ' 급여
        dPrt.myDrawBox(30, 42, 30, 44)       ' 100퍼센트

        dPrt.myDrawBox(42, 12, 42, 37) ' 급여
        dPrt.myDrawBox(48, 8, 48, 10)   ' 급여
        dPrt.myDrawBox(48, 12, 48, 37) ' 급여

        dPrt.myDrawBox(54, 42, 54, 46) ' 카드
        dPrt.myDrawBox(54, 10, 54, 39) ' 급여

        dPrt.myDrawBox(60, 42, 60, 46) ' 현금영수증
        dPrt.myDrawBox(60, 12, 60, 37) ' 급여

        dPrt.myDrawBox(66, 12, 66, 37) ' 급여

    End Sub

End Class
