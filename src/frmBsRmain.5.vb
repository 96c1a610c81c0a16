Option Explicit On

Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports pelnodexControls.UTIL01
Imports pelnodexControls.ControlScreen
Imports pelnodexModels.DbRecords
Imports pelnodexCalculateStructure.StructCalculate
Imports pelnodexVarSetup.Variables
Imports pelnodexModCommon.modCommon.ComFunc
Imports pelnodexModCommon.modPrint.PrtFunc
Imports pelnodexModComSpread
Imports pelnodexModCommon
Imports DevComponents.DotNetBar
Imports ConvenientLib
Imports pelnodexRefInterface.API
Imports welvaVik.frmBsRmain.WonmuVariables

Partial Public Class frmBsRmain
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' A value type, so assigning a bsorRecord copies every field. All members except BORitauto are
    ''' strings, and nothing here checks their format.
    ''' </summary>
    Private Structure bsorRecord
        Dim BORymd As String
        Dim BORitauto As Double
        Dim BORitbscode As String
        Dim BORitsuname As String
        Dim BORitchart As String
        Dim BORitibymd As String
        Dim BORitteymd As String
        Dim BORitjinchal As String
        Dim BORitsex As String
        Dim BORbscode As String
        Dim BORbsgubun As String
    End Structure

    Private Sub frmBsRmain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Load fires after the designer has built the controls, so every grid on this form gets
        ' its cursor set before the form is first shown.
        modComSpread.SpreadSetCursor(Me)
    End Sub

#Region "기초검사 다중선택 그리드에 기초검사 정보 뿌려주기"

#End Region

#Region "피검자단체 선택  그리드에 단체정보 뿌려주기"

#End Region

#Region "그룹탭 클릭"
#End Region

#Region "스프레드 단체정보 마우스 우측버튼 클릭 "

#End Region

#Region "마우스 다운시 변수 위치값 확인"
#End Region

#Region "마우스 업시 행복사한다"
#End Region

#Region "마우스 드래그"

#End Region

#Region "공통함수"
#End Region

#Region "다중선택    "

#End Region


End Class
