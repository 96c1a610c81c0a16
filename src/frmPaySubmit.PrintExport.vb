' Prints, previews and exports the medical-expense submission list held in the sprPaySubmit2 grid,
' and handles several of the form's smaller button, combo and key events. PaySubmitRead fills that
' grid from the paysubmit table. SprintShow and ExcelPrint both stop when the grid has no rows;
' SprintShow prints the whole sheet, and ExcelPrint copies its first seven columns to a text file.
' LabelPrint wires LabelPrintShow to a PrintDocument page event. That handler re-reads the
' selected business from fixed character positions in cmbSaup's text, loads its record through
' PaySListMakeRead and hands it to NewHeading, which draws two identical boxed summary blocks.
Option Explicit On

Imports FarPoint.Win.Spread
Imports FarPoint.Win
Imports FarPoint.Win.Spread.Model
Imports pelnodexModCommon.modCommon
Imports pelnodexRefInterface
Imports pelnodexDrawPrint

Imports System.Text
Imports DevExpress.Utils

Imports System.Drawing.Printing
Imports pelnodexModComSpread
Imports pelnodexControls
Imports pelnodexVarSetup.clsVarSetup

Partial Public Class frmPaySubmit
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Flat value-type record of one payment entry; because it is a Structure, assigning it copies
    ''' every field, and its string fields start as Nothing until Initialize runs.
    ''' </summary>
    Structure payAddedRecord
        Public No As Double
        Public Saup As String
        Public Ymd As String
        Public Chart As String
        Public Suname As String
        Public Jumin As String
        Public Jiyeok As String
        Public Cash As Double
        Public Card As Double
        Public CashYong As Double
        Public aSunap As Double
        Public Sunap As Double
        Public Bigup As Double
        Public Status As String
        Public Etc1 As String
        Public Etc2 As String
        Public Etc3 As String
        Public Etc4 As String
        Public Etc5 As String
        Public Baby As String
        Public motherJumin As String
        Public Weibgu As String
        Public Fymd As String
        Public Sunapgu As String
        Public Yuhyung As String
        Public SnKumak1 As String
        Public encType As String
        Public snType As String
        Public Num1 As String
        Public Num2 As String
        Public Gubun As String
        Public kiSunp As Double

        ''' <summary>
        ''' Sets every numeric field to 0 and every string field to an empty string, so one variable
        ''' can be reused for the next entry without carrying values over.
        ''' </summary>
        Public Sub Initialize()
            No = 0
            Saup = ""
            Ymd = ""
            Chart = ""
            Suname = ""
            Jumin = ""
            Jiyeok = ""
            Cash = 0
            Card = 0
            CashYong = 0
            aSunap = 0
            Sunap = 0
            Bigup = 0
            Status = ""
            Etc1 = ""
            Etc2 = ""
            Etc3 = ""
            Etc4 = ""
            Etc5 = ""
            Baby = ""
            motherJumin = ""
            Weibgu = ""
            Fymd = ""
            Sunapgu = ""
            Yuhyung = ""
            SnKumak1 = ""
            encType = ""
            snType = ""
            Num1 = ""
            Num2 = ""
            Gubun = ""
            kiSunp = 0

        End Sub

    End Structure

    '인쇄설정 변수 선언

    Private Sub SprintShow(ByRef ps As psList, Optional preview As Boolean = False, Optional ShowPrtDialog As Boolean = False)

        ' Sends the whole first sheet of sprPaySubmit2 to print with a title and page header built
        ' from ps; preview and ShowPrtDialog only switch the matching PrintInfo flags.
        Dim PInfo As New FarPoint.Win.Spread.PrintInfo
        Dim aPageMargin As New FarPoint.Win.Spread.PrintMargin

        Dim msgHeader As String = ""
        Dim msgData As String = ""
        Dim msgFont1 As String = ""
        Dim msgFont2 As String = ""

        If sprPaySubmit2.Sheets(0).RowCount = 0 Then
            Msg("인쇄할 데이터가 존재하지 않습니다. 생성 후 출력을 눌러주세요!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        msgFont1 = "/fn" & Chr(34) & "돋움" & Chr(34) & "/fz" & Chr(34) & "16" & Chr(34) & "/fb1/fi0/fu1/fk0/fs1"
        msgFont2 = "/fn" & Chr(34) & "돋움" & Chr(34) & "/fz" & Chr(34) & "10" & Chr(34) & "/fb1/fi0/fu0/fk0/fs2"
        'title
        msgHeader = "/c" & msgFont1 & "의료비 소득공제 제출내역 /n /n"
        'page Header
        msgData = "/l" & msgFont2 & "사업자: " & ps.Saup & "/c" & msgFont2 & "해당년도: " & ps.Yy & "년  차수:" & ps.Chasu & "  작성일자:" & Format(Date.Now, "yyyy-MM-dd") & "/r" & msgFont2 & "Page: /p//" & "/pc"
        With sprPaySubmit2.Sheets(0).PrintInfo
            .Header = msgHeader & msgData
            .Margin.Left = 10
            .Margin.Right = 10
            .Margin.Top = 50
            .Margin.Bottom = 20
            .ShowBorder = True
            .Orientation = PrintOrientation.Portrait
            .PrintType = PrintType.All
            If preview Then
                .Preview = True
            Else
                .Preview = False
            End If
            .Centering = Centering.Horizontal

            '페이지 넓이 맞춤
            Dim smartRules As New FarPoint.Win.Spread.SmartPrintRulesCollection
            ' Smart printing shrinks the sheet from 100% down to no less than 60% in 1% steps
            ' until it fits one page across; 1000 pages tall leaves the downward page count
            ' effectively unbounded.
            smartRules.Add(New FarPoint.Win.Spread.ScaleRule(ResetOption.Current, 1.0F, 0.6F, 0.01F))
            .SmartPrintRules = smartRules

            .SmartPrintPagesWide = 1
            .SmartPrintPagesTall = 1000
            .UseSmartPrint = True

            '인쇄 다이알로그 표시
            If ShowPrtDialog Then
                .ShowPrintDialog = True
            Else
                .ShowPrintDialog = False
            End If

        End With
        ' Runs only after every PrintInfo setting above is in place, so the header, margins and
        ' scaling all apply to this print.
        sprPaySubmit2.SafePrint(sprPaySubmit2, 0)

    End Sub

    ''' <summary>
    ''' Prints, or previews in a 1000×1500 preview window, a portrait page drawn by LabelPrintShow
    ''' using the form's printsetting.
    ''' </summary>
    Private Sub LabelPrint(ByRef ps As psList, Optional Preview As Boolean = False)
        Dim PD As New System.Drawing.Printing.PrintDocument

        '인쇄 설정
        PD.PrinterSettings = printsetting
        ' StandardPrintController prints without the status window that reports page progress.
        PD.PrintController = New System.Drawing.Printing.StandardPrintController
        ' Each call builds and wires a fresh PrintDocument; LabelPrintShow never sets
        ' e.HasMorePages, so one page is produced.
        AddHandler PD.PrintPage, AddressOf LabelPrintShow
        PD.DefaultPageSettings.Landscape = False

        If Preview Then
            Dim PPD As New System.Windows.Forms.PrintPreviewDialog
            With PPD
                .ClientSize = New System.Drawing.Size(1000, 1500)
                .Document = PD
                .ShowDialog()
            End With
        Else
            PD.Print()
        End If

    End Sub

    ''' <summary>
    ''' Page handler: sets the drawing origin on e, rebuilds the selection keys from the form's
    ''' controls, and draws the headings only when the record loads.
    ''' </summary>
    Private Sub LabelPrintShow(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim dPrt As New pelnodexDrawPrint.clsDrawPrint
        dPrt.Set_Position(e, 50, 50, 0.0F, 0.0F)

        Dim psL As New psList

        ' cmbSaup's text is read as fixed-width: characters 27–28 hold a kind that must be
        ' numeric, characters 1–12 and 16–23 give the business number and chart field, each passed
        ' through NumericConcat.
        Dim wksKind As String = Mid(Me.cmbSaup.Text, 27, 2)

        If IsNumeric(wksKind) = False Then
            Call Msg("사업자 선택이 잘못되었습니다.", MessageBoxButtons.OK, 1, "")
            cmbSaup.Focus()
            Exit Sub
        End If

        Dim saupNO As String = NumericConcat(Strings.Left(Me.cmbSaup.Text, 12))
        Dim chart As String = NumericConcat(Mid(Me.cmbSaup.Text, 16, 8))
        Dim psYY As String = YearSelector.Text
        Dim psChasu As String = Strings.Left(cmbChasu.Text, 1)
        Dim AddChasu As String = Strings.Left(cmbAddChasu.Text, 1)
        Dim psIlyun As Integer
        ' Non-numeric serial text falls back to serial 1.
        If IsNumeric(txtChasuIlyun.Text) Then
            psIlyun = CInt(txtChasuIlyun.Text)
        Else
            psIlyun = 1
        End If

        ' The added round is kept only when its single character is an uppercase letter A–Z (codes
        ' 65–90): "B" stays, "3" or "b" becomes empty; AndAlso keeps Asc from running on an empty
        ' string.
        If Trim(AddChasu) <> "" AndAlso (Asc(AddChasu) >= 65 And Asc(AddChasu) <= 90) = False Then
            AddChasu = ""
        End If
        '사업체 정보
        If PaySListMakeRead(wksKind, saupNO, chart, psYY, psChasu, psIlyun, AddChasu, psL) = False Then
            Call Msg(psYY & "년 차수:" & psChasu & "차수 의 의료비 소득공제 제출자료가 없습니다.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub

        End If

        '소득자 정보
        Call NewHeading(dPrt, psL)


    End Sub

    ''' <summary>
    ''' Draws two identical blocks, positions 10–15 and 18–23, split by a full-width line at 16 from
    ''' 10 to 35. Lines at each position in a block plus crossing lines at 15, 21 and 31 form five
    ''' rows of two cells: labels centred between 15 and 21, values left-aligned between 21 and 31.
    ''' </summary>
    Private Sub NewHeading(dPrt As clsDrawPrint, ByRef ps As psList)

        For ii = 10 To 15
            dPrt.myDrawBox(15, ii, 31, ii)
        Next

        dPrt.myDrawBox(15, 10, 15, 15)
        dPrt.myDrawBox(21, 10, 21, 15)
        dPrt.myDrawBox(31, 10, 31, 15)

        dPrt.Font("돋움", 9, FontStyle.Regular, GraphicsUnit.Point, 1, False)

        dPrt.myCelText_ForVB("제출자료명", 10, 11, 15, 21, "C", 0, 0, Nothing, -1, False, 0.45F)
        dPrt.myCelText_ForVB("사업자등록번호", 11, 12, 15, 21, "C", 0, 0, Nothing, -1, False, 0.45F)
        dPrt.myCelText_ForVB("기관기호", 12, 13, 15, 21, "C", 0, 0, Nothing, -1, False, 0.45F)
        dPrt.myCelText_ForVB("의료기관명칭", 13, 14, 15, 21, "C", 0, 0, Nothing, -1, False, 0.45F)
        dPrt.myCelText_ForVB("전화번호", 14, 15, 15, 21, "C", 0, 0, Nothing, -1, False, 0.45F)
        dPrt.myCelText_ForVB("의료비 소득공제증빙자료", 10, 11, 21, 31, "C", 0, 0, Nothing, -1, False, 0.45F)
        ' Val drops leading zeros and the mask restores them: "0123456789" becomes 123456789 and
        ' prints as "012-34-56789".
        dPrt.myCelText_ForVB(Format(Val(Trim(ps.SaupNO)), "000-00-00000"), 11, 12, 21, 31, "L", 0, 0, Nothing, -1, False, 0.45F)
        dPrt.myCelText_ForVB(Trim(ps.Yoyangkiho), 12, 13, 21, 31, "L", 0, 0, Nothing, -1, False, 0.45F)
        dPrt.myCelText_ForVB(Trim(ps.Sangho), 13, 14, 21, 31, "L", 0, 0, Nothing, -1, False, 0.45F)
        dPrt.myCelText_ForVB(Trim(ps.Tel), 14, 15, 21, 31, "L", 0, 0, Nothing, -1, False, 0.45F)


        dPrt.myDrawBox(10, 16, 35, 16)

        For ii = 18 To 23
            dPrt.myDrawBox(15, ii, 31, ii)
        Next

        dPrt.myDrawBox(15, 18, 15, 23)
        dPrt.myDrawBox(21, 18, 21, 23)
        dPrt.myDrawBox(31, 18, 31, 23)

        dPrt.Font("돋움", 9, FontStyle.Regular, GraphicsUnit.Point, 1, False)

        dPrt.myCelText_ForVB("제출자료명", 18, 19, 15, 21, "C", 0, 0, Nothing, -1, False, 0.45F)
        dPrt.myCelText_ForVB("사업자등록번호", 19, 20, 15, 21, "C", 0, 0, Nothing, -1, False, 0.45F)
        dPrt.myCelText_ForVB("기관기호", 20, 21, 15, 21, "C", 0, 0, Nothing, -1, False, 0.45F)
        dPrt.myCelText_ForVB("의료기관명칭", 21, 22, 15, 21, "C", 0, 0, Nothing, -1, False, 0.45F)
        dPrt.myCelText_ForVB("전화번호", 22, 23, 15, 21, "C", 0, 0, Nothing, -1, False, 0.45F)
        dPrt.myCelText_ForVB("의료비 소득공제증빙자료", 18, 19, 21, 31, "C", 0, 0, Nothing, -1, False, 0.45F)

        dPrt.myCelText_ForVB(Format(Val(Trim(ps.SaupNO)), "000-00-00000"), 19, 20, 21, 31, "L", 0, 0, Nothing, -1, False, 0.45F)
        dPrt.myCelText_ForVB(Trim(ps.Yoyangkiho), 20, 21, 21, 31, "L", 0, 0, Nothing, -1, False, 0.45F)
        dPrt.myCelText_ForVB(Trim(ps.Sangho), 21, 22, 21, 31, "L", 0, 0, Nothing, -1, False, 0.45F)
        dPrt.myCelText_ForVB(Trim(ps.Tel), 22, 23, 21, 31, "L", 0, 0, Nothing, -1, False, 0.45F)

    End Sub

    ''' <summary>
    ''' Writes a tab-separated text file in code page 949 (Korean): a header line of business
    ''' fields, one line of ps's values, a blank line, a column-header line, then one line per grid
    ''' row.
    ''' </summary>
    Private Sub ExcelPrint(ByRef ps As psList)

        If sprPaySubmit2.Sheets(0).RowCount = 0 Then
            Msg("출력할 데이터가 존재하지 않습니다. 생성 후 출력을 눌러주세요!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        Dim iRow As Integer
        Dim wksFileName As String

        '엑셀 파일명 설정
        wksFileName = ps.Saup & " 사업자의료비수납내역 " & ps.Yy & "년 " & ps.Chasu & "차"

        Dim saveFileDialog1 As New SaveFileDialog()
        saveFileDialog1.Filter = "xls files (*.xls)|xlsx files (*.xlsx)|*.xlsx|*.xls|All files (*.*)|*.*"

        ' The SaveFileDialog only supplies the default file name; the folder comes from the
        ' FolderBrowserDialog below and the two are joined with a backslash.
        saveFileDialog1.FileName = "[" & Trim(WKSREC(1).SangHo) & "] " & wksFileName & ".xls"

        Dim wksHead1 As String = "사업자등록번호" & vbTab & "상호" & vbTab & "기관기호" & vbTab & "대표자성명" & vbTab & "전화번호" & vbTab &
                                "작성일자" & vbTab & "담당부서" & vbTab & "담당자성명" & vbTab & "담당자연락처" & vbTab & "수납시작일자" & vbTab & "수납종료일자" & vbTab & "수납건수" & vbTab & "수납금액합계" & vbTab & "제출대상자료범위"
        Dim dataLine As String
        Dim wksJaryo As String
        ' Jaryo 1 and 2 map to their labels; any other value leaves the last column empty.
        If ps.Jaryo = 1 Then
            wksJaryo = "1. 보험 + 비보험"
        ElseIf ps.Jaryo = 2 Then
            wksJaryo = "2. 비보험"
        Else
            wksJaryo = ""
        End If

        ' Dates are Val'd and masked, so an eight-digit value like 12345678 prints as
        ' "1234-56-78"; counts and amounts get thousands separators, and a zero count or amount
        ' prints as an empty field because # placeholders show no digit for 0.
        dataLine = Format(Val(Trim(ps.SaupNO)), "000-00-00000") & vbTab &
                   Trim(ps.Sangho) & vbTab & Trim(ps.Yoyangkiho) & vbTab & Trim(ps.Daepyo) & vbTab & Trim(ps.Tel) & vbTab &
                   Format(Val(ps.Ymd), "0000-00-00") & vbTab & Trim(ps.Buseo) & vbTab & Trim(ps.Damdang) & vbTab & Trim(ps.DamdangTel) & vbTab &
                   Format(Val(ps.Symd), "0000-00-00") & vbTab & Format(Val(ps.Eymd), "0000-00-00") & vbTab &
                   Format(Val(ps.Gunsu), "#,###") & vbTab & Format(Val(ps.Sunap), "###,###,###,###,###,###") & vbTab & wksJaryo


        ' 폴더 선택 화면 출력
        Dim path As String
        Dim openTextFolderBrowserDialog As New FolderBrowserDialog
        With openTextFolderBrowserDialog
            .Description = "의료비수납내역 자료 저장 폴더 선택"
            ' Cancelling the folder choice leaves without writing anything.
            .SelectedPath = "c:\talnetro\bin\PAYSUB"

            ' 폴더 선택 실패
            If .ShowDialog() = DialogResult.Cancel Then
                Exit Sub
            End If

            path = .SelectedPath
        End With

        Dim file As System.IO.StreamWriter
        ' False overwrites any existing file of that name instead of appending.
        file = New System.IO.StreamWriter(path & "\" & saveFileDialog1.FileName, False, System.Text.Encoding.GetEncoding(949))
        file.WriteLine(wksHead1)
        file.WriteLine(dataLine)
        file.WriteLine("")

        ' 파일에 라인 추가
        file.WriteLine("일련번호" & vbTab & "요양기호" & vbTab & "차트번호" & vbTab & "수진자명" & vbTab & "주민번호" & vbTab & "수납일자" & vbTab & "수납금액")

        With sprPaySubmit2.Sheets(0)
            ' Cells are written as stored, so the file holds the already-formatted text
            ' PaySubmitRead put in the grid: padded serials, masked numbers, dashed dates.
            For iRow = 0 To .RowCount - 1
                file.WriteLine(.Cells(iRow, 0).Value & vbTab & .Cells(iRow, 1).Value & vbTab &
                               .Cells(iRow, 2).Value & vbTab & .Cells(iRow, 3).Value & vbTab & .Cells(iRow, 4).Value & vbTab & .Cells(iRow, 5).Value & vbTab & .Cells(iRow, 6).Value)
            Next
        End With
        Call Msg("엑셀 파일로 저장 되었습니다.", MessageBoxButtons.OK, 1, "")
        ' 파일 닫기
        file.Close()
    End Sub
    ''' <summary>
    ''' Loads the paysubmit rows whose ps_pslno equals ps.No into sprPaySubmit2 in ps_ilyun order,
    ''' returning True when at least one row is found and False otherwise; the grid is emptied and
    ''' Bar2 reset first, so a load with no rows leaves an empty grid.
    ''' </summary>
    Private Function PaySubmitRead(ByRef ps As psList)
        Dim rs As DataTable
        Dim sQuery As String

        Dim myCount As Integer

        Dim iRow As Integer
        Dim pilyun As Integer
        Dim yoyangkiho As String
        Dim chart As String
        Dim suname As String
        Dim jumin As String
        Dim suapgil As String
        Dim sunap As Double
        Dim bigup As Double
        Dim mySheet As FarPoint.Win.Spread.SheetView

        sprPaySubmit2.Sheets(0).RowCount = 0
        Bar2.Value = 0

        ' The SELECT adds a column aliased psjumin built by Decryptsql from ps_jumin; the loop
        ' reads that alias and passes it to DecryptValue with the row's ps_enctype.
        sQuery = " SELECT *, " & Decryptsql("ps_jumin", "psjumin") & " FROM paysubmit "
        sQuery = sQuery & " WHERE ps_pslno = " & ps.No & " "
        sQuery = sQuery & " ORDER BY ps_ilyun ASC "

        rs = My_SELECT(myCon, sQuery, WSREC.DBDir)

        PaySubmitRead = True

        If rs.Rows.Count = 0 Then
            PaySubmitRead = False
            rs.Dispose()
            rs = Nothing
            Exit Function
        End If

        PaySubmitRead = True

        mySheet = sprPaySubmit2.Sheets(0)
        Dim iTotalCount As Integer = rs.Rows.Count
        ' Sizing the sheet once up front lets each cell be written by index without adding rows.
        mySheet.RowCount = iTotalCount
        iRow = 0

        For Each myrow As DataRow In rs.Rows

            ' DoEvents lets the form repaint Bar2 and handle other input while rows are copied.
            Application.DoEvents()
            myCount = myCount + 1

            pilyun = myrow("ps_ilyun")
            ' Appending "" turns a DBNull text field into an empty string before Trim.
            yoyangkiho = Trim(myrow("ps_yoyangkiho") & "")
            chart = Trim(myrow("ps_chart") & "")
            ' Spaces inside the name are removed too, not just at the ends.
            suname = Replace(Trim(myrow("ps_suname") & ""), " ", "", Compare:=CompareMethod.Binary)
            jumin = DecryptValue(Trim(myrow("psjumin") & ""), Trim(myrow("ps_enctype") & ""))
            suapgil = Trim(myrow("ps_ymd") & "")
            sunap = myrow("ps_sunap")
            bigup = myrow("ps_bigup")

            ' Serials are zero-padded to eight digits: 42 becomes "00000042".
            mySheet.Cells(iRow, 0).Value = Format(Val(pilyun), "00000000")
            mySheet.Cells(iRow, 1).Value = yoyangkiho
            mySheet.Cells(iRow, 2).Value = chart
            mySheet.Cells(iRow, 3).Value = suname
            ' Only the first seven characters stay visible: a 13-character value "1234561234567"
            ' becomes "123456-1******".
            mySheet.Cells(iRow, 4).Value = Strings.Left(jumin, 6) & "-" & Mid(jumin, 7, 1) & "******"
            mySheet.Cells(iRow, 5).Value = Format(Val(Trim(suapgil)), "0000-00-00")
            ' The amount column is the sum of sunap and bigup: 10000 + 2500 shows "12,500", and a
            ' sum of 0 shows as empty.
            mySheet.Cells(iRow, 6).Value = Format(sunap + bigup, "#,###")
            iRow = iRow + 1
            ' Percent of rows done: after row 3 of 12 the bar reads 25.
            Bar2.Value = myCount / iTotalCount * 100
        Next

        mySheet = Nothing

        rs.Dispose()
        rs = Nothing

    End Function

    Private Sub BtnSmSetup_Click(sender As Object, e As EventArgs) Handles BtnSmSetup.Click
        If sprPaySubmit2.Sheets(0).RowCount = 0 Then
            Msg("인쇄할 데이터가 없습니다.", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        Call PayPrint(False, True)

    End Sub

    Private Sub optPrint1_CheckedChanged(sender As Object, e As EventArgs) Handles optPrint1.CheckedChanged
        ' Excel export is unavailable while optPrint1 is selected and re-enabled when it is
        ' cleared.
        If optPrint1.Checked = True Then
            BtnSmExcel.Enabled = False
        Else
            BtnSmExcel.Enabled = True
        End If

    End Sub


    ''' <summary>
    ''' Launches Internet Explorer on the national tax service's site; BtnGoHomeTex_Click does the
    ''' same.
    ''' </summary>
    Private Sub BtnSmGoHtex_Click(sender As Object, e As EventArgs) Handles BtnSmGoHtex.Click
        Dim p As New Process
        p.StartInfo.FileName = "IExplore.exe"
        p.StartInfo.Arguments = "https://www.hometax.go.kr"
        p.Start()
    End Sub

    Private Sub BtnGoHomeTex_Click(sender As Object, e As EventArgs) Handles BtnGoHomeTex.Click
        Dim p As New Process
        p.StartInfo.FileName = "IExplore.exe"
        p.StartInfo.Arguments = "https://www.hometax.go.kr"
        p.Start()
    End Sub

    ''' <summary>
    ''' Each click opens a new, non-modal help window.
    ''' </summary>
    Private Sub BtnHelpMake_Click(sender As Object, e As EventArgs) Handles BtnHelpMake.Click
        Dim wksForm As New frmHelp1
        wksForm.Show()
    End Sub

    Private Sub BtnHelpSend_Click(sender As Object, e As EventArgs) Handles BtnHelpSend.Click
        Dim wksForm As New frmHelp2
        wksForm.Show()
    End Sub

    Private Sub cmbSaup_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbSaup.SelectedIndexChanged
        ' The last two characters of the combo text are the business key for SaupLoad; what else
        ' happens depends on the selected tab's text, and on the 수납이동 tab nothing is done.
        Dim saupNo As String = Strings.Right(Me.cmbSaup.Text, 2)

        Select Case panelmain.SelectedTab.ToString
            Case "수납이동"
            Case "자료입력"
                Call SaupLoad(saupNo)
                Call ClearPA("")
            Case "자료집계"
                ' firstCheck decides whether the summary fields are wiped before reloading.
                If firstCheck Then
                    Call ClearSaup()
                End If
                Call SaupLoad(saupNo)
                lblError.Text = ""
                chkJumin.Checked = False

            Case "자료제출"
                Call SaupLoad(saupNo)
            Case Else
                Exit Sub
        End Select

    End Sub

    ''' <summary>
    ''' Clears the summary labels and two grids; the round and date range are reset only when
    ''' firstCheck is set, to the whole year chosen in YearSelector.
    ''' </summary>
    Private Sub ClearSaup()
        lblSaupNO.Text = ""
        lblYoyangKiho.Text = ""
        lblSangho.Text = ""
        RepresentativeBox.Text = ""
        PhoneBox.Text = ""
        lblBuseo.Text = ""
        lblDamdang.Text = ""
        lblDamdangTel.Text = ""
        lblGunsu.Text = 0
        lblSunap.Text = 0
        lblBigupChong.Text = 0
        If firstCheck Then
            cmbChasu.SelectedIndex = 0
            ' CDate needs YearSelector's text to form a valid date with "-01-01".
            StartDatePicker.Value = CDate(YearSelector.Text & "-01-01")
            EndDatePicker.Value = CDate(YearSelector.Text & "-12-31")
        End If

        sprPaySList1.Sheets(0).RowCount = 0
        sprPaySubmit1.Sheets(0).RowCount = 0

    End Sub

    Private Sub txtSeekCode_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSeekCode.KeyPress
        ' In chart mode only backspace (8), digits (48–57) and the period (46) get through, since
        ' And binds tighter than Or; in name mode codes 46–57, the period, slash and digits, are
        ' blocked.
        If optChart.Checked Then
            If e.KeyChar = Chr(8) Or (e.KeyChar > Chr(47)) And (e.KeyChar < Chr(58)) Or e.KeyChar = Chr(46) Then
            Else
                e.Handled = True
            End If
        ElseIf optSuname.Checked Then
            If (e.KeyChar > Chr(45)) And (e.KeyChar < Chr(58)) Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub frmPaySubmit_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' 로그아웃
        If pusrR.plogAuto > 0 Then
            LoginLogInsert_Out(CInt(pusrR.plogAuto))
        End If

        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Creates a form instance by reflection from its class name.
    ''' </summary>
    Public Class ObjectFinder
        ' Get a Form object from its name.
        Public Shared Function GetFormByName(ByVal asm As System.Reflection.Assembly, ByVal formName As String) As Form
            Dim baseName As String
            ' The type name is the assembly name with spaces turned into underscores, plus "." and
            ' the form name: assembly "My App" and form "frmHelp1" give "My_App.frmHelp1";
            ' CreateInstance yields Nothing when no such type exists, so the result is then
            ' Nothing.
            baseName = asm.GetName().Name.Replace(" ", "_")

            Return CType(asm.CreateInstance(baseName & "." & formName), Form)
        End Function
    End Class

    ''' <summary>
    ''' Value-type group of business, year and code fields, all held as text so values such as the
    ''' year keep their string form.
    ''' </summary>
    Structure payAddpage
        Public Saup As String
        Public Yy As String
        Public SaupNO As String
        Public YoyangNO As String
        Public Ymd As String
        Public Yoyangkiho As String       ' //기관기호
    End Structure


End Class
