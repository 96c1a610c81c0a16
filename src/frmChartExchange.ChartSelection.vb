' A Windows form that moves a patient's records from an old chart number to a new one.
' firstSetting fills the business combo and can preload the old chart. The seek buttons and the
' Enter key load either chart through chartDisplay, which fills the text boxes and keeps each
' chart's decrypted resident number in the chart box's Tag. btnSeek then checks the inputs with
' selRecordSetting and calls dataBaseSeek. Only if both pass does it run the two moving routines
' and write one row to chartmovinglog.
Imports pelnodexModCommon
Imports pelnodexModComSpread
Imports MySql.Data.MySqlClient

Partial Public Class frmChartExchange
    Inherits System.Windows.Forms.Form

    Public Function firstSetting(ByVal sChart As String, ByVal sSaup As String) As Boolean

        ' Called with the same cs2002log and chartmovinglog names that cmlTableInsert later writes
        ' to.
        modCommon.TableCreate(myCon, "", "cs2002log", "chartmovinglog")

        ' If the doctor table has no business numbers, setup fails before any chart is loaded.
        If saupComboSet(cmbSaup) = False Then
            Return False
        End If

        SpreadSetCursor(Me)

        If Trim(sChart) <> "" Then
            chartDisplay(sChart, False)
        End If

        If Trim(sSaup) <> "" Then
            ' This runs after the combo is filled, so a passed business number replaces the
            ' default first item.
            csCombo.SelectedValue(cmbSaup, 0) = sSaup
        End If

        Return True
    End Function

    Private Function saupComboSet(ByVal cmbSaup As DevComponents.DotNetBar.Controls.ComboBoxEx) As Boolean

        cmbSaup.Items.Clear()

        Dim sSql As String = " SELECT DISTINCT doctor_saup FROM doctor
                ORDER BY doctor_saup ASC "

        Dim dt As DataTable = My_SELECT(myCon, sSql, WSREC.DBDir)

        ' Returning False here makes firstSetting return False too.
        If dt.Rows.Count < 1 Then
            dt.Dispose()
            dt = Nothing

            Return False
        End If

        Dim sRtn As String
        For Each dr As DataRow In dt.Rows
            sRtn = Trim(dr("doctor_saup") & "")
            ItemsAdd(cmbSaup, sRtn & " 사업자", sRtn)
        Next
        dt.Dispose()
        dt = Nothing
        ' Selects the first, lowest business number, because the query sorts ascending.
        cmbSaup.Text = cmbSaup.Items(0).ToString

        Return True
    End Function
    Private Function chartDisplay(ByVal sChart As String, Optional ByVal isNew As Boolean = False) As Boolean

        Dim ty As WjModel = WjData.GetModel(sChart, " wj_chart, wj_suname, " & Decryptsql("wj_jumin", "wj_jumin") & ", wj_fymd, wj_lymd, wj_enctype ",
            " AND wj_chart = '" & MySqlHelper.EscapeString(sChart & "") & "' ", False)

        ' An unknown chart number leaves ty.chart empty, so the caller can blank the text box.
        If Trim(ty.chart) = "" Then
            Msg("등록된 차트번호가 없습니다.!!", MessageBoxButtons.OK, 1, "")
            Return False
        End If

        If isNew Then
            txtNChart.Text = ty.chart
            ' The decrypted resident number is kept in Tag so that selRecordSetting can compare
            ' both charts' numbers.
            txtNChart.Tag = DecryptValue(ty.jumin, ty.enctype)
            txtNName.Text = ty.suname
        Else
            txtOChart.Text = ty.chart
            txtOChart.Tag = DecryptValue(ty.jumin, ty.enctype)
            txtOName.Text = ty.suname

            ' Only the old chart sets the date range. A yyyyMMdd value is shown as yyyy-MM-dd; an
            ' empty value becomes 0000-00-00, which is not a date, so today is used instead.
            Dim sFymd As String = ty.fymd
            If Not IsDate(Format(Val(sFymd), "0000-00-00")) Then sFymd = Format(Now(), "yyyyMMdd")
            Dim sLymd As String = ty.lymd
            If Not IsDate(Format(Val(sLymd), "0000-00-00")) Then sLymd = Format(Now(), "yyyyMMdd")

            StartDatePicker.Value = Format(Val(sFymd), "0000-00-00")
            EndDatePicker.Value = Format(Val(sLymd), "0000-00-00")
        End If

        Return True

    End Function

    Private Sub btnOSeek_Click(sender As Object, e As EventArgs) Handles btnOSeek.Click, btnNSeek.Click
        ' The button whose Tag is 후 (after) fills the new-chart fields, and the other button fills
        ' the old-chart fields.
        Dim isNew As Boolean = IIf(Trim(sender.tag) = "후", True, False)

        Dim sSelect As String = ""
        DllReflection("pelnodexSeek.dll", "clsSeek").InjukSearch(WSREC, myCon, "수진자명", sSelect)

        If Trim(sSelect) = "" Then Exit Sub

        ' The first 8 characters of the search result are taken as the chart number.
        Dim sChart As String = Microsoft.VisualBasic.Left(sSelect, 8)

        chartDisplay(sChart, isNew)
    End Sub

    Private Sub txtOChart_KeyDown(sender As Object, e As KeyEventArgs) Handles txtOChart.KeyDown, txtNChart.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                Dim isNew As Boolean = IIf(UCase(sender.name) = "TXTNCHART", True, False)
                Dim sChart As String = Trim(sender.Text)
                If Trim(sChart) = "" Then Exit Sub
                If IsNumeric(sChart) Then
                    ' A numeric entry is zero-padded to 8 digits, so 123 becomes 00000123, and the
                    ' padded value is written back to the box.
                    sChart = Format(myVal(sChart), "00000000")
                    sender.Text = sChart
                End If
                If chartDisplay(sChart, isNew) = False Then sender.Text = ""
        End Select
    End Sub

    Private Function selRecordSetting(ByRef selR As selectRecord) As Boolean

        selR.Saup = csCombo.SelectedValue(cmbSaup, 0)
        ' Val of an empty or non-numeric selection is 0, so it is rejected.
        If Val(selR.Saup) < 1 Then
            Msg("사업자를 확인하세요.!!", MessageBoxButtons.OK, 1, "")
            Return False
        End If

        selR.oChart = Trim(txtOChart.Text)
        If Trim(selR.oChart) = "" Then
            Msg("이동전 차트번호를 확인하세요.!!", MessageBoxButtons.OK, 1, "")
            Return False
        End If

        selR.oJumin = Trim(txtOChart.Tag)

        selR.oName = Trim(txtOName.Text)

        selR.nChart = Trim(txtNChart.Text)

        If Trim(selR.nChart) = "" Then
            Msg("이동후 차트번호를 확인하세요.!!", MessageBoxButtons.OK, 1, "")
            Return False
        End If

        selR.nJumin = Trim(txtNChart.Tag)

        selR.nName = Trim(txtNName.Text)

        ' Each check stops at the first failure, shows one message and returns False, so btnSeek
        ' moves nothing.
        If Trim(selR.oChart) = Trim(selR.nChart) Then
            Msg("같은 차트번호로는 이동 할 수 없습니다.!!", MessageBoxButtons.OK, 1, "")
            Return False
        End If

        selR.Symd = Format(StartDatePicker.Value, "yyyyMMdd")
        selR.Eymd = Format(EndDatePicker.Value, "yyyyMMdd")

        ' Both dates are yyyyMMdd strings, so comparing them as text gives the same order as
        ' comparing the dates.
        If Trim(selR.Symd) > Trim(selR.Eymd) Then
            Msg("시작일자가 종료일자 보다 큽니다.!!", MessageBoxButtons.OK, 1, "")
            Return False
        End If

        ' The name and the resident number must both match, so records can only move between two
        ' charts of the same person.
        If Trim(selR.oName) <> Trim(selR.nName) Then
            Msg("이동전 환자이름과 이동후 환자이름이 서로 다릅니다.!!", MessageBoxButtons.OK, 1, "")
            Return False
        End If

        If Trim(selR.oJumin) <> Trim(selR.nJumin) Then
            Msg("이동전 주민번호와 이동후 주민번호가 서로 다릅니다.!!", MessageBoxButtons.OK, 1, "")
            Return False
        End If

        Return True
    End Function

    Private Sub frmChartExchange_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' The form releases its resources as soon as it is closed.
        Me.Dispose()
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub cmlTableInsert(ByVal oChart As String, ByVal oName As String, ByVal nChart As String,
                               ByVal nName As String, ByVal movingLog As String)

        ' User ID, computer name, both charts and the moving log are escaped before they are built
        ' into the SQL. The five spare columns are stored as empty strings.
        Dim sSql As String = " REPLACE INTO chartmovinglog
            ( cml_auto, cml_logdate, cml_loguser, cml_logcomputer, cml_ochart, cml_oname, cml_nchart, cml_nname, cml_loginfo, 
              cml_etc1, cml_etc2, cml_etc3, cml_etc4, cml_etc5 )
            VALUES 
            ( NULL, DATE_FORMAT(now(),'%Y%m%d%H%i%s'), '" & MySqlHelper.EscapeString(musrR.ID & "") & "', '" & MySqlHelper.EscapeString(modCommon.COMNAME & "") & "', '" & MySqlHelper.EscapeString(oChart & "") & "', '" & MySqlHelper.EscapeString(oName & "") & "', '" & MySqlHelper.EscapeString(nChart & "") & "', '" & MySqlHelper.EscapeString(nName & "") & "', '" & MySqlHelper.EscapeString(movingLog & "") & "', 
              '', '', '', '', '' ) "

        My_EXECUTE(myCon, sSql, "cs2002log")

    End Sub

    Private Sub btnSeek_Click(sender As Object, e As EventArgs) Handles btnSeek.Click

        Dim selR As New selectRecord
        Dim dbR As dataBaseRecord() = Nothing

        ' Validation comes first, so dataBaseSeek runs only on a complete record with two
        ' different charts.
        If selRecordSetting(selR) = False Then
            Exit Sub
        End If

        ' When dataBaseSeek returns False, nothing is moved. Otherwise the dbR it leaves is passed
        ' on to databaseDataMoving.
        If dataBaseSeek(selR, dbR) = False Then
            Exit Sub
        End If

        '진료 데이타 옮기기
        jinryoDataMoving(selR)

        'DB 데이타 옮기기
        databaseDataMoving(selR, dbR)

        ' The log row is written only after both moving steps, together with the moving log held
        ' in selR.
        cmlTableInsert(selR.oChart, selR.oName, selR.nChart, selR.nName, selR.movingLog)

        Msg("차트번호 이동작업이 완료되었습니다.!!", MessageBoxButtons.OK, 1, "")

    End Sub

End Class
