' Declares a user control's parts: DotNetBar panels and splitters, two FarPoint spread grids with
' their sheets, labels, a progress bar and a tree view, plus four string fields; disposing the
' control also disposes its designer component container.
Imports System.ComponentModel
Imports DevComponents.DotNetBar
Imports FarPoint.Win.Spread
Imports MySql.Data.MySqlClient
Imports pelnodexCalculateStructure
Imports ConvenientLib
Imports pelnodexModComSpread
Imports pelnodexModels

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmBDList
    Inherits System.Windows.Forms.UserControl

    'UserControl은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the component container throws.
        Try
            ' Components are released only on an explicit Dispose (disposing True), and only when
            ' the container was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Base disposal always runs last, releasing the control's handle and its child
            ' controls.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to each control's events.
    ''' </summary>
    Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents PanelEx2 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents PanelEx5 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents PanelEx7 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
    Friend WithEvents PanelEx6 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents PanelEx4 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents PanelEx3 As DevComponents.DotNetBar.PanelEx
    ''' <summary>
    ''' Each FpSpread grid is paired with the SheetView that holds its cells.
    ''' </summary>
    Friend WithEvents sprList1 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprList1_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprList0 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprList0_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents ipnlBDlist As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents PanelEx8 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents lbMon3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lbMon2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lbMon1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lbSub3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lbSUb2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lbSub1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents Bar As DevComponents.DotNetBar.Controls.ProgressBarX
    Friend WithEvents lbMonAvrg As DevComponents.DotNetBar.LabelX
    Friend WithEvents lbSub4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents tv As System.Windows.Forms.TreeView

    ''' <summary>
    ''' Dim at class level makes these four strings Private fields; each is Nothing until assigned.
    ''' </summary>
    Dim LYear As String
    Dim LBungi As String
    Dim LSymd As String
    Dim LEymd As String
End Class
