Option Explicit On
Imports FarPoint.Win.Spread
Imports DevExpress.XtraEditors
Imports pelnodexModCommon.modCommon

Partial Public Class frmChartExchange
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Moves every visit of the old chart to the new chart for each business unit code
    ''' (doctor_saup) found in the doctor table. jinryoDataMoving sets selR.Saup, Hanbang and
    ''' jinryoDbName for each unit and calls jrDataMoving. jrDataMoving unions the monthly jr tables
    ''' for the old chart, reads each visit with jrReadFromDr, and uses jrExist to ask whether the
    ''' new chart already has the same visit. For regular tables with such a match, jinryoDataAdd
    ''' merges the old visit into it, renumbering sequences through jyDataMoving, jcDataMoving and
    ''' jsDataMoving and the max*Seek queries; otherwise jinryoDataUpdate re-labels in place. selR
    ''' is shared ByRef and overwritten for each unit, so each call depends on the fields set just
    ''' before it.
    ''' </summary>
    Private Function jinryoDataMoving(ByRef selR As selectRecord) As Boolean
        Dim mySql As String
        Dim dupDbName As String

        ' One row per distinct unit code.
        mySql = " SELECT doctor_saup FROM doctor
            GROUP BY doctor_saup
            ORDER BY doctor_saup "
        Dim jinryoDt As DataTable = My_SELECT(myCon, mySql, WSREC.DBDir)
        ' With no doctor rows, nothing is moved and False is returned.
        If jinryoDt.Rows.Count < 1 Then Return False

        For Each dRow As DataRow In jinryoDt.Rows
            selR.Saup = Trim(dRow("doctor_saup") & "")

            ' WKSREC is indexed by the numeric unit code, so the code must convert with CInt.
            ' kSetup11 = "Y" marks a Hanbang unit, which picks MisDir here and the h-prefixed
            ' tables further down.
            selR.Hanbang = UCase(WKSREC(CInt(selR.Saup)).kSetup11) = "Y"

            dupDbName = (If(selR.Hanbang, WSREC.MisDir, WSREC.JinryoDir)) & selR.Saup

            selR.jinryoDbName = dupDbName
            jrDataMoving(selR)
            ' A second pass over the c-prefixed visit tables runs only when WSREC.Setup4 is "Y".
            If UCase(WSREC.Setup4) = "Y" Then jrDataMoving(selR, True)
        Next
        jinryoDt.Dispose()
        jinryoDt = Nothing
        Return True
    End Function
    ''' <summary>
    ''' Builds a UNION ALL query over this unit's monthly visit tables whose names start with
    ''' jrName, each filtered to the old chart. Returns "" when no table qualifies.
    ''' </summary>
    Private Function jrTableUnion(ByRef selR As selectRecord, ByVal jrName As String) As String
        Dim jrTableStr As String = ""
        Dim myJrTable As String, jrUnionStr As String
        ' Symd is turned into a dashed date so DateAdd can subtract three months, then back to
        ' yyyyMMdd. Its first six characters are the lowest accepted table suffix, so a start in
        ' month M admits tables from month M minus 3 onward.
        Dim toYmd As String = Format(DateAdd("m", -3, Format(Val(selR.Symd), "0000-00-00")), "yyyyMMdd")

        Dim mySql As String = " SELECT table_name FROM tables
            WHERE table_schema = '" & selR.jinryoDbName & "'
            AND table_name LIKE '" & jrName & "%'
            AND RIGHT(TABLE_NAME, 6) >= '" & Microsoft.VisualBasic.Left(toYmd, 6) & "'
            ORDER BY table_name "
        Dim jrTableDt As DataTable = My_SELECT(myCon, mySql, "information_schema")
        If jrTableDt.Rows.Count < 1 Then
            jrTableDt.Dispose()
            jrTableDt = Nothing
            Return ""
        End If
        For Each dRow As DataRow In jrTableDt.Rows
            myJrTable = Trim(dRow("table_name") & "")
            jrUnionStr = " ( SELECT jr_auto, jr_saup, jr_weibgu, jr_chart, jr_yuhyung, jr_jinchal, jr_ymd, jr_chojae, jr_username, jr_bohungubun, jr_dc FROM " & myJrTable &
                " WHERE jr_chart = '" & selR.oChart & "' ) "
            ' The UNION ALL separator is added only between parts, never before the first one.
            jrTableStr = jrTableStr & (If(Trim(jrTableStr) = "", "", " UNION ALL " & vbLf)) & jrUnionStr

        Next
        jrTableDt.Dispose()
        jrTableDt = Nothing
        Return jrTableStr
    End Function
    ''' <summary>
    ''' Checks whether Chart already has a visit with the same unit, weibgu, yuhyung, jinchal and
    ''' date in that month's table, ignoring rows with jr_dc = '1'. On a match it returns True, puts
    ''' the target's auto number in nAuto and its chojae, username and bohungubun in the ByRef
    ''' arguments. With no match, nAuto becomes 0.
    ''' </summary>
    Private Function jrExist(ByVal jinryoDbName As String,
                             ByVal jrR As jrRecRecrod,
                             ByVal Chart As String, ByVal jrName As String,
                             ByRef nAuto As Double,
                             Optional ByRef jrChojae As String = "",
                             Optional ByRef jrUser As String = "",
                             Optional ByRef jrBohunGubun As String = "") As Boolean
        Dim jrTable As String = jrName & Microsoft.VisualBasic.Left(jrR.Ymd, 6)
        Dim jrDt As DataTable
        Dim mySql As String
        Try
            mySql = " SELECT jr_auto, jr_chojae, jr_username, jr_bohungubun FROM " & jrTable & " 
              WHERE jr_saup = '" & jrR.Saup & "' 
              AND jr_weibgu = '" & jrR.Weibgu & "'
              AND jr_chart = '" & Chart & "'
              AND jr_yuhyung = '" & jrR.Yuhyung & "'
              AND jr_jinchal = '" & jrR.Jinchal & "'
              AND jr_ymd = '" & jrR.Ymd & "'
              AND jr_dc <> '1'  "
            jrDt = My_SELECT(myCon, mySql, jinryoDbName)
            If jrDt.Rows.Count < 1 Then
                nAuto = 0
                jrExist = False
            Else
                ' If several rows match, only the first is used.
                nAuto = CDbl(jrDt.Rows(0)("jr_auto"))

                jrChojae = Trim(jrDt.Rows(0)("jr_chojae") & "")
                jrUser = Trim(jrDt.Rows(0)("jr_username") & "")
                jrBohunGubun = Trim(jrDt.Rows(0)("jr_bohungubun") & "")

                jrExist = True
            End If

            jrDt.Dispose()
            jrDt = Nothing
        Catch ex As Exception
            ' On any exception the result is False and nAuto is left as it was.
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Reads the columns listed in jrTableUnion. The three descriptive columns get &amp; "" so a
    ''' DBNull becomes an empty string.
    ''' </summary>
    Private Function jrReadFromDr(ByVal dR As DataRow) As jrRecRecrod
        Dim ggwaRtn As jrRecRecrod = New jrRecRecrod
        ggwaRtn.Initialize()
        ggwaRtn.Auto = CDbl(dR("jr_auto"))

        ggwaRtn.Saup = Trim(dR("jr_saup"))
        ggwaRtn.Weibgu = Trim(dR("jr_weibgu"))
        ggwaRtn.Chart = Trim(dR("jr_chart"))
        ggwaRtn.Yuhyung = Trim(dR("jr_yuhyung"))
        ggwaRtn.Jinchal = Trim(dR("jr_jinchal"))
        ggwaRtn.Ymd = Trim(dR("jr_ymd"))
        ggwaRtn.Chojae = Trim(dR("jr_chojae") & "")
        ggwaRtn.Username = Trim(dR("jr_username") & "")
        ggwaRtn.bohunGubun = Trim(dR("jr_bohungubun") & "")
        ggwaRtn.Dc = Trim(dR("jr_dc"))
        Return ggwaRtn
    End Function
    Private Function jrDataMoving(ByRef selR As selectRecord, Optional isChung As Boolean = False) As Boolean
        Dim mySql As String
        Dim i As Integer
        Dim maxI As Integer
        Dim jrRecord As jrRecRecrod

        ' The jr or cjr prefix selects the regular or c-prefixed monthly tables.
        mySql = jrTableUnion(selR, If(isChung, "cjr", "jr"))
        Bar.EditValue = 0
        Dim jrDt As DataTable = My_SELECT(myCon, mySql, selR.jinryoDbName)
        If jrDt.Rows.Count < 1 Then
            jrDt.Dispose()
            jrDt = Nothing
            Return False
        End If
        maxI = jrDt.Rows.Count
        i = 0
        jrRecord = Nothing
        For Each dRow As DataRow In jrDt.Rows
            Application.DoEvents()
            i += 1

            jrRecord = jrReadFromDr(dRow)
            ' The record's own fields are passed ByRef, so a found target visit overwrites nAuto,
            ' Chojae, Username and bohunGubun on jrRecord before it is processed.
            jrRecord.nExist = jrExist(selR.jinryoDbName, jrRecord, selR.nChart, If(isChung, "cjr", "jr"), jrRecord.nAuto, jrRecord.Chojae, jrRecord.Username, jrRecord.bohunGubun)


            ' Only a regular-table visit that already exists under the new chart is merged. Every
            ' other row goes to jinryoDataUpdate.
            If jrRecord.nExist And Not isChung Then
                jinryoDataAdd(selR, jrRecord)
            Else
                jinryoDataUpdate(selR, jrRecord, False)
            End If

            mmeInfo.Text = " 데이터 베이스 : " & selR.jinryoDbName & vbCrLf &
                 " 진료년월 : " & Format(Val(jrRecord.Ymd), "0000년 00월 00일") & vbCrLf &
                 " 진행건수 : " & i & "/" & maxI

            ' Percentage done: row 5 of 20 gives 25.
            Bar.EditValue = CLng((i / maxI) * 100)
        Next
        jrDt.Dispose()
        jrDt = Nothing
        Return True
    End Function
    ''' <summary>
    ''' Merges one old-chart visit into the target visit already present under the new chart, whose
    ''' auto number is jrR.nAuto. Sequence-bearing tables (jy, jc, js) are renumbered to follow the
    ''' target's numbers; the rest are re-labelled; then dependent rows are re-pointed to the
    ''' target's auto numbers.
    ''' </summary>
    Private Sub jinryoDataAdd(ByRef selR As selectRecord, ByVal jrR As jrRecRecrod)
        Dim fromTable As String
        Dim jyTable As String, jcTable As String, jsTable As String
        fromTable = "jn" & Microsoft.VisualBasic.Left(jrR.Ymd, 6)
        jcTable = "jc" & Microsoft.VisualBasic.Left(jrR.Ymd, 6)
        jsTable = "js" & Microsoft.VisualBasic.Left(jrR.Ymd, 6)
        Dim kbTable As String = "kb" & Microsoft.VisualBasic.Left(jrR.Ymd, 6)
        jyTable = "jy" & Microsoft.VisualBasic.Left(jrR.Ymd, 6)
        Dim syTable As String = "sy" & Microsoft.VisualBasic.Left(jrR.Ymd, 6)

        HistoryTableNameSeek(jrR.Chart, selR.Hanbang)
        ' jy, jc and js each read the target visit's maxima first, then shift the moved rows past
        ' them.
        jyDataMoving(selR, jrR)

        jcDataMoving(selR, jrR)

        jsDataMoving(selR, jrR)

        ' These tables carry no sequence column here and are only re-labelled to the new chart.
        tbRecordSetting(selR, selR.jinryoDbName, kbTable, "kb_chart", "", "", " AND kb_saup = '" & jrR.Saup & "' AND kb_weibgu = '" & jrR.Weibgu & "' AND kb_yuhyung = '" & jrR.Yuhyung & "' AND kb_jinchal = '" & jrR.Jinchal & "' AND kb_ymd = '" & jrR.Ymd & "' ", "")

        tbRecordSetting(selR, selR.jinryoDbName, fromTable, "jn_chart", "", "jn_jumin", " AND jn_saup = '" & jrR.Saup & "' AND jn_weibgu = '" & jrR.Weibgu & "' AND jn_yuhyung = '" & jrR.Yuhyung & "' AND jn_jinchal = '" & jrR.Jinchal & "' ", "")

        tbRecordSetting(selR, selR.jinryoDbName, syTable, "sy_chart", "", "", " AND sy_saup = '" & jrR.Saup & "' AND sy_weibgu = '" & jrR.Weibgu & "' AND sy_yuhyung = '" & jrR.Yuhyung & "' AND sy_jinchal = '" & jrR.Jinchal & "' AND sy_ymd = '" & jrR.Ymd & "' ", "")

        ' History rows move as described in historyDataMoving. The target visit exists on this
        ' path, so dd_dup is offset there.
        historyDataMoving(selR, jrR)

        ' Same composite key prefixes as in jinryoDataUpdate. They are rewritten in place, keeping
        ' each key from character 29 onward.
        Dim fromKey As String = jrR.Saup & "," & jrR.Weibgu & "," & jrR.Chart & "," & jrR.Yuhyung & "," & jrR.Jinchal & "," & jrR.Ymd
        Dim toKey As String = jrR.Saup & "," & jrR.Weibgu & "," & selR.nChart & "," & jrR.Yuhyung & "," & jrR.Jinchal & "," & jrR.Ymd

        If selR.Hanbang = False Then
            tbRecordSetting(selR, WSREC.DBDir, "ak", "", "", "", " AND ak_jrauto = " & jrR.Auto & " AND ak_ymd = '" & jrR.Ymd & "' ", " ak_jrauto = " & jrR.nAuto & ", ak_chart = '" & selR.nChart & "' ")
            ' bloodout rows of the old visit are re-pointed to the target's auto number and key
            ' prefix.
            tbRecordSetting(selR, WSREC.DBDir, "bloodout", "", "", "", " WHERE bo_jrauto = " & jrR.Auto & " AND bo_key LIKE '" & fromKey & "%' ", " bo_jrauto = " & jrR.nAuto & ", bo_key = CONCAT( '" & toKey & "', MID(bo_key, 29) )  ")
            tbRecordSetting(selR, WSREC.DBDir, "breport", "", "", "", " AND bre_jrauto = " & jrR.Auto & " AND bre_ymd = '" & jrR.Ymd & "' ", " bre_jrauto = " & jrR.nAuto & ", bre_chart = '" & selR.nChart & "' ")

        End If

        Dim gwdTable As String, chTable As String, laTable As String, lsTable As String, lvTable As String
        chTable = If(selR.Hanbang, "hch", "ch") & Microsoft.VisualBasic.Left(jrR.Ymd, 6)
        laTable = "la" & Microsoft.VisualBasic.Left(jrR.Ymd, 6) : lsTable = "ls" & Microsoft.VisualBasic.Left(jrR.Ymd, 6) : lvTable = "lv" & Microsoft.VisualBasic.Left(jrR.Ymd, 6)
        Dim chamsub As String = "phamsub" & Microsoft.VisualBasic.Left(jrR.Ymd, 4)
        Dim newGdauto As Double, oldGdauto As Double
        ' The gd table choice matches jinryoDataUpdate: hgd01 to hgd04 for Hanbang, otherwise gd01
        ' to gd05, gd09, gd20, gd22 and gd23.
        For cnt As Integer = 1 To 23
            If selR.Hanbang = True Then
                If cnt < 1 Or cnt > 4 Then
                    Continue For
                Else
                    gwdTable = "hgd" & Format(cnt, "00")
                End If
            Else
                Select Case cnt
                    Case 1 To 5, 9, 20, 22, 23
                        gwdTable = "gd" & Format(cnt, "00")
                    Case Else
                        Continue For
                End Select
            End If
            ' 0 means the old visit has no row in this gd table, so the table and its dependents
            ' are skipped.
            oldGdauto = gdAutoSeek(gwdTable, jrR.Auto, jrR.Chart, jrR.Ymd)
            If oldGdauto <> 0 Then
                ' Looked up before the gd rows are re-labelled, so it is the target visit's own
                ' row in this table, not the moved one. It is 0 when the target has none.
                newGdauto = gdAutoSeek(gwdTable, jrR.nAuto, selR.nChart, jrR.Ymd)
                tbRecordSetting(selR, WSREC.DBDir, gwdTable, "gd_chart", "", "gd_jumin", " AND gd_jrauto = " & jrR.Auto & " AND gd_ymd = '" & jrR.Ymd & "' ", "")
                ' Chart rows hung from the old gd row are moved under the target's gd row.
                tbRecordSetting(selR, WSREC.DBDir, chTable, "", "", "", " WHERE ch_gdauto = " & oldGdauto & " ", " ch_gdauto = " & newGdauto & " ")

                ' Hanbang visits have no prescription or lab tables, so the jump goes straight to
                ' the next gd table.
                If selR.Hanbang Then GoTo Skip

                Select Case cnt
                    ' pl_chart limits the update to the old chart while updateSql swaps only the
                    ' gd auto number.
                    Case 1 : tbRecordSetting(selR, WSREC.DBDir, chamsub, "pl_chart", "", "", " AND pl_gdauto = " & oldGdauto & " ", " pl_gdauto = " & newGdauto & " ")
                    Case 3
                        tbRecordSetting(selR, WSREC.DBDir, laTable, "", "", "", " WHERE la_gdauto = " & oldGdauto & " ", " la_gdauto = " & newGdauto & "  ")
                        ' ls is matched by key prefix only.
                        tbRecordSetting(selR, WSREC.DBDir, lsTable, "", "", "", " WHERE ls_key LIKE '" & fromKey & "%' ", " ls_key = CONCAT( '" & toKey & "', MID(ls_key, 29) )  ")
                        tbRecordSetting(selR, WSREC.DBDir, "barlist", "", "", "", " WHERE bar_gdauto = " & oldGdauto & " AND bar_key LIKE '" & fromKey & "%' ", " bar_gdauto = " & newGdauto & ", bar_key = CONCAT( '" & toKey & "', MID(bar_key, 29) )  ")

                        tbRecordSetting(selR, WSREC.DBDir, "blwait", "", "", "", " WHERE bw_gdauto = " & oldGdauto & " AND bw_key LIKE '" & fromKey & "%' ", " bw_gdauto = " & newGdauto & ",  bw_key = CONCAT( '" & toKey & "', MID(bw_key, 29) )  ")

                        tbRecordSetting(selR, WSREC.DBDir, "eqwait", "", "", "", " WHERE ew_gdauto = " & oldGdauto & " AND ew_key LIKE '" & fromKey & "%' ", " ew_gdauto = " & newGdauto & ",  ew_key = CONCAT( '" & toKey & "', MID(ew_key, 29) )  ")

                End Select


            End If
Skip:
        Next
    End Sub
    Private Function maxJyDupSeek(ByVal jyTbl As String,
                                  ByVal jinryoDbName As String,
                                  ByVal jrAuto As Double,
                                  ByVal Chart As String,
                                  ByVal Ymd As String) As Double

        ' IFNULL makes the query return 0 when the target visit has no jy rows. That value is the
        ' starting point for renumbering.
        Dim mySql As String = " SELECT IFNULL(MAX(jy_dup), 0) AS jydup From " & jyTbl & "
            WHERE jy_jrauto = " & jrAuto & "
            AND jy_chart = '" & Chart & "'
            AND jy_ymd = '" & Ymd & "' "
        Dim jyDt As DataTable = My_SELECT(myCon, mySql, jinryoDbName)
        If jyDt.Rows.Count < 1 Then
            maxJyDupSeek = 0
        Else
            maxJyDupSeek = CDbl(jyDt.Rows(0)("jydup"))
        End If

        jyDt.Dispose()
        jyDt = Nothing
    End Function
    Private Function maxJySeqSeek(ByVal jyTbl As String,
                                  ByVal jinryoDbName As String,
                                  ByVal jrAuto As Double,
                                  ByVal Chart As String,
                                  ByVal Ymd As String) As Double

        ' Same as maxJyDupSeek but over jy_milto, the second sequence that jyDataMoving continues.
        Dim mySql As String = " SELECT IFNULL(MAX(jy_milto), 0) AS jyseq From " & jyTbl & "
            WHERE jy_jrauto = " & jrAuto & "
            AND jy_chart = '" & Chart & "'
            AND jy_ymd = '" & Ymd & "' "
        Dim jyDt As DataTable = My_SELECT(myCon, mySql, jinryoDbName)
        If jyDt.Rows.Count < 1 Then
            maxJySeqSeek = 0
        Else
            maxJySeqSeek = CDbl(jyDt.Rows(0)("jyseq"))
        End If

        jyDt.Dispose()
        jyDt = Nothing
    End Function
    Private Function maxJcDupSeek(ByVal jcTbl As String,
                                  ByVal jinryoDbName As String,
                                  ByVal Saup As String,
                                  ByVal Weibgu As String,
                                  ByVal Chart As String,
                                  ByVal Yuhyung As String,
                                  ByVal Jinchal As String,
                                  ByVal Ymd As String) As Double
        ' Highest jc_dup on the target visit's composite key, or 0 when it has none.
        Dim mySql As String = " SELECT IFNULL(MAX(jc_dup), 0) AS jcdup From " & jcTbl & "
            WHERE jc_saup = '" & Saup & "'
            AND jc_weibgu = '" & Weibgu & "'
            AND jc_chart = '" & Chart & "'
            AND jc_yuhyung = '" & Yuhyung & "'
            AND jc_jinchal = '" & Jinchal & "'
            AND jc_ymd = '" & Ymd & "' "
        Dim jcDt As DataTable = My_SELECT(myCon, mySql, jinryoDbName)
        If jcDt.Rows.Count < 1 Then
            maxJcDupSeek = 0
        Else
            maxJcDupSeek = CDbl(jcDt.Rows(0)("jcdup"))
        End If

        jcDt.Dispose()
        jcDt = Nothing
    End Function
    Private Function maxJsDupSeek(ByVal jsTbl As String,
                                  ByVal jinryoDbName As String,
                                  ByVal Saup As String,
                                  ByVal Weibgu As String,
                                  ByVal Chart As String,
                                  ByVal Yuhyung As String,
                                  ByVal Jinchal As String,
                                  ByVal Ymd As String) As Double
        ' Highest js_dup on the target visit's composite key, or 0 when it has none.
        Dim mySql As String = " SELECT IFNULL(MAX(js_dup), 0) AS jsdup From " & jsTbl & "
            WHERE js_saup = '" & Saup & "'
            AND js_weibgu = '" & Weibgu & "'
            AND js_chart = '" & Chart & "'
            AND js_yuhyung = '" & Yuhyung & "'
            AND js_jinchal = '" & Jinchal & "'
            AND js_ymd = '" & Ymd & "' "
        Dim jsDt As DataTable = My_SELECT(myCon, mySql, jinryoDbName)
        If jsDt.Rows.Count < 1 Then
            maxJsDupSeek = 0
        Else
            maxJsDupSeek = CDbl(jsDt.Rows(0)("jsdup"))
        End If

        jsDt.Dispose()
        jsDt = Nothing
    End Function
    ''' <summary>
    ''' Moves each jy row of the old visit under the target visit, giving it the next jy_dup and
    ''' jy_milto after the target's maxima. With maxima 4 and 7, moved rows get 5/8, then 6/9, and
    ''' so on.
    ''' </summary>
    Private Sub jyDataMoving(ByRef selR As selectRecord, ByVal jrR As jrRecRecrod)
        Dim jyTable As String, chTable As String, laTable As String, lsTable As String

        jyTable = "jy" & Microsoft.VisualBasic.Left(jrR.Ymd, 6)
        chTable = If(selR.Hanbang, "hch", "ch") & Microsoft.VisualBasic.Left(jrR.Ymd, 6)
        laTable = "la" & Microsoft.VisualBasic.Left(jrR.Ymd, 6) : lsTable = "ls" & Microsoft.VisualBasic.Left(jrR.Ymd, 6)

        ' Both maxima are read with nAuto and nChart before any row moves, so only the target's
        ' own rows count.
        Dim jyDupMax As Integer = CInt(maxJyDupSeek(jyTable, selR.jinryoDbName, jrR.nAuto, selR.nChart, jrR.Ymd))

        Dim jySeqMax As Integer = CInt(maxJySeqSeek(jyTable, selR.jinryoDbName, jrR.nAuto, selR.nChart, jrR.Ymd))

        Dim jyDt As DataTable, mySql As String
        Dim jyAuto As Double, bcode As String
        Dim fromKey As String = jrR.Saup & "," & jrR.Weibgu & "," & jrR.Chart & "," & jrR.Yuhyung & "," & jrR.Jinchal & "," & jrR.Ymd
        Dim toKey As String = jrR.Saup & "," & jrR.Weibgu & "," & selR.nChart & "," & jrR.Yuhyung & "," & jrR.Jinchal & "," & jrR.Ymd

        ' Old rows are found by the old auto number, old chart and date. Each is then updated by
        ' its own jy_auto.
        mySql = " SELECT * FROM " & jyTable & " 
            WHERE jy_jrauto = " & jrR.Auto & "
            AND jy_chart = '" & jrR.Chart & "'
            AND jy_ymd = '" & jrR.Ymd & "' "
        jyDt = My_SELECT(myCon, mySql, selR.jinryoDbName)
        If jyDt.Rows.Count < 1 Then
            jyDt.Dispose()
            jyDt = Nothing
            Return
        End If

        For Each dRow As DataRow In jyDt.Rows
            jyAuto = CDbl(dRow("jy_auto"))
            bcode = Trim(dRow("jy_bcode") & "")
            jyDupMax += 1
            jySeqMax += 1

            tbRecordSetting(selR, selR.jinryoDbName, jyTable, "", "", "", " WHERE jy_auto = " & jyAuto & " ", " jy_chart = '" & selR.nChart & "', jy_jrauto = " & jrR.nAuto & ", jy_dup = " & jyDupMax & ", jy_milto = " & jySeqMax & " ")

            ' Chart rows linked to this jy row follow it, with ch_dup1 set to the same new dup
            ' value.
            tbRecordSetting(selR, WSREC.DBDir, chTable, "", "", "", " WHERE ch_jyauto = " & jyAuto & " AND ch_chart = '" & jrR.Chart & "' AND ch_ymd = '" & jrR.Ymd & "' ", " ch_chart = '" & selR.nChart & "', ch_jrauto = " & jrR.nAuto & ", ch_dup1 = " & jyDupMax & " ")

            If selR.Hanbang Then
                GoTo Skip
            End If
            ' Only lab rows (bcode "03") also have their la key prefix rewritten.
            Select Case Trim(bcode)
                Case "03"
                    tbRecordSetting(selR, WSREC.DBDir, laTable, "", "", "", " WHERE la_jyauto = " & jyAuto & " AND la_key LIKE '" & fromKey & "%' ", " la_key = CONCAT( '" & toKey & "', MID(la_key, 29) )  ")


            End Select
Skip:
        Next
        jyDt.Dispose()
        jyDt = Nothing
    End Sub
    ''' <summary>
    ''' Shifts every jc_dup of the old visit by the target's maximum, keeping their order: a maximum
    ''' of 2 turns old values 1 and 2 into 3 and 4.
    ''' </summary>
    Private Sub jcDataMoving(ByRef selR As selectRecord, ByVal jrR As jrRecRecrod)
        Dim jcTable As String = "jc" & Microsoft.VisualBasic.Left(jrR.Ymd, 6)

        Dim jcDupMax As Integer = CInt(maxJcDupSeek(jcTable, selR.jinryoDbName, jrR.Saup, jrR.Weibgu, selR.nChart, jrR.Yuhyung, jrR.Jinchal, jrR.Ymd))

        tbRecordSetting(selR, selR.jinryoDbName, jcTable, "", "", "",
        " WHERE jc_saup = '" & jrR.Saup & "' AND jc_weibgu = '" & jrR.Weibgu & "' AND jc_chart = '" & jrR.Chart & "' AND jc_yuhyung = '" & jrR.Yuhyung & "' AND jc_jinchal = '" & jrR.Jinchal & "' AND jc_ymd = '" & jrR.Ymd & "' ",
        " jc_chart = '" & selR.nChart & "', jc_dup = jc_dup + " & jcDupMax & " ")
    End Sub
    ''' <summary>
    ''' Same offset rule as jcDataMoving, applied to js_dup.
    ''' </summary>
    Private Sub jsDataMoving(ByRef selR As selectRecord, ByVal jrR As jrRecRecrod)
        Dim jsTable As String = "js" & Microsoft.VisualBasic.Left(jrR.Ymd, 6)

        Dim jsDupMax As Integer = CInt(maxJsDupSeek(jsTable, selR.jinryoDbName, jrR.Saup, jrR.Weibgu, selR.nChart, jrR.Yuhyung, jrR.Jinchal, jrR.Ymd))

        tbRecordSetting(selR, selR.jinryoDbName, jsTable, "", "", "",
        " WHERE js_saup = '" & jrR.Saup & "' AND js_weibgu = '" & jrR.Weibgu & "'  AND js_chart = '" & jrR.Chart & "' AND js_yuhyung = '" & jrR.Yuhyung & "' AND js_jinchal = '" & jrR.Jinchal & "' AND js_ymd = '" & jrR.Ymd & "' ",
        " js_chart = '" & selR.nChart & "', js_dup = js_dup + " & jsDupMax & " ")
    End Sub

End Class
