' Designer-side half of a DotNetBar office-style form that declares its grid, button, label,
' checkbox, combo, date and panel controls as WithEvents fields, so event handlers elsewhere in
' the class can attach to them with Handles clauses. The constructor calls InitializeComponent,
' which creates those controls and places them in the window. Dispose releases the designer's
' component container before letting the base form tear down the window. The form also carries a
' load flag, its own second form instance and two user records.
Imports pelnodexModels

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmRenraTia
    Inherits DevComponents.DotNetBar.OfficeForm

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if releasing the component container throws,
        ' so the window handle and child controls are still freed.
        Try
            ' When disposing is False the call comes from the finalizer, and managed objects must
            ' not be touched then. The container stays Nothing when the designer added no
            ' components that need one.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base class disposes the child controls in its Controls collection, so the
            ' control fields below need no separate cleanup here.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each WithEvents field is Nothing until InitializeComponent assigns it. Assigning a new
    ''' control to one moves its Handles-bound event handlers to the new object.
    ''' </summary>
    Friend WithEvents sprList3_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprList2 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprList2_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprList1 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprList1_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents cmdExcel As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Bar As DevComponents.DotNetBar.Controls.ProgressBarX
    Friend WithEvents chkExcel2003 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents lblBohum As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblBoho As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblIlban As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblJabo As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblSanjae As DevComponents.DotNetBar.LabelX
    Friend WithEvents Percent100Label As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtSuname As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtChart As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents sdlgExcel As System.Windows.Forms.SaveFileDialog
    Friend WithEvents sprList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprList_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents chkJabo As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents cdlgPrint As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents DischargedCheck As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chkJuso As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents cmbWard As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents TabControlPanel6 As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents TabItem6 As DevComponents.DotNetBar.TabItem
    Friend WithEvents pnlBDlist As DevComponents.DotNetBar.PanelEx
    Friend WithEvents cmbBungi As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents chkIbYuhyung As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chkJumin As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents grpWardCount As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents chkTerm As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents dtpQEymd As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents dtpQSymd As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents LabelX20 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX19 As DevComponents.DotNetBar.LabelX
    Friend WithEvents pnlTop As DevComponents.DotNetBar.PanelEx
    Friend WithEvents pnlTop2 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents pnlTop3 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents pnlCenter As DevComponents.DotNetBar.PanelEx
    Friend WithEvents dayRangeCtrl As DayRangeToColor
    Friend WithEvents StackPanel1 As DevExpress.Utils.Layout.StackPanel
    Friend WithEvents cmdStart As DevComponents.DotNetBar.ButtonX
    Friend WithEvents chkYuhyungChange As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents cmbBohun As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents lblBohun As DevComponents.DotNetBar.LabelX
    ''' <summary>
    ''' Unlike the DotNetBar DateTimeInput fields above, this is a plain Windows Forms
    ''' DateTimePicker, so its properties and events follow that class.
    ''' </summary>
    Friend WithEvents dtpYear As DateTimePicker

    Private FormLoadChk As Boolean = False
    ''' <summary>
    ''' The field shares its name with its type, and a bare FrmBDList inside this class means this
    ''' field. The initializer runs before the constructor body, so this second form is created
    ''' before InitializeComponent builds this window's controls, and each FrmRenraTia gets its own
    ''' instance.
    ''' </summary>
    Private FrmBDList As FrmBDList = New FrmBDList()

    ''' <summary>
    ''' Both records start as Nothing, so any code that reads them must cope with Nothing until
    ''' something in the same assembly assigns them.
    ''' </summary>
    Friend ResidentUser As pelnodexVarSetup.clsVarSetup.userRecord = Nothing
    Friend DischargeUser As pelnodexVarSetup.clsVarSetup.userRecord = Nothing

    ''' <summary>
    ''' The controls exist only after InitializeComponent returns, so any setup added to this
    ''' constructor must come after that call.
    ''' </summary>
    Public Sub New()
        ' 이 호출은 디자이너에 필요합니다.
        InitializeComponent()
    End Sub

End Class
