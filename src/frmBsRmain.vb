' Holds the designer-side half of an OfficeForm: control fields for panels, labels, combo boxes, a
' checked list, a progress bar, picture boxes and a five-sheet spread grid, plus a user record and
' printer settings. The constructor runs InitializeComponent, and the control fields are only
' usable after it. Dispose releases the shared components container before handing off to the base
' form.
Imports pelnodexModels.ObjectModels
Imports pelnodexModels.DataModels
Imports System.Data.SqlClient
Imports pelnodexModCommon
Imports pelnodexModCommon.DataBaseConn
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.DrawingSpace
Imports DevComponents.DotNetBar
Imports pelnodexCalculateStructure.clsStructureCal

Imports pelnodexControls.clsControls.ucStrBs
Imports pelnodexControls.clsControls.ucRenConfirm
Imports pelnodexControls.clsControls.ucReNewanConFirm
Imports pelnodexControls.clsControls.ucRuleConfirm
Imports pelnodexDrawPrint

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmBsRmain
    Inherits DevComponents.DotNetBar.OfficeForm

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets Handles clauses elsewhere in the class bind to these controls, and
    ''' each field stays Nothing until InitializeComponent assigns it.
    ''' </summary>
    Friend WithEvents pnlTop As DevComponents.DotNetBar.PanelEx
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents cmbSearchWay As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents cmbSearchGubun As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents pnlRight As DevComponents.DotNetBar.PanelEx
    Friend WithEvents pnlMain As DevComponents.DotNetBar.PanelEx
    Friend WithEvents pnlBottom As DevComponents.DotNetBar.PanelEx
    Friend WithEvents clbBox As System.Windows.Forms.CheckedListBox
    Friend WithEvents chkAll As DevComponents.DotNetBar.Controls.CheckBoxX
    ''' <summary>
    ''' The sheet fields declared after this grid are held separately so code can address each sheet
    ''' directly.
    ''' </summary>
    Friend WithEvents sprBs As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprBs_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents lblsprTitle As System.Windows.Forms.Label
    Friend WithEvents cmbbsGubun As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents sprBs_Sheet2 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprBs_Sheet3 As FarPoint.Win.Spread.SheetView
    Friend WithEvents ProBar As DevComponents.DotNetBar.Controls.ProgressBarX
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PB_1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents sprBs_Sheet4 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprBs_Sheet5 As FarPoint.Win.Spread.SheetView

    ''' <summary>
    ''' Nothing in this file assigns it, so it stays Nothing until the opener sets it.
    ''' </summary>
    Public mUsrR As pelnodexVarSetup.clsVarSetup.userRecord  '매 폼마다 사용자 정보 전달해줘야 함.
    ''' <summary>
    ''' Declared with Dim at class level, so it is private, and it stays Nothing until assigned.
    ''' </summary>
    Dim PrintSetting As System.Drawing.Printing.PrinterSettings

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the container throws.
        Try
            ' The container is released only on an explicit Dispose call, not from finalization,
            ' and only if it was ever created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
