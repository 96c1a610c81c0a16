' Supplies the form's guardian subquery, resident-number display, and logout logging on close;
' DischargedCheck picks whether DischargeUser or ResidentUser is the active user.
Imports pelnodexModCommon

Partial Public Class FrmRenraTia
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Returns the guardian row with the lowest bo_seq as one "tel|kwange|name" string, with NULLs
    ''' turned into empty text; ChartColumn is inserted into the SQL verbatim.
    ''' </summary>
    Friend Shared ReadOnly Property bohojaQuery(ChartColumn As String, Optional [Alias] As String = "bohodata")
        Get
            Return String.Format("(SELECT CONCAT(IFNULL(bo_tel, ''), '|', IFNULL(bo_kwange, ''), '|', IFNULL(bo_name, '')) FROM bohojalist WHERE bo_chart = {0} ORDER BY bo_seq LIMIT 1) {1}", ChartColumn, [Alias])
        End Get
    End Property
    Private ReadOnly Property getJuminText(jumin As String) As String
        Get
            Dim usrR = If(DischargedCheck.Checked = False, ResidentUser, DischargeUser)
            ' Part "9" shows the full number; otherwise only the first seven characters are kept,
            ' so the rest of the pattern is masked.
            getJuminText = If(usrR.Part = "9", sFormat(jumin?.Trim(), "000000-0000000"), sFormat(Strings.Left(jumin, 7)?.Trim(), "000000-0******"))
        End Get
    End Property
    Private ReadOnly Property Year() As String
        Get
            Return dtpYear.Value.ToString("yyyy")
        End Get
    End Property
    ''' <summary>
    ''' Closes the login record of the user matching the checkbox, only when its plogAuto is
    ''' positive.
    ''' </summary>
    Private Sub FrmRenraTia_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        If DischargedCheck.Checked Then
            If DischargeUser.plogAuto > 0 Then modCommon.LoginLogInsert_Out(CInt(DischargeUser.plogAuto))
        Else
            If ResidentUser.plogAuto > 0 Then modCommon.LoginLogInsert_Out(CInt(ResidentUser.plogAuto))
        End If
        Me.Dispose()
    End Sub
End Class
