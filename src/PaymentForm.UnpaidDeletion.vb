Imports pelnodexCalculateStructure.clsCalculate
Imports pelnodexModCommon.modCommon
Imports pelnodexVarSetup.clsVarSetup
Imports welvaVik.ModSn
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports welvaVik.FrmSnJanList
Imports welvaVik.FrmSnChartJanList
Imports VB = Microsoft.VisualBasic

Partial Public Class PaymentForm
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Appends one total row to sheet 0 from a snTotalRecord. Most amounts use "#,###", which
    ''' prints zero as an empty string, so columns with nothing to total stay blank. The
    ''' chart-number column holds SunapKumak minus HbKumak instead. The ymdGubun code picks the
    ''' label text and background colour, and only "y" also feeds ChongR. YearGaesan writes the "t"
    ''' row once, after all its yearly queries.
    ''' </summary>
    Private Sub spreadInsertWithTotal(ByVal ymdGubun As String, ByVal sntR As snTotalRecord)

        With ResultSheet.Sheets(0)
            ' The new row goes just below the last data row. With data up to row 9, Row is 10; on
            ' an empty sheet the last-row call returns -1, so Row is 0.
            Dim Row As Integer = .GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1
            ' The sheet grows by at most one row, and only when Row is not already inside
            ' RowCount.
            If .RowCount <= Row Then .RowCount += 1

            .Cells(Row, .Columns("NO").Index).Value = Format(sntR.Count, "#,###")
            .Cells(Row, .Columns("현금수납").Index).Value = Format(sntR.CashKumak, "#,###")
            .Cells(Row, .Columns("현금영수증").Index).Value = Format(sntR.CashYongKumak, "#,###")
            .Cells(Row, .Columns("카드수납").Index).Value = Format(sntR.CardKumak, "#,###")
            .Cells(Row, .Columns("할인금액").Index).Value = Format(sntR.DcKumak, "#,###")
            .Cells(Row, .Columns("미수발생").Index).Value = Format(sntR.MisuKumak, "#,###")
            .Cells(Row, .Columns("통장입금").Index).Value = Format(sntR.TongJangKumak, "#,###")
            .Cells(Row, .Columns("약제상한차액").Index).Value = Format(sntR.DrugKumak, "#,###")
            .Cells(Row, .Columns("수진자총액").Index).Value = Format(sntR.SchongKumak, "#,###")
            .Cells(Row, .Columns("요양비용총액").Index).Value = Format(sntR.chongKumak, "#,###")
            .Cells(Row, .Columns("청구액").Index).Value = Format(sntR.ChungKumak, "#,###")
            .Cells(Row, .Columns("보험본인부담").Index).Value = Format(sntR.boBonKumak, "#,###")
            .Cells(Row, .Columns("본인부담").Index).Value = Format(sntR.BoninKumak, "#,###")
            .Cells(Row, .Columns("비급여").Index).Value = Format(sntR.BigupKumak, "#,###")
            .Cells(Row, .Columns("100/100").Index).Value = Format(sntR.allKumak, "#,###")
            .Cells(Row, .Columns("장애인기금/생활유지비청구액").Index).Value = Format(sntR.JangKumak, "#,###")
            .Cells(Row, .Columns("지원금").Index).Value = Format(sntR.JiwonKumak, "#,###")
            .Cells(Row, .Columns("산전지원금").Index).Value = Format(sntR.PregKumak, "#,###")
            .Cells(Row, .Columns("보훈청구액").Index).Value = Format(sntR.BChungKumak, "#,###")
            .Cells(Row, .Columns("상한초과액").Index).Value = Format(sntR.DaebulKumak, "#,###")
            .Cells(Row, .Columns("공급가액").Index).Value = Format(sntR.GongKumak, "#,###")
            .Cells(Row, .Columns("부가세").Index).Value = Format(sntR.VatKumak, "#,###")


            .Cells(Row, .Columns("날짜").Index).ForeColor = Color.Blue
            .Cells(Row, .Columns("차트번호").Index).ForeColor = Color.Blue

            ' The net receipt is written as a literal "0" when it is zero, because "#,###" would
            ' leave the cell blank. For example, 50000 received less 2000 gives "48,000".
            If sntR.SunapKumak - sntR.HbKumak = 0 Then
                .Cells(Row, .Columns("차트번호").Index).Value = "0"
            Else
                .Cells(Row, .Columns("차트번호").Index).Value = Format(sntR.SunapKumak - sntR.HbKumak, "#,###")
            End If


            ' LCase makes "Y" and "y" equal. A code outside y, m, d and t still writes every
            ' amount but sets no label and no colour.
            Select Case (LCase(ymdGubun))
                Case "y"
                    .Cells(Row, .Columns("날짜").Index).Value = "년수납"
                    .Cells(Row, .Columns("수진자").Index).Value = "년    계"
                    .Cells(Row, 0, Row, .ColumnCount - 1).BackColor = Color.FromArgb(255, 192, 128)

                    ' Only the yearly row adds into ChongR; month, day and total rows leave it
                    ' unchanged. cmdOK_Click shows ChongR in its overall and outstanding labels.
                    ChongR.CardGaesan += (sntR.CardKumak)
                    ChongR.CashGaesan += (sntR.CashKumak)
                    ChongR.CashYongGaesan += (sntR.CashYongKumak)
                    ' ChongR takes the same net figure that was written to the chart-number cell
                    ' above.
                    ChongR.KumakGaesan += (sntR.SunapKumak - sntR.HbKumak)
                    ChongR.TongJangGaesan += (sntR.TongJangKumak)

                Case "m"
                    .Cells(Row, .Columns("날짜").Index).Value = "월수납"
                    .Cells(Row, .Columns("수진자").Index).Value = "월    계"
                    .Cells(Row, 0, Row, .ColumnCount - 1).BackColor = Color.FromArgb(207, 253, 206)

                Case "d"
                    .Cells(Row, .Columns("날짜").Index).Value = "일수납"
                    .Cells(Row, .Columns("수진자").Index).Value = "일    계"
                    .Cells(Row, 0, Row, .ColumnCount - 1).BackColor = Color.FromArgb(255, 255, 192)

                Case "t"
                    .Cells(Row, .Columns("날짜").Index).Value = "총수납"
                    .Cells(Row, .Columns("수진자").Index).Value = "총    계"
                    .Cells(Row, 0, Row, .ColumnCount - 1).BackColor = Color.LightCoral

            End Select

        End With
    End Sub

    ''' <summary>
    ''' Handles right clicks only. Sheet 0 opens a detail dialog for rows that stand for more than
    ''' one receipt. Sheets 2 and 3 attach the btnMisu menu with just one of the two delete items
    ''' shown.
    ''' </summary>
    Private Sub SprSn_CellClick(sender As Object, e As CellClickEventArgs) Handles ResultSheet.CellClick
        Dim sR As SnRecord

        If e.Button <> Windows.Forms.MouseButtons.Right Then Exit Sub
        ' The menu is cleared first, so sheets other than 2 and 3 show no context menu.
        ContextMenuBar1.SetContextMenuEx(ResultSheet, Nothing)

        With ResultSheet.ActiveSheet

            ' Moving the active cell to the clicked cell matters because StDel and both delete
            ' handlers read the record from ActiveRowIndex.
            .SetActiveCell(e.Row, e.Column)


            Select Case (ResultSheet.ActiveSheetIndex)
                Case 0
                    ' Column 4 is split by position: the first 8 characters are the chart,
                    ' character 9 is skipped, and Yuhyung starts at character 10. For example,
                    ' "12345678-01" gives chart "12345678" and Yuhyung "01".
                    sR.Chart = VB.Left(.Cells(e.Row, 4).Value, 8)
                    sR.Yuhyung = Mid(.Cells(e.Row, 4).Value, 10)
                    sR.Suname = .Cells(e.Row, 5).Value
                    sR.Num1 = .Cells(e.Row, .Columns("NUM1").Index).Value
                    sR.Num2 = .Cells(e.Row, .Columns("건수").Index).Value
                    sR.Ymd = .Cells(e.Row, .Columns("수납일자").Index).Value

                    ' Val returns 0 for non-numeric text, so such rows and single-receipt rows
                    ' open nothing.
                    If Val(sR.Num2) >= 2 Then
                        Dim mck As New FrmSnChartSunapList
                        mck.SnRR = sR
                        mck.StartPosition = FormStartPosition.CenterParent

                        mck.ShowDialog()
                    End If

                ' Only the occurrence delete is offered on sheet 2, and only the payment delete on
                ' sheet 3.
                Case 2
                    미수발생삭제.Visible = True
                    미수수납삭제.Visible = False
                    ContextMenuBar1.SetContextMenuEx(ResultSheet, btnMisu)

                Case 3
                    미수발생삭제.Visible = False
                    미수수납삭제.Visible = True
                    ContextMenuBar1.SetContextMenuEx(ResultSheet, btnMisu)

            End Select

        End With
    End Sub
    ''' <summary>
    ''' Deletes the "st" rows tied to the MisuRecord on the active row of either outstanding sheet.
    ''' The year table comes from the first four characters of snNumber. Other sheet names do
    ''' nothing, and a missing table skips the delete.
    ''' </summary>
    Private Sub StDel()

        Dim SubQuery = ""

        With ResultSheet.ActiveSheet

            Select Case (ResultSheet.ActiveSheet.SheetName)
                Case "미수발생일별", "미수수납일별"

                    Dim msR As ModSn.MisuRecord = .Cells(.ActiveRowIndex, 0).Tag
                    With msR
                        Dim YY As String = VB.Left(.snNumber, 4)

                        ' SubQuery holds one SnAuto value, so the IN list has a single item.
                        SubQuery = msR.SnAuto
                        Dim tableName = "st" & YY

                        If TableExists(WSREC.DBDir, tableName) = True Then
                            Dim Query As String = "DELETE FROM " & tableName

                            Query = Query & " WHERE st_snauto in (" & SubQuery & ") "

                            My_EXECUTE(myCon, Query, WSREC.DBDir)

                        End If
                    End With
            End Select
        End With
    End Sub
    ''' <summary>
    ''' Deletes an outstanding occurrence in this order: misuInDelete checks for payments and
    ''' removes the misu row, StDel removes the st rows, then the sn receipt row is deleted and the
    ''' search is re-run.
    ''' </summary>
    Private Sub 미수발생삭제_Click(sender As Object, e As EventArgs) Handles 미수발생삭제.Click
        Dim Query As String
        Dim msR As ModSn.MisuRecord
        With ResultSheet.Sheets("미수발생일별")
            If TypeOf (.Cells(.ActiveRowIndex, 0).Tag) Is ModSn.MisuRecord Then
                msR = .Cells(.ActiveRowIndex, 0).Tag
            End If
            ' If the tag was not a MisuRecord, msR keeps its default value. Its Chart is Nothing,
            ' which VB treats as equal to "", so the handler exits.
            If msR.Chart = "" Then Exit Sub

            If misuInDelete(msR) = False Then Exit Sub

            StDel()

            ' The sn row is deleted only when a receipt number exists; the misu row is already
            ' gone at this point.
            If msR.snNumber <> "" Then
                Dim TableName = "sn" & VB.Left(msR.snNumber, 4)

                Query = " DELETE FROM " & TableName & ""
                Query = Query & " WHERE sn_chart = '" & msR.Chart & "' "
                Query = Query & " AND sn_number = " & msR.snNumber & " "

                My_EXECUTE(myCon, Query, WSREC.DBDir)
            End If

            Msg("미수 발생 내역이 삭제 되었습니다.", MessageBoxButtons.OK, 1, "")
            ' Calls cmdOK's click handler again so the sheets reflect the deletion.
            cmdOK.PerformClick()

        End With

    End Sub
    ''' <summary>
    ''' Returns True only after it has deleted the occurrence row (ms_gubun '0'). A SnAuto of 0
    ''' means no record. Any payment row (gubun 1 or 2) whose ms_prevauto points at this SnAuto
    ''' blocks the delete, so those payments must be removed first.
    ''' </summary>
    Private Function misuInDelete(ByVal msR As ModSn.MisuRecord) As Boolean
        '--> True 이면 삭제 가능

        If msR.SnAuto = 0 Then
            Msg("미수발생자료가 없습니다.!!", MessageBoxButtons.OK, 1, "")
            Return False
        End If

        Dim Query As String = "SELECT ms_prevauto FROM misu  "
        Query = Query & " WHERE ms_prevauto = " & msR.SnAuto & " "
        Query = Query & " AND ms_chart = '" & msR.Chart & "' "
        Query = Query & " AND ms_gubun IN ( '1', '2' ) "

        Dim dt = My_SELECT(myCon, Query, WSREC.DBDir)

        ' No payment refers back to this occurrence, so its misu row can go.
        If dt.Rows.Count = 0 Then
            Dim Query1 As String = " DELETE FROM misu "
            Query1 = Query1 & " WHERE ms_snauto = " & msR.SnAuto & " "
            Query1 = Query1 & " AND ms_chart = '" & msR.Chart & "' "
            Query1 = Query1 & " AND ms_gubun = '0' "

            My_EXECUTE(myCon, Query1, WSREC.DBDir)
            dt.Dispose()
            Return True
        Else
            Msg("해당 미수건에 대한 미수수납자료가 존재합니다.!!" & vbCrLf & vbCrLf & " 미수수납자료를 취소하시고 작업하셔야 합니다.!!", MessageBoxButtons.OK, 1, "")
            dt.Dispose()
            Return False
        End If
    End Function
    ''' <summary>
    ''' Deletes an outstanding payment. Cash approval and card approval are both checked before any
    ''' row changes. Then misuOutDelete removes the misu rows and restores the balances, StDel
    ''' removes the st rows, and finally the sn row goes. CDec throws when snNumber is not numeric.
    ''' </summary>
    Private Sub 미수수납삭제_Click(sender As Object, e As EventArgs) Handles 미수수납삭제.Click

        Dim msR As ModSn.MisuRecord
        With ResultSheet.Sheets("미수수납일별")
            If TypeOf (.Cells(.ActiveRowIndex, 0).Tag) Is ModSn.MisuRecord Then
                msR = .Cells(.ActiveRowIndex, 0).Tag
            End If

            If msR.Chart = "" Then Exit Sub

            If RecognizeCheck("cash", msR) = False Then Exit Sub
            If RecognizeCheck("card", msR) = False Then Exit Sub

            If misuOutDelete(msR) = False Then Exit Sub

            StDel()

            Dim TableName = "sn" & VB.Left(msR.snNumber, 4)
            Dim Query As String = " DELETE FROM " & TableName & ""
            Query = Query & " WHERE sn_chart = '" & msR.Chart & "' "
            Query = Query & " AND sn_number = " & CDec(msR.snNumber) & " "

            My_EXECUTE(myCon, Query, WSREC.DBDir)


            Msg("미수 수납내역이 삭제 되었습니다.", MessageBoxButtons.OK, 1, "")
            cmdOK.PerformClick()
        End With
    End Sub
    ''' <summary>
    ''' Returns False when a non-cancelled (ca_cancel '0') cash or card row matches the sn receipt's
    ''' chart, number, date, business, exam room, type and payment fields. If no sn row is found, it
    ''' returns True.
    ''' </summary>
    Private Function RecognizeCheck(Gubun As String, ByVal msR As ModSn.MisuRecord) As Boolean

        '-----> True이면 인식이 제되었음
        RecognizeCheck = True
        With msR
            Dim TableName = "sn" & VB.Left(.snNumber, 4)
            Dim Query As String = "SELECT sn_ymd, sn_saup, sn_jinchal, sn_yuhyung, sn_sunapgu, sn_weibgu FROM " & TableName

            Query = Query & " WHERE sn_chart = '" & .Chart & "' "
            Query = Query & " AND sn_number = '" & .snNumber & "' "

            Dim dt = My_SELECT(myCon, Query, WSREC.DBDir)

            ' Without a matching sn row nothing is compared, and the result stays True.
            If dt.Rows.Count > 0 Then
                With dt.Rows(0)
                    Select Case (Gubun)
                        Case "cash"
                            Query = " SELECT count(*) AS cnt FROM cash "
                        Case "card"
                            Query = " SELECT count(*) AS cnt FROM card "
                    End Select

                    Query = Query & " WHERE ca_chart = '" & msR.Chart & "' "
                    ' Appending "" turns DBNull columns into empty strings before the values are
                    ' trimmed.
                    Query = Query & " AND ca_ymd ='" & Trim(.Item("sn_ymd") & "") & "' "
                    Query = Query & " AND ca_saup ='" & Trim(.Item("sn_saup") & "") & "' "
                    Query = Query & " AND ca_jinchal ='" & Trim(.Item("sn_jinchal") & "") & "' "
                    Query = Query & " AND ca_yuhyung ='" & Trim(.Item("sn_yuhyung") & "") & "' "
                    Query = Query & " AND ca_sunapgu ='" & Trim(.Item("sn_sunapgu") & "") & "' "
                    Query = Query & " AND ca_weibgu ='" & Trim(.Item("sn_weibgu") & "") & "' "
                    Query = Query & " AND ca_number = '" & msR.snNumber & "' "
                    Query = Query & " AND ca_cancel ='0' "

                    Dim dt1 = My_SELECT(myCon, Query, WSREC.DBDir)

                    If dt1.Rows.Count > 0 AndAlso dt1.Rows(0)("cnt") > 0 Then
                        Select Case (Gubun)
                            Case "cash"
                                Msg("현금승인된 데이터입니다.!!!!" & vbCrLf & "승인취소후 삭제하세요!!!!", MessageBoxButtons.OK, 1, "")
                            Case "card"
                                MsgBox("카드승인된 데이터입니다.!!!!" & vbCrLf & "카드 승인 취소후 삭제하세요!!!!")
                        End Select
                        RecognizeCheck = False
                    End If
                    dt1.Dispose()
                End With
            End If
            dt.Dispose()
        End With


    End Function
    ''' <summary>
    ''' Removes every payment row (gubun other than '0') for this SnAuto and chart. For each one,
    ''' MisuEndUpdate puts the paid amount back into the balance chain. The paid amount is
    ''' ms_misukumak minus ms_restkumak; for example, 10000 owed with 4000 left gives 6000.
    ''' </summary>
    Private Function misuOutDelete(ByVal msR As ModSn.MisuRecord) As Boolean
        '--> True 이면 삭제 가능
        If msR.SnAuto = 0 Then
            Msg("미수수납자료가 없습니다.!!", MessageBoxButtons.OK, 1, "")
            Return False
        End If

        Dim Query As String = "SELECT ms_snauto, ms_snymd, ms_prevauto, ms_misukumak, ms_restkumak FROM misu  "
        Query = Query & " WHERE ms_snauto = " & msR.SnAuto & " "
        Query = Query & " AND ms_chart = '" & msR.Chart & "' "
        Query = Query & " AND ms_gubun <> '0' "

        Dim dt = My_SELECT(myCon, Query, WSREC.DBDir)

        If dt.Rows.Count = 0 Then
            Msg("미수수납자료가 없습니다.!!", MessageBoxButtons.OK, 1, "")
            dt.Dispose()
            Return False
        Else
            For Each dr In dt.Rows
                Dim Snymd As String = Trim(dr("ms_snymd") & "")
                ' Direct assignment from the row throws if ms_prevauto or either amount column is
                ' DBNull.
                Dim PrevAuto As Double = dr("ms_prevauto")
                Dim MsKumak As Double = dr("ms_misukumak") - dr("ms_restkumak")

                Query = String.Format("DELETE FROM misu
                    WHERE ms_snauto = {0}
                    AND ms_chart = '{1}' 
                    AND ms_prevauto = {2} ", msR.SnAuto, msR.Chart, PrevAuto)

                My_EXECUTE(myCon, Query, WSREC.DBDir)

                Call MisuEndUpdate(msR.Chart, Snymd, msR.SnAuto, PrevAuto, MsKumak)
            Next dr

            dt.Dispose()
            Return True
        End If
    End Function
    ''' <summary>
    ''' Rebuilds the chain of one occurrence (prevAuto) after a payment is removed, in one of three
    ''' ways. Later payments each gain MsKumak in both amount columns, and the newest of them is
    ''' reopened as gubun '2'. With no later payment, the newest earlier payment is reopened
    ''' instead. With no payment at all, the occurrence row itself gets ms_end '0'.
    ''' </summary>
    Private Sub MisuEndUpdate(ByVal Chart As String, ByVal Snymd As String, ByVal snAuto As Double, ByVal prevAuto As Double, ByVal MsKumak As Double)
        Dim MsdescDt As DataTable


        Dim Query As String = " SELECT ms_snauto FROM misu "
        Query = Query & " WHERE ms_chart = '" & Chart & "' "
        Query = Query & " AND ms_prevauto = " & prevAuto & " "
        Query = Query & " AND ms_gubun IN ( '1', '2' ) "
        ' Years are compared as four-character strings, which gives the right order because every
        ' yyyy has the same width.
        Query = Query & " AND LEFT(ms_snymd, 4) >= '" & VB.Left(Snymd, 4) & "' "
        Query = Query & " AND ms_snauto > " & snAuto & " "
        ' Descending order puts the newest year and the highest SnAuto first, which is the row the
        ' loop below reopens.
        Query = Query & " ORDER BY LEFT(ms_snymd, 4) DESC, ms_snauto DESC "

        MsdescDt = My_SELECT(myCon, Query, WSREC.DBDir)

        Dim LastAuto As Double

        If MsdescDt.Rows.Count = 0 Then
            MsdescDt.Dispose()
            MsdescDt = Nothing

            Query = " SELECT ms_snauto FROM misu "
            Query = Query & " WHERE ms_chart = '" & Chart & "' "
            Query = Query & " AND ms_prevauto = " & prevAuto & " "
            Query = Query & " AND ms_gubun IN ( '1', '2' ) "
            Query = Query & " AND LEFT(ms_snymd, 4) <= '" & VB.Left(Snymd, 4) & "' "
            Query = Query & " AND ms_snauto < " & snAuto & " "
            Query = Query & " ORDER BY LEFT(ms_snymd, 4) DESC, ms_snauto DESC "

            MsdescDt = My_SELECT(myCon, Query, WSREC.DBDir)

            If MsdescDt.Rows.Count = 0 Then
                Query = " UPDATE misu SET "
                Query = Query & " ms_end = '0' "
                Query = Query & " WHERE ms_chart = '" & Chart & "' "
                Query = Query & " AND ms_gubun = '0' "
                Query = Query & " AND ms_snauto = " & prevAuto & " "

                My_EXECUTE(myCon, Query, WSREC.DBDir)
            Else
                ' Only the newest earlier payment is reopened; its amounts stay as they are.
                LastAuto = MsdescDt.Rows(0)("ms_snauto")

                Query = " UPDATE misu SET "
                Query = Query & " ms_gubun = '2', "
                Query = Query & " ms_end = '0' "
                Query = Query & " WHERE ms_chart = '" & Chart & "' "
                Query = Query & " AND ms_snauto = " & LastAuto & " "
                Query = Query & " AND ms_prevauto = " & prevAuto & " "

                My_EXECUTE(myCon, Query, WSREC.DBDir)
            End If
        Else
            Dim idx As Integer = 0

            ' Each later payment carries the restored amount forward. For example, with MsKumak
            ' 6000, a row holding 4000 owed and 1000 left becomes 10000 and 7000.
            For Each dr In MsdescDt.Rows
                LastAuto = dr("ms_snauto")
                idx = idx + 1

                Query = " UPDATE misu SET "
                ' Only the first row, the newest one, has its gubun and end flag reset.
                If idx = 1 Then
                    Query = Query & " ms_gubun = '2', "
                    Query = Query & " ms_end = '0', "
                End If

                Query = Query & " ms_misukumak = ms_misukumak + " & MsKumak & ", "
                Query = Query & " ms_restkumak = ms_restkumak + " & MsKumak & " "

                Query = Query & " WHERE ms_chart = '" & Chart & "' "
                Query = Query & " AND ms_prevauto = " & prevAuto & " "
                Query = Query & " AND ms_snauto = " & LastAuto & " "

                My_EXECUTE(myCon, Query, WSREC.DBDir)
            Next dr
        End If

        MsdescDt.Dispose()
        MsdescDt = Nothing
    End Sub
    ''' <summary>
    ''' Checks the print right first, then chooses the PrintSeek arguments from the clicked button:
    ''' cmdPrinter passes True as the first argument, cmdExcel True as the second, and cmdPrint
    ''' passes False for both.
    ''' </summary>
    Private Sub cmdPrint_Click(sender As Object, e As EventArgs) Handles cmdExcel.Click, cmdPrint.Click, cmdPrinter.Click
        If _currentUser.aPrint <> "1" Then
            Msg("해당 사용자(" & _currentUser.ID & ")는 인쇄 권한이 없습니다." & vbCr & "관리자에게 문의하십시오.", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        Select Case (sender.Name)
            Case cmdPrint.Name
                PrintSeek(False, False)
            Case cmdPrinter.Name
                PrintSeek(True, False)
            Case cmdExcel.Name
                PrintSeek(False, True)
        End Select
    End Sub

End Class
