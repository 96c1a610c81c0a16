Imports pelnodexModCommon
Public Class frmLimitList
    ''' <summary>
    ''' Holds one ich row after chungReadFromRs has normalised it; dates are yyyyMMdd strings.
    ''' </summary>
    Private Structure LimitListRecord
        Dim Startymd As String
        Dim Endymd As String
        Dim Jabo As String
        Dim Kwamok As String
        Dim bonKumak As Double
        Dim sangKumak As Double
        Dim Sang As String
        Dim Sixymd As String
        Dim tbonKumak As Double
        Dim tsangKumak As Double
    End Structure

    ''' <summary>
    ''' Returns True only when the computed period start is on or after 20080701 and at least one
    ''' matching ich row exists. The grid is cleared before the query, so an empty result leaves an
    ''' empty grid while the labels keep their earlier values.
    ''' </summary>
    Public Function LimitLoad(ByVal Chart As String, ByVal Ibymd As String, ByVal Startymd As String, _
                               ByVal Endymd As String, ByVal Suname As String) As Boolean
        Dim sSql As String, iTerm As String
        Dim dt As DataTable

        iTerm = LimitTermSeek(Ibymd, Startymd, Endymd)
        ' An empty result from LimitTermSeek also sorts below 20080701, so that case returns False
        ' too.
        If Trim(iTerm) < "20080701" Then Return False

        With Me.sprList.Sheets(0)
            If .RowCount > 0 Then .ClearRange(0, 0, .RowCount - 1, .ColumnCount - 1, True)
            .RowCount = 0
        End With

        sSql = " SELECT * FROM ich "
        ' Values pass through SqlText before being placed inside the quoted literals.
        sSql = sSql & " WHERE ch_chart = '" & SqlText(Chart) & "' "
        sSql = sSql & " AND ch_ibymd = '" & SqlText(Ibymd) & "' "
        sSql = sSql & " AND ch_yuhyung = '04' "
        sSql = sSql & " AND ch_gubun >= '1' "
        ' Rows must end on or after the period start and begin no later than Startymd; yyyyMMdd
        ' strings compare in date order.
        sSql = sSql & " AND ch_endymd >= '" & SqlText(iTerm) & "' "
        sSql = sSql & " AND ch_startymd <= '" & SqlText(Startymd) & "' "
        sSql = sSql & " ORDER BY ch_startymd ASC, ch_jabo ASC, ch_endymd ASC "
        dt = My_SELECT(myCon, sSql, "")
        If dt.Rows.Count = 0 Then
            dt.Dispose()
            dt = Nothing
            Return False
        End If
        Me.lblChart.Text = Chart : Me.lblSuname.Text = Suname
        Me.lblIbymd.Text = Format(Val(Ibymd), "0000-00-00")
        Me.lblSixymd.Text = Format(Val(iTerm), "0000-00-00")

        ' iBon and iSang accumulate in query order, so columns 7 and 8 show running totals and the
        ' last row shows the grand totals.
        Dim kRec As LimitListRecord, r As Integer, iBon As Double = 0, iSang As Double = 0

        r = 0
        With Me.sprList.Sheets(0)
            .RowCount = dt.Rows.Count
            For Each dR As DataRow In dt.Rows
                ' Lets the form repaint while large results are copied into the sheet.
                Application.DoEvents()
                kRec = chungReadFromRs(dR)

                iBon = iBon + kRec.bonKumak
                iSang = iSang + kRec.sangKumak

                .Cells(r, 0).Text = Format(Val(kRec.Startymd), "0000-00-00")
                .Cells(r, 1).Text = Format(Val(kRec.Endymd), "0000-00-00")
                .Cells(r, 2).Text = kRec.Jabo
                .Cells(r, 3).Text = kRec.Kwamok
                .Cells(r, 4).Text = Format(kRec.bonKumak, "#,##0")
                .Cells(r, 5).Text = Format(kRec.sangKumak, "#,##0")
                .Cells(r, 6).Text = Trim(kRec.Sang)
                If Trim(kRec.Sang) = "1" Then
                    .Cells(r, 6).Font = New Font("돋움", 10, FontStyle.Bold)
                    .Cells(r, 6).ForeColor = System.Drawing.Color.Red
                End If
                .Cells(r, 7).Text = Format(iBon, "#,##0")
                .Cells(r, 8).Text = Format(iSang, "#,##0")
                r = r + 1
            Next
        End With

        dt.Dispose()
        dt = Nothing
        Return True
    End Function
    ''' <summary>
    ''' Doubles backslashes and single quotes for use inside a single-quoted SQL literal; appending
    ''' an empty string turns Nothing into an empty string.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        Return Replace(Replace(value & "", "\", "\\"), "'", "''")
    End Function
    Private Function chungReadFromRs(ByVal dR As DataRow) As LimitListRecord
        Dim kRec As LimitListRecord

        kRec.Startymd = Trim(dR!ch_startymd & "")
        kRec.Endymd = Trim(dR!ch_endymd & "")
        kRec.Jabo = Trim(dR!ch_jabo & "")
        ' The comparison is textual, so a blank or out-of-range code is stored as 0.
        If Not (Trim(kRec.Jabo) >= "1" And Trim(kRec.Jabo) <= "4") Then kRec.Jabo = "0"

        kRec.Kwamok = Trim(dR!ch_kwamok & "")
        kRec.bonKumak = dR!ch_bonkumak '본인부담금
        kRec.sangKumak = 0
        ' The amount is taken only when IsNumeric accepts the text; blank or non-numeric text
        ' leaves 0 instead of throwing.
        If IsNumeric(Trim(dR!ch_etc1 & "")) Then kRec.sangKumak = CDec(Trim(dR!ch_etc1 & "")) '상한초과금
        kRec.Sang = Trim(dR!ch_sang & "")
        If Not Trim(kRec.Sang) = "1" Then kRec.Sang = "0"

        chungReadFromRs = kRec
    End Function
    ''' <summary>
    ''' Finds the start of the limit period whose end falls within Startymd to Endymd, or that runs
    ''' past Endymd. Before 2009, periods are six months counted from the clamped admission date;
    ''' from 20090101, each period ends on 31 December. Example: Ibymd 20080315, Startymd 20090101
    ''' and Endymd 20090331 give period ends 20080914 and then 20090314, which is in range, so the
    ''' result is 20080915.
    ''' </summary>
    Private Function LimitTermSeek(ByVal Ibymd As String, ByVal Startymd As String, ByVal Endymd As String) As String
        Dim r As String, bSanhanymd As String
        Dim iSdate As String, Syymm01 As String, Seq As Long
        Dim tYmd As String, iStr As String, iStr01 As String

        r = "" : bSanhanymd = Ibymd
        If Trim(bSanhanymd) < "20040701" Then bSanhanymd = "20040701"
        iSdate = bSanhanymd : Seq = 0 : Syymm01 = iSdate : tYmd = iSdate
        iStr = Mid(Syymm01, 7, 2)
        Do Until bSanhanymd > Endymd
            Seq = Seq + 1
            If Trim(tYmd) >= "20090101" Then
                bSanhanymd = Strings.Left(tYmd, 4) & "1231"
            Else
                ' Offsets come from Syymm01 plus Seq*6 months rather than from the last end, so a
                ' clamped month end does not shift later periods.
                bSanhanymd = Format(DateAdd("m", Seq * 6, Format(Val(Syymm01), "0000-00-00")), "yyyyMMdd")
                iStr01 = Mid(bSanhanymd, 7, 2)
                ' When the day of month matches the start, the period ends one day earlier.
                If Trim(iStr) = Trim(iStr01) Then bSanhanymd = Format(DateAdd("d", -1, Format(Val(bSanhanymd), "0000-00-00")), "yyyyMMdd")
            End If
            If Trim(bSanhanymd) > Trim(Endymd) Then
                r = iSdate
                ' For the first period before 2009, the result is the start date; otherwise it is
                ' tYmd, the day after the previous period ended.
                If Not (Seq > 1 Or Trim(tYmd) >= "20090101") Then Exit Do
                r = tYmd
                Exit Do
            ElseIf Trim(bSanhanymd) >= Trim(Startymd) And Trim(bSanhanymd) <= Trim(Endymd) Then
                r = iSdate
                If Not (Seq > 1 Or Trim(tYmd) >= "20090101") Then Exit Do
                r = tYmd
                Exit Do
            End If

            iSdate = bSanhanymd
            tYmd = Format(DateAdd("d", 1, Format(Val(bSanhanymd), "0000-00-00")), "yyyyMMdd")
        Loop

        LimitTermSeek = r
    End Function

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    Private Sub frmLimitList_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Disposing on close means a closed instance cannot be shown again.
        Me.Dispose()
    End Sub
End Class
