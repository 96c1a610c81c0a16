' Designer-generated partial class for a Windows form that declares its controls. The controls
' include date pickers for a term, a combo box, a progress bar and a memo box. Two mirrored
' groups, "old" on the left and "new" on the right, each have a chart text box, a name text box
' and a seek button. A drop-down button, a popup menu with a log item, and a bar manager with its
' dock areas complete the layout.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmChartExchange
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent creates the controls, so the WithEvents fields below stay Nothing until
    ''' this call has run.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The components container is released only on an explicit Dispose call (disposing
            ' True), and only if the designer created one.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base form is disposed even if releasing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets other members of this partial class attach handlers to these controls with
    ''' Handles clauses.
    ''' </summary>
    Friend WithEvents pnlTop As DevExpress.XtraEditors.PanelControl
    Friend WithEvents pnlBottom As DevExpress.XtraEditors.PanelControl
    Friend WithEvents btnExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents EndDatePicker As DateTimePicker
    Friend WithEvents StartDatePicker As DateTimePicker
    Friend WithEvents lblTerm As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmbSaup As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents lblSaup As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Bar As DevExpress.XtraEditors.ProgressBarControl
    Friend WithEvents pnlBottom2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents pnlRight As DevExpress.XtraEditors.PanelControl
    Friend WithEvents grpNew As DevExpress.XtraEditors.GroupControl
    Friend WithEvents txtNName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents btnNSeek As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtNChart As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents pnlLeft As DevExpress.XtraEditors.PanelControl
    Friend WithEvents grpOld As DevExpress.XtraEditors.GroupControl
    Friend WithEvents txtOName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents btnOSeek As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtOChart As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents mmeInfo As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents btnSeek As DevExpress.XtraEditors.DropDownButton
    Friend WithEvents mnuMenu As DevExpress.XtraBars.PopupMenu
    Friend WithEvents btnLog As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' Manages the bar items and popup menu, and owns the four dock controls declared after it.
    ''' </summary>
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl

    ''' <summary>
    ''' Unlike the controls, this field is not WithEvents, so Handles clauses cannot attach to it.
    ''' </summary>
    Friend musrR As pelnodexVarSetup.clsVarSetup.userRecord
End Class
