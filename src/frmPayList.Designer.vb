<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPayList
    Inherits DevComponents.DotNetBar.OfficeForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label1 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents dtpYmd As DateTimePicker
    Friend WithEvents Label2 As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents dtpEymd As DateTimePicker
    Friend WithEvents dtpSymd As DateTimePicker
    Friend WithEvents txtSuname As TextBox
    Friend WithEvents optAll As RadioButton
    Friend WithEvents optWe As RadioButton
    Friend WithEvents optIb As RadioButton
    Friend WithEvents txtDaepyo As TextBox
    Friend WithEvents txtTel As TextBox
    Friend WithEvents txtSangho As TextBox
    Friend WithEvents txtSaupNO As TextBox
    Friend WithEvents txtJumin As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents cmbSaup As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Spr As FarPoint.Win.Spread.FpSpread
    Friend WithEvents Spr_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprPayList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents SheetView1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Label14 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents lblChong As TextBox
    Friend WithEvents lblChung As TextBox
    Friend WithEvents lblBBon As TextBox
    Friend WithEvents lblAll100 As TextBox
    Friend WithEvents lblBigup As TextBox
    Friend WithEvents lblBon As TextBox
    Friend WithEvents lblCard As TextBox
    Friend WithEvents lblCashyong As TextBox
    Friend WithEvents lblCash As TextBox
    Friend WithEvents LblDcKumak As TextBox
    Friend WithEvents Panel5 As Panel
    Friend WithEvents Label13 As Label
    Friend WithEvents cmdPrint As DevComponents.DotNetBar.ButtonX
    Friend WithEvents cmdStart As DevComponents.DotNetBar.ButtonX
    Friend WithEvents cmdExit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents cmdCancel As DevComponents.DotNetBar.ButtonX
    Friend WithEvents cmdPrintSet As DevComponents.DotNetBar.ButtonX
    Friend WithEvents cmdPreview As DevComponents.DotNetBar.ButtonX
    Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents cmdFind As DevComponents.DotNetBar.ButtonX
    Friend WithEvents StyleManager2 As DevComponents.DotNetBar.StyleManager
    Public jusrR As pelnodexVarSetup.clsVarSetup.userRecord
    Friend WithEvents cmbYear As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents Label16 As Label
    Friend WithEvents chkSaupNum As RadioButton
    Friend WithEvents chkSaupCode As RadioButton
    Friend WithEvents chkVAT As CheckBox
    Friend WithEvents chkSn As CheckBox
    Friend WithEvents chkAllYuhyung As CheckBox
    Friend WithEvents chkIng As CheckBox
    Friend WithEvents chkMisu As CheckBox
    Dim pList As PayList
    Dim PrintSetting As System.Drawing.Printing.PrinterSettings
End Class
