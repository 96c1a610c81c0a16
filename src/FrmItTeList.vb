<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmItTeList
    Inherits DevComponents.DotNetBar.OfficeForm

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is always disposed, even if disposing the
        ' component container throws.
        Try
            ' Managed components are released only on an explicit Dispose call, not from the
            ' finalizer path where disposing is False.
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
    ''' Each control field uses WithEvents, so assigning a new instance to it detaches any
    ''' Handles-clause handlers from the old control and attaches them to the new one, and setting
    ''' the field to Nothing unhooks them.
    ''' </summary>
    Friend WithEvents pnlSelect2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelX15 As DevComponents.DotNetBar.LabelX
    Friend WithEvents dtpYm As DevComponents.Editors.DateTimeAdv.DateTimeInput
    ''' <summary>
    ''' Every FpSpread here has its sheet held in a separate SheetView field, so a sheet can be
    ''' referenced through its own field rather than through the spread's Sheets collection.
    ''' </summary>
    Friend WithEvents sprCust As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprCust_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents lblCustTitle As DevExpress.XtraEditors.LabelControl
    Friend WithEvents VirtualServerModeSource1 As DevExpress.Data.VirtualServerModeSource
    Friend WithEvents lblYearTitle As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblPrevTitle As DevExpress.XtraEditors.LabelControl
    ''' <summary>
    ''' pnlDisplay and pnlButton are standard WinForms Panel controls, unlike the DevExpress
    ''' PanelControl fields around them, so their properties and appearance settings follow the
    ''' WinForms Panel API.
    ''' </summary>
    Friend WithEvents pnlDisplay As Panel
    Friend WithEvents sprPrint As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprPrint_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprYear As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprYear_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprPrev As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprPrev_Sheet1 As FarPoint.Win.Spread.SheetView
    ''' <summary>
    ''' sprPrint is the only spread with two sheet fields, Sheet1 and Sheet2, so code that switches,
    ''' fills or clears its sheets has to account for both.
    ''' </summary>
    Friend WithEvents sprPrint_Sheet2 As FarPoint.Win.Spread.SheetView
    Friend WithEvents pnlCenter As DevExpress.XtraEditors.PanelControl
    Friend WithEvents pnlFill As DevExpress.XtraEditors.PanelControl
    Friend WithEvents pnlBottom As DevExpress.XtraEditors.PanelControl
    Friend WithEvents pnlCenter1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents spltRight1 As DevExpress.XtraEditors.SplitterControl
    Friend WithEvents pnlRight1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents spltLeft1 As DevExpress.XtraEditors.SplitterControl
    Friend WithEvents pnlLeft1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents pnlButton As Panel
    Friend WithEvents pnlLeft2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents pnlCenter2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents spltRight2 As DevExpress.XtraEditors.SplitterControl
    Friend WithEvents pnlRight2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents spltLeft2 As DevExpress.XtraEditors.SplitterControl
    Friend WithEvents LabelX16 As DevComponents.DotNetBar.LabelX
    Friend WithEvents cmbWard As DevComponents.DotNetBar.Controls.ComboBoxEx
    ''' <summary>
    ''' The identifier contains Hangul characters, so every reference must match it exactly and the
    ''' source files must stay saved in an encoding that preserves them.
    ''' </summary>
    Friend WithEvents chk퇴원일수포함 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chkYuhyungChange As DevComponents.DotNetBar.Controls.CheckBoxX

End Class
