' Declares the designer half of a DotNetBar OfficeForm: the controls it hosts, two
' yuhyungConvRecord fields, a public user record, the constructor and the Dispose cleanup. The
' controls come in two mirrored sets whose names end in _B and _A (check boxes, combo boxes and
' labels), alongside grpBefore and grpAfter group panels, date inputs, chart and name text boxes,
' two progress bars and several command buttons. The constructor must call InitializeComponent
' before any of these fields hold a control.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmYuhyungConv
    Inherits DevComponents.DotNetBar.OfficeForm

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets Handles clauses elsewhere in this partial class attach to these
    ''' controls; assigning a new instance to a field moves those handlers to the new control.
    ''' </summary>
    Friend WithEvents pnlTitle As DevComponents.DotNetBar.PanelEx
    Friend WithEvents cmdChange As DevComponents.DotNetBar.ButtonX
    Friend WithEvents cmdRefundList As DevComponents.DotNetBar.ButtonX
    Friend WithEvents cmdRefund As DevComponents.DotNetBar.ButtonX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents pnlBody As DevComponents.DotNetBar.PanelEx
    Friend WithEvents grpAfter As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents grpBefore As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents pnlGubun As System.Windows.Forms.Panel
    Friend WithEvents optChungData As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents optJinryoData As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chkAdd As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents Bar As DevComponents.DotNetBar.Controls.ProgressBarX
    Friend WithEvents Bar1 As DevComponents.DotNetBar.Controls.ProgressBarX
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents optWe_B As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents optIb_B As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents cmbJinchal_B As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents LabelX10 As DevComponents.DotNetBar.LabelX
    Friend WithEvents cmbSaup_B As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents LabelX7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents cmbYuhyung_A As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents optWe_A As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents optIb_A As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents LabelX9 As DevComponents.DotNetBar.LabelX
    Friend WithEvents cmbJinchal_A As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents LabelX11 As DevComponents.DotNetBar.LabelX
    Friend WithEvents cmbSaup_A As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents LabelX12 As DevComponents.DotNetBar.LabelX
    Friend WithEvents cmbYuhyung_B As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents cmdExit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents LabelX14 As DevComponents.DotNetBar.LabelX
    Friend WithEvents dtpSymd As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents dtpEymd As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents cmdInjuk As DevComponents.DotNetBar.ButtonX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtSuname As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX20 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtChart As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents optHanbang As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents optYangbang As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents pnlInfo As DevComponents.DotNetBar.PanelEx
    Friend WithEvents grpInfo As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents lblInfo As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblInfor As DevComponents.DotNetBar.LabelX

    ''' <summary>
    ''' Nothing here assigns these two fields, so they keep their default value until other code
    ''' sets them.
    ''' </summary>
    Private _beforeRecord As yuhyungConvRecord
    Private _afterRecord As yuhyungConvRecord
    ''' <summary>
    ''' Public, so a caller can set yusrR after constructing the form and before using it.
    ''' </summary>
    Public yusrR As pelnodexVarSetup.clsVarSetup.userRecord

    ''' <summary>
    ''' Until InitializeComponent runs, every WithEvents field above is Nothing, so no control may
    ''' be touched before this call.
    ''' </summary>
    Public Sub New()
        ' 이 호출은 디자이너에 필요합니다.
        InitializeComponent()
    End Sub

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base OfficeForm disposal still runs if disposing the
        ' component container throws.
        Try
            ' components stays Nothing when no component needed a container. When disposing is
            ' False the call comes from the finalizer, and other managed objects must not be
            ' touched then.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
