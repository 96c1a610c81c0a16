' Copies one encounter's result rows from the monthly jc, jy and js tables into a dd history
' table. historyInsert first deletes the encounter's existing history rows. It then runs the jc,
' jy and js copy functions in that order, passing one ByRef counter through them so dd_dup values
' run on without gaps across all three sources. If none of them finds rows, it writes one blank
' row instead. Each source row is turned into a typed record by a calculation object loaded
' through reflection, mapped into a ddHistoryRecord and written by ddTableInsert. The tHanbang
' flag adds six extra fields to both the record and the insert.
Imports pelnodexModCommon.modCommon
Imports pelnodexCalculateStructure

Module modChartExchange

    ''' <summary>
    ''' One dd history row. The callers in this module set its strings through SqlStr before
    ''' ddTableInsert places them inside quotes as they are. The same columns hold different data
    ''' depending on Gubun.
    ''' </summary>
    Friend Structure ddHistoryRecord
        Public Saup As String
        Public Weibgu As String
        Public Chart As String
        Public Yuhyung As String
        Public Jinchal As String
        Public Ymd As String

        ''' <summary>
        ''' Sequence number of the row within its encounter key, taken from the shared ddDup
        ''' counter.
        ''' </summary>
        Public Dup As Integer
        Public Chojae As String
        Public Gubun As String
        Public Code As String
        Public Myung As String
        Public Ilto As String
        Public Haesu As String
        Public Chongto As String
        Public Yongbup As String
        Public Gupyeo As String
        Public Yewe As String
        Public Gyobu As String
        Public Username As String

        Public Chamgo As String

        Public hCode As String
        Public mCode As String

        ''' <summary>
        ''' Seq and mcSeq are written into the SQL as bare numbers, not quoted strings.
        ''' </summary>
        Public Seq As Long
        Public mcSeq As Long

        Public Etc1 As String
        Public Etc2 As String
        Public Etc3 As String
        Public Etc4 As String
        Public Etc5 As String

        '2014-08-05 : Added For Hanbang
        Public Basis As String
        ''' <summary>
        ''' Basis through Hyul3 reach the table only when tHanbang is True; otherwise ddTableInsert
        ''' leaves those columns out.
        ''' </summary>
        Public seCode As String
        Public Chim As String
        Public Hyul1 As String
        Public Hyul2 As String
        Public Hyul3 As String

        '화면출력용
        Public chojaeName As String
        Public weibName As String
        Public yuhyungName As String

        ''' <summary>
        ''' Tag is also never written by ddTableInsert.
        ''' </summary>
        Public Tag As String


        ''' <summary>
        ''' Sets every string to "" instead of Nothing and every number to zero, so a reused
        ''' instance carries nothing over from the previous row.
        ''' </summary>
        Public Sub Initialize()
            Saup = ""
            Weibgu = ""
            Chart = ""
            Yuhyung = ""
            Jinchal = ""
            Ymd = ""

            Dup = 0
            Chojae = ""
            Gubun = ""
            Code = ""
            Myung = ""
            Ilto = ""
            Haesu = ""
            Chongto = ""
            Yongbup = ""
            Gupyeo = ""
            Yewe = ""
            Gyobu = ""
            Username = ""

            Chamgo = ""

            hCode = ""
            mCode = ""
            Seq = 0
            mcSeq = 0

            Etc1 = ""
            Etc2 = ""
            Etc3 = ""
            Etc4 = ""
            Etc5 = ""

            '2014-08-05 : Added For Hanbang
            Basis = ""
            seCode = ""
            Chim = ""
            Hyul1 = ""
            Hyul2 = ""
            Hyul3 = ""

            '화면출력용
            chojaeName = ""
            weibName = ""
            yuhyungName = ""
            Tag = ""
        End Sub
    End Structure

    ''' <summary>
    ''' Encounter key and header data. Saup through Ymd select the source rows, and Chojae and
    ''' Username are copied into each history row. bohunGubun becomes Etc1 for jy and js rows. Auto,
    ''' Dc, nExist and nAuto are not read in this module.
    ''' </summary>
    Friend Structure jrRecRecrod
        Public Auto As Double
        Public Saup As String
        Public Weibgu As String
        Public Chart As String
        Public Yuhyung As String
        Public Jinchal As String
        Public Ymd As String
        Public Chojae As String
        Public Username As String
        Public bohunGubun As String
        Public Dc As String

        Public nExist As Boolean
        Public nAuto As Double

        ''' <summary>
        ''' Resets the key record to empty strings, zero and False.
        ''' </summary>
        Public Sub Initialize()
            Auto = 0
            Saup = ""
            Weibgu = ""
            Chart = ""
            Yuhyung = ""
            Jinchal = ""
            Ymd = ""
            Chojae = ""
            Username = ""
            bohunGubun = ""
            Dc = ""

            nExist = False
            nAuto = 0
        End Sub
    End Structure

    ''' <summary>
    ''' Removes every history row for the six-part key. Without it, rows from an earlier run with
    ''' dd_dup values higher than this run produces would remain. The table name is concatenated
    ''' directly; each value goes through SqlStr.
    ''' </summary>
    Public Sub historyDelete(ddTbl As String, Saup As String, Weibgu As String, Chart As String, Yuhyung As String, Jinchal As String, Ymd As String)

        Dim SQL As String = " DELETE FROM " & ddTbl & " 
            WHERE dd_saup = '" & SqlStr(Saup, 0) & "' 
            AND dd_weibgu = '" & SqlStr(Weibgu, 0) & "' 
            AND dd_chart = '" & SqlStr(Chart, 0) & "' 
            AND dd_yuhyung = '" & SqlStr(Yuhyung, 0) & "' 
            AND dd_jinchal = '" & SqlStr(Jinchal, 0) & "'
            AND dd_ymd = '" & SqlStr(Ymd, 0) & "' "

        ' Runs against WSREC.DBDir, the same database ddTableInsert writes to.
        My_EXECUTE(myCon, SQL, WSREC.DBDir)

    End Sub
    ''' <summary>
    ''' Rebuilds the history for one encounter. It deletes first, then copies jc, jy and js rows in
    ''' that fixed order, which fixes their dd_dup ranges. The three source table names share the
    ''' first six characters of jrR.Ymd as their suffix. Left returns the whole string when Ymd is
    ''' shorter than six characters.
    ''' </summary>
    Public Sub historyInsert(ddTbl As String, jinryoDbName As String, jrR As jrRecRecrod, Optional tHanbang As Boolean = False)

        Dim jcTable As String = "jc" & Microsoft.VisualBasic.Left(jrR.Ymd, 6)
        Dim jsTable As String = "js" & Microsoft.VisualBasic.Left(jrR.Ymd, 6)
        Dim jyTable As String = "jy" & Microsoft.VisualBasic.Left(jrR.Ymd, 6)

        ' The calculation object is late-bound (declared As Object), so jcReadFromRs and the other
        ' read calls are resolved only at run time.
        Dim clsCalculate As Object
        clsCalculate = DllReflection("cspCalculate.dll", "clsCalculate")

        ' Must run before any insert, or the rebuilt rows would mix with the old ones.
        historyDelete(ddTbl, jrR.Saup, jrR.Weibgu, jrR.Chart, jrR.Yuhyung, jrR.Jinchal, jrR.Ymd)


        '진료결과(처방/수술) 자료를 History Table로 이송
        Dim blnRes As Boolean = False
        ' Starts at zero and is incremented by each copy function in turn. For example, 2 jc rows,
        ' 3 jy rows and 1 js row get dd_dup 1–2, 3–5 and 6.
        Dim ddDup As Integer = 0
        ' blnRes becomes True if any one source returns rows; a source with no rows does not clear
        ' it.
        If jcToHistoryTable(jinryoDbName, ddTbl, jcTable, jrR, clsCalculate, ddDup, tHanbang) = True Then
            blnRes = True
        End If


        If jyToHistoryTable(jinryoDbName, ddTbl, jyTable, jrR, clsCalculate, ddDup, tHanbang) = True Then
            blnRes = True
        End If

        If jsToHistoryTable(jinryoDbName, ddTbl, jsTable, jrR, clsCalculate, ddDup, tHanbang) = True Then
            blnRes = True
        End If

        ' No source had rows, so ddDup is still 0 and the placeholder row gets dd_dup 1.
        If blnRes = False Then
            ddBlankAdd(ddTbl, jrR, ddDup, tHanbang)
        End If

        clsCalculate = Nothing

    End Sub

    ''' <summary>
    ''' Copies one encounter's jc rows, skipping jc_chgubun '2'. Returns False and leaves ddDup
    ''' unchanged when no rows match. The table name is backtick-quoted with any backtick doubled.
    ''' </summary>
    Private Function jcToHistoryTable(jinryoDbName As String, ddTable As String, jcTable As String, jrR As jrRecRecrod, clsCalculate As Object, ByRef ddDup As Integer, Optional tHanbang As Boolean = False) As Boolean

        Dim dt As DataTable
        Dim SQL As String

        Dim dR As ddHistoryRecord : dR = New ddHistoryRecord
        Dim jcR As New clsCalculateStructure.jcRecord

        SQL = " SELECT * FROM `" & jcTable.Replace("`", "``") & "` "
        SQL = SQL & " WHERE jc_saup = '" & SqlStr(jrR.Saup, 0) & "' "
        SQL = SQL & " AND jc_weibgu = '" & SqlStr(jrR.Weibgu, 0) & "' "
        SQL = SQL & " AND jc_chart = '" & SqlStr(jrR.Chart, 0) & "' "
        SQL = SQL & " AND jc_yuhyung = '" & SqlStr(jrR.Yuhyung, 0) & "' "
        SQL = SQL & " AND jc_jinchal = '" & SqlStr(jrR.Jinchal, 0) & "' "
        SQL = SQL & " AND jc_ymd = '" & SqlStr(jrR.Ymd, 0) & "' "
        SQL = SQL & " AND jc_chgubun <> '2' "
        ' This order decides dd_dup numbering: rows sort by chgubun first, then by their own dup
        ' within it.
        SQL = SQL & " ORDER BY jc_chgubun ASC, jc_dup ASC "

        dt = My_SELECT(myCon, SQL, jinryoDbName)

        ' An empty result returns before ddDup is touched, so the next source continues from the
        ' same number.
        If dt.Rows.Count < 1 Then
            dt = Nothing
            Return False
        End If

        For Each dRow As DataRow In dt.Rows

            ' Incremented before use, so the first row gets the previous value plus one.
            ddDup = ddDup + 1
            ' The late-bound reader converts the DataRow into a typed jc record.
            jcR = CType(clsCalculate.jcReadFromRs(dRow), clsCalculateStructure.jcRecord)

            ' Resets the record on every pass; the previous pass ended by setting dR to Nothing.
            dR.Initialize()
            dR.Saup = SqlStr(jrR.Saup, 0) : dR.Weibgu = SqlStr(jrR.Weibgu, 0) : dR.Chart = SqlStr(jrR.Chart, 0) : dR.Yuhyung = SqlStr(jrR.Yuhyung, 0) : dR.Jinchal = SqlStr(jrR.Jinchal, 0) : dR.Ymd = SqlStr(jrR.Ymd, 0) : dR.Dup = ddDup : dR.Chojae = SqlStr(jrR.Chojae, 0)

            dR.Gubun = "A"
            ' A trimmed chGubun of "1" gives A, and any other value gives D; for example, "3"
            ' gives D. "2" never arrives here because of the query filter.
            If Trim(jcR.chGubun) <> "1" Then dR.Gubun = "D"

            ' For jc rows, Code comes from spCode and Myung from the jc Chamgo. The dosage-related
            ' columns and Chamgo stay blank.
            dR.Code = SqlStr(jcR.spCode, 0) : dR.Myung = SqlStr(jcR.Chamgo, 0) : dR.Ilto = "" : dR.Haesu = "" : dR.Chongto = "" : dR.Yongbup = "" : dR.Gupyeo = "" : dR.Yewe = "" : dR.Gyobu = "" : dR.Username = SqlStr(jcR.Username, 0) : dR.Chamgo = ""

            dR.hCode = "" : dR.mCode = "" : dR.Seq = 0 : dR.mcSeq = 0 : dR.Etc1 = "" : dR.Etc2 = "" : dR.Etc3 = "" : dR.Etc4 = "" : dR.Etc5 = ""

            If tHanbang = True Then
                dR.Basis = "" : dR.seCode = "" : dR.Chim = "" : dR.Hyul1 = "" : dR.Hyul2 = "" : dR.Hyul3 = ""
            End If

            ddTableInsert(ddTable, dR, tHanbang)
            jcR = Nothing
            ' Setting a structure variable to Nothing resets its fields to their defaults; it does
            ' not release anything.
            dR = Nothing

        Next

        dt = Nothing

        Return True

    End Function

    ''' <summary>
    ''' Copies one encounter's jy rows in jy_dup order, with no filter on a gubun column. Returns
    ''' False without touching ddDup when none match.
    ''' </summary>
    Private Function jyToHistoryTable(jinryoDbName As String, ddTable As String, jyTable As String, jrR As jrRecRecrod, clsCalculate As Object, ByRef ddDup As Integer, Optional tHanbang As Boolean = False) As Boolean

        Dim dt As DataTable
        Dim SQL As String

        Dim dR As ddHistoryRecord : dR = New ddHistoryRecord
        Dim jyR As New clsCalculateStructure.jyRecord

        SQL = " SELECT * FROM `" & jyTable.Replace("`", "``") & "` "
        SQL = SQL & " WHERE jy_saup = '" & SqlStr(jrR.Saup, 0) & "' "
        SQL = SQL & " AND jy_weibgu = '" & SqlStr(jrR.Weibgu, 0) & "' "
        SQL = SQL & " AND jy_chart = '" & SqlStr(jrR.Chart, 0) & "' "
        SQL = SQL & " AND jy_yuhyung = '" & SqlStr(jrR.Yuhyung, 0) & "' "
        SQL = SQL & " AND jy_jinchal = '" & SqlStr(jrR.Jinchal, 0) & "' "
        SQL = SQL & " AND jy_ymd = '" & SqlStr(jrR.Ymd, 0) & "' "
        SQL = SQL & " ORDER BY jy_dup ASC "

        dt = My_SELECT(myCon, SQL, jinryoDbName)

        If dt.Rows.Count < 1 Then
            dt = Nothing
            Return False
        End If

        For Each dRow As DataRow In dt.Rows

            ddDup = ddDup + 1
            ' tHanbang selects jyReadFromRsH instead of jyReadFromRs, so the record carries the
            ' six extra values that are read below.
            If tHanbang = True Then
                jyR = CType(clsCalculate.jyReadFromRsH(dRow), clsCalculateStructure.jyRecord)
            Else
                jyR = CType(clsCalculate.jyReadFromRs(dRow), clsCalculateStructure.jyRecord)
            End If


            dR.Initialize()
            dR.Saup = SqlStr(jrR.Saup, 0) : dR.Weibgu = SqlStr(jrR.Weibgu, 0) : dR.Chart = SqlStr(jrR.Chart, 0) : dR.Yuhyung = SqlStr(jrR.Yuhyung, 0) : dR.Jinchal = SqlStr(jrR.Jinchal, 0) : dR.Ymd = SqlStr(jrR.Ymd, 0) : dR.Dup = ddDup : dR.Chojae = SqlStr(jrR.Chojae, 0)

            ' Every jy row gets Gubun B.
            dR.Gubun = "B"

            '2014-08-05 : Modified with Hanbang
            dR.Code = SqlStr(jyR.ysCode, 0) : dR.Myung = SqlStr(jyR.Myung, 0) : dR.Ilto = SqlStr(jyR.Ilto, 0) : dR.Haesu = SqlStr(jyR.Haesu, 0) : dR.Chongto = SqlStr(jyR.Chongto, 0) : dR.Yongbup = SqlStr(jyR.Yongbup, 0) : dR.Gupyeo = SqlStr(jyR.Gu, 0) : dR.Yewe = SqlStr(jyR.Wecode, 0) : dR.Gyobu = SqlStr(jyR.Gyobu, 0) : dR.Username = SqlStr(jyR.Username, 0) : dR.Chamgo = SqlStr(jyR.Chamgo, 0)

            ' Seq takes mIlto and mcSeq takes mcAuto; both are written unquoted as numbers.
            dR.hCode = SqlStr(jyR.hCode, 0) : dR.mCode = SqlStr(jyR.mCode, 0) : dR.Seq = jyR.mIlto : dR.mcSeq = jyR.mcAuto
            ' Etc1 comes from the encounter's bohunGubun, not from the jy row, so every row of one
            ' encounter shares it.
            dR.Etc1 = SqlStr(jrR.bohunGubun, 0)
            dR.Etc2 = "" : dR.Etc3 = "" : dR.Etc4 = "" : dR.Etc5 = ""

            ' Only jy rows fill the six extra fields; jc, js and blank rows leave them empty.
            If tHanbang = True Then
                dR.Basis = SqlStr(jyR.Basis, 0) : dR.seCode = SqlStr(jyR.seCode, 0) : dR.Chim = SqlStr(jyR.Chim, 0) : dR.Hyul1 = SqlStr(jyR.Hyul1, 0) : dR.Hyul2 = SqlStr(jyR.Hyul2, 0) : dR.Hyul3 = SqlStr(jyR.Hyul3, 0)
            End If

            ddTableInsert(ddTable, dR, tHanbang)
            jyR = Nothing
            dR = Nothing

        Next

        dt = Nothing

        Return True

    End Function

    ''' <summary>
    ''' Copies one encounter's js rows in js_dup order with Gubun C. Returns False without touching
    ''' ddDup when none match.
    ''' </summary>
    Private Function jsToHistoryTable(jinryoDbName As String, ddTable As String, jsTable As String, jrR As jrRecRecrod, clsCalculate As Object, ByRef ddDup As Integer, Optional tHanbang As Boolean = False) As Boolean

        Dim dt As DataTable
        Dim SQL As String

        Dim dR As ddHistoryRecord : dR = New ddHistoryRecord
        Dim jsR As New clsCalculateStructure.jsRecord

        SQL = " SELECT * FROM `" & jsTable.Replace("`", "``") & "` "
        SQL = SQL & " WHERE js_saup = '" & SqlStr(jrR.Saup, 0) & "' "
        SQL = SQL & " AND js_weibgu = '" & SqlStr(jrR.Weibgu, 0) & "' "
        SQL = SQL & " AND js_chart = '" & SqlStr(jrR.Chart, 0) & "' "
        SQL = SQL & " AND js_yuhyung = '" & SqlStr(jrR.Yuhyung, 0) & "' "
        SQL = SQL & " AND js_jinchal = '" & SqlStr(jrR.Jinchal, 0) & "' "
        SQL = SQL & " AND js_ymd = '" & SqlStr(jrR.Ymd, 0) & "' "
        SQL = SQL & " ORDER BY js_dup ASC "

        dt = My_SELECT(myCon, SQL, jinryoDbName)

        If dt.Rows.Count < 1 Then
            dt = Nothing
            Return False
        End If

        For Each dRow As DataRow In dt.Rows

            ddDup = ddDup + 1
            jsR = CType(clsCalculate.jsReadFromRs(dRow), clsCalculateStructure.jsRecord)

            dR.Initialize()
            dR.Saup = SqlStr(jrR.Saup, 0) : dR.Weibgu = SqlStr(jrR.Weibgu, 0) : dR.Chart = SqlStr(jrR.Chart, 0) : dR.Yuhyung = SqlStr(jrR.Yuhyung, 0) : dR.Jinchal = SqlStr(jrR.Jinchal, 0) : dR.Ymd = SqlStr(jrR.Ymd, 0) : dR.Dup = ddDup : dR.Chojae = SqlStr(jrR.Chojae, 0)

            dR.Gubun = "C"
            ' The shared columns are reused here. Ilto gets the first six characters of the js Ymd
            ' and Haesu gets characters 7–8 (Mid is 1-based), so a Ymd of "12345678" gives
            ' "123456" and "78". Mid returns "" when the string is shorter than 7 characters.
            ' Chongto, Yongbup, Gupyeo and Yewe hold Kwamok, Result, Sanghae and SpecialCode.
            dR.Code = SqlStr(jsR.skCode, 0) : dR.Myung = SqlStr(jsR.skMyung, 0) : dR.Ilto = SqlStr(Microsoft.VisualBasic.Left(jsR.Ymd, 6), 0) : dR.Haesu = SqlStr(Mid(jsR.Ymd, 7, 2), 0) : dR.Chongto = SqlStr(jsR.Kwamok, 0) : dR.Yongbup = SqlStr(jsR.Result, 0) : dR.Gupyeo = SqlStr(jsR.Sanghae, 0) : dR.Yewe = SqlStr(jsR.SpecialCode, 0) : dR.Gyobu = "" : dR.Username = SqlStr(jsR.Username, 0) : dR.Chamgo = ""

            dR.hCode = "" : dR.mCode = "" : dR.Seq = 0 : dR.mcSeq = 0
            ' As with jy rows, Etc1 carries the encounter's bohunGubun.
            dR.Etc1 = SqlStr(jrR.bohunGubun, 0)
            dR.Etc2 = "" : dR.Etc3 = "" : dR.Etc4 = "" : dR.Etc5 = ""

            If tHanbang = True Then
                dR.Basis = "" : dR.seCode = "" : dR.Chim = "" : dR.Hyul1 = "" : dR.Hyul2 = "" : dR.Hyul3 = ""
            End If

            ddTableInsert(ddTable, dR, tHanbang)
            jsR = Nothing
            dR = Nothing

        Next

        dt = Nothing

        Return True

    End Function

    ''' <summary>
    ''' Writes one placeholder row with an empty Gubun, so an encounter with no result rows still
    ''' has a history entry. Only the key, Chojae, Username and dd_dup are filled.
    ''' </summary>
    Private Sub ddBlankAdd(ddTable As String, jrR As jrRecRecrod, ByRef ddDup As Integer, Optional tHanbang As Boolean = False)

        Dim dR As ddHistoryRecord : dR = New ddHistoryRecord

        ' Increments the counter like the copy functions, so the row gets the next free dd_dup.
        ddDup = ddDup + 1

        dR.Initialize()


        dR.Saup = SqlStr(jrR.Saup, 0) : dR.Weibgu = SqlStr(jrR.Weibgu, 0) : dR.Chart = SqlStr(jrR.Chart, 0) : dR.Yuhyung = SqlStr(jrR.Yuhyung, 0) : dR.Jinchal = SqlStr(jrR.Jinchal, 0) : dR.Ymd = SqlStr(jrR.Ymd, 0) : dR.Dup = ddDup : dR.Chojae = SqlStr(jrR.Chojae, 0)
        dR.Gubun = ""
        ' Username comes from the encounter record, since there is no source row.
        dR.Code = "" : dR.Myung = "" : dR.Ilto = "" : dR.Haesu = "" : dR.Chongto = "" : dR.Yongbup = "" : dR.Gupyeo = "" : dR.Yewe = "" : dR.Gyobu = "" : dR.Username = SqlStr(jrR.Username, 0) : dR.Chamgo = ""
        dR.hCode = "" : dR.mCode = "" : dR.Seq = 0 : dR.mcSeq = 0
        dR.Etc1 = "" : dR.Etc2 = "" : dR.Etc3 = "" : dR.Etc4 = "" : dR.Etc5 = ""

        If tHanbang = True Then
            dR.Basis = "" : dR.seCode = "" : dR.Chim = "" : dR.Hyul1 = "" : dR.Hyul2 = "" : dR.Hyul3 = ""
        End If

        ddTableInsert(ddTable, dR, tHanbang)

        dR = Nothing

    End Sub

    ''' <summary>
    ''' Builds a REPLACE INTO with 29 columns, or 35 when tHanbang is True. The column list and
    ''' value list must stay in the same order. A new field needs both lists changed together, and
    ''' the tHanbang branches must match each other. Values are placed inside quotes as given, so
    ''' callers pass them through SqlStr first.
    ''' </summary>
    Public Sub ddTableInsert(ddTable As String, ddR As ddHistoryRecord, Optional tHanbang As Boolean = False)

        Dim SQL As String

        SQL = " REPLACE INTO " & ddTable & " "
        SQL = SQL & " ( dd_saup, dd_weibgu, dd_chart, dd_yuhyung, dd_jinchal, dd_ymd, dd_dup, dd_chojae, dd_gubun, dd_code, dd_myung, dd_ilto, dd_haesu, dd_chongto, dd_yongbup, dd_gupyeo, "
        SQL = SQL & " dd_yewe, dd_gyobu, dd_username, dd_chamgo, dd_hcode, dd_mcode, dd_seq, dd_mcseq, dd_etc1, dd_etc2, dd_etc3, dd_etc4, dd_etc5 "

        ' Must match the value branch below; one without the other would give a column/value count
        ' mismatch.
        If tHanbang = True Then
            SQL = SQL & " , dd_basis, dd_secode, dd_chim, dd_hyul1, dd_hyul2, dd_hyul3 "
        End If

        SQL = SQL & " ) "

        SQL = SQL & " VALUES ( "
        ' Dup is left unquoted as a number; the other values here are quoted strings.
        SQL = SQL & " '" & ddR.Saup & "', '" & ddR.Weibgu & "', '" & ddR.Chart & "', '" & ddR.Yuhyung & "', '" & ddR.Jinchal & "', '" & ddR.Ymd & "', " & ddR.Dup & ", '" & ddR.Chojae & "', '" & ddR.Gubun & "', "
        SQL = SQL & " '" & ddR.Code & "', '" & ddR.Myung & "', '" & ddR.Ilto & "', '" & ddR.Haesu & "', '" & ddR.Chongto & "', '" & ddR.Yongbup & "', '" & ddR.Gupyeo & "', '" & ddR.Yewe & "', '" & ddR.Gyobu & "', "
        ' Seq and mcSeq go in unquoted, like Dup.
        SQL = SQL & " '" & ddR.Username & "', '" & ddR.Chamgo & "', '" & ddR.hCode & "', '" & ddR.mCode & "', " & ddR.Seq & ", " & ddR.mcSeq & ", '" & ddR.Etc1 & "', '" & ddR.Etc2 & "', '" & ddR.Etc3 & "', "
        SQL = SQL & " '" & ddR.Etc4 & "', '" & ddR.Etc5 & "' "

        ' These six values line up with the six extra column names added above.
        If tHanbang = True Then
            SQL = SQL & " , '" & ddR.Basis & "', '" & ddR.seCode & "', '" & ddR.Chim & "', '" & ddR.Hyul1 & "', '" & ddR.Hyul2 & "', '" & ddR.Hyul3 & "' "
        End If

        SQL = SQL & " ) "

        ' The history goes to WSREC.DBDir, while the source rows are read from jinryoDbName, so
        ' the two may be different databases.
        My_EXECUTE(myCon, SQL, WSREC.DBDir)

    End Sub

End Module
