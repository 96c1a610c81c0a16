Option Strict Off
Option Explicit On

Imports pelnodexCalculateStructure
Imports pelnodexModCommon.modCommon
Imports welvaVik.modWonmu
Imports pelnodexModComSpread.modSpread
Imports pelnodexModComSpread.modSpread.contraction

Partial Public Class frmChartExchange
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Moves one patient's records from the old chart number (selR.oChart) to the new one
    ''' (selR.nChart) by running UPDATE statements table by table. Every update goes through
    ''' tbRecordSetting into oneTableDataMoving, which builds the SET and WHERE clauses, runs them
    ''' against the named database, and adds each touched database.table to selR.movingLog. There
    ''' are two paths. jinryoDataUpdate re-labels every table tied to one visit record, using
    ''' historyDataMoving and gdAutoSeek. For the generic scan, dataBaseSeek, tableAddCheck and
    ''' tableCheck build a list of databases and tables, which databaseDataMoving and
    ''' tableDataMoving then process while updating Bar and mmeInfo.
    ''' </summary>
    Private Sub historyDataMoving(ByRef selR As selectRecord, ByVal jrR As jrRecRecrod)
        Dim hTbName As String
        Dim moveHistoryTableName As String
        Dim savePoint As Long

        ' Both names come from HistoryTableNameSeek with the same Hanbang flag, so the old and new
        ' charts can map to the same history table or to two different ones; the branch below
        ' depends on which.
        hTbName = HistoryTableNameSeek(jrR.Chart, selR.Hanbang)
        moveHistoryTableName = HistoryTableNameSeek(selR.nChart, selR.Hanbang)
        If Trim(hTbName) = Trim(moveHistoryTableName) Then
            ' savePoint stays 0 when no matching visit exists under the new chart, so dd_dup is
            ' left unchanged.
            savePoint = 0
            If jrR.nExist Then
                ' When the new chart already holds this visit, the moved rows' dd_dup is raised by
                ' this value, which is looked up with the new chart key; a value of 3 turns dd_dup
                ' 1 and 2 into 4 and 5.
                savePoint = historyMaxDupSeek(hTbName, jrR.Saup, jrR.Weibgu, selR.nChart, jrR.Yuhyung, jrR.Jinchal, jrR.Ymd)
            End If
            ' fieldName is empty and whereSql carries its own WHERE, so oneTableDataMoving uses
            ' both SQL fragments exactly as given.
            tbRecordSetting(selR, WSREC.DBDir, hTbName, "", "", "", " WHERE dd_saup = '" & jrR.Saup & "' AND dd_weibgu = '" & jrR.Weibgu & "' AND dd_chart = '" & jrR.Chart & "' AND dd_yuhyung = '" & jrR.Yuhyung & "' AND dd_jinchal = '" & jrR.Jinchal & "' AND dd_ymd = '" & jrR.Ymd & "' ", " dd_chart = '" & selR.nChart & "', dd_dup = dd_dup + " & savePoint & " ")
        Else
            Dim moveR As jrRecRecrod
            ' Only Chart is replaced, so the inserted row carries the new chart while jrR keeps
            ' the old key for the delete that follows. The insert is issued before the delete.
            moveR = jrR
            moveR.Chart = selR.nChart
            historyInsert(moveHistoryTableName, selR.jinryoDbName, moveR, selR.Hanbang)
            historyDelete(hTbName, jrR.Saup, jrR.Weibgu, jrR.Chart, jrR.Yuhyung, jrR.Jinchal, jrR.Ymd)
        End If
    End Sub

    ''' <summary>
    ''' Returns gd_auto of the first row in gdTbl that matches the visit auto number, chart and
    ''' date, or 0 when nothing matches; callers treat 0 as "this visit has no row here".
    ''' </summary>
    Private Function gdAutoSeek(ByVal gdTbl As String, ByVal jrAuto As Double, ByVal Chart As String, ByVal Ymd As String) As Double
        Dim rtAuto As Double
        Dim mySql As String
        Dim myDTable As DataTable

        mySql = " SELECT gd_auto From " & gdTbl & vbCrLf & _
                "            WHERE gd_jrauto = " & jrAuto & vbCrLf & _
                "            AND gd_chart = '" & Chart & "'" & vbCrLf & _
                "            AND gd_ymd = '" & Ymd & "' "
        myDTable = My_SELECT(myCon, mySql, WSREC.DBDir)
        If myDTable.Rows.Count < 1 Then
            rtAuto = 0
        Else
            rtAuto = myDTable.Rows(0)("gd_auto")
        End If
        myDTable.Dispose()
        myDTable = Nothing
        gdAutoSeek = rtAuto
    End Function

    ''' <summary>
    ''' Re-labels a visit in place: every row tied to it moves from the old chart to nChart, and
    ''' where a jumin column is named, that column gets the encrypted new jumin. The jr row itself
    ''' is updated last. isChung selects the c-prefixed tables and skips the history, sy, chart and
    ''' gd tables.
    ''' </summary>
    Private Sub jinryoDataUpdate(ByRef selR As selectRecord, ByVal jrR As jrRecRecrod, Optional ByVal isChung As Boolean = False)

        Dim jn_Tbname As String
        Dim jc_Tbname As String
        Dim js_Tbname As String
        Dim kb_Tbname As String
        Dim jy_Tbname As String
        Dim sy_Tbname As String

        ' Monthly tables are named by prefix plus the first six characters of Ymd, so all visits
        ' in one year-month share a table suffix.
        jn_Tbname = IIf(isChung, "cjn", "jn") & Strings.Left(jrR.Ymd, 6)
        jc_Tbname = IIf(isChung, "cjc", "jc") & Strings.Left(jrR.Ymd, 6)
        js_Tbname = IIf(isChung, "cjs", "js") & Strings.Left(jrR.Ymd, 6)
        kb_Tbname = IIf(isChung, "ckb", "kb") & Strings.Left(jrR.Ymd, 6)
        jy_Tbname = IIf(isChung, "cjy", "jy") & Strings.Left(jrR.Ymd, 6)
        sy_Tbname = "sy" & Strings.Left(jrR.Ymd, 6)

        '진료
        Dim moveTableName As String
        moveTableName = HistoryTableNameSeek(jrR.Chart, selR.Hanbang)

        ' Each call names a chart column, so oneTableDataMoving adds "chart column = old chart"
        ' and appends these AND conditions. The jn filter has no date condition.
        tbRecordSetting(selR, selR.jinryoDbName, jn_Tbname, "jn_chart", "", "jn_jumin", " AND jn_saup = '" & jrR.Saup & "' AND jn_weibgu = '" & jrR.Weibgu & "' AND jn_yuhyung = '" & jrR.Yuhyung & "' AND jn_jinchal = '" & jrR.Jinchal & "' ")

        tbRecordSetting(selR, selR.jinryoDbName, jc_Tbname, "jc_chart", "", "", " AND jc_saup = '" & jrR.Saup & "' AND jc_weibgu = '" & jrR.Weibgu & "' AND jc_yuhyung = '" & jrR.Yuhyung & "' AND jc_jinchal = '" & jrR.Jinchal & "' AND jc_ymd = '" & jrR.Ymd & "' ")
        tbRecordSetting(selR, selR.jinryoDbName, js_Tbname, "js_chart", "", "", " AND js_saup = '" & jrR.Saup & "' AND js_weibgu = '" & jrR.Weibgu & "' AND js_yuhyung = '" & jrR.Yuhyung & "' AND js_jinchal = '" & jrR.Jinchal & "' AND js_ymd = '" & jrR.Ymd & "' ")
        tbRecordSetting(selR, selR.jinryoDbName, kb_Tbname, "kb_chart", "", "", " AND kb_saup = '" & jrR.Saup & "' AND kb_weibgu = '" & jrR.Weibgu & "' AND kb_yuhyung = '" & jrR.Yuhyung & "' AND kb_jinchal = '" & jrR.Jinchal & "' AND kb_ymd = '" & jrR.Ymd & "' ")
        ' jy rows are matched by the visit's auto number instead of the composite key.
        tbRecordSetting(selR, selR.jinryoDbName, jy_Tbname, "jy_chart", "", "", " AND jy_jrauto = " & jrR.Auto & " AND jy_ymd = '" & jrR.Ymd & "' ")

        If Not isChung Then
            historyDataMoving(selR, jrR)
            tbRecordSetting(selR, selR.jinryoDbName, sy_Tbname, "sy_chart", "", "", " AND sy_saup = '" & jrR.Saup & "' AND sy_weibgu = '" & jrR.Weibgu & "' AND sy_yuhyung = '" & jrR.Yuhyung & "' AND sy_jinchal = '" & jrR.Jinchal & "' AND sy_ymd = '" & jrR.Ymd & "' ")

            '차트
            Dim ch_Tbname As String
            ch_Tbname = IIf(selR.Hanbang, "hch", "ch") & Strings.Left(jrR.Ymd, 6)
            Dim la_Tbname As String
            la_Tbname = "la" & Strings.Left(jrR.Ymd, 6)
            Dim ls_Tbname As String
            ls_Tbname = "ls" & Strings.Left(jrR.Ymd, 6)
            Dim ak_Tbname As String
            ak_Tbname = "ak"

            Dim pl_Tbname As String
            ' Prescription tables are per year, so only four characters of Ymd are used.
            pl_Tbname = "phamsub" & Strings.Left(jrR.Ymd, 4)


            '차트 공용
            Dim sSQL As String
            Dim eSQL As String
            ' Comma-joined composite keys with the old and new chart. Key columns in bloodout, la,
            ' ls, barlist, blwait and eqwait begin with this prefix.
            sSQL = jrR.Saup & "," & jrR.Weibgu & "," & jrR.Chart & "," & jrR.Yuhyung & "," & jrR.Jinchal & "," & jrR.Ymd
            eSQL = jrR.Saup & "," & jrR.Weibgu & "," & selR.nChart & "," & jrR.Yuhyung & "," & jrR.Jinchal & "," & jrR.Ymd
            tbRecordSetting(selR, WSREC.DBDir, ch_Tbname, "ch_chart", "", "", " AND ch_jrauto = " & jrR.Auto & " AND ch_ymd = '" & jrR.Ymd & "' ")
            If Not selR.Hanbang Then
                tbRecordSetting(selR, WSREC.DBDir, ak_Tbname, "ak_chart", "", "", " AND ak_jrauto = " & jrR.Auto & " AND ak_ymd = '" & jrR.Ymd & "' ")
                ' CONCAT keeps the old key from character 29 onward and puts the new prefix in
                ' front. This depends on the old prefix being exactly 28 characters long.
                tbRecordSetting(selR, WSREC.DBDir, "bloodout", "", "", "", " WHERE bo_jrauto = " & jrR.Auto & " AND bo_key LIKE '" & sSQL & "%' ", " bo_key = CONCAT( '" & eSQL & "', MID(bo_key, 29) ) ")
                tbRecordSetting(selR, WSREC.DBDir, "breport", "bre_chart", "", "", " AND bre_jrauto = " & jrR.Auto & " AND bre_ymd = '" & jrR.Ymd & "' ")
            End If

            '겔딱지
            Dim gd_Tbname As String
            Dim gdAuto As Double
            Dim i As Integer

            ' Of 1 to 23, Hanbang visits use hgd01 to hgd04, and the others use gd01 to gd05,
            ' gd09, gd20, gd22 and gd23. Format$ pads the number, so i = 9 gives "gd09".
            For i = 1 To 23
                If selR.Hanbang Then
                    Select Case i
                        Case 1 To 4
                            gd_Tbname = "hgd" & Format$(i, "00")
                        Case Else
                            Continue For
                    End Select
                Else
                    Select Case i
                        Case 1 To 5, 9, 20, 22 To 23
                            gd_Tbname = "gd" & Format$(i, "00")
                        Case Else
                            Continue For
                    End Select
                End If

                ' Looked up while the rows still carry the old chart. A result of 0 skips this
                ' table and its dependent tables for this visit.
                gdAuto = gdAutoSeek(gd_Tbname, jrR.Auto, jrR.Chart, jrR.Ymd)
                If gdAuto <> 0 Then
                    ' gd rows get both the new chart and the encrypted new jumin, because gd_jumin
                    ' is named.
                    tbRecordSetting(selR, WSREC.DBDir, gd_Tbname, "gd_chart", "", "gd_jumin", " AND gd_jrauto = " & jrR.Auto & " AND gd_ymd = '" & jrR.Ymd & "' ")
                    If Not selR.Hanbang Then    ' 서면만...
                        '처방전입력 묶음
                        Select Case i
                            Case 1  'S11L Auto
                                ' pl_chart is also passed, so the update is limited to the old
                                ' chart as well as the gd auto number.
                                tbRecordSetting(selR, WSREC.DBDir, pl_Tbname, "pl_chart", "", "", " AND pl_gdauto = " & gdAuto & " ")
                            Case 3  ' S22L Auto 
                                '혈액검사
                                tbRecordSetting(selR, WSREC.DBDir, la_Tbname, "", "", "", " WHERE la_gdauto = " & gdAuto & " AND la_key LIKE '" & sSQL & "%' ", " la_key = CONCAT( '" & eSQL & "', MID(la_key, 29) ) ")
                                ' ls is matched by key prefix alone, with no gd auto number
                                ' condition.
                                tbRecordSetting(selR, WSREC.DBDir, ls_Tbname, "", "", "", " WHERE ls_key LIKE '" & sSQL & "%' ", " ls_key = CONCAT( '" & eSQL & "', MID(ls_key, 29) )  ")

                                tbRecordSetting(selR, WSREC.DBDir, "barlist", "", "", "", " WHERE bar_gdauto = " & gdAuto & " AND bar_key LIKE '" & sSQL & "%' ", " bar_key = CONCAT( '" & eSQL & "', MID(bar_key, 29) )  ")
                                tbRecordSetting(selR, WSREC.DBDir, "blwait", "", "", "", " WHERE bw_gdauto = " & gdAuto & " AND bw_key LIKE '" & sSQL & "%' ", "  bw_key = CONCAT( '" & eSQL & "', MID(bw_key, 29) )  ")
                                tbRecordSetting(selR, WSREC.DBDir, "eqwait", "", "", "", " WHERE ew_gdauto = " & gdAuto & " AND ew_key LIKE '" & sSQL & "%' ", "  ew_key = CONCAT( '" & eSQL & "', MID(ew_key, 29) )  ")
                            Case Else
                        End Select
                    End If
                End If
            Next

        End If

        Dim jr_Tbname As String


        jr_Tbname = IIf(isChung, "cjr", "jr") & Strings.Left(jrR.Ymd, 6)
        ' The jr row is filtered by its own auto number plus the old chart in jr_chart.
        tbRecordSetting(selR, selR.jinryoDbName, jr_Tbname, "jr_chart", "", "jr_jumin", " AND jr_auto = " & jrR.Auto & " ")
    End Sub

    ''' <summary>
    ''' Packs the arguments into a tableRecord and passes it to oneTableDataMoving. An empty
    ''' optional argument means that part is not used.
    ''' </summary>
    Private Sub tbRecordSetting(ByRef selR As selectRecord, ByVal databaseName As String, ByVal tableName As String, ByVal fieldName As String, Optional ByVal fieldName2 As String = "", Optional ByVal fieldJumin As String = "", Optional ByVal whereSql As String = "", Optional ByVal updateSql As String = "")
        Dim tbR As tableRecord
        tbR.Initialize()
        tbR.databaseName = databaseName
        tbR.tableName = tableName
        tbR.fieldName = fieldName
        tbR.fieldName2 = fieldName2
        tbR.fieldJumin = fieldJumin
        tbR.whereSql = whereSql
        tbR.updateSql = updateSql

        oneTableDataMoving(selR, tbR)
    End Sub

    Private Sub databaseDataMoving(ByRef selR As selectRecord, ByVal dbR() As dataBaseRecord)
        Dim i As Integer

        ' dbR(0) is the empty slot left by dataBaseSeek, so the loop starts at 1.
        For i = 1 To UBound(dbR, 1)
            tableDataMoving(selR, dbR(i))
        Next

    End Sub

    Private Sub tableDataMoving(ByRef selR As selectRecord, ByVal odbR As dataBaseRecord)
        Dim tCnt As Integer
        Dim tSrl As Integer

        ' Tables are appended from index 1 by tableAddCheck, so tCnt is the number of tables for
        ' this database. When it is 0, the loop does nothing.
        tCnt = UBound(odbR.tbR, 1)

        Bar.EditValue = 0
        For tSrl = 1 To tCnt
            ' DoEvents lets the form repaint and handle input between updates.
            System.Windows.Forms.Application.DoEvents()
            oneTableDataMoving(selR, odbR.tbR(tSrl))
            mmeInfo.Text = " 데이터 베이스 : " & odbR.databaseName & vbCrLf & " 테이블이름 : " & odbR.tbR(tSrl).tableName & vbCrLf & " 진행건수 : " & tSrl & "/" & tCnt
            ' Percentage done: table 3 of 12 gives 25.
            Bar.EditValue = CLng(tSrl / tCnt * 100)
        Next
    End Sub

    ''' <summary>
    ''' SET uses updateSql as given when present. Otherwise, if fieldName equals fieldJumin, only
    ''' the jumin column is set; else the chart column(s) get nChart, plus the jumin when named.
    ''' WHERE starts with "fieldName = oChart", and whereSql must then begin with AND; when
    ''' fieldName is empty, whereSql must supply its own WHERE.
    ''' </summary>
    Private Sub oneTableDataMoving(ByRef selR As selectRecord, ByVal otbR As tableRecord)
        Try
            Dim mySql As String

            mySql = " UPDATE " & otbR.tableName & " SET "
            If Trim(otbR.updateSql) <> "" Then
                mySql = mySql & otbR.updateSql
            Else
                If Trim(otbR.fieldName) = Trim(otbR.fieldJumin) Then
                    mySql = mySql & " " & otbR.fieldJumin & " = " & Encryptsql(selR.nJumin) & " "
                Else
                    mySql = mySql & " " & otbR.fieldName & " = '" & selR.nChart & "' "
                    If Trim(otbR.fieldName2) <> "" Then
                        mySql = mySql & " , " & otbR.fieldName2 & " = '" & selR.nChart & "' "
                    End If
                    If Trim(otbR.fieldJumin) <> "" Then
                        mySql = mySql & " , " & otbR.fieldJumin & " = " & Encryptsql(selR.nJumin) & " "
                    End If
                End If
            End If
            If Trim(otbR.fieldName) = "" Then
                If Trim(otbR.whereSql) <> "" Then
                    mySql = mySql & otbR.whereSql
                Else
                    mySql = mySql & " WHERE " & otbR.fieldName & " = '" & selR.oChart & "' "
                End If
            Else
                mySql = mySql & " WHERE " & otbR.fieldName & " = '" & selR.oChart & "' "
                If Trim(otbR.whereSql) <> "" Then
                    mySql = mySql & otbR.whereSql
                End If
            End If
            My_EXECUTE(myCon, mySql, otbR.databaseName)
            ' The InStr check adds each database.table to the log once, separated by line breaks.
            If InStr(selR.movingLog, otbR.databaseName & "." & otbR.tableName) = 0 Then
                selR.movingLog = selR.movingLog & IIf(Trim(selR.movingLog) <> "", vbCrLf, "") & otbR.databaseName & "." & otbR.tableName
            End If
        Catch ex As Exception
            Msg(otbR.databaseName & "." & otbR.tableName & "==>" & ex.Message, System.Windows.Forms.MessageBoxButtons.OK, 1, "")
        End Try

    End Sub

    ''' <summary>
    ''' Fills dbR with one entry per non-system schema from information_schema.tables, each holding
    ''' the tables that tableCheck accepts. Returns False when the query finds no tables.
    ''' </summary>
    Private Function dataBaseSeek(ByVal selR As selectRecord, ByRef dbR() As dataBaseRecord) As Boolean

        Dim mySql As String
        Dim myDTable As DataTable
        Dim myDRow As DataRow

        Dim publicCount As Integer = 0
        Dim dbName As String
        Dim tbName As String
        Dim LastDbName As String = ""

        dbR = Nothing

        ' Leaves one empty slot at index 0, so real entries start at 1.
        ReDim Preserve dbR(0)

        mySql = " SELECT table_schema, table_name FROM tables" & vbCrLf & _
                "            WHERE table_schema NOT IN ( 'information_schema', 'mysql', 'test' )" & vbCrLf & _
                "            ORDER BY table_schema, table_name "
        myDTable = My_SELECT(myCon, mySql, "information_schema")
        If myDTable.Rows.Count < 1 Then
            myDTable.Dispose()
            myDTable = Nothing
            Return False
        End If
        For Each myDRow In myDTable.Rows
            dbName = Trim(myDRow("table_schema") & "")
            tbName = Trim(myDRow("table_name") & "")
            ' Rows are ordered by schema, so a change of table_schema means a new database entry.
            If Trim(LastDbName) <> Trim(dbName) Then
                publicCount += 1
                ReDim Preserve dbR(publicCount)
                dbR(publicCount).Initialize()
                dbR(publicCount).databaseName = dbName
                LastDbName = Trim(dbName)
            End If

            ' 공통 테이블 처리
            tableAddCheck(dbR(publicCount), tbName)

        Next

        dataBaseSeek = True

    End Function

    ''' <summary>
    ''' Returns False, leaving the table out, when tableCheck finds no chart column. Otherwise
    ''' appends the table at UBound + 1 with its chart, second chart and jumin column names.
    ''' </summary>
    Private Function tableAddCheck(ByRef odbR As dataBaseRecord, ByVal tableName As String) As Boolean
        Dim tCount As Integer = 0

        Dim fieldName As String = ""
        Dim fieldName2 As String = ""
        Dim fieldJumin As String = ""

        fieldName = tableCheck(odbR.databaseName, tableName, fieldName2, fieldJumin)

        If Trim(fieldName) = "" Then Return False

        tCount = UBound(odbR.tbR, 1) + 1
        ReDim Preserve odbR.tbR(tCount)

        With odbR.tbR(tCount)
            .databaseName = odbR.databaseName
            .tableName = tableName
            .fieldName = fieldName
            .fieldName2 = fieldName2
            .fieldJumin = fieldJumin
        End With

        Return True

    End Function

    ''' <summary>
    ''' Returns the chart column name for a table, or blank when the table is not moved, and sets
    ''' fieldName2 and fieldJumin through ByRef. The checker used is chosen by database name.
    ''' </summary>
    Private Function tableCheck(ByVal databaseName As String, ByVal tableName As String, Optional ByRef fieldName2 As String = "", Optional ByRef fieldJumin As String = "") As String
        Select Case LCase$(databaseName)
            Case "consultdb"            ' 종검 담당자 상담 
                tableCheck = consultDb_TableCheck(tableName, fieldName2, fieldJumin)
            Case "review"               ' Join 검사결과 지도
                tableCheck = review_TableCheck(tableName, fieldName2, fieldJumin)
            Case Else
                ' Databases whose names start with han or jinryo are left out of the generic scan.
                If LCase$(Strings.Left(databaseName, 3)) = "han" Or LCase(Strings.Left(databaseName, 6)) = "jinryo" Then
                    Return ""
                End If
                If InStr(databaseName, "emr") > 0 Or InStr(databaseName, "emrlog") > 0 Then     '전자차트
                    tableCheck = emr_TableCheck(tableName, fieldName2, fieldJumin)
                Else
                    If InStr(databaseName, "wgdata") > 0 Or InStr(databaseName, "igdata") > 0 Then               ' 공통 Migration 데이터베이스
                        tableCheck = chung_TableCheck(tableName, fieldName2, fieldJumin)
                    Else                                                                ' WonMu DB
                        tableCheck = cs2002_TableCheck(tableName, fieldName2, fieldJumin)
                    End If
                End If
        End Select

    End Function

End Class
