Imports DevComponents.DotNetBar
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmByungsil
    Inherits DevComponents.DotNetBar.OfficeForm

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cmdExcel As DevComponents.DotNetBar.ButtonX
    Friend WithEvents cmdPrint As DevComponents.DotNetBar.ButtonX
    Friend WithEvents cmdExit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents lblNum As DevComponents.DotNetBar.LabelX
    Friend WithEvents mnuSub As ContextMenuStrip
    Friend WithEvents 병실변경하기 As ToolStripMenuItem
    Friend WithEvents 진료실변경하기 As ToolStripMenuItem
    Friend WithEvents Name지출력 As ToolStripMenuItem
    Friend WithEvents sdlgExcel As SaveFileDialog
    Friend WithEvents pnlTop As DevComponents.DotNetBar.PanelEx
    Friend WithEvents btnSetting As DevComponents.DotNetBar.ButtonX
    Friend WithEvents cmbJinchal As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents cmbWard As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents btnPreview As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnBsOpRate As DevComponents.DotNetBar.ButtonX
    Friend WithEvents tabList As DevComponents.DotNetBar.TabControl
    Friend WithEvents TabControlPanel1 As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents pnlColSetting As Panel
    Friend WithEvents flpnlPrintGu As FlowLayoutPanel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents btnPGsave As DevComponents.DotNetBar.ButtonX
    Friend WithEvents chkPG_chkAll As CheckBox
    Friend WithEvents pnlSetting As Panel
    Friend WithEvents iiDefaultHeight As DevComponents.Editors.IntegerInput
    Friend WithEvents Label1 As Label
    Friend WithEvents btnSizeClear As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnSizeSave As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ResultSheet As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprIt_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Panel1 As Panel
    Friend WithEvents btnColSetting As Button
    Friend WithEvents LabelX1 As LabelX
    Friend WithEvents LabelX2 As LabelX
    Friend WithEvents txtSuname As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtChart As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents TodayDischargeCheck As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chkBlank As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents TabItem1 As DevComponents.DotNetBar.TabItem
    Friend WithEvents TabControlPanel2 As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents sprShort As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprShort_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents TabItem2 As DevComponents.DotNetBar.TabItem
    Friend WithEvents Bar As DevComponents.DotNetBar.Controls.ProgressBarX
    Friend WithEvents cmbFontSize As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents LabelX3 As LabelX
    Friend WithEvents TabControlPanel4 As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents sprShort3 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprShort3_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents pnlS3_top As PanelEx
    Friend WithEvents LabelX7 As LabelX
    Friend WithEvents txt_s3Suname As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents TabItem4 As DevComponents.DotNetBar.TabItem
    Friend WithEvents LabelX8 As LabelX
    Friend WithEvents cmbColumn As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents iiMaesu As DevComponents.Editors.IntegerInput
    Friend WithEvents LabelX6 As LabelX
    Friend WithEvents chkLandscape As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents cmbDong As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents cmbAlign As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents LabelX10 As LabelX
    Friend WithEvents 외출외박등록 As ToolStripMenuItem
    Friend WithEvents 외출외박리스트 As ToolStripMenuItem
    Friend WithEvents chkPrintColor As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkPrintBlack As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents Label2 As Label
    Friend WithEvents chkPrintLastCell As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents pnlShortMain As DevExpress.XtraEditors.PanelControl
    Friend WithEvents pnlShortTop As DevExpress.XtraEditors.PanelControl
    Friend WithEvents chkTeToday As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chkTeTodayLong As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chkTeTodayShort3 As DevComponents.DotNetBar.Controls.CheckBoxX

    Private reSave As Boolean
    Private _isLoaded As Boolean
    Friend CurrentUser As pelnodexVarSetup.clsVarSetup.userRecord
    Private tabCheck As Integer
End Class
