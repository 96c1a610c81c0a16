' Declares the controls and form-level state of a DevExpress XtraForm marked as
' designer-generated; it holds no logic, so event handling and use of these fields live in other
' parts of the partial class.
Imports pelnodexCalculateStructure.clsCalculateStructure
Imports pelnodexModCommon.clsCommon
Imports DevComponents.Editors
Imports ConvenientLib.clsUtil
Imports pelnodexModels.Ib.Push

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class AdmissionForm
    Inherits DevExpress.XtraEditors.XtraForm

    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets procedures elsewhere in the class attach to these controls' events through
    ''' Handles clauses.
    ''' </summary>
    Friend WithEvents txtItChamgo As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtJungIlsu As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents cmbSjGubun As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents txtIlsu As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents Splitter4 As Splitter
    Friend WithEvents Panel5 As Panel
    Friend WithEvents sprChung As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprChung_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents LabelX34 As DevComponents.DotNetBar.LabelX
    Friend WithEvents cmbIbYuhyung2 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents LabelX35 As DevComponents.DotNetBar.LabelX
    Friend WithEvents cmbIntroducer As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents chkDeath As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents cmbResult As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btn퇴원환자데이터정리 As DevComponents.DotNetBar.ButtonItem

    ''' <summary>
    ''' Public, so code outside the form can set or read it; it starts as Nothing.
    ''' </summary>
    Public sIbYmd As String
    Dim setupNhic As String
    Dim setupSafe As String
    ''' <summary>
    ''' Unassigned Boolean fields start as False.
    ''' </summary>
    Dim FormLoadChk As Boolean
    ''' <summary>
    ''' Dim at class level makes this field Private, as with the other Dim fields.
    ''' </summary>
    Dim _billingRecord As itRecord
    ''' <summary>
    ''' Friend makes this field reachable from anywhere in the same assembly.
    ''' </summary>
    Friend CurrentUser As pelnodexVarSetup.clsVarSetup.userRecord

End Class
