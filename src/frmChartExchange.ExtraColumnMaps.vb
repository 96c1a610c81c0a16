' Maps database table names to the key strings of chart-number column sets, opens the chart-move
' log window, and declares the structures that describe databases, tables and a selected row. Each
' of the four lookup functions lowercases the name, tries exact names or a fixed prefix, and
' returns an empty string when nothing matches, so callers can treat "" as a table with no
' mapping. dataBaseRecord holds an array of tableRecord, and each structure's Initialize resets
' every field so a reused instance keeps no earlier values.
Imports DevExpress.XtraBars

Imports pelnodexControls.clsCurrStyle
Imports pelnodexCalculateStructure.clsEncrypt
Imports pelnodexModComSpread.modComSpread
Imports pelnodexRefInterface.modInt
Imports pelnodexModCommon.xModCommon
Imports pelnodexModCommon.basDateTime
Imports pelnodexModCommon.modFiles
Imports pelnodexDrawPrint.modPrint
Imports pelnodexVarSetup.CspVarSetting

Imports DevExpress.XtraSpreadsheet
Imports DevExpress.Spreadsheet


Partial Public Class frmChartExchange
    Inherits Form

    Private Function chung_TableCheck(tableName As String, Optional fieldName2 As String = "", Optional fieldJumin As String = "") As String
        '청구 데이터
        Select Case LCase(Strings.Left(tableName, 2))
            Case "gc"
                Return "gc_chart"
            Case "ge"
                Return "ge_chart"
            Case "gi"
                Return "gi_chart"
            Case "gn"
                Return "gn_chart"
            Case "gs"
                Return "gs_chart"
            Case "gy"
                Return "gy_chart"
            Case Else
                Return ""
        End Select
    End Function
    Private Function consultDb_TableCheck(tableName As String, Optional fieldName2 As String = "", Optional fieldJumin As String = "") As String
        'mcs_consult DB
        Select Case LCase(tableName)
            Case "patient"
                Return "p_chart"
            Case "prescription"
                Return "pr_chart"
            Case "byungsil"
                Return "bs_chart"
            Case "specific_patient"
                Return "sp_chart"
            Case "inpatient_list"
                Return "il_chart"
            Case "ldrg_analysis"
                Return "la_chart"
            Case "baseinfo"
                Return "bi_chart"
            Case "ptschedule"
                Return "ps_chart"
            Case "wejin"
                Return "wj_chart"
            Case "chung_act"
                Return "ca_chart"
            Case "in_out_list"
                Return "io_chart"
            Case "snb"
                Return "snb_chart"
            Case "ys_stat"
                Return "ys_chart"
            Case "snb_stat"
                Return "ss_chart"
            Case Else
                Return ""
        End Select
    End Function
    Private Function emr_TableCheck(tableName As String, Optional fieldName2 As String = "", Optional fieldJumin As String = "") As String
        'emr DB
        Select Case LCase(tableName)
            ' A table and its log table share one key, so both are handled with the same column
            ' set.
            Case "emrchartforms", "emrchartformslog" : Return "ecf_chart"
            Case "emrchartscan" : Return "ecs_chart"
            Case "emrimage" : Return "ei_chart"
            Case "emrorder" : Return "eo_chart"
            Case "tablet_call" : Return "tc_chart"
            Case "tablet_patient", "tablet_patientlog" : Return "tp_chart"
        End Select

        ' The prefix test runs only when no exact name matched. A name starting with "emrf"
        ' qualifies only at exactly 14 characters: a 14-character name gets "emrf_chart", while a
        ' 13-character one falls through to "".
        Select Case LCase(Strings.Left(tableName, 4))
            Case "emrf"
                If Len(tableName) = 14 Then Return "emrf_chart"
        End Select

        Return ""
    End Function
    Private Function review_TableCheck(tableName As String, Optional fieldName2 As String = "", Optional fieldJumin As String = "") As String
        'review DB
        Select Case LCase(tableName)
            Case "rvinlist" : Return "ril_chart"
            Case "rvlist" : Return "rl_chart"
            Case "rvdis" : Return "rd_chart"
            Case "rvref" : Return "rr_chart"
        End Select

        ' Unlike the emr prefix, these prefixes carry no length check, so any name starting with
        ' "rvtr" or "rvpr" matches; exact names are tried first and return before reaching here.
        Select Case LCase(Strings.Left(tableName, 4))
            Case "rvtr" : Return "rt_chart"
            Case "rvpr" : Return "rp_chart"
        End Select

        Return ""
    End Function


    Private Sub btnLog_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnLog.ItemClick
        chartMovingLogShow()
    End Sub
    Private Sub chartMovingLogShow()
        Dim fChartExLog As New frmChartExLog
        ' The log window is shown only when firstSetting returns True; otherwise it is never
        ' displayed.
        If fChartExLog.firstSetting Then
            fChartExLog.Show()
        End If
        ' Clearing the variable drops only this local reference; a form already shown stays open.
        fChartExLog = Nothing
    End Sub

    ' DB Table 용
    Private Structure tableRecord
        Dim databaseName As String
        Dim tableName As String
        Dim fieldName As String
        Dim fieldName2 As String
        Dim fieldJumin As String
        Dim whereSql As String
        Dim updateSql As String

        Public Sub Initialize()
            databaseName = ""
            tableName = ""
            fieldName = ""
            fieldName2 = ""
            fieldJumin = ""
            whereSql = ""
            updateSql = ""
        End Sub
    End Structure

    ' DB 용
    Private Structure dataBaseRecord
        Dim databaseName As String
        Dim tbR() As tableRecord '테이블 정보

        Public Sub Initialize()
            databaseName = ""
            ' ReDim tbR(0) creates a one-element array, not an empty one, so tbR(0) exists right
            ' after Initialize.
            ReDim tbR(0)
        End Sub
    End Structure

    ' 선택된 Row
    Private Structure selectRecord
        Dim Saup As String
        Dim oChart As String
        Dim oJumin As String
        Dim oName As String
        Dim nChart As String
        Dim nJumin As String
        Dim nName As String
        Dim Symd As String
        Dim Eymd As String
        Dim jinryoDbName As String
        Dim Hanbang As Boolean
        Dim movingLog As String


        ''' <summary>
        ''' Every string is set to "" rather than left as Nothing, and Hanbang to False, so a reused
        ''' row starts from known values.
        ''' </summary>
        Public Sub Initialize()
            Saup = ""
            oChart = ""
            oJumin = ""
            oName = ""
            nChart = ""
            nJumin = ""
            nName = ""
            Symd = ""
            Eymd = ""

            jinryoDbName = ""
            Hanbang = False

            movingLog = ""
        End Sub
    End Structure

End Class
