' 차트번호 발번: shows the chart number that a new patient gets next, one above the highest numeric
' 8-digit chart number in the patient register (wj). Opened modeless by clsWonmu.balNumApp, which hands
' in the user at work as bnaUsrR.
Public Class FrmBalNumApp

    Public bnaUsrR As pelnodexVarSetup.clsVarSetup.userRecord

    Private Sub FrmBalNumApp_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Text = "차트번호 발번 [" & bnaUsrR.ID & "]"
        NumberSeek()
    End Sub

    Private Sub NumberSeek()
        txtNumber.Text = Format(myVal(DpQueryFirst(Of String)(myCon, "SELECT CAST(IFNULL(MAX(CAST(wj_chart AS UNSIGNED)), 0) AS CHAR) FROM wj WHERE wj_chart REGEXP '^[0-9]{8}$'", Nothing, WSREC.DBDir)) + 1, "00000000")
    End Sub

    Private Sub btnSeek_Click(sender As Object, e As EventArgs) Handles btnSeek.Click
        NumberSeek()
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Close()
    End Sub
End Class
