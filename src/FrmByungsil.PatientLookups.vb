' Helpers for a bed-list form. They print the active list tab, work out age and sex from a patient
' ID, print a name tag, and read the latest insured name and surgery record for a chart. They also
' find a row in a list by code and build per-bed columns on the sprShort sheet. Each query joins
' values escaped by SqlLiteral into SQL text, reads only the first row that My_SELECT returns, and
' then disposes the table. Column widths come from the font-size combo box at the moment
' spreadBedSetting runs.
Imports pelnodexModCommon.modCommon
Imports FarPoint.Win.Spread

Partial Public Class FrmByungsil
  Inherits DevComponents.DotNetBar.OfficeForm

  ''' <summary>
  ''' MySqlHelper.EscapeString escapes quotes and backslashes, and Nothing becomes an empty string,
  ''' so the queries below can wrap any argument in single quotes.
  ''' </summary>
  Private Shared Function SqlLiteral(value As String) As String
    Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(value, ""))
  End Function

  ''' <summary>
  ''' Printing needs aPrint to equal "1" after trimming, plus a Yes answer. Tab 0 prints
  ''' ResultSheet, tab 1 prints sprShort and tab 2 prints sprShort3. Any other tab index prints
  ''' nothing.
  ''' </summary>
  Private Sub listToPrint(Optional Preview As Boolean = False)

    If Trim(CurrentUser.aPrint) <> "1" Then
      Msg(CurrentUser.Name & "님은 `인쇄`권한이 없습니다.!!" & vbCrLf & vbCrLf & "권한관리자에게 문의하세요.!!", MessageBoxButtons.OK, 1, "")
      Return
    End If

    If Msg(If(Preview, "미리보기를 하시겠습니까?", "출력하시겠습니까?"), MessageBoxButtons.YesNo, 1, "") = DialogResult.No Then Exit Sub

    Select Case tabList.SelectedTabIndex
      Case 0
        spreadPrint(ResultSheet, tabList.SelectedTabIndex, Preview)
      Case 1
        spreadPrint(sprShort, tabList.SelectedTabIndex, Preview)
      Case 2
        spreadPrint(sprShort3, tabList.SelectedTabIndex, Preview)
    End Select


  End Sub

  ''' <summary>
  ''' Ymd is expected as yyyyMMdd. If Jumin is not numeric or has fewer than 7 characters, the
  ''' outputs are "0" and an empty sex.
  ''' </summary>
  Public Sub NaiGaesan(Ymd As String, Jumin As String, ByRef Nai As String, ByRef Sex As String)

    If Not IsNumeric(Jumin) Or Len(Jumin) < 7 Then
      Nai = "0"
      Sex = ""
      Return
    End If

    Dim nalYear As String = Strings.Left(Ymd, 4)
    Dim nalMmdd As String = Strings.Mid(Ymd, 5, 4)

    Dim sexGubun As String = Strings.Mid(Jumin, 7, 1)
    Dim srcYear As String = Strings.Left(Jumin, 2)
    Dim srcMmdd As String = Strings.Mid(Jumin, 3, 4)

    ' The seventh character picks the century. For 5–8, the two-digit year is compared as a string
    ' with four characters of Ymd. With Ymd 20240315 that text is "2403", so "10" gives 2010 and
    ' "95" gives 1995.
    Select Case Trim(sexGubun)
      Case "0", "9"
        srcYear = "18" & srcYear
      Case "3", "4"
        srcYear = "20" & srcYear
      Case "5", "6", "7", "8"
        If Trim(srcYear) <= Mid(Ymd, 3, 4) Then
          srcYear = "20" & srcYear
        Else
          srcYear = "19" & srcYear
        End If
      Case Else
        srcYear = "19" & srcYear
    End Select

    ' Example: Ymd 20240315 and Jumin starting "950620" with seventh digit 1 give 2024 − 1995 =
    ' 29. The string "0620" is greater than "0315", so the birthday is still ahead and the age
    ' drops to 28.
    Nai = CLng(nalYear) - CLng(srcYear)
    Dim yeol As String = Strings.Left(nalMmdd, 2) - Strings.Left(srcMmdd, 2)

    If srcMmdd > nalMmdd Then
      Nai = Nai - 1
      yeol = 12 - (Strings.Left(srcMmdd, 2) - Strings.Left(nalMmdd, 2))
    End If

    ' Odd digits give "M". Every other character, including 0, gives "F".
    Select Case Trim(sexGubun)
      Case "1", "3", "5", "7", "9"
        Sex = "M"
      Case Else
        Sex = "F"
    End Select

  End Sub

  ''' <summary>
  ''' Prints the patient's name tag on the default printer: bed and chart, the name in large type,
  ''' sex, age and admission date, doctor, department and type, remark and address, in a framed box.
  ''' </summary>
  Private Sub NamePrint(nNames As NamesRecord)
    ' The print job is named with the chart number and sent at once to the default printer. Using
    ' disposes the document after Print returns.
    Using doc As New Drawing.Printing.PrintDocument With {.DocumentName = "명찰 " & nNames.Chart}
      AddHandler doc.PrintPage,
        Sub(sender As Object, e As Drawing.Printing.PrintPageEventArgs)
          Dim dp As New pelnodexDrawPrint.clsDrawPrint
          dp.Set_Position(e, 20, 40, 10, 10)
          dp.myDrawBox(0, 0, 18, 10)
          ' Horizontal rules at rows 2, 6, 7, 8 and 9 divide the 18×10 box. Rows 0–2 hold the
          ' header, 2–6 the name, and the four remaining one-row bands hold the detail lines drawn
          ' below.
          For Each line In {2, 6, 7, 8, 9}
            dp.myDrawBox(0, line, 18, line)
          Next
          dp.Font("돋움", 12)
          dp.myCelText_ForVB("병실 " & nNames.Byungsil, 0, 2, 0, 9, "L", 10)
          dp.myCelText_ForVB("등록번호 " & nNames.Chart, 0, 2, 11, 18, "L", 10)
          dp.Font("돋움", 32, FontStyle.Bold)
          dp.myCelText_ForVB(nNames.Suname, 2, 6, 0, 18, "C", 10, 0, Nothing, 0)
          dp.Font("돋움", 11)
          ' The admission date goes through myVal and the 0000-00-00 format, so 20240315 prints as
          ' 2024-03-15.
          dp.myCelText_ForVB($"{nNames.Sex} / {nNames.Age}세   입원일자 {Format(myVal(nNames.Ibymd), "0000-00-00")}", 6, 7, 0, 18, "L", 10)
          dp.myCelText_ForVB($"주치의 {nNames.jinchalMyung}   진료과 {nNames.Kwamyung}   {nNames.Yuhyungmyung}", 7, 8, 0, 18, "L", 10, 0, Nothing, 0)
          dp.myCelText_ForVB("비고 " & nNames.Remark, 8, 9, 0, 18, "L", 10, 0, Nothing, 0)
          dp.myCelText_ForVB($"주소 {nNames.Post} {nNames.Juso} {nNames.Bunji}", 9, 10, 0, 18, "L", 10, 0, Nothing, 0)
        End Sub
      doc.Print()
    End Using
  End Sub

  ''' <summary>
  ''' Returns bh_piboname from the bh row with the latest bh_chymd on or before Ymd. The comparison
  ''' is between strings, so both dates must use the same format. saupKiho is set only when a row
  ''' exists. A failed query is logged and returns an empty string.
  ''' </summary>
  Private Function PibonameSeek(Chart As String, Yuhyung As String, Ymd As String, Optional ByRef saupKiho As String = "") As String

    Dim varSelect As String = ""
    Dim sTable As DataTable

    Try
      varSelect = " SELECT bh_piboname, bh_saupkiho FROM bh "
      varSelect = varSelect & " WHERE bh_chart = '" & SqlLiteral(Chart) & "' "
      varSelect = varSelect & " AND bh_yuhyung = '" & SqlLiteral(Yuhyung) & "' "
      varSelect = varSelect & " AND bh_chymd <= '" & SqlLiteral(Ymd) & "' "
      varSelect = varSelect & " ORDER BY bh_chymd DESC "
      varSelect = varSelect & " LIMIT 1 "
      sTable = My_SELECT(myCon, varSelect, WSREC.DBDir)
    Catch ex As Exception
      ErrLog2(varSelect, True)
      Return ""
    End Try

    If sTable.Rows.Count = 0 Then
      PibonameSeek = ""
    Else
      saupKiho = Trim(sTable.Rows(0)("bh_saupkiho") & "")
      PibonameSeek = Trim(sTable.Rows(0)("bh_piboname") & "")
    End If

    sTable.Dispose()
    sTable = Nothing

  End Function

  ''' <summary>
  ''' Reads the po row with the latest po_ymd for the chart and admission date. When
  ''' TodayDischargeCheck is checked, rows with po_itgubun '2' are tried first, with other rows as
  ''' the fallback; otherwise '2' rows are excluded. All outputs except Bigo are reset first, so
  ''' Bigo keeps the caller's value when no row is found.
  ''' </summary>
  Private Sub poReadFromChart(Chart As String, Ibymd As String, ByRef Susulymd As String, ByRef POD As Integer, ByRef Remark As String, ByRef Inymd As String, ByRef Operation As String, ByRef Bigo As String)

    Dim varSelect As String = ""
    Dim poTable As DataTable

    Dim IT As String = ""
    If TodayDischargeCheck.Checked Then IT = "2"

    Remark = ""
    Susulymd = ""
    POD = 0
    Inymd = ""
    Operation = ""

    varSelect = " SELECT po_susulymd, po_remark, po_ymd, po_operation, po_etc1 FROM po "
    varSelect = varSelect & " WHERE po_chart = '" & SqlLiteral(Chart) & "'   "
    varSelect = varSelect & " AND po_ibymd = '" & SqlLiteral(Ibymd) & "'  "
    If IT = "2" Then
      varSelect = varSelect & " AND po_itgubun = '2'  "
    Else
      varSelect = varSelect & " AND po_itgubun <> '2'  "
    End If
    varSelect = varSelect & " ORDER BY po_ymd DESC "
    poTable = My_SELECT(myCon, varSelect, WSREC.DBDir)

    If poTable.Rows.Count = 0 Then
      poTable.Dispose()
      poTable = Nothing
      If Trim(IT) = "2" Then
        varSelect = " SELECT po_susulymd, po_remark, po_ymd, po_operation, po_etc1 FROM po "
        varSelect = varSelect & " WHERE po_chart = '" & SqlLiteral(Chart) & "'   "
        varSelect = varSelect & " AND po_ibymd = '" & SqlLiteral(Ibymd) & "'  "
        varSelect = varSelect & " AND po_itgubun <> '2'  "
        varSelect = varSelect & " ORDER BY po_ymd DESC "
        poTable = My_SELECT(myCon, varSelect, WSREC.DBDir)
        If poTable.Rows.Count = 0 Then
          poTable.Dispose()
          poTable = Nothing
          Return
        End If
      Else
        Return
      End If
    End If

    Susulymd = Trim(poTable.Rows(0)("po_susulymd") & "")
    Remark = Trim(poTable.Rows(0)("po_remark") & "")
    Inymd = Trim(poTable.Rows(0)("po_ymd") & "")
    Operation = Trim(poTable.Rows(0)("po_operation") & "")
    Bigo = Trim(poTable.Rows(0)("po_etc1") & "")
    poTable.Dispose()
    poTable = Nothing

    POD = 0

    ' A surgery date that does not format to a valid date is cleared, and POD stays 0.
    If Not IsDate(Format(myVal(Susulymd), "0000-00-00")) Then
      Susulymd = ""
      Return
    End If

    ' POD counts days from surgery to today, but only for dates from 1980 up to five years after
    ' today. Example: surgery 20240301 and today 20240315 give 14. A future date gives a negative
    ' count.
    If Trim(Susulymd) >= "19800101" Then

      Dim skNow As String = Format(Date.Now, "yyyyMMdd")

      If Trim(Susulymd) <= Format(DateAdd("yyyy", 5, Format(myVal(skNow), "0000-00-00")), "yyyyMMdd") Then
        POD = DateDiff("d", Format(myVal(Susulymd), "0000-00-00"), Format(myVal(skNow), "0000-00-00"))
      End If

    End If

  End Sub

  ''' <summary>
  ''' Linear search that returns the Row of the first entry whose trimmed code matches. With bsShort
  ''' set, only the first 7 characters of bsCode are compared. Returns -1 when nothing matches.
  ''' </summary>
  Private Function RowSeek(bList() As BsList, bsCode As String, Optional bsShort As Boolean = False) As Integer

    Dim i As Integer
    Dim wantedCode = bsCode
    If bsShort Then wantedCode = Strings.Left(bsCode, 7)

    For i = 0 To UBound(bList)

      With bList(i)
        If Trim(wantedCode) = Trim(.bsCode) Then
          RowSeek = .Row
          Exit Function
        End If
      End With

    Next

    RowSeek = -1

  End Function

  ''' <summary>
  ''' The font-size text goes through Clamp with bounds 9 and 14, then 9 is subtracted and the
  ''' result multiplied by 4. A size of 12 adds 12 pixels to each bed column.
  ''' </summary>
  Private ReadOnly Property GetPlusWidth As Integer
    Get
      Return (CSng(Clamp(Val(cmbFontSize.Text), 9, 14)) - 9) * 4
    End Get
  End Property

  Private Function spreadBedSetting(Ymd As String, Optional subSql As String = "") As Boolean

    Dim bsTable As DataTable
    Dim varSelect As String = ""
    Dim nBeds As Integer

    Try
      ' bs_bed is left-padded to two characters so that the string MAX ranks "10" above "09".
      ' IFNULL gives 0 when no bs row is valid on Ymd. subSql is inserted unescaped as the bs_dong
      ' IN list.
      varSelect = " SELECT IFNULL(MAX(LPAD(bs_bed, 2, 0)), 0) AS beds FROM bs "
      varSelect = varSelect & " WHERE bs_symd <= '" & SqlLiteral(Ymd) & "' "
      varSelect = varSelect & " AND bs_eymd >= '" & SqlLiteral(Ymd) & "' "
      If Trim(subSql) <> "" Then
        varSelect = varSelect & " AND bs_dong IN ( " & subSql & " ) "
      End If
      bsTable = My_SELECT(myCon, varSelect, WSREC.DBDir)
    Catch ex As Exception
      ErrLog2(varSelect, True)
      Return False
    End Try

    If bsTable.Rows.Count = 0 Then
      nBeds = 0
    Else
      nBeds = Val(Trim((bsTable.Rows(0)("Beds") & "")))
    End If

    bsTable.Dispose()
    bsTable = Nothing

    ' With no beds the method returns False and leaves the sheet untouched.
    If nBeds = 0 Then Return False

    ' Column 0 is left free, and bed n takes columns 3n−2 to 3n, so bed 2 uses columns 4–6.
    ' ColumnCount grows on each pass and ends at 3·nBeds+1. Header row 0 spans the three columns
    ' with "NN Bed", and row 1 labels name, sex and age.
    Dim Bx As Integer = 1
    With sprShort.ActiveSheet

      Dim pw = GetPlusWidth

      For i As Integer = 1 To nBeds
        .ColumnCount = Bx + 3
        .ColumnHeader.Cells(0, Bx).ColumnSpan = 3
        .ColumnHeader.Cells(0, Bx).Value = Format(myVal(i), "00") & " Bed"
        .ColumnHeader.Cells(1, Bx).Value = "이 름"
        .Columns.Get(Bx).Width = 50 + pw
        .Columns.Get(Bx).HorizontalAlignment = CellHorizontalAlignment.Center
        .Columns.Get(Bx).VerticalAlignment = CellVerticalAlignment.Center
        .ColumnHeader.Cells(1, Bx + 1).Value = "성"
        .Columns.Get(Bx + 1).Width = 40 + pw
        .Columns.Get(Bx + 1).HorizontalAlignment = CellHorizontalAlignment.Center
        .Columns.Get(Bx + 1).VerticalAlignment = CellVerticalAlignment.Center
        .ColumnHeader.Cells(1, Bx + 2).Value = "나 이"
        .Columns.Get(Bx + 2).Width = 40 + pw
        .Columns.Get(Bx + 2).HorizontalAlignment = CellHorizontalAlignment.Center
        .Columns.Get(Bx + 2).VerticalAlignment = CellVerticalAlignment.Center
        Bx = Bx + 3
      Next i

    End With

    Return True

  End Function

End Class
