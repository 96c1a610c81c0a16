' Declares, for this form's designer-generated partial class, its controls (two date inputs, a
' progress bar, a menu button item, a spreadsheet with a sheet view, a check box, two combo boxes
' and labels) and fields for the current user and record data. Because the controls are declared
' WithEvents, handlers elsewhere in the class can attach to them through Handles clauses.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model

Imports pelnodexClass
Imports pelnodexCalculateStructure.clsCalculateStructure
Imports CommonLibrary.clsCommMod.CommFunctions
Imports CommonLibrary.clsCommMod.ComProcedures
Imports VB = Microsoft.VisualBasic
Imports pelnodexParmNameType

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmChungit
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents dtpIbYmd As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents Bar As DevComponents.DotNetBar.Controls.ProgressBarX
    Friend WithEvents mnuYongsu As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents dtpFymd As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents UserResizeControl1 As UserResizeControl.UserResizeControl
    Friend WithEvents sprChung As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprChung_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents chkDeath As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents cmbIbYuhyung2 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents cmbResult As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl

    '청구 화면 관련
    Friend CurrentUser As pelnodexVarSetup.clsVarSetup.userRecord

    ''' <summary>
    ''' Dim at class level makes these fields Private, the same access that Total declares
    ''' explicitly.
    ''' </summary>
    Dim ItInfo As Itdata
    Private Total As TotalCnt
    Dim CurrentInpatient As itRecord

End Class
