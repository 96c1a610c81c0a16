' Designer-declared part of a form that combines DotNetBar inputs and buttons with two FarPoint
' Spread grids, each placed on its own tab of a SuperTabControl. The fields hold two date inputs,
' text boxes, combo boxes, check boxes grouped on panels, command buttons and a progress bar.
' Dispose releases the designer's component container before the base form is torn down. The
' fields are Friend and WithEvents, so code in the other part of this partial class can attach
' Handles clauses to them.
Option Strict Off
Option Explicit On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmCodeConv
    Inherits DevComponents.DotNetBar.OfficeForm

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block ensures the base form's Dispose still runs when disposing the
        ' container throws, so the base form's own resources are still released.
        Try
            ' The container is disposed only on an explicit Dispose call (disposing True). On the
            ' finalizer path (False), or when no container was created, it is left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents binds Handles-declared methods to whichever control the field currently holds, so
    ''' assigning a new control rebinds those handlers.
    ''' </summary>
    Friend WithEvents Bar As DevComponents.DotNetBar.Controls.ProgressBarX
    Friend WithEvents pnlTitle As DevComponents.DotNetBar.PanelEx
    Friend WithEvents cmdExit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents cmdChange As DevComponents.DotNetBar.ButtonX
    Friend WithEvents cmdPrint As DevComponents.DotNetBar.ButtonX
    Friend WithEvents cmdCancel As DevComponents.DotNetBar.ButtonX
    Friend WithEvents pnlBody As DevComponents.DotNetBar.PanelEx
    Friend WithEvents cmdInjuk As DevComponents.DotNetBar.ButtonX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtSuname As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX20 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtChart As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents Panel3 As Panel
    Friend WithEvents optHanbang As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents optYangbang As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX14 As DevComponents.DotNetBar.LabelX
    Friend WithEvents dtpSymd As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents dtpEymd As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents pnlGubun As Panel
    Friend WithEvents optChungData As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents optJinryoData As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chkAll As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents tabCodeConv As DevComponents.DotNetBar.SuperTabControl
    Friend WithEvents SuperTabControlPanel1 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents stabiSk As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents stcpnlMemo As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents stabiYs As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents lblInfor As DevComponents.DotNetBar.LabelX
    ''' <summary>
    ''' Each FpSpread grid is paired with a SheetView field for its sheet, so code can reach cells
    ''' through the sheet field directly.
    ''' </summary>
    Friend WithEvents sprSk As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprSk_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprYs As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprYs_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents chkSutak As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents cmbSaup As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents LabelX7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents Panel1 As Panel
    Friend WithEvents optWe As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents optIb As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents cmbDpCode As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents txtIlto As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtYewe As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtGu As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents pnlInjuk As Panel
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents lblInfo As DevComponents.DotNetBar.LabelX

    ''' <summary>
    ''' Because this field is Public, code outside the form can set or read this record on a form
    ''' instance.
    ''' </summary>
    Public cusrR As pelnodexVarSetup.clsVarSetup.userRecord
End Class
