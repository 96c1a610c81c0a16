''' <summary>
''' Centers the form on the first screen's working area once, when the form loads.
''' </summary>
Public Class FrmSplash
    Private Sub FrmSplash_Load(sender As Object, e As EventArgs) Handles Me.Load
        '화면정중앙
        Me.Top = CInt((Screen.AllScreens(0).WorkingArea.Height - Me.Height) / 2)
        Me.Left = CInt((Screen.AllScreens(0).WorkingArea.Width - Me.Width) / 2)
    End Sub

End Class
