' Shows a reservation list and hands nearly every user action to a ReserveListController that is
' built with this form. After a cancel, change, visibility toggle or reason edit, the list is
' reloaded. The constructor applies the saved screen, font-size and cancelled-patient settings
' before the form is shown. The Load handler then sets loadChk, so handlers that save settings do
' nothing while those saved values are applied. Closing the form disposes the controller and then
' the form.
Imports pelnodexModCommon.modCommon
Imports pelnodexModComSpread.modComSpread
Imports welvaVik.Reservation.Controller

Public Class FrmReserveList
    ''' <summary>
    ''' This runs during field initialisation, before the constructor body, so the controller
    ''' already exists when the settings are loaded.
    ''' </summary>
    Friend ReadOnly ReserveController As New Reservation.Controller.ReserveListController(Me)
    Public Jiwonsil As String
    Private loadChk As Boolean

    Private Sub FrmReserveList_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        Me.ReserveController.Dispose()
        Me.Dispose()
    End Sub
    
    Public Sub New()
        Me.InitializeComponent()
        SpreadSetCursor(Me)
        ' loadChk is still False here, so change events raised while these settings are applied
        ' return early instead of saving them again or reloading the list.
        ReserveController.Setting.Load(ReserveListSetting.화면저장)
        ReserveController.Setting.Load(ReserveListSetting.fontSize)
        ReserveController.Setting.Load(ReserveListSetting.viewCancelPatient)
        ReserveController.SetSpreadFontSize()
    End Sub

    Private Sub FrmReserveList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ReserveController.SetTitle()
        loadChk = True
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub sprList_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprList.CellClick
        Call ReserveController.ShowContextMenuFromSpread(e)
    End Sub

    Private Sub 예약취소_Click(sender As Object, e As EventArgs) Handles 예약취소.Click
        ' The list is reloaded with the current gubun only when CancelYk returns True; otherwise
        ' it stays as shown.
        If ReserveController.CancelYk Then
            ReserveController.ListLoad(ReserveController.GetGubun)
        End If
    End Sub

    Private Sub 예약변경_Click(sender As Object, e As EventArgs) Handles 예약변경.Click
        If ReserveController.ChangeYk Then
            ReserveController.ListLoad(ReserveController.GetGubun)
        End If
    End Sub

    Private Sub 예약_Click(sender As Object, e As EventArgs) Handles 예약.Click
        ' A Tag of "header" opens the form through ShowYeyakForm; any other Tag value opens a new
        ' reservation form instead.
        If Me.예약.Tag = "header" Then
            ReserveController.ShowYeyakForm()
        Else
            ReserveController.showNewYeyakForm()
        End If
    End Sub
    
    Private Sub 검진예약_Click(sender As Object, e As EventArgs) Handles 검진예약.Click
        Ref.ChsMain.CallLoadReservation()
    End Sub
    
    Private Sub sprList_ComboCloseUp(sender As Object, e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprList.ComboCloseUp

        Dim backColor = sprList.Sheets(0).Rows(e.Row).BackColor
        ' Rows with the gray back colour (226, 226, 226) open nothing. For other rows, the form
        ' opens after a 100 ms delay.
        If Not backColor = System.Drawing.Color.FromArgb(226, 226, 226) Then
            Call Task.Delay(100).ContinueWith(
                Sub()
                    ' ContinueWith runs on a thread-pool thread, so Invoke moves the form call
                    ' back onto the UI thread.
                    Invoke(Sub()
                               Me.ReserveController.ShowYeyakFormWithSpreadCombo()
                           End Sub)
                End Sub
            )
        End If
    End Sub

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        If Me.chkLengthPrint.Checked Then
            ReserveController.Print(True)
        Else
            ReserveController.Print(False)
        End If
    End Sub

    Private Sub iiFontSize_ValueChanged(sender As Object, e As EventArgs) Handles iiFontSize.ValueChanged
        ' This returns while the constructor applies the saved font size, because loadChk is not
        ' set until Load.
        If Not Me.loadChk Then Return
        Me.ReserveController.Setting.Save(ReserveListSetting.fontSize)
        Me.ReserveController.SetFontSizeInSheetView()
    End Sub

    Private Sub chkCancelVisible_CheckedChanged(sender As Object, e As EventArgs) Handles chkCancelVisible.CheckedChanged
        If Not Me.loadChk Then Return
        
        ReserveController.ListLoad(ReserveController.GetGubun)
        ReserveController.SetVisibleCancelPatientControls()
        ReserveController.Setting.Save(ReserveListSetting.viewCancelPatient)
    End Sub

    Private Sub sprList_EditModeOff(sender As Object, e As EventArgs) Handles sprList.EditModeOff
        ' The edited reason is saved before the reload, so the refreshed list shows it.
        ReserveController.UpdateYeyakSayu()
        ReserveController.ListLoad(ReserveController.g_gubun)
    End Sub

    Private Sub btn화면저장_Click(sender As Object, e As EventArgs) Handles btn화면저장.Click
        ReserveController.Setting.Save(ReserveListSetting.화면저장)
        Msg("화면 저장되었습니다.", MessageBoxButtons.OK, 1, "")
    End Sub

    Private Sub btn화면초기화_Click(sender As Object, e As EventArgs) Handles btn화면초기화.Click
        ' Only the stored layout is reset; the message says it applies after reconnecting.
        ReserveController.Setting.Save(ReserveListSetting.화면초기화)
        Msg("화면 초기화되었습니다. 재 접속 후 적용됩니다.", MessageBoxButtons.OK, 1, "")
    End Sub

    Private Sub 새로예약_Click(sender As Object, e As EventArgs) Handles 새로예약.Click
        Me.ReserveController.showNewYeyakForm()
    End Sub
End Class
