' Declares the designer-side fields of a partial form class: six spreadsheet sheet views, buttons,
' combo boxes, check boxes, radio buttons, link labels and a panel, plus private search and layout
' state. Option Strict On makes this file reject implicit narrowing conversions and late binding.
Option Strict On
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.SuperGrid
Imports FarPoint.Win.Spread
Imports pelnodexControls
Imports pelnodexControls.modCommon
Imports ConvenientLib

Imports ConvenientLib.JsonFile
Imports ConvenientLib.JsonFile.modDataIO

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class PaymentForm
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Typed as the IContainer interface, so any container implementation can be assigned; it stays
    ''' Nothing until code assigns it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared WithEvents, so event handlers anywhere in this partial class can attach to these
    ''' sheet views through Handles clauses.
    ''' </summary>
    Friend WithEvents SprSn_유형별수납현황 As FarPoint.Win.Spread.SheetView
    Friend WithEvents SprSn_미수발생일별 As FarPoint.Win.Spread.SheetView
    Friend WithEvents SprSn_미수수납일별 As FarPoint.Win.Spread.SheetView
    Friend WithEvents SprSn_현미수금 As FarPoint.Win.Spread.SheetView
    Friend WithEvents SprSn_사유별 As FarPoint.Win.Spread.SheetView
    Friend WithEvents SprSn_통장수납대장 As FarPoint.Win.Spread.SheetView
    Friend WithEvents btnBigup As DevComponents.DotNetBar.ButtonX
    Friend WithEvents cmbJinchal As pelnodexControls.ComboCheckList
    Friend WithEvents lnkChk3 As LinkLabel
    Friend WithEvents lnkChk2 As LinkLabel
    Friend WithEvents lnkChk1 As LinkLabel
    Friend WithEvents pnlMisuSelect As Panel
    Friend WithEvents optTe As RadioButton
    Friend WithEvents optJae As RadioButton
    Friend WithEvents RadioButton1 As RadioButton
    Friend WithEvents cmbIbWesnGu As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents chkDuplicate As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chkPrint1nTongjang As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chkPrint1n14 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents SubCategoryCombo As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents chkExTotal As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents btn화면저장 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn화면초기화 As DevComponents.DotNetBar.ButtonItem


    Private Criteria As SNJogun
    Private ChongR As ChongRecord
    Private FormLoadChk As Boolean

    ''' <summary>
    ''' Friend rather than Private, so other code in the same assembly can read or assign the user
    ''' record directly.
    ''' </summary>
    Friend _currentUser As pelnodexVarSetup.clsVarSetup.userRecord

    ''' <summary>
    ''' A Boolean field starts as False until some code sets it.
    ''' </summary>
    Friend Searching As Boolean

    ' 20201216 현금/통장수납 분리해서 보기 기능 추가
    Private 현금통장수납분리 As Boolean

    ''' <summary>
    ''' Being Const, this text is fixed at compile time and cannot be reassigned at run time.
    ''' </summary>
    Private Const LAYOUT_KEY As String = "FrmSnLayoutKey20250513"

End Class
