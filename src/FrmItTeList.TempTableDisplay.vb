' Builds a scratch table of stay records and shows its contents in the form's spread sheets.
' TmpTableCreate drops any table with the given name and creates it again with a fixed schema,
' which other code fills before IbwonDisplay reads it back. IbwonDisplay copies each row into
' StayingSheet and, depending on il_gubun, into AdmissionSheet or DischargeSheet. It then trims
' the sheets and either calls TotalDisplay (when optSaup is checked) or runs SumJinryo and
' DataSum. TotalDisplay groups the same table and writes counts with group subtotal and grand
' total rows into sprSum. All SQL goes through myCon with the "test" argument.
Option Strict Off
Option Explicit On

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType
Imports pelnodexCalculateStructure.pelnodexItTeBohum
Imports FarPoint.Win
Imports pelnodexModCommon.modCommon

Partial Public Class FrmItTeList
  Inherits DevComponents.DotNetBar.OfficeForm

  ''' <summary>
  ''' Drops and then creates the table, so each run starts from an empty table. The table name is
  ''' joined straight into the SQL text, so the caller must pass a valid identifier.
  ''' </summary>
  Private Sub TmpTableCreate(ByVal TempTable As String)
    Dim SqlErr, SqlStmt As String

    SqlErr = ""

    ' The DROP is issued only when TableExist reports the table. If the DROP fails, the method
    ' logs the error and returns without creating the table, so the old table and its rows stay in
    ' place.
    If TableExist(myCon, "", "test", TempTable, False) Then
      Try
        SqlErr = " DROP TABLE " & TempTable & " "
        My_EXECUTE(myCon, SqlErr, "test")
      Catch ex As Exception
        ' SqlErr still holds the DROP text here, so the log records the statement that failed.
        ErrLog2(SqlErr, False)
        Exit Sub
      End Try
    End If

    Try
      ' il_gubun is part of the primary key, so the same chart and dates can be stored once for
      ' each il_gubun value. TotalDisplay reads il_index as "0", "1" or "2".
      SqlStmt = " CREATE TABLE " & TempTable & " ( "
      SqlStmt += " il_saup VARCHAR(2) NOT NULL, "
      SqlStmt += " il_chart VARCHAR(8) NOT NULL, "
      SqlStmt += " il_fibymd VARCHAR(8) NOT NULL, "
      SqlStmt += " il_ibymd VARCHAR(8) NOT NULL, "
      SqlStmt += " il_teymd VARCHAR(8) DEFAULT ' ', "
      SqlStmt += " il_yuhyung VARCHAR(2) DEFAULT ' ', "
      SqlStmt += " il_jongbl VARCHAR(1) DEFAULT '0', "
      SqlStmt += " il_jinchal VARCHAR(02) DEFAULT ' ', "
      SqlStmt += " il_jinchalmyung VARCHAR(60) DEFAULT ' ', "
      SqlStmt += " il_suname VARCHAR(20) DEFAULT ' ', "
      SqlStmt += " il_sex VARCHAR(1) DEFAULT ' ', "
      SqlStmt += " il_nai VARCHAR(3) DEFAULT '0', "
      SqlStmt += " il_birthday VARCHAR(8) DEFAULT ' ', "
      SqlStmt += " il_tel VARCHAR(20) DEFAULT ' ', "
      SqlStmt += " il_bscode VARCHAR(15) DEFAULT ' ', "
      SqlStmt += " il_chojae VARCHAR(15) DEFAULT ' ', "
      SqlStmt += " il_saupkiho VARCHAR(8) DEFAULT ' ', "
      SqlStmt += " il_saupmyung VARCHAR(60) DEFAULT ' ', "
      SqlStmt += " il_ilsu INTEGER DEFAULT 0, "
      SqlStmt += " il_npilsu INTEGER DEFAULT 0, "
      SqlStmt += " il_yilsu INTEGER DEFAULT 0, "
      SqlStmt += " il_juso VARCHAR(120) DEFAULT ' ', "
      SqlStmt += " il_chamgo VARCHAR(255) DEFAULT ' ', "
      SqlStmt += " il_index VARCHAR(1) DEFAULT '0', "
      SqlStmt += " il_gubun VARCHAR(1) NOT NULL, "
      SqlStmt += " PRIMARY KEY ( il_saup, il_chart, il_fibymd, il_ibymd, il_gubun ))  "
      My_EXECUTE(myCon, SqlStmt, "test")

    Catch ex As Exception
      ' A failed CREATE is only logged. The method returns normally, so the caller cannot tell
      ' that the table is missing.
      ErrLog2(SqlStmt, False)

    End Try

  End Sub

  ''' <summary>
  ''' Reads the table ordered by chart and then by the two date columns. All three sheets are sized
  ''' up front and shrunk to their used rows after the loop.
  ''' </summary>
  Private Sub IbwonDisplay(ByVal TempTable As String)
    Dim SqlErr, SqlStmt As String
    Dim DtCtr As DataTable

    SqlErr = ""

    Try

      SqlErr = " SELECT * FROM " & TempTable & " "
      SqlErr += " ORDER BY il_chart ASC, il_fibymd ASC, il_ibymd ASC "
      DtCtr = My_SELECT(myCon, SqlErr, "test")
    Catch ex As Exception
      ErrLog2(SqlErr, False)
      Exit Sub
    End Try

    ' With an empty table, the method returns before any sheet is resized. The sheets keep their
    ' previous contents, and neither TotalDisplay nor SumJinryo runs.
    If DtCtr.Rows.Count = 0 Then
      DtCtr.Dispose()
      DtCtr = Nothing
      Exit Sub
    End If

    ' Each sheet gets the full row count, the most any one of them can receive, since a row goes
    ' to StayingSheet plus at most one other sheet.
    StayingSheet.Sheets(0).RowCount = DtCtr.Rows.Count
    AdmissionSheet.Sheets(0).RowCount = DtCtr.Rows.Count
    DischargeSheet.Sheets(0).RowCount = DtCtr.Rows.Count

    Dim Chart, FiYmd, IpYmd, TeYmd, Yuhyung, IpwonTsate, Jincalh, JinChalmyung As String
    Dim SuName, Sex, Nai, Birthday, Tel, Bscode, Chojae, SaupKiho, SaupMyung As String
    Dim Ilsu, NpIlsu, Yilsu As Long
    Dim Juso, Gogaek, MyKubun, Chamgo As String
    Dim mKubun As String

    For Each DtRow As DataRow In DtCtr.Rows
      ' Calls DoEvents on every row for the first 30 rows, then on every tenth row (30, 40, ...).
      ' This keeps the UI responsive without paying the cost on every row.
      If DtCtr.Rows.IndexOf(DtRow) < 30 Then
        Application.DoEvents()
      Else
        If DtCtr.Rows.IndexOf(DtRow) Mod 10 = 0 Then
          Application.DoEvents()
        End If
      End If

      ' Appending "" turns a DBNull field into an empty string before Trim is applied.
      Chart = Trim(DtRow!il_chart & "")
      FiYmd = Trim(DtRow!il_fibymd & "")
      IpYmd = Trim(DtRow!il_ibymd & "")
      TeYmd = Trim(DtRow!il_teymd & "")
      Yuhyung = Trim(DtRow!il_yuhyung & "")
      IpwonTsate = Trim(DtRow!il_jongbl & "")
      Jincalh = Trim(DtRow!il_jinchal & "")
      JinChalmyung = Trim(DtRow!il_jinchalmyung & "")
      SuName = Trim(DtRow!il_suname & "")
      Sex = Trim(DtRow!il_sex & "")
      Nai = Trim(DtRow!il_nai & "")
      Birthday = Trim(DtRow!il_birthday & "")
      Tel = Trim(DtRow!il_tel & "")
      Bscode = Trim(DtRow!il_bscode & "")
      Chojae = Trim(DtRow!il_chojae & "")
      SaupKiho = Trim(DtRow!il_saupkiho & "")
      SaupMyung = Trim(DtRow!il_saupmyung & "")
      ' The three day counts are assigned without the "" guard, so they rely on the columns
      ' holding numbers; the schema defaults them to 0.
      Ilsu = DtRow!il_ilsu
      NpIlsu = DtRow!il_npilsu
      Yilsu = DtRow!il_yilsu
      Juso = Trim(DtRow!il_juso & "")
      Gogaek = ""
      Chamgo = Trim(DtRow!il_chamgo & "")
      MyKubun = Trim(DtRow!il_gubun & "")

      ' Every row goes to StayingSheet with argument 2 and the Bohum through FullyCoveredTotal
      ' arguments.
      SpreadInput(StayingSheet, 2, Chart, Yuhyung, IpwonTsate, SuName, IpYmd, TeYmd, Sex, Nai, Birthday, Jincalh, JinChalmyung, Bscode, MyKubun, Bohum, Boho, ILban, Jabo, Sanjae, FullyCoveredTotal)

      mKubun = Trim(MyKubun)
      ' A gubun of "1" also goes to AdmissionSheet with the IB-prefixed arguments. "2" and "3"
      ' also go to DischargeSheet with the Te-prefixed arguments. Any other value appears only in
      ' StayingSheet.
      Select Case mKubun
        Case "1"
          SpreadInput(AdmissionSheet, 1, Chart, Yuhyung, IpwonTsate, SuName, IpYmd, TeYmd, Sex, Nai, Birthday, Jincalh, JinChalmyung, Bscode, MyKubun, IBBohum, IBBoho, IBILban, IBJabo, IBSanjae, AdmissionFullyCoveredTotal)
        Case "2", "3"
          SpreadInput(DischargeSheet, 3, Chart, Yuhyung, IpwonTsate, SuName, IpYmd, TeYmd, Sex, Nai, Birthday, Jincalh, JinChalmyung, Bscode, MyKubun, TeBohum, TeBoho, TeILban, TeJabo, TeSanjae, DischargeFullyCoveredTotal)
      End Select

    Next

    DtCtr.Dispose()
    DtCtr = Nothing

    ' Cuts each sheet back to its last row holding data, which drops the blank rows left over from
    ' the up-front sizing.
    With AdmissionSheet.Sheets(0)
      .RowCount = .GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1
    End With
    With StayingSheet.Sheets(0)
      .RowCount = .GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1
    End With
    With DischargeSheet.Sheets(0)
      .RowCount = .GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1
    End With

    If optSaup.Checked Then
      TotalDisplay(TempTable)
    Else
      ' The first two characters of the selected combo item are passed as the slip code.
      Dim SlipGubun As String = Strings.Left(cmbGubun.SelectedItem, 2)
      SumJinryo(SlipGubun)
      DataSum()
    End If

  End Sub

  ''' <summary>
  ''' Writes one block per grouping value into sprSum. Each block has a header row, one row per
  ''' il_index value, and a subtotal row; a grand total row follows the last block.
  ''' </summary>
  Private Sub TotalDisplay(ByVal TempTable As String)
    Dim SqlErr, SqlStmt As String
    Dim DtCtr As DataTable
    Dim TotalIbwonDayCnt(10), JaeWnDayCnt(10) As Long
    Dim sGubun, SelectGubun, Gubun, dGubun, Index, Yuhyung As String
    Dim Amount As Long
    Dim SpreadJulsu, Col, Row, sumResult As Long
    Dim TRow, indexRow, GroupRow As Integer

    SqlErr = ""

    sGubun = ""
    dGubun = ""

    ' When called from IbwonDisplay, optSaup is checked, so SelectGubun is "1" and the grouping is
    ' by il_saup.
    If optSaup.Checked = True Then
      SelectGubun = "1"
    Else
      SelectGubun = "2"
    End If

    Try

      If Trim(SelectGubun) = "1" Then
        SqlErr = $" SELECT il_saup AS gubun, il_index, il_yuhyung, COUNT(*) AS cnt FROM {TempTable} "
      Else
        SqlErr = $" SELECT il_jinchal AS gubun, il_index, il_yuhyung, COUNT(*) AS cnt FROM {TempTable} "
      End If

      ' The loop's change detection depends on this ORDER BY. Rows of one group arrive together,
      ' and their il_index values arrive in ascending order.
      SqlErr += " GROUP BY gubun, il_index, il_yuhyung " & vbCrLf & "                     ORDER BY gubun, il_index, il_yuhyung "
      DtCtr = My_SELECT(myCon, SqlErr, "test")

    Catch ex As Exception
      ErrLog2(SqlErr, False)
      Exit Sub
    End Try

    If DtCtr.Rows.Count = 0 Then
      DtCtr.Dispose()
      DtCtr = Nothing
      Exit Sub
    End If

    ' Both arrays end up with zeroed slots 0 to 10. Slots 4 to 9 hold counts for type codes "04"
    ' to "09", and slot 10 holds the overall total; slots 0 to 3 are not used.
    TotalIbwonDayCnt = Nothing
    JaeWnDayCnt = Nothing

    ReDim Preserve TotalIbwonDayCnt(10)
    ReDim Preserve JaeWnDayCnt(10)

    ' A value of -1 means no group has started yet, so the first header row lands on row 0.
    TRow = -1

    With sprSum.ActiveSheet
      For Each DtRow As DataRow In DtCtr.Rows
        Gubun = Trim(DtRow!Gubun & "")
        Index = Trim(DtRow!il_index & "")
        Yuhyung = Trim(DtRow!il_yuhyung & "")

        If String.IsNullOrEmpty(DtRow!Cnt) Then
          Amount = 0
        Else
          Amount = DtRow!Cnt
        End If

        If Trim(sGubun) <> Trim(Gubun) Then
          ' Closes the previous group with its subtotal row before the header of the next group.
          ' The subtotal is skipped before the first group.
          If TRow >= 0 Then
            TRow += 1
            .Rows.Get(TRow).Height = 29
            .RowHeader.Cells(TRow, 0).Value = " "
            .Cells(TRow, 0).Value = "현재원계"
            .Cells(TRow, 1).Value = Format(myVal(JaeWnDayCnt(4)), "#,##0")
            .Cells(TRow, 2).Value = Format(myVal(JaeWnDayCnt(5)), "#,##0")
            .Cells(TRow, 3).Value = Format(myVal(JaeWnDayCnt(6)), "#,##0")
            .Cells(TRow, 4).Value = Format(myVal(JaeWnDayCnt(7)), "#,##0")
            .Cells(TRow, 5).Value = Format(myVal(JaeWnDayCnt(8)), "#,##0")
            .Cells(TRow, 6).Value = Format(myVal(JaeWnDayCnt(9)), "#,##0")
            .Cells(TRow, 7).Value = Format(myVal(JaeWnDayCnt(10)), "#,##0")
            .Cells(TRow, 0, TRow, .ColumnCount - 1).BackColor = Color.FromArgb(255, 224, 192)
          End If
          ' GroupRow records the header row, so later code can tell whether an index 2 line shares
          ' that row.
          TRow += 1
          GroupRow = TRow
          If Trim(SelectGubun) = "1" Then
            .Rows.Get(TRow).Height = 29
            .RowHeader.Cells(TRow, 0).Value = Gubun & " 사업자"
          Else
            .Rows.Get(TRow).Height = 29
            .RowHeader.Cells(TRow, 0).Value = Gubun & " 진료실"
          End If
          ' The subtotal array is cleared for each group. TotalIbwonDayCnt is not cleared and
          ' keeps adding across groups.
          JaeWnDayCnt = Nothing
          ReDim JaeWnDayCnt(10)
          sGubun = Trim(Gubun)
          ' Clearing dGubun makes the new group's first index write its label on the header row
          ' instead of a new row.
          dGubun = ""
        End If

        ' The first index of a group shares the header row, and each later index moves down one
        ' row. Example: a group with indexes 0, 1 and 2 starting at row 5 uses rows 5, 6 and 7.
        If Trim(dGubun) <> Trim(Index) Then
          If Trim(dGubun) <> "" Then
            TRow += 1
            .RowHeader.Cells(TRow, 0).Value = " "
          End If

          Select Case Trim(Index)
            Case "0"
              .Cells(TRow, 0).Value = "입원환자"
            Case "1"
              .Cells(TRow, 0).Value = "재원환자"
            Case "2"
              .Cells(TRow, 0).Value = "퇴원환자"
          End Select

          dGubun = Trim(Index)
        End If

        ' Type codes "04" to "09" map to columns 1 to 6. Any other code gets Col 0 and is counted
        ' only in the column 7 total.
        Select Case Trim(Yuhyung)
          Case "04"
            Col = 1
            ' This is a string comparison. "0" and "1" sort before "2", so only index 0 and 1
            ' counts feed the subtotal and grand total arrays.
            If Trim(Index) < "2" Then
              JaeWnDayCnt(4) += Amount
              TotalIbwonDayCnt(4) += Amount
            End If
          Case "05"
            Col = 2
            If Trim(Index) < "2" Then
              JaeWnDayCnt(5) += Amount
              TotalIbwonDayCnt(5) += Amount
            End If
          Case "06"
            Col = 3
            If Trim(Index) < "2" Then
              JaeWnDayCnt(6) += Amount
              TotalIbwonDayCnt(6) += Amount
            End If
          Case "07"
            Col = 4
            If Trim(Index) < "2" Then
              JaeWnDayCnt(7) += Amount
              TotalIbwonDayCnt(7) += Amount
            End If
          Case "08"
            Col = 5
            If Trim(Index) < "2" Then
              JaeWnDayCnt(8) += Amount
              TotalIbwonDayCnt(8) += Amount
            End If
          Case "09"
            Col = 6
            If Trim(Index) < "2" Then
              JaeWnDayCnt(9) += Amount
              TotalIbwonDayCnt(9) += Amount
            End If
          Case Else
            Col = 0
        End Select


        ' Cells hold formatted text with thousands separators, so IsNumeric and CLng read the text
        ' back before adding. Example: "1,200" plus 5 gives "1,205".
        If Col > 0 Then
          If IsNumeric(.Cells(TRow, Col).Value) Then
            .Cells(TRow, Col).Value = Format(myVal(CLng(.Cells(TRow, Col).Value) + Amount), "#,##0")
          Else
            .Cells(TRow, Col).Value = Format(myVal(Amount), "#,##0")
          End If
        End If

        ' Column 7 adds every count in the row, whatever its type code, including codes that got
        ' Col 0.
        If IsNumeric(.Cells(TRow, 7).Value) Then
          .Cells(TRow, 7).Value = Format(myVal(CLng(.Cells(TRow, 7).Value) + Amount), "#,##0")
        Else
          .Cells(TRow, 7).Value = Format(myVal(Amount), "#,##0")
        End If

        ' The index 1 row shows the combined count for its group. Index 0 counts are also added to
        ' TRow + 1 and index 2 counts to TRow - 1 within the group. This only hits the index 1 row when the group
        ' has index 1 rows; otherwise it hits the neighbouring index 0 or 2 row. Example: 3
        ' admitted, 10 staying and 2 discharged in "04" give 15 in that row's column 1.
        If Trim(Index) <> "1" AndAlso Not (Trim(Index) = "2" AndAlso TRow = GroupRow) Then
          ' Index 0 adds into the next row and index 2 into the previous row. The GroupRow guard
          ' skips the add when an index 2 line sits on the header row, because there is no earlier
          ' row in the group above it.
          If Trim(Index) = "0" Then
            indexRow = TRow + 1
          Else
            indexRow = TRow - 1
          End If

          If Col > 0 Then
            If IsNumeric(.Cells(indexRow, Col).Value) Then
              .Cells(indexRow, Col).Value = Format(myVal(CLng(.Cells(indexRow, Col).Value) + Amount), "#,##0")
            Else
              .Cells(indexRow, Col).Value = Format(myVal(Amount), "#,##0")
            End If
          End If

          If IsNumeric(.Cells(indexRow, 7).Value) Then
            .Cells(indexRow, 7).Value = Format(myVal(CLng(.Cells(indexRow, 7).Value) + Amount), "#,##0")
          Else
            .Cells(indexRow, 7).Value = Format(myVal(Amount), "#,##0")
          End If
        End If

        ' Slot 10 gathers the totals for index 0 and 1 across all type codes, and the closing rows
        ' print it in column 7.
        If Trim(Index) < "2" Then
          JaeWnDayCnt(10) += Amount
          TotalIbwonDayCnt(10) += Amount
        End If

      Next

      ' Writes the subtotal for the last group, which the loop never closes because no following
      ' group triggers it. A group whose index 0 and 1 counts are all zero gets no subtotal here.
      If JaeWnDayCnt(10) > 0 Then
        TRow += 1
        .Rows.Get(TRow).Height = 29
        .RowHeader.Cells(TRow, 0).Value = " "
        .Cells(TRow, 0).Value = "현재원계"
        .Cells(TRow, 1).Value = Format(myVal(JaeWnDayCnt(4)), "#,##0")
        .Cells(TRow, 2).Value = Format(myVal(JaeWnDayCnt(5)), "#,##0")
        .Cells(TRow, 3).Value = Format(myVal(JaeWnDayCnt(6)), "#,##0")
        .Cells(TRow, 4).Value = Format(myVal(JaeWnDayCnt(7)), "#,##0")
        .Cells(TRow, 5).Value = Format(myVal(JaeWnDayCnt(8)), "#,##0")
        .Cells(TRow, 6).Value = Format(myVal(JaeWnDayCnt(9)), "#,##0")
        .Cells(TRow, 7).Value = Format(myVal(JaeWnDayCnt(10)), "#,##0")
        .Cells(TRow, 0, TRow, .ColumnCount - 1).BackColor = Color.FromArgb(255, 224, 192)
      End If

      ' The grand total uses TotalIbwonDayCnt, summed over all groups, with the same column layout
      ' as the subtotals.
      If TotalIbwonDayCnt(10) > 0 Then
        TRow += 1
        .Rows.Get(TRow).Height = 29
        .RowHeader.Cells(TRow, 0).Value = " "
        .Cells(TRow, 0).Value = "현재원총계"
        .Cells(TRow, 1).Value = Format(myVal(TotalIbwonDayCnt(4)), "#,##0")
        .Cells(TRow, 2).Value = Format(myVal(TotalIbwonDayCnt(5)), "#,##0")
        .Cells(TRow, 3).Value = Format(myVal(TotalIbwonDayCnt(6)), "#,##0")
        .Cells(TRow, 4).Value = Format(myVal(TotalIbwonDayCnt(7)), "#,##0")
        .Cells(TRow, 5).Value = Format(myVal(TotalIbwonDayCnt(8)), "#,##0")
        .Cells(TRow, 6).Value = Format(myVal(TotalIbwonDayCnt(9)), "#,##0")
        .Cells(TRow, 7).Value = Format(myVal(TotalIbwonDayCnt(10)), "#,##0")
        .Cells(TRow, 0, TRow, .ColumnCount - 1).BackColor = Color.FromArgb(255, 224, 192)
      End If

      ' Cuts the sheet back to the last row written, so rows from an earlier, longer display are
      ' removed.
      .RowCount = TRow + 1
    End With

    DtCtr.Dispose()
    DtCtr = Nothing

  End Sub

End Class
