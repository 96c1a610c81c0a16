' Deletes an admission stay and maintains the guardian list for a chart on the admission form. The
' delete path asks for confirmation, warns again if treatment records fall inside the stay, and
' then flags the matching rows in itlog, ichlog and bshlog as discontinued. After that it removes
' rows from it, ich, bsh and jsd, refreshes the list and clears the form. Guardian rows are loaded
' into sprBohoja with their database record kept in each row's first-cell Tag. The key handler
' hides or removes rows, and the save routine reads back Tag, visibility and text to build one
' batch of deletes and upserts.
Imports System.Windows.Forms
Imports pelnodexModCommon.modCommon

Partial Public Class AdmissionForm
    Inherits DevExpress.XtraEditors.XtraForm

#Region "입원정보 저장"
    ''' <summary>
    ''' Works on the stay already loaded in _billingRecord. Each statement runs in its own Try, and
    ''' the first failure logs the SQL and stops, so statements already run remain applied.
    ''' </summary>
    Private Sub itDelete()

        Dim SQL As String = ""
        Dim tempToymd As String = ""

        If Trim(txtChart.Text) = "" Then Exit Sub

        If Msg("입퇴원을 삭제하시겠습니까?", MessageBoxButtons.YesNo, 2, "") = DialogResult.No Then Exit Sub

        ' A stay still open has no discharge date, so today's eight-digit yyyyMMdd closes the
        ' range that is checked for records and used for the jsd delete.
        tempToymd = Trim(_billingRecord.Teymd)
        If Trim(tempToymd) = "" Then tempToymd = Format(Now, "yyyyMMdd")

        ' ibwonDataExist checks the chart between the admission date and tempToymd. The second
        ' prompt defaults to No, letting the user back out before anything changes.
        If ibwonDataExist(_billingRecord.Chart, _billingRecord.Ibymd, tempToymd) Then
            If MsgBox("입원기간에 등록된 진료내역이 존재합니다.!!" & vbNewLine &
                        "그래도, 삭제하시겠습니까?" & vbNewLine & vbNewLine &
                        "삭제하시면 복구는 불가합니다.!!",
                        MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2,
                        "샘 플 의 료 (주)") = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        Try
            ' Log rows are flagged rather than removed. DATE_FORMAT builds a 14-digit
            ' yyyyMMddHHmmss stamp from the database clock, and COMNAME is stored in it_etc15.
            SQL = " UPDATE itlog SET "
            SQL += vbLf & " it_etc15 = '" & EscapeSql(COMNAME) & "' , "
            SQL += vbLf & " it_dc = '1' , "
            SQL += vbLf & " it_dcdate = DATE_FORMAT(now(),'%Y%m%d%H%i%s') , "
            SQL += vbLf & " it_dcuser = '" & EscapeSql(CurrentUser.ID) & "' "
            ' Auto is concatenated unquoted as a number, and chart plus admission date narrow the
            ' match to this stay.
            SQL += vbLf & " WHERE it_auto = " & _billingRecord.Auto & " "
            SQL += vbLf & " AND it_chart = '" & EscapeSql(_billingRecord.Chart) & "' "
            SQL += vbLf & " AND it_ibymd = '" & EscapeSql(_billingRecord.Ibymd) & "' "
            My_EXECUTE(myCon, SQL, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(SQL, True)
            Exit Sub
        End Try

        Try
            ' Child log rows are tied to the parent by ch_itauto = Auto and get the same flag,
            ' stamp and user.
            SQL = " UPDATE ichlog SET "
            SQL += vbLf & " ch_etc15 = '" & EscapeSql(COMNAME) & "' , "
            SQL += vbLf & " ch_dc = '1' , "
            SQL += vbLf & " ch_dcdate = DATE_FORMAT(now(),'%Y%m%d%H%i%s') , "
            SQL += vbLf & " ch_dcuser = '" & EscapeSql(CurrentUser.ID) & "' "
            SQL += vbLf & " WHERE ch_itauto = " & _billingRecord.Auto & " "
            SQL += vbLf & " AND ch_chart = '" & EscapeSql(_billingRecord.Chart) & "' "
            SQL += vbLf & " AND ch_ibymd = '" & EscapeSql(_billingRecord.Ibymd) & "' "
            My_EXECUTE(myCon, SQL, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(SQL, True)
            Exit Sub
        End Try

        Try
            ' Same flagging for bshlog, linked through bsh_itauto. The machine value goes into
            ' bsh_etc5 instead of an etc15 column.
            SQL = " UPDATE bshlog SET "
            SQL += vbLf & " bsh_etc5 = '" & EscapeSql(COMNAME) & "' , "
            SQL += vbLf & " bsh_dc = '1' , "
            SQL += vbLf & " bsh_dcdate = DATE_FORMAT(now(),'%Y%m%d%H%i%s') , "
            SQL += vbLf & " bsh_dcuser = '" & EscapeSql(CurrentUser.ID) & "' "
            SQL += vbLf & " WHERE bsh_itauto = " & _billingRecord.Auto & " "
            SQL += vbLf & " AND bsh_chart = '" & EscapeSql(_billingRecord.Chart) & "' "
            SQL += vbLf & " AND bsh_ibymd = '" & EscapeSql(_billingRecord.Ibymd) & "' "
            My_EXECUTE(myCon, SQL, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(SQL, True)
            Exit Sub
        End Try


        Try
            ' Unlike the log updates, these deletes match only chart and admission date, so every
            ' row of the stay is removed whatever its Auto.
            SQL = " DELETE FROM it "
            SQL += vbLf & " WHERE it_chart = '" & EscapeSql(_billingRecord.Chart) & "' "
            SQL += vbLf & " AND it_ibymd = '" & EscapeSql(_billingRecord.Ibymd) & "' "
            My_EXECUTE(myCon, SQL, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(SQL, True)
            Exit Sub
        End Try

        Try
            SQL = " DELETE FROM ich "
            SQL += vbLf & " WHERE ch_chart = '" & EscapeSql(_billingRecord.Chart) & "' "
            SQL += vbLf & " AND ch_ibymd = '" & EscapeSql(_billingRecord.Ibymd) & "' "
            My_EXECUTE(myCon, SQL, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(SQL, True)
            Exit Sub
        End Try

        Try
            SQL = " DELETE FROM bsh "
            SQL += vbLf & " WHERE bsh_chart = '" & EscapeSql(_billingRecord.Chart) & "' "
            SQL += vbLf & " AND bsh_ibymd = '" & EscapeSql(_billingRecord.Ibymd) & "' "
            My_EXECUTE(myCon, SQL, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(SQL, True)
            Exit Sub
        End Try

        Try
            ' jsd is matched by a date range from Ibymd through tempToymd inclusive. Both are
            ' yyyyMMdd strings, so string order equals date order.
            SQL = " DELETE FROM jsd "
            SQL += vbLf & " WHERE jsd_chart = '" & EscapeSql(_billingRecord.Chart) & "' "
            SQL += vbLf & " AND jsd_ymd >= '" & EscapeSql(_billingRecord.Ibymd) & "' "
            SQL += vbLf & " AND jsd_ymd <= '" & EscapeSql(tempToymd) & "' "
            My_EXECUTE(myCon, SQL, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(SQL, True)
            Exit Sub
        End Try

        ' Refresh the list, reset the form and return focus for the next chart.
        todayList()
        Clear()
        txtChart.Focus()


    End Sub

#End Region

#Region "보호자"

    ''' <summary>
    ''' Resets the grid to ten empty rows, then fills one row per guardian in bo_seq order. The
    ''' whole bohojaRecord goes into column 0's Tag so BohojaSave and the Delete key can recover
    ''' bo_auto.
    ''' </summary>
    Private Sub BohojaDisplay(ByVal Chart As String)

        With sprBohoja.Sheets(0)
            .RowCount = 0
            .RowCount = 10

            Dim SQL As String =
               " SELECT bo_auto, bo_seq, bo_name, bo_tel, bo_kwange, bo_sms FROM bohojalist " &
               String.Format(" WHERE bo_chart = '{0}'", EscapeSql(Chart)) &
               "  ORDER BY bo_seq "
            Dim xDt As DataTable = My_SELECT(myCon, SQL, WSREC.DBDir)

            If xDt.Rows.Count > 0 Then
                Dim ii As Integer = -1
                For Each row As DataRow In xDt.Rows
                    Dim bohojaR As bohojaRecord
                    ' A structure declared inside a loop keeps its previous values in VB, so it is
                    ' reset here to stop fields carrying over between rows.
                    bohojaR = Nothing
                    ' Every column is expected to be non-null, since CInt and CStr throw on
                    ' DBNull.
                    bohojaR.Auto = CInt(row("bo_auto"))
                    bohojaR.Seq = CInt(row("bo_seq"))
                    bohojaR.Name = CStr(row("bo_name"))
                    bohojaR.Tel = CStr(row("bo_tel"))
                    bohojaR.Kwange = CStr(row("bo_kwange"))
                    bohojaR.Sms = CStr(row("bo_sms"))
                    ii = ii + 1
                    ' The grid grows in steps of five. For example, the 11th guardian (ii = 10)
                    ' raises RowCount from 10 to 15.
                    If ii >= .RowCount Then .RowCount += 5
                    .Cells(ii, 0).Tag = bohojaR
                    .Cells(ii, .Columns("이름").Index).Value = bohojaR.Name
                    .Cells(ii, .Columns("전화번호").Index).Value = bohojaR.Tel
                    .Cells(ii, .Columns("관계").Index).Value = bohojaR.Kwange
                Next row
            End If
            xDt.Dispose()

        End With

    End Sub
    ''' <summary>
    ''' Walks every grid row, including hidden ones, and sends all statements as one
    ''' semicolon-joined My_EXECUTE call. bo_seq is renumbered from 1 in row order across the rows
    ''' that are kept.
    ''' </summary>
    Private Sub BohojaSave(ByVal Chart As String)

        With sprBohoja.Sheets(0)

            Dim SQL As New List(Of String)
            Dim iSeq As Integer = 0

            For ii As Integer = 0 To .RowCount - 1

                ' Rows without a bohojaRecord Tag were never saved and get auto 0.
                Dim auto As Integer = If(TypeOf .Cells(ii, 0).Tag Is bohojaRecord, DirectCast(.Cells(ii, 0).Tag, bohojaRecord).Auto, 0)
                Dim Name As String = Trim(CStr(.Cells(ii, .Columns("이름").Index).Value))
                Dim Tel As String = Trim(CStr(.Cells(ii, .Columns("전화번호").Index).Value))
                Dim Kwange As String = Trim(CStr(.Cells(ii, .Columns("관계").Index).Value))

                ' A stored row is deleted when the Delete key hid it or its name was cleared, and
                ' a new row with an empty name is skipped. Example: stored A hidden, stored B, new
                ' C gives DELETE A, B with seq 1 and C with seq 2.
                If auto > 0 AndAlso (Not .Rows(ii).Visible Or Name = "") Then
                    SQL.Add(String.Format("DELETE FROM bohojalist WHERE bo_auto = {0}", auto))
                ElseIf Name <> "" Then
                    iSeq += 1
                    Dim cmd = " INSERT bohojalist SET "
                    cmd += String.Format(" bo_auto = {0},", auto)
                    cmd += String.Format(" bo_chart = '{0}',", EscapeSql(Chart))
                    cmd += String.Format(" bo_seq = {0},", iSeq)
                    cmd += String.Format(" bo_name = '{0}',", EscapeSql(Name))
                    cmd += String.Format(" bo_tel = '{0}',", EscapeSql(Tel))
                    cmd += String.Format(" bo_kwange = '{0}' ", EscapeSql(Kwange))
                    ' When the insert collides with an existing key, only seq, name, tel and
                    ' relationship change. bo_chart is left as it was, and bo_sms is never
                    ' written.
                    cmd += " ON DUPLICATE KEY UPDATE "
                    cmd += " bo_seq = VALUES(bo_seq), "
                    cmd += " bo_name = VALUES(bo_name), "
                    cmd += " bo_tel = VALUES(bo_tel), "
                    cmd += " bo_kwange = VALUES(bo_kwange) "
                    SQL.Add(cmd)
                End If
            Next

            ' No call is made when no row produced a statement.
            If SQL.Count > 0 Then
                My_EXECUTE(myCon, Join(SQL.ToArray, ";"), WSREC.DBDir)
            End If
        End With

    End Sub

    ''' <summary>
    ''' Insert adds a blank row at the active position. Delete hides a stored row so BohojaSave can
    ''' issue its DELETE, then moves to the next visible row. An unsaved row is removed outright and
    ''' a blank row is appended to keep the row count.
    ''' </summary>
    Private Sub sprBohoja_KeyDown(sender As Object, e As KeyEventArgs) Handles sprBohoja.KeyDown

        With sprBohoja.Sheets(0)
            Dim rowNo As Integer = .ActiveRowIndex
            ' No active row means no action.
            If rowNo < 0 Then Exit Sub

            Select Case e.KeyCode
                Case Keys.Insert
                    .AddRows(rowNo, 1)
                Case Keys.Delete
                    Dim auto As Integer = If(TypeOf .Cells(rowNo, 0).Tag Is bohojaRecord, DirectCast(.Cells(rowNo, 0).Tag, bohojaRecord).Auto, 0)
                    If auto > 0 Then
                        .Rows(rowNo).Visible = False
                        For kk As Integer = rowNo + 1 To .RowCount - 1
                            If Not .Rows(kk).Visible Then Continue For
                            .SetActiveCell(kk, .ActiveColumnIndex)
                            Exit For
                        Next
                    Else
                        .RemoveRows(rowNo, 1)
                        .RowCount += 1
                    End If
            End Select

        End With
    End Sub
#End Region

    ''' <summary>
    ''' Returns an empty string for Nothing so callers can concatenate without checks. Otherwise
    ''' MySqlHelper.EscapeString escapes quotes and backslashes for use inside single-quoted
    ''' literals.
    ''' </summary>
    Private Shared Function EscapeSql(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(value)
    End Function

End Class
