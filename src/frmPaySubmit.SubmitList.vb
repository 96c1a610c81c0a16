' Event handlers and helpers on the payment submission form that link two grids to the payadded,
' paysubmit and payslist tables. Double-clicking a row in sprPaySubmit1 loads its payadded rows
' into the sprDetail popup and stores that row's index and its paysubmit and payslist numbers in
' hidden labels; cmbDInsert later reads those labels, so the save only works after a double-click
' has filled them. BtnSmCreate rebuilds sprPaySubmit2 from paysubmit for the chosen business,
' year, round and sequence, then writes output files and shows totals. The delete, print and Excel
' paths each look up the payslist record again from the current combo and text box values.
Option Strict Off
Option Explicit On

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType

Imports pelnodexCalculateStructure.PayCalulateStruct.CalVariousStruct
Imports pelnodexModCommon.modCommon

Imports System.Windows.Forms.DialogResult

Partial Public Class frmPaySubmit
    Inherits DevComponents.DotNetBar.OfficeForm

    '상세조회
    Private Sub sprPaySubmit1_CellDoubleClick(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprPaySubmit1.CellDoubleClick
        Dim Chart, SuName, CheckDate, sqlstring As String
        Dim yoyangkiho, Ssan As String
        Dim Recordcode As String
        Dim PaNo As Integer
        Dim Xpos As Integer
        Dim PsNo, PslNo As Integer
        Dim RsTemp As DataTable
        Dim RowCnt As Integer

        With sprPaySubmit1.ActiveSheet
            ' The clicked row supplies the keys: column 0 holds the date shown with dashes, so
            ' stripping them gives the stored eight-digit form; columns 7 to 9 hold the payadded,
            ' paysubmit and payslist numbers, and Val turns a blank or non-numeric cell into 0.
            CheckDate = Replace(.Cells(.ActiveRowIndex, 0).Value, "-", "")
            Chart = .Cells(.ActiveRowIndex, 1).Value
            SuName = .Cells(.ActiveRowIndex, 2).Value
            Recordcode = .Cells(.ActiveRowIndex, 3).Value
            PaNo = Val(.Cells(.ActiveRowIndex, 7).Value)
            PsNo = Val(.Cells(.ActiveRowIndex, 8).Value)
            PslNo = Val(.Cells(.ActiveRowIndex, 9).Value)
        End With

        lblDChart.Text = Chart
        txtDSuname.Text = SuName

        ' The business number label supplies the pa_etc2 filter and the yoyangkiho label supplies
        ' the pa_etc3 filter, both reduced to their digits by NumericConcat.
        yoyangkiho = NumericConcat(Trim(lblSaupNO.Text))
        Ssan = NumericConcat(Trim(lblYoyangKiho.Text))


        ' These hidden labels carry the selection to cmbDInsert_Click, which uses them to update
        ' paysubmit and to write totals back into this grid row.
        lblPslNo.Text = CStr(PslNo)
        lblPsNo.Text = CStr(PsNo)

        lblRow.Text = CStr(sprPaySubmit1.ActiveSheet.ActiveRowIndex)

        ' The jumin column is selected through Decryptsql, while rows are matched on the two
        ' number filters plus date and chart, and ordered by pa_no so the popup lists them in
        ' insertion order.
        sqlstring = " SELECT pa_no, pa_ymd, pa_chart, pa_suname, " & Decryptsql("pa_jumin", "pa_jumin") & ", pa_sunap, pa_etc1, pa_etc4, pa_jiyeok, pa_bigup, pa_enctype "
        sqlstring = sqlstring + " FROM payadded "
        sqlstring = sqlstring + " WHERE pa_etc2 = '" & SqlEscape(yoyangkiho) & "' "
        sqlstring = sqlstring + " AND pa_etc3 = '" & SqlEscape(Ssan) & "' "
        sqlstring = sqlstring + " AND pa_ymd = '" & SqlEscape(CheckDate) & "' "
        sqlstring = sqlstring + " AND pa_chart = '" & SqlEscape(Chart) & "' "
        sqlstring = sqlstring + " ORDER BY pa_no ASC "

        RsTemp = My_SELECT(myCon, sqlstring, WSREC.DBDir)

        ' When there are no detail rows, the panel is hidden and sprDetail is emptied.
        If RsTemp.Rows.Count = 0 Then
            RsTemp.Dispose()
            RsTemp = Nothing
            sprDetail.Sheets(0).RowCount = 0
            gbDetail.Visible = False
            Exit Sub
        End If

        RowCnt = 0

        With sprDetail.Sheets(0)

            For Each DataRowRsTemp As DataRow In RsTemp.Rows

                Application.DoEvents()

                .RowCount = RsTemp.Rows.Count

                ' pa_ymd is stored as yyyymmdd; Val and the "0000-00-00" format insert the dashes,
                ' which cmbDInsert_Click removes again before using the date in its WHERE clause.
                .Cells(RowCnt, 0).Value = Strings.Format(Val(Trim(DataRowRsTemp("pa_ymd") & "")), "0000-00-00")
                .Cells(RowCnt, 1).Value = DataRowRsTemp("pa_sunap")
                .Cells(RowCnt, 2).Value = DataRowRsTemp("pa_bigup")
                ' Column 3 keeps pa_no so each edited row can be written back to its own payadded
                ' record.
                .Cells(RowCnt, 3).Value = DataRowRsTemp("pa_no")

                RowCnt = RowCnt + 1

            Next

        End With

        RsTemp.Dispose()
        RsTemp = Nothing

        ' With Xpos left at its initial zero, the panel's left edge sits 35 pixels in, and its top
        ' follows the click's Y position plus 12.
        gbDetail.Location = New Point(Xpos + 35, e.Y + 12)
        gbDetail.Visible = True

    End Sub
    '상세 수납금액입력 취소
    Private Sub cmbDCancel_Click(sender As Object, e As EventArgs) Handles cmbDCancel.Click
        gbDetail.Visible = False
    End Sub
    '상세내용 입력후 저장
    Private Sub cmbDInsert_Click(sender As Object, e As EventArgs) Handles cmbDInsert.Click

        Dim aSqlstring As String
        Dim CheckDate As String
        Dim pano, psunap, PaBigup As Double
        Dim PsAmt As Double = 0
        Dim PsbAmt As Double = 0

        With sprDetail.Sheets(0)

            ' All rows are validated before any UPDATE runs, so one bad amount cancels the whole
            ' save and nothing is half written; commas are removed first so a value like "1,234"
            ' counts as numeric.
            For i As Integer = 0 To .RowCount - 1
                If IsNumeric(Replace(.Cells(i, 1).Value & "", ",", "")) = False Or IsNumeric(Replace(.Cells(i, 2).Value & "", ",", "")) = False Then
                    Msg("금액을 확인하십시오.", MessageBoxButtons.OK, 1, "")
                    Exit Sub
                End If
            Next

            For i As Integer = 0 To .RowCount - 1

                CheckDate = Replace(.Cells(i, 0).Value, "-", "")
                ' Every amount cell has been checked as numeric before any row is written.
                psunap = CDbl(Replace(.Cells(i, 1).Value, ",", ""))
                PaBigup = CDbl(Replace(.Cells(i, 2).Value, ",", ""))
                pano = CDbl(.Cells(i, 3).Value)

                ' The running sums become the new paysubmit totals and the figures written back
                ' into the summary grid.
                PsAmt = PsAmt + psunap
                PsbAmt = PsbAmt + PaBigup

                ' Each detail row is matched on both pa_no and its date, with the amounts written
                ' as plain numbers.
                aSqlstring = " UPDATE payadded "
                aSqlstring = aSqlstring + " SET pa_sunap = " & psunap & " "
                aSqlstring = aSqlstring + " , pa_bigup = " & PaBigup & " "
                aSqlstring = aSqlstring + " WHERE pa_no = " & pano & " "
                aSqlstring = aSqlstring + " AND pa_ymd = '" & SqlEscape(CheckDate) & "' "

                My_EXECUTE(myCon, aSqlstring, WSREC.DBDir)

            Next

        End With

        ' A paysubmit number of 0 (blank or non-numeric cell) skips the header update, so only the
        ' payadded rows change.
        If Val(lblPsNo.Text) > 0 Then

            aSqlstring = " UPDATE paysubmit "
            aSqlstring = aSqlstring + " SET ps_sunap = " & PsAmt & " "
            aSqlstring = aSqlstring + " , ps_bigup = " & PsbAmt & " "
            aSqlstring = aSqlstring + "  WHERE ps_pslno = " & Val(lblPslNo.Text) & " "
            aSqlstring = aSqlstring + " AND ps_no =" & Val(lblPsNo.Text) & " "


            My_EXECUTE(myCon, aSqlstring, WSREC.DBDir)

        End If

        With sprPaySubmit1.Sheets(0)
            ' lblRow points back at the double-clicked row; "#,###" turns 1234567 into
            ' "1,234,567", and a total of 0 formats as an empty string.
            .Cells(Val(lblRow.Text), 5).Value = Strings.Format(Val(PsAmt), "#,###")
            .Cells(Val(lblRow.Text), 6).Value = Strings.Format(Val(PsbAmt), "#,###")
        End With

        ' After a detail edit, the save and count buttons are disabled and SubmitChange is set,
        ' marking the summary as changed.
        lblReTotal.Visible = True
        BtnSave.Enabled = False

        BtnCountMake.Enabled = False

        SubmitChange = True

        gbDetail.Visible = False

    End Sub

    '자료삭제
    Private Function Delete() As Boolean

        Dim PaySList As PaySList
        Dim RsTemp As DataTable
        Dim StrSql As String
        Dim PslNo As Integer

        ' Returns True when nothing matches or the deletion finishes, and False only when the user
        ' answers No; only the first matching payslist row is used.
        PaySList = New PaySList

        PaySListRead(PaySList)

        StrSql = " SELECT psl_no FROM payslist "
        StrSql = StrSql + " WHERE psl_saup = '" & SqlEscape(PaySList.Saup) & "' "
        StrSql = StrSql + " AND psl_year = '" & SqlEscape(PaySList.Yy) & "' "
        StrSql = StrSql + " AND psl_chasu = '" & SqlEscape(PaySList.Chasu) & "' "
        StrSql = StrSql + " AND psl_chasuilyun = " & PaySList.ChasuIlyun & " "

        RsTemp = My_SELECT(myCon, StrSql, WSREC.DBDir)

        ' No matching header means there is nothing to delete, so the function reports success
        ' without asking the user.
        If RsTemp.Rows.Count = 0 Then
            RsTemp.Dispose()
            RsTemp = Nothing
            Delete = True
            Exit Function
        Else
            PslNo = RsTemp.Rows(0)("psl_no")
        End If

        If Msg(PaySList.Yy & "년 " & PaySList.Chasu & "차 " & PaySList.ChasuIlyun _
            & "번 자료를 삭제하시겠습니까?", MessageBoxButtons.YesNo, 1, "") = System.Windows.Forms.DialogResult.No Then
            RsTemp.Dispose()
            RsTemp = Nothing
            Delete = False
            Exit Function
        End If

        ' The header row goes first, then every paysubmit row that points to it through ps_pslno;
        ' the two statements run separately with nothing grouping them.
        StrSql = " DELETE FROM payslist "
        StrSql = StrSql + " WHERE psl_no = " & PslNo & " "

        My_EXECUTE(myCon, StrSql, WSREC.DBDir)

        StrSql = " DELETE FROM paysubmit "
        StrSql = StrSql + " WHERE ps_pslno = " & PslNo & " "

        My_EXECUTE(myCon, StrSql, WSREC.DBDir)

        RsTemp.Dispose()
        RsTemp = Nothing

        Delete = True

    End Function

    '소득공제자료삭제
    Private Sub sprPaySList1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprPaySList1.KeyDown

        Dim sAddChasu As String
        Dim i, j As Integer
        Dim pslNo As Double
        Dim Yy As String

        With sprPaySList1.ActiveSheet

            i = .ActiveRowIndex
            j = .ActiveColumnIndex

            Select Case e.KeyCode

                Case Keys.Delete

                    pslNo = 0

                    ' Column 12 holds the payslist number; a non-numeric cell leaves it at 0, and
                    ' the Delete key then does nothing.
                    If IsNumeric(.Cells(i, 12).Value) = True Then _
                    pslNo = CDbl(.Cells(i, 12).Value)

                    If pslNo = 0 Then Exit Sub

                    ' Column 19 (year) and column 1 (round label) are used only to build the
                    ' confirmation message.
                    Yy = Trim(.Cells(i, 19).Value)
                    sAddChasu = Trim(.Cells(i, 1).Value)

                    If Msg(Yy & "년 " & sAddChasu & " 소득공제자료를 삭제하시겠습니까?", _
                        MessageBoxButtons.YesNo, 1, "") = System.Windows.Forms.DialogResult.No Then Exit Sub

                    ' The database rows are removed first, then the grid row, so the sheet
                    ' reflects the deletion without being reloaded.
                    PaysListDelete(pslNo)
                    .RemoveRows(i, 1)

            End Select

        End With

    End Sub

    ''' <summary>
    ''' Removes one payslist header and all of its paysubmit rows, matched by psl_no and ps_pslno.
    ''' </summary>
    Private Sub PaysListDelete(pslNo As Double)

        Dim aSqlstring As String

        aSqlstring = " DELETE FROM payslist "
        aSqlstring = aSqlstring + " WHERE psl_no = " & pslNo & " "

        My_EXECUTE(myCon, aSqlstring, WSREC.DBDir)

        aSqlstring = " DELETE FROM paysubmit "
        aSqlstring = aSqlstring + " WHERE ps_pslno = " & pslNo & " "

        My_EXECUTE(myCon, aSqlstring, WSREC.DBDir)

    End Sub

    '의료비 소득공제 건별 여력
    Private Sub BtnSmCreate_Click(sender As Object, e As EventArgs) Handles BtnSmCreate.Click

        Dim PaySList As PaySList
        Dim PaySubmit As pSubmit
        Dim PsList As psList
        Dim sqlstring As String
        Dim RsTemp, RsEntry As DataTable
        Dim LineGroupNo As String
        Dim ENTRYLoopCNT As Integer
        Dim Gunsu As Integer
        Dim StartLine, ExcelSavefile As String
        Dim i As Integer

        PaySList = New PaySList
        PaySubmit = New pSubmit
        PsList = New psList

        ' The business code, yoyangkiho and year are taken from fixed character positions in the
        ' combo and selector text, so a change to the combo's text layout shifts these values.
        PaySList.Saup = Mid(cmbSaup.Text, 27, 2)
        PaySList.Yoyangkiho = NumericConcat(Mid(cmbSaup.Text, 16, 8))
        PaySList.Yy = Strings.Left(YearSelector.Text, 4)
        PaySList.Chasu = Strings.Left(cmbSmChasu.Text, 1)

        ' A blank or non-numeric sequence number falls back to 1.
        If IsNumeric(txtChasuIlyun.Text) = True Then
            PaySList.ChasuIlyun = CInt(txtChasuIlyun.Text)
        Else
            PaySList.ChasuIlyun = 1
        End If

        LineGroupNo = "1"

        ' This query filters on business, year, round and the entered sequence number.
        sqlstring = " SELECT * FROM payslist "
        sqlstring = sqlstring & " WHERE psl_saup = '" & SqlEscape(PaySList.Saup) & "' "
        sqlstring = sqlstring & " AND psl_year = '" & SqlEscape(PaySList.Yy) & "' "
        sqlstring = sqlstring & " AND psl_chasu = '" & SqlEscape(PaySList.Chasu) & "'"
        sqlstring = sqlstring & " AND psl_chasuilyun = " & PaySList.ChasuIlyun & " "

        RsTemp = My_SELECT(myCon, sqlstring, WSREC.DBDir)

        ' PsList.No and SaupNO come from the first matching header; with no match they stay as
        ' created, and the check at the fill step then decides whether any rows are shown.
        If RsTemp.Rows.Count <> 0 Then
            PsList.No = RsTemp.Rows(0)("psl_no")
            PsList.SaupNO = RsTemp.Rows(0)("psl_saupno")
        End If


        sqlstring = " SELECT *, " & Decryptsql("ps_jumin", "psjumin") & ", ps_enctype FROM paysubmit "
        sqlstring = sqlstring & " WHERE ps_pslno = " & PsList.No & " "
        sqlstring = sqlstring & " ORDER BY ps_ilyun ASC "

        RsEntry = My_SELECT(myCon, sqlstring, WSREC.DBDir)

        Bar2.Visible = True
        Bar2.Value = 0

        If PsList.No <> 0 And RsEntry.Rows.Count <> 0 Then

            ENTRYLoopCNT = RsEntry.Rows.Count
            sprPaySubmit2.Sheets(0).RowCount = ENTRYLoopCNT

            Gunsu = 0

            For Each DataROWRsEntry As DataRow In RsEntry.Rows

                Application.DoEvents()

                i += 1

                PaySubmit.Ilyun = Strings.Format(Val(DataROWRsEntry("ps_ilyun")), "00000000")
                PaySubmit.Yoyangkiho = Trim(DataROWRsEntry("ps_Yoyangkiho"))
                PaySubmit.Chart = Trim(DataROWRsEntry("ps_chart") & "")
                PaySubmit.Suname = Replace(Trim(DataROWRsEntry("ps_suname") & ""), " ", "")
                PaySubmit.Jumin = DecryptValue(Trim(DataROWRsEntry("psjumin") & ""), Trim(DataROWRsEntry("ps_enctype") & ""))
                PaySubmit.Ymd = Replace(Trim(DataROWRsEntry("ps_ymd") & ""), "-", "")

                ' The amount is sunap plus bigup, except that dates before 20081001 (compared as
                ' yyyymmdd strings) whose jiyeok is not "2" use bigup alone, unless Jaryo is 1.
                If PsList.Jaryo = 1 Then

                    PaySubmit.Sunap = DataROWRsEntry("ps_sunap") + DataROWRsEntry("ps_bigup")

                ElseIf PaySubmit.Ymd < "20081001" And DataROWRsEntry("ps_jiyeok") <> "2" Then

                    PaySubmit.Sunap = DataROWRsEntry("ps_bigup")

                Else

                    PaySubmit.Sunap = DataROWRsEntry("ps_sunap") + DataROWRsEntry("ps_bigup")

                End If

                ' Both branches give 15 characters: 123 becomes "000000000000123", while -123
                ' becomes "-00000000000123" because the minus sign takes the first position.
                If PaySubmit.Sunap < 0 Then
                    PaySubmit.Sunap = Strings.Format(Val(PaySubmit.Sunap), "00000000000000")
                Else
                    PaySubmit.Sunap = Strings.Format(Val(PaySubmit.Sunap), "000000000000000")
                End If

                PaySubmit.Filler = ""

                With sprPaySubmit2.Sheets(0)

                    .Cells(Gunsu, 0).Value = Strings.Format(Val(PaySubmit.Ilyun), "00000000")
                    .Cells(Gunsu, 1).Value = Trim(PaySubmit.Yoyangkiho)
                    .Cells(Gunsu, 2).Value = Trim(PaySubmit.Chart)
                    .Cells(Gunsu, 3).Value = Trim(PaySubmit.Suname)

                    ' The seventh character of the decrypted jumin picks the suffix: an odd digit
                    ' gives 남 and an even digit gives 여, shown after the first six characters; any
                    ' other character leaves column 4 unchanged.
                    Select Case Mid(PaySubmit.Jumin, 7, 1)
                        Case "1", "3", "5", "7", "9"
                            .Cells(Gunsu, 4).Value = Strings.Left(PaySubmit.Jumin, 6) & "/" & "남"
                        Case "2", "4", "6", "8", "0"
                            .Cells(Gunsu, 4).Value = Strings.Left(PaySubmit.Jumin, 6) & "/" & "여"
                    End Select

                    .Cells(Gunsu, 5).Value = Strings.Format(Val(PaySubmit.Ymd), "0000-00-00")
                    .Cells(Gunsu, 6).Value = Strings.Format(Val(PaySubmit.Sunap), " #,###")
                    .Cells(Gunsu, 6).ForeColor = Color.Blue

                End With

                Gunsu = Gunsu + 1
                ' i is incremented before this line, so with 4 rows the bar moves through 25, 50,
                ' 75 and 100.
                Bar2.Value = CLng((((i) / ENTRYLoopCNT) * 100))

            Next

            RsEntry.Dispose()
            RsEntry = Nothing

        End If

        Bar2.Visible = False

        ' Output goes to a PAYSUB folder beside the executable, which is created on first use.
        StartLine = Application.StartupPath & "\" & "PAYSUB"

        If Dir(StartLine, vbDirectory) = "" Then MkDir(StartLine)

        Dim filename As String

        filename = PaySList.Saup & "사업자의료비수납내역" & PaySList.Yy & "년" & PaySList.Chasu & "차"

        ExcelSavefile = Application.StartupPath & "\" _
                               & "PAYSUB\"

        If ExcelSavefile <> "" Then PayMake(PaySList, ExcelSavefile, LineGroupNo, "1", ExcelSavefile, PsList.SaupNO)

        ' Shows the AllGunsu, AllSunapHap and AllBigupHap values in the three total labels.
        ChongHapdp(AllGunsu, AllSunapHap, AllBigupHap)

    End Sub
    '총합계
    Private Sub ChongHapdp(ByRef gunsu As Object, ByRef sunapHap As Object, ByRef BigupHap As Object)
        ' The ByRef Object arguments are converted to text on assignment, which Option Strict Off
        ' allows.
        lblGunsu.Text = gunsu
        lblSunap.Text = sunapHap
        lblBigupChong.Text = BigupHap
    End Sub
    '총합계 지우기
    Private Sub ClearSm()
        ' Empties the total labels and the sprPaySubmit2 rows together, so no stale totals remain
        ' next to an empty grid.
        lblGunsu.Text = ""
        lblSunap.Text = ""
        lblBigupChong.Text = ""

        With sprPaySubmit2.Sheets(0)
            .RowCount = 0
        End With
    End Sub

    Private Sub BtnSmPrint_Click(sender As Object, e As EventArgs) Handles BtnSmPrint.Click
        PayPrint()
    End Sub
    'Excel로 변환
    Private Sub BtnSmExcel_Click(sender As Object, e As EventArgs) Handles BtnSmExcel.Click
        PayPrint(True)
    End Sub
    '건별여력 출력
    Private Sub PayPrint(Optional ByVal excelSave As Boolean = False, Optional ByVal dialogchk As Boolean = False)

        Dim PaySaup As String, PaySaupNo As String, PayYoyangkiho As String, PayYear As String, PayChasu As String, PayAddchasu As String
        Dim PsList As psList
        Dim ChasuIlyun As Integer

        Dim ChasuNumber As String

        PsList = New psList

        PaySaup = Mid(cmbSaup.Text, 27, 2)

        ' The business code comes from characters 27 and 28 of the combo text; anything
        ' non-numeric means no valid business was selected.
        If IsNumeric(PaySaup) = False Then
            Msg("사업자 선택이 잘못되었습니다.", MessageBoxButtons.OK, 1, "")
            cmbSaup.Focus()
            Exit Sub
        End If

        PaySaupNo = NumericConcat(Strings.Left(cmbSaup.Text, 12))
        PayYoyangkiho = NumericConcat(Mid(cmbSaup.Text, 16, 8))

        PayYear = YearSelector.Text

        PayChasu = Strings.Left(cmbSmChasu.Text, 1)

        If IsNumeric(txtChasuIlyun.Text) = True Then
            ChasuIlyun = CInt(txtChasuIlyun.Text)
        Else
            ChasuIlyun = 1
        End If
        ChasuNumber = Strings.Format(Val(CStr(ChasuIlyun)), "00")

        PayAddchasu = Strings.Left(cmbAddChasu.Text, 1)

        ' The extra round letter is kept only if its first character is an uppercase A to Z
        ' (character codes 65 to 90); anything else is cleared to an empty string.
        If Trim(PayAddchasu) <> "" Then

            If (Asc(PayAddchasu) >= 65 And Asc(PayAddchasu) <= 90) Then
            Else
                PayAddchasu = ""
            End If

        End If

        ' Stops with a message when no submitted payslist header matches these values.
        If PaySListMakeRead(PaySaup, PaySaupNo, PayYoyangkiho, PayYear, PayChasu, ChasuIlyun, PayAddchasu, PsList) = False Then

            Msg(PayYear & "년 차수 : " & PayChasu & "차수 의 의료비 소득공제 제출자료가 없습니다.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub

        End If

        If excelSave = True Then

            If PaySubmitRead(PsList) = True Then
                ExcelPrint(PsList)
            End If

        Else

            If optPrint0.Checked = True Then

                ' The sheet path needs the paysubmit rows loaded, while the label path passes the
                ' header straight to LabelPrint.
                If PaySubmitRead(PsList) = True Then

                    If dialogchk = True Then
                        SheetPrint(PsList, True)
                    Else
                        SheetPrint(PsList)
                    End If
                End If

            ElseIf optPrint1.Checked = True Then

                LabelPrint(PsList, False)

            End If

        End If

    End Sub
    'Sheet로 출력
    Private Sub SheetPrint(ByRef ps As psList, Optional ByVal dialogChk As Boolean = False)
        ' PrintType is always False here; dialogChk alone is passed through as SprintShow's third
        ' argument.
        Dim PrintType As Boolean = False

        If dialogChk Then

            SprintShow(ps, PrintType, True)

        Else

            SprintShow(ps, PrintType, False)

        End If
    End Sub


End Class
