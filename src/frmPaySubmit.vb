' Holds per-instance state for a DotNetBar office form: Boolean flags, three totals kept as text,
' a user record that outside code can set, and printer settings.
Option Strict Off
Option Explicit On

Imports ConvenientLib.clsMysql
Imports ConvenientLib.clsGlobal
Imports ConvenientLib.clsString
Imports ConvenientLib.clsValidity
Imports FarPoint.Win
Imports FarPoint.Win.Chart
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Excel
Imports FarPoint.CalcEngine
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports welvaVik.AdoCon
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPaySubmit
    Inherits DevComponents.DotNetBar.OfficeForm

    Private components As System.ComponentModel.IContainer

    Private _isSearching As Boolean

    Private clsWonmu As clsWonmu

    ''' <summary>
    ''' 청구차수 확인 변수
    ''' </summary>
    Private ChasuFirstChk As Boolean
    Private SubmitChange As Boolean

    ''' <summary>
    ''' These three totals are declared as String rather than a numeric type, so they hold text
    ''' until converted.
    ''' </summary>
    Private AllGunsu As String
    Private AllSunapHap As String
    Private AllBigupHap As String
    Private firstCheck As Boolean
    ''' <summary>
    ''' This is the only Public field, so code outside the form can assign the user record directly.
    ''' </summary>
    Public pusrR As pelnodexVarSetup.clsVarSetup.userRecord
    Private printsetting As PrinterSettings
End Class
