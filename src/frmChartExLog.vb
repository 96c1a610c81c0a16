' Lists chart-number data-move log entries for a chosen date range in a spread grid, with printing
' and Excel export. firstSetting sets both date pickers to today and loads the list. listLoad
' checks the range, empties the sheet and calls logListLoad. logListLoad queries the log table and
' turns each row into a record with dataRead. It then hands each record to spreadInsert and
' advances the progress bar. One click handler serves the search, print and Excel buttons,
' choosing the action by the button's Tag.
Imports pelnodexModCommon.modCommon
Imports pelnodexModComSpread
Imports pelnodexModComSpread.modComSpread
Imports FarPoint.Win.Spread

Public Class frmChartExLog
    ''' <summary>
    ''' chartmovinglog Log Struct
    ''' </summary>
    Private Structure chartMovingLogRecord
        Dim Auto As Double                  '자동
        Dim logDate As String               '날짜
        Dim logUser As String               '사용자
        Dim logComputer As String           '사용자PC
        Dim oChart As String                '변환전 차트번호
        Dim oName As String                 '변환전 환자명
        Dim nChart As String                '변환후 차트번호
        Dim nName As String                 '변환후 환자명
        Dim logInfo As String               '데이터이동 테이블 정보
        Dim Etc1 As String                  '기타1
        Dim Etc2 As String                  '기타2
        Dim Etc3 As String                  '기타3
        Dim Etc4 As String                  '기타4
        Dim Etc5 As String                  '기타5


        ''' <summary>
        ''' Resets every field to zero or an empty string, so a record read by dataRead starts from
        ''' known values.
        ''' </summary>
        Public Sub Initialize()
            Auto = 0D
            logDate = ""
            logUser = ""
            logComputer = ""
            oChart = ""
            oName = ""
            nChart = ""
            nName = ""
            logInfo = ""
            Etc1 = ""
            Etc2 = ""
            Etc3 = ""
            Etc4 = ""
            Etc5 = ""
        End Sub

        ''' <summary>
        ''' Builds and returns a new record rather than filling the instance it is called on, so
        ''' logListLoad reassigns the result each row. Appending "" to each column before Trim turns
        ''' a database null into an empty string.
        ''' </summary>
        Public Function dataRead(ByVal dR As DataRow) As chartMovingLogRecord
            Dim cmlR As chartMovingLogRecord = New chartMovingLogRecord()

            cmlR.Initialize()

            cmlR.Auto = dR.Item("cml_auto")
            cmlR.logDate = Trim(dR.Item("cml_logdate") & "")
            cmlR.logUser = Trim(dR.Item("cml_loguser") & "")
            cmlR.logComputer = Trim(dR.Item("cml_logcomputer") & "")
            cmlR.oChart = Trim(dR.Item("cml_ochart") & "")
            cmlR.oName = Trim(dR.Item("cml_oname") & "")
            cmlR.nChart = Trim(dR.Item("cml_nchart") & "")
            cmlR.nName = Trim(dR.Item("cml_nname") & "")
            cmlR.logInfo = Trim(dR.Item("cml_loginfo") & "")
            cmlR.Etc1 = Trim(dR.Item("cml_etc1") & "")
            cmlR.Etc2 = Trim(dR.Item("cml_etc2") & "")
            cmlR.Etc3 = Trim(dR.Item("cml_etc3") & "")
            cmlR.Etc4 = Trim(dR.Item("cml_etc4") & "")
            cmlR.Etc5 = Trim(dR.Item("cml_etc5") & "")

            Return cmlR
        End Function
    End Structure

    Public Function firstSetting() As Boolean
        SpreadSetCursor(Me)

        dtpSymd.Value = Format(Now, "yyyy-MM-dd")
        dtpEymd.Value = Format(Now, "yyyy-MM-dd")

        listLoad()

        Return True
    End Function

    Private Sub listLoad()
        Dim sDate As String = Format(dtpSymd.Value, "yyyyMMdd")
        Dim eDate As String = Format(dtpEymd.Value, "yyyyMMdd")

        ' Both values are fixed-width yyyyMMdd digit strings, so string comparison gives the same
        ' order as date comparison.
        If Trim(sDate) > Trim(eDate) Then
            Msg("시작일자가 종료일자보다 큽니다.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        ' Emptying the sheet matters because spreadInsert picks its row from the last non-empty
        ' row, so leftover data would shift new rows down.
        With sprList.ActiveSheet
            If .RowCount > 0 Then
                .RemoveRows(0, .RowCount)
            End If

            .RowCount = 0
        End With

        logListLoad(sDate, eDate)
    End Sub

    Private Function logListLoad(ByVal Symd As String, ByVal Eymd As String) As Boolean
        Dim dT As DataTable
        Dim sql As String
        Dim sCnt As Integer
        Dim aProcCnt As Integer = 0
        Dim cmlR As chartMovingLogRecord

        Bar.EditValue = 0

        sql = " SELECT * FROM chartmovinglog" & ControlChars.CrLf
        ' LEFT(cml_logdate, 8) keeps only the yyyyMMdd part of the stored timestamp, making both
        ' ends of the range inclusive by whole day.
        sql += "            WHERE LEFT(cml_logdate, 8) >= '" & Symd & "'" & ControlChars.CrLf
        sql += "            AND LEFT(cml_logdate, 8) <= '" & Eymd & "'" & ControlChars.CrLf
        sql += "            ORDER BY cml_logdate, cml_auto "
        dT = My_SELECT(myCon, sql, "cs2002log")

        ' With no matching rows the grid stays empty; listLoad ignores the False result.
        If dT.Rows.Count < 1 Then
            dT.Dispose()
            dT = Nothing

            Return False
        Else
            cmlR = New chartMovingLogRecord()
            With cmlR
                sCnt = dT.Rows.Count
                ' Rows are pre-sized to the result count, and spreadInsert then fills them top to
                ' bottom.
                sprList.ActiveSheet.RowCount = sCnt

                For Each dR As DataRow In dT.Rows
                    ' DoEvents lets the form repaint so the progress bar visibly moves during long
                    ' loads.
                    System.Windows.Forms.Application.DoEvents()
                    aProcCnt += 1
                    cmlR = cmlR.dataRead(dR)

                    spreadInsert(cmlR)

                    ' Percent of rows done, for example row 3 of 12 gives 25.
                    Bar.EditValue = CLng((aProcCnt / sCnt) * 100)
                Next
            End With

            Return True
        End If
    End Function

    Private Sub spreadInsert(ByVal ocmlR As chartMovingLogRecord)
        Dim sp As SheetView

        sp = sprList.ActiveSheet

        ' After the clear in listLoad, each call writes to the row just below the last one holding
        ' data, so records land in query order.
        Dim rowIndex As Integer = sp.GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1
        ' Val turns the stored digit string into a number so the mask can place separators between
        ' its digit groups.
        CellX(sp, rowIndex, "이동일시").Value = Format(Val(ocmlR.logDate), "0000-00-00 00:00:00")
        CellX(sp, rowIndex, "작업자").Value = Trim(ocmlR.logUser)
        CellX(sp, rowIndex, "컴퓨터이름").Value = Trim(ocmlR.logComputer)
        CellX(sp, rowIndex, "구차트번호").Value = Trim(ocmlR.oChart)
        CellX(sp, rowIndex, "구환자명").Value = Trim(ocmlR.oName)
        CellX(sp, rowIndex, "신차트번호").Value = Trim(ocmlR.nChart)
        CellX(sp, rowIndex, "신환자명").Value = Trim(ocmlR.nName)
        CellX(sp, rowIndex, "이동정보").Value = Trim(ocmlR.logInfo)

    End Sub

    Private Sub btnSeek_Click(sender As Object, e As EventArgs) Handles btnSeek.Click, btnPrint.Click, btnExcel.Click
        Dim sBtnName As String
        ' The three buttons share this handler and are told apart only by Tag text; any other tag
        ' does nothing.
        sBtnName = Trim(sender.tag)

        Select Case sBtnName
            Case "조회"
                listLoad()
            Case "출력"
                ' Prints whatever the grid currently shows, while the header period is read from
                ' the pickers, which may have changed since the last search.
                clsSpreadPrint.EasyPrint(sprList, 0, "차트번호간 데이터이동 로그", "출력일자 :" + Format(Now, "yyyy년 MM월 dd일"), "조회기간 : " & Format(dtpSymd.Value, "yyyy년 MM월 dd일") & " " & Format(dtpEymd.Value, "yyyy년 MM월 dd일"), "#Page :/p", PrintOrientation.Auto, PrintHeader.Show, PrintHeader.Show, False, False)
            Case "엑셀"
                SaveExcelXlsx("차트번호간데이터이동로그", sprList, False, True, True, True, False)
        End Select
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub frmChartExLog_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Disposing on close means the form instance cannot be shown again after it closes.
        Me.Dispose()
    End Sub

End Class
