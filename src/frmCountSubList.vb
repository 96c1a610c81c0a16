' Builds an inpatient census for a chosen day and the day after. listLoad clears the four grids,
' then runs countSubList once per day. Each run queries the stays active on that date, puts each
' stay into one count bucket, appends it to that day's list grid and sums the buckets into that
' day's count grid. spreadChecking then marks in red any first-day stay that is not a discharge
' but is missing from the second day's list. The list grids also act as storage: spreadToType
' parses rows back into records, so spreadInsertList and spreadToType must stay in step. Saup must
' be set before any load, because every query filters on it.
Imports pelnodexModCommon
Imports pelnodexModComSpread

Partial Public Class frmCountSubList
    Public jUsrR As pelnodexVarSetup.clsVarSetup.userRecord
    ''' <summary>
    ''' Business code used as the ch_saup filter in countSubList; it is escaped before being placed
    ''' in the SQL.
    ''' </summary>
    Public Saup As String

    ''' <summary>
    ''' One stay's data plus its classification. The Long counts are 0 or 1 per row, and the same
    ''' structure serves as the running total in countSubList. Only Chart, Ibymd and the fields
    ''' written to the list grid survive a round trip through spreadToType.
    ''' </summary>
    Private Structure countSubListRecord
        Public Saup As String
        Public Chart As String
        Public Yuhyung As String
        Public Suname As String
        Public Ibymd As String
        Public bsCode As String
        Public chGubun As String
        Public FIbymd As String
        Public Teymd As String
        Public teTime As String
        Public Kwamok As String
        Public ibIndex As String
        Public ibGubun As String
        Public ldrgIndex As String
        Public teGubun As String
        Public prevCount As Long
        Public noonCount As Long
        Public teCount As Long
        Public ibCount As Long
        Public icuCount As Long
        Public curCount As Long
        Public noonTrue As Boolean
        Public ibTrue As Boolean
        Public teTrue As Boolean
        Public hanTrue As Boolean
        Public icuTrue As Boolean
        Public isolationTrue As Boolean
        Public isError As Boolean

        ''' <summary>
        ''' Structures cannot rely on field initializers here, so this must be called before reuse;
        ''' countSubList calls it for every row so no flag or count leaks from the previous row.
        ''' </summary>
        Public Sub Initialize()
            Saup = ""
            Chart = ""
            Yuhyung = ""
            Suname = ""
            Ibymd = ""
            bsCode = ""
            chGubun = ""
            FIbymd = ""
            Teymd = ""
            teTime = ""
            Kwamok = ""
            ibIndex = ""
            ibGubun = ""
            ldrgIndex = ""
            teGubun = ""
            prevCount = 0
            noonCount = 0
            teCount = 0
            ibCount = 0
            icuCount = 0
            curCount = 0
            noonTrue = False
            ibTrue = False
            teTrue = False
            hanTrue = False
            icuTrue = False
            isolationTrue = False
            isError = False
        End Sub
    End Structure

    ''' <summary>
    ''' Both list grids share one double-click handler, which works out which grid raised the event
    ''' from the sender.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        AddHandler sprList1.CellDoubleClick, AddressOf sprList0_CellDoubleClick
        AddHandler sprList0.CellDoubleClick, AddressOf sprList0_CellDoubleClick
    End Sub

    ''' <summary>
    ''' Ymd is expected as yyyyMMdd digits; the 0000-00-00 format turns it into a dash-separated
    ''' date string for the picker. Changing the picker value raises ValueChanged, which reloads
    ''' both days.
    ''' </summary>
    Public Function firstSetting(ByVal Ymd As String) As String
        modComSpread.SpreadSetCursor(Me)
        yuhyungComboSet()
        dtpYmd.Value = Format(Val(Ymd), "0000-00-00")
        firstSetting = True
    End Function

    ''' <summary>
    ''' The two-digit code after each label is the value that listLoad reads back through
    ''' csCombo.SelectedValue.
    ''' </summary>
    Private Sub yuhyungComboSet()
        cmbYuhyung.Items.Clear()
        csCombo.ItemsAdd(cmbYuhyung, "00 전체", "00")
        csCombo.ItemsAdd(cmbYuhyung, "04 보험", "04")
        csCombo.ItemsAdd(cmbYuhyung, "05 의료급여", "05")
        csCombo.ItemsAdd(cmbYuhyung, "07 자보", "07")
        csCombo.ItemsAdd(cmbYuhyung, "08 산재", "08")
        csCombo.ItemsAdd(cmbYuhyung, "09 기타", "09")
        cmbYuhyung.Text = "00 전체"
    End Sub

    Private Sub cmbYuhyung_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbYuhyung.DropDownClosed
        listLoad()
    End Sub

    Private Sub dtpYmd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpYmd.Click

    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    Private Sub frmCountSubList_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Empties all four grids. spreadInsertList appends after the last row holding data, so without
    ''' this step a reload would stack rows on top of the previous ones.
    ''' </summary>
    Private Sub spreadClear()
        With sprCount0.ActiveSheet
            If .RowCount > 0 Then
                .RemoveRows(0, .RowCount)
            End If
            .RowCount = 0
        End With
        With sprCount1.ActiveSheet
            If .RowCount > 0 Then
                .RemoveRows(0, .RowCount)
            End If
            .RowCount = 0
        End With

        With sprList0.ActiveSheet
            If .RowCount > 0 Then
                .RemoveRows(0, .RowCount)
            End If
            .RowCount = 0
        End With

        With sprList1.ActiveSheet
            If .RowCount > 0 Then
                .RemoveRows(0, .RowCount)
            End If
            .RowCount = 0
        End With
    End Sub

    ''' <summary>
    ''' Reloads the chosen day (i = 0) into sprList0/sprCount0 and the following day (i = 1) into
    ''' sprList1/sprCount1. The red marking in spreadChecking needs both lists, so it runs only
    ''' after the loop.
    ''' </summary>
    Private Sub listLoad()
        Dim Ymd As String
        Dim Yuhyung As String
        Dim i As Integer

        Dim tYmd As String
        Dim sprList As FarPoint.Win.Spread.FpSpread
        Dim sprCount As FarPoint.Win.Spread.FpSpread

        spreadClear()

        Ymd = Format(dtpYmd.Value, "yyyyMMdd")
        Yuhyung = csCombo.SelectedValue(cmbYuhyung, 0)
        ' Any value other than the five known codes, blank included, falls back to "00", which
        ' countSubList treats as no filter on type.
        Select Case Trim(Yuhyung)
            Case "04", "05", "07", "08", "09"
            Case Else
                Yuhyung = "00"
        End Select

        For i = 0 To 1
            tYmd = Ymd
            If i = 1 Then
                ' The date string goes through DateAdd so that month and year rollovers are
                ' handled before it is reformatted to yyyyMMdd.
                tYmd = Format(DateAdd("d", 1, Format(Val(Ymd), "0000-00-00")), "yyyyMMdd")
            End If
            If i = 0 Then
                lblYmd0.Text = Format(Val(tYmd), "0000년 00월 00일")
                sprList = sprList0
                sprCount = sprCount0
            Else
                lblYmd1.Text = Format(Val(tYmd), "0000년 00월 00일")
                sprList = sprList1
                sprCount = sprCount1
            End If

            countSubList(sprList, sprCount, tYmd, Yuhyung)
        Next

        spreadChecking()
    End Sub

    ''' <summary>
    ''' Adds only the five bucket counts of cslR onto tcslR and returns the result. The other fields
    ''' of the accumulator are left as they were, and curCount is worked out separately after the
    ''' loop.
    ''' </summary>
    Private Function cslRecordJoin(ByVal tcslR As countSubListRecord, ByVal cslR As countSubListRecord) As countSubListRecord
        tcslR.prevCount += cslR.prevCount
        tcslR.noonCount += cslR.noonCount
        tcslR.teCount += cslR.teCount
        tcslR.ibCount += cslR.ibCount
        tcslR.icuCount += cslR.icuCount

        cslRecordJoin = tcslR
    End Function

    ''' <summary>
    ''' Returns False and writes no count row when no stay matches, so the count grid stays empty.
    ''' Otherwise it fills sprList row by row and writes one total row to sprCount.
    ''' </summary>
    Private Function countSubList(ByVal sprList As FarPoint.Win.Spread.FpSpread, ByVal sprCount As FarPoint.Win.Spread.FpSpread, ByVal Ymd As String, ByVal Yuhyung As String) As Boolean
        Dim RdoAsy As DataTable
        Dim SQL As String

        Dim oscslR As countSubListRecord
        Dim ocslR As countSubListRecord

        Dim allCount As Long

        Dim tChart As String
        Dim tKey As String
        Dim isDuplicate As Boolean

        tChart = ""

        tKey = ""
        isDuplicate = False

        Bar.Value = 0
        Bar.Text = ""

        ocslR.Initialize()
        SQL = " SELECT * FROM ich "
        ' Active on Ymd means started on or before it and either open-ended (blank end date) or
        ' ending on or after it, so stays that end that day are included.
        SQL = SQL & " WHERE ch_startymd <= '" & Ymd & "' "
        SQL = SQL & " AND (( ch_endymd <> '' AND ch_endymd >= '" & Ymd & "' ) "
        SQL = SQL & " OR ( ch_endymd = '' )) "
        SQL = SQL & " AND ch_jabo < '1' "
        SQL = SQL & " AND ch_saup = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Saup & "") & "' "
        If Trim(Yuhyung) <> "00" Then
            Select Case Trim(Yuhyung)
                Case "09"
                    ' Type "09" also includes code "06".
                    SQL = SQL & " AND ch_yuhyung IN ( '06', '09' ) "
                Case Else
                    SQL = SQL & " AND ch_yuhyung = '" & Yuhyung & "' "
            End Select
        End If

        ' Ordering by chart and then admission date puts repeated stays next to each other, which
        ' the duplicate check below depends on.
        SQL = SQL & " ORDER BY ch_chart ASC, ch_ibymd ASC "
        RdoAsy = My_SELECT(myCon, SQL, WSREC.DBDir)
        If RdoAsy.Rows.Count < 1 Then
            RdoAsy.Dispose()
            RdoAsy = Nothing
            countSubList = False
            Exit Function
        End If


        Dim loopNum As Long = 0
        allCount = RdoAsy.Rows.Count

        For Each dRow As DataRow In RdoAsy.Rows
            loopNum += 1
            oscslR.Initialize()
            oscslR.Saup = Trim(dRow("ch_saup") & "")
            oscslR.Chart = Trim(dRow("ch_chart") & "")
            oscslR.Yuhyung = Trim(dRow("ch_yuhyung") & "")
            oscslR.chGubun = Trim(dRow("ch_gubun") & "")
            oscslR.Ibymd = Trim(dRow("ch_ibymd") & "")
            oscslR.Teymd = Trim(dRow("ch_endymd") & "")
            oscslR.teTime = Trim(dRow("ch_tetime") & "")
            oscslR.Kwamok = Trim(dRow("ch_kwamok") & "")
            oscslR.ldrgIndex = Trim(dRow("ch_etc4") & "")
            ' ibIndex is a String field, so it holds "0" here. The record's ibIndex, ibGubun,
            ' Suname and teGubun are then passed to FIbymdSeek.
            oscslR.ibIndex = 0
            oscslR.FIbymd = modWonmu.FIbymdSeek(oscslR.Chart, oscslR.Ibymd, oscslR.ibIndex, oscslR.ibGubun, oscslR.Suname, oscslR.teGubun)
            oscslR.bsCode = modCommon.bsCodeSeek(myCon, oscslR.Chart, oscslR.Ibymd, Ymd, "")

            ' This is a string comparison, so for example "81" counts as at or above "80".
            If Trim(oscslR.Kwamok) >= "80" Then
                oscslR.hanTrue = True
            End If

            ' The three branches are exclusive: a stay admitted that day is never also flagged as
            ' discharged here, even if it also ends that day.
            If Trim(oscslR.Ibymd) = Trim(Ymd) And Trim(oscslR.ibGubun) = "1" Then
                oscslR.ibTrue = True
            ElseIf Trim(oscslR.FIbymd) = Trim(oscslR.Ibymd) And Trim(oscslR.Ibymd) = Trim(Ymd) And Trim(oscslR.ibGubun) <> "2" Then
                oscslR.ibTrue = True
            ElseIf Trim(oscslR.Teymd) = Trim(Ymd) And Trim(oscslR.chGubun) = "2" And Trim(oscslR.teTime) <> "" Then
                oscslR.teTrue = True
            End If

            ' Non-han stays with ldrgIndex "9" fall into this empty branch, so they are neither
            ' listed nor counted.
            If oscslR.hanTrue = False And Trim(oscslR.ldrgIndex) = "9" Then

            Else
                If oscslR.hanTrue = False And Trim(oscslR.ldrgIndex) <> "9" Then
                    oscslR.icuTrue = modWonmu.ChojaeCheck(oscslR.Saup, oscslR.Chart, oscslR.Yuhyung, Ymd, "")
                End If

                If oscslR.hanTrue = False And Trim(oscslR.ldrgIndex) <> "9" And Trim(oscslR.bsCode) <> "" Then
                    oscslR.isolationTrue = modWonmu.bsCheck(oscslR.bsCode, Ymd)
                End If

                If oscslR.hanTrue = False And Trim(oscslR.Yuhyung) < "06" Then
                    oscslR.noonTrue = modWonmu.ChojaeCheck(oscslR.Saup, oscslR.Chart, oscslR.Yuhyung, Ymd, "A")
                End If

                ' Two more cases drop out without being listed or counted, unless noonTrue is set.
                ' The first is a stay whose first admission, admission and end date are all the
                ' same day, with chGubun "2" and teGubun not "1". The second is a stay with
                ' ibIndex "2" or "3".
                If oscslR.noonTrue = False And Trim(oscslR.FIbymd) = Trim(oscslR.Ibymd) And Trim(oscslR.Ibymd) = Trim(oscslR.Teymd) And Trim(oscslR.chGubun) = "2" And Trim(oscslR.teGubun) <> "1" Then

                ElseIf oscslR.noonTrue = False And (Trim(oscslR.ibIndex) = "2" Or Trim(oscslR.ibIndex) = "3") Then

                Else
                    ' Flags a readmission on Ymd whose ibGubun is not between "1" and "2" as a
                    ' string. The row is still counted but is drawn in red.
                    If Trim(oscslR.FIbymd) <> Trim(oscslR.Ibymd) And Trim(oscslR.Ibymd) = Trim(Ymd) And (Trim(oscslR.ibGubun) < "1" Or Trim(oscslR.ibGubun) > "2") Then
                        oscslR.isError = True
                    End If

                    ' Only the first matching case applies, so each stay lands in exactly one
                    ' bucket. Every bucket except admission also adds 1 to prevCount, the
                    ' in-hospital total.
                    If oscslR.icuTrue = True Or oscslR.isolationTrue = True Then
                        oscslR.prevCount = 1
                        oscslR.icuCount = 1
                    ElseIf oscslR.noonTrue = True Then
                        oscslR.prevCount = 1
                        oscslR.noonCount = 1
                    ElseIf oscslR.teTrue = True Then
                        oscslR.prevCount = 1
                        oscslR.teCount = 1
                    ElseIf oscslR.ibTrue = True Then
                        oscslR.ibCount = 1
                    Else
                        oscslR.prevCount = 1
                    End If

                    isDuplicate = False
                    ' Chart plus admission date is the stay key. tChart holds the previous row's
                    ' key, so only adjacent repeats are caught, and the first row of a pair is not
                    ' marked.
                    tKey = Trim(oscslR.Chart) & Trim(oscslR.Ibymd)
                    If Trim(tChart) <> Trim(tKey) Then
                        tChart = Trim(tKey)
                    Else
                        isDuplicate = True
                    End If

                    spreadInsertList(sprList, oscslR, isDuplicate)
                    ocslR = cslRecordJoin(ocslR, oscslR)
                End If
            End If

            ' Progress is the share of query rows processed, including the rows skipped above.
            Bar.Value = loopNum / allCount * 100
            Bar.Text = Bar.Value & "%"
        Next

        ' Admissions minus discharges are added only when positive. Example: prev 50, ib 5, te 3,
        ' icu 2 gives 50 + 2 − 2 = 50. With ib 2 and te 4 the difference is dropped, giving 50 − 2
        ' = 48.
        If ocslR.ibCount > ocslR.teCount Then
            ocslR.curCount = ocslR.prevCount + (ocslR.ibCount - ocslR.teCount) - ocslR.icuCount
        Else
            ocslR.curCount = ocslR.prevCount - ocslR.icuCount
        End If

        spreadInsertCount(sprCount, ocslR)
        countSubList = True
    End Function

    ''' <summary>
    ''' Appends the record one past the last row holding data. Columns are found by name, so the
    ''' grid's column names must match these strings, but their order can change.
    ''' </summary>
    Private Function spreadInsertList(ByVal sprList As FarPoint.Win.Spread.FpSpread, ByVal ocslR As countSubListRecord, Optional ByVal isDuplicate As Boolean = False)
        Dim lastRow As Integer
        With sprList.ActiveSheet
            lastRow = .GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) + 1
            .RowCount = lastRow + 1
            .Cells(lastRow, .Columns("차트번호").Index).Value = ocslR.Chart
            .Cells(lastRow, .Columns("유형").Index).Value = ocslR.Yuhyung
            .Cells(lastRow, .Columns("수진자명").Index).Value = ocslR.Suname
            .Cells(lastRow, .Columns("입원일자").Index).Value = Format(Val(ocslR.Ibymd), "0000-00-00")
            ' bsCode is shown as 000/0000/00; spreadToType removes the slashes to recover the
            ' digits.
            .Cells(lastRow, .Columns("병실").Index).Value = IIf(Trim(ocslR.bsCode) <> "", Format(Val(ocslR.bsCode), "000/0000/00"), "")
            ' Each bucket is shown as a check mark or blank, and spreadToType reads any non-blank
            ' text back as 1.
            .Cells(lastRow, .Columns("재원").Index).Value = IIf(ocslR.prevCount > 0, "√", "")
            .Cells(lastRow, .Columns("낮병동").Index).Value = IIf(ocslR.noonCount > 0, "√", "")
            .Cells(lastRow, .Columns("퇴원").Index).Value = IIf(ocslR.teCount > 0, "√", "")
            .Cells(lastRow, .Columns("입원").Index).Value = IIf(ocslR.ibCount > 0, "√", "")
            .Cells(lastRow, .Columns("제외").Index).Value = IIf(ocslR.icuCount > 0, "√", "")
            .Cells(lastRow, .Columns("퇴원여부").Index).Value = IIf(ocslR.teTrue = True, "√", "")
            ' spreadToType keeps only the first character of these names, so it relies on each
            ' name starting with its code.
            .Cells(lastRow, .Columns("입원구분").Index).Value = ibIndexNameSeek(ocslR.ibGubun)
            .Cells(lastRow, .Columns("퇴원구분").Index).Value = teIndexNameSeek(ocslR.teGubun)

            If ocslR.isError = True Or isDuplicate = True Then
                .Cells(lastRow, 0, lastRow, .ColumnCount - 1).ForeColor = Color.Red
            End If
        End With

        Return True
    End Function

    ''' <summary>
    ''' Writes the day's totals into a single row. With the #,### format a zero total appears as a
    ''' blank cell instead of 0.
    ''' </summary>
    Private Function spreadInsertCount(ByVal sprCount As FarPoint.Win.Spread.FpSpread, ByVal ocslR As countSubListRecord)
        With sprCount.ActiveSheet
            .RowCount = 1
            .Cells(0, .Columns("재원").Index).Value = Format(ocslR.prevCount, "#,###")
            .Cells(0, .Columns("낮병동").Index).Value = Format(ocslR.noonCount, "#,###")
            .Cells(0, .Columns("퇴원").Index).Value = Format(ocslR.teCount, "#,###")
            .Cells(0, .Columns("입원").Index).Value = Format(ocslR.ibCount, "#,###")
            .Cells(0, .Columns("제외").Index).Value = Format(ocslR.icuCount, "#,###")
            .Cells(0, .Columns("계").Index).Value = Format(ocslR.curCount, "#,###")
        End With

        Return True
    End Function

    ''' <summary>
    ''' Only the first day's list is checked. Rows that count as discharges are skipped, because a
    ''' discharged stay is not expected to appear the next day.
    ''' </summary>
    Private Function spreadChecking() As Boolean
        Dim ocslR As countSubListRecord
        Dim i As Integer

        With sprList0.ActiveSheet
            For i = 0 To .GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data)
                ocslR = spreadToType(sprList0, i)
                If ocslR.teCount > 0 Or ocslR.teTrue = True Or Trim(ocslR.teGubun) = "1" Then

                ElseIf errorExist(ocslR) = True Then
                    .Cells(i, 0, i, .ColumnCount - 1).ForeColor = Color.Red
                End If
            Next
        End With

        Return True
    End Function

    ''' <summary>
    ''' Rebuilds a partial record from one grid row by undoing the display formatting: dashes are
    ''' removed from the admission date and slashes from the room code. Flags that are not shown in
    ''' the grid stay at their initialized values.
    ''' </summary>
    Private Function spreadToType(ByVal sprList As FarPoint.Win.Spread.FpSpread, ByVal Row As Integer) As countSubListRecord
        Dim ocslR As countSubListRecord

        ocslR.Initialize()
        With sprList.ActiveSheet
            ocslR.Chart = Trim(.Cells(Row, .Columns("차트번호").Index).Value)
            ocslR.Yuhyung = Trim(.Cells(Row, .Columns("유형").Index).Value)
            ocslR.Suname = Trim(.Cells(Row, .Columns("수진자명").Index).Value)
            ocslR.Ibymd = Replace(.Cells(Row, .Columns("입원일자").Index).Value, "-", "")
            ocslR.bsCode = Replace(.Cells(Row, .Columns("병실").Index).Value, "/", "")
            ocslR.prevCount = IIf(Trim(.Cells(Row, .Columns("재원").Index).Value) <> "", 1, 0)
            ocslR.noonCount = IIf(Trim(.Cells(Row, .Columns("낮병동").Index).Value) <> "", 1, 0)
            ocslR.teCount = IIf(Trim(.Cells(Row, .Columns("퇴원").Index).Value) <> "", 1, 0)
            ocslR.ibCount = IIf(Trim(.Cells(Row, .Columns("입원").Index).Value) <> "", 1, 0)
            ocslR.icuCount = IIf(Trim(.Cells(Row, .Columns("제외").Index).Value) <> "", 1, 0)
            ocslR.teTrue = IIf(Trim(.Cells(Row, .Columns("퇴원여부").Index).Value) <> "", True, False)
            ocslR.ibGubun = Strings.Left(Trim(.Cells(Row, .Columns("입원구분").Index).Value), 1)
            ocslR.teGubun = Strings.Left(Trim(.Cells(Row, .Columns("퇴원구분").Index).Value), 1)
        End With

        spreadToType = ocslR
    End Function

    ''' <summary>
    ''' Returns True unless some row in sprList1 has the same chart and admission date. This means
    ''' that when the next day's list is empty, every row checked is reported. Each call scans the
    ''' whole second list.
    ''' </summary>
    Private Function errorExist(ByVal ocslR As countSubListRecord) As Boolean
        Dim tocslR As countSubListRecord
        Dim bRet As Boolean
        Dim i As Integer

        bRet = True
        With sprList1.ActiveSheet
            For i = 0 To .GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data)
                tocslR = spreadToType(sprList1, i)
                If Trim(ocslR.Chart) = Trim(tocslR.Chart) And Trim(ocslR.Ibymd) = Trim(tocslR.Ibymd) Then
                    bRet = False
                End If
            Next
        End With

        errorExist = bRet
    End Function


    ''' <summary>
    ''' Double-clicking a patient in one day's list finds the same stay (chart and admission date) in
    ''' the other day's list and moves there, so a row marked red can be compared with the next day.
    ''' </summary>
    Private Sub sprList0_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs)
        ' Header clicks carry no data row, so they are ignored.
        If e.ColumnHeader Or e.RowHeader Then Exit Sub
        Dim fromList As FarPoint.Win.Spread.FpSpread = sender
        Dim toList As FarPoint.Win.Spread.FpSpread = If(fromList Is sprList0, sprList1, sprList0)
        Dim ocslR As countSubListRecord = spreadToType(fromList, e.Row)
        ' A row with no chart number cannot be matched, so nothing happens.
        If Trim(ocslR.Chart) = "" Then Exit Sub
        With toList.ActiveSheet
            For i As Integer = 0 To .GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data)
                Dim tocslR As countSubListRecord = spreadToType(toList, i)
                ' The first row in the other list with the same chart and admission date becomes
                ' the active cell and is scrolled to the vertical center.
                If Trim(ocslR.Chart) = Trim(tocslR.Chart) And Trim(ocslR.Ibymd) = Trim(tocslR.Ibymd) Then
                    .SetActiveCell(i, 0)
                    toList.ShowActiveCell(FarPoint.Win.Spread.VerticalPosition.Center, FarPoint.Win.Spread.HorizontalPosition.Nearest)
                    toList.Focus()
                    Exit Sub
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' Changing the date reloads both days; the reload also runs when firstSetting sets the picker.
    ''' </summary>
    Private Sub dtpYmd_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpYmd.ValueChanged
        listLoad()
    End Sub

    Private Sub cmdSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSeek.Click
        listLoad()
    End Sub
End Class
