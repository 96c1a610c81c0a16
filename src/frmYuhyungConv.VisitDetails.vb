' Moves one visit's detail rows from the key in _beforeRecord to the key in _afterRecord, with one
' method per detail table. Each conversion method reads the source rows by the old key, the
' caller's old jinchal and the new record's Ymd. When both records have the same trimmed Saup, it
' rewrites those rows in place; otherwise jcTableConv and kbTableConv copy them into the after
' tables with REPLACE INTO. jcTableConv and jiTableConv renumber each row by continuing from the
' highest sequence already stored under the new key, which they find through jcDupSeek, SeekJyDup
' and GetJyMaxSeq. Option Strict Off is what lets the Object-typed clsCalculate be called
' late-bound for the row readers.
Option Strict Off
Option Explicit On

Imports pelnodexModCommon.modCommon

Partial Public Class frmYuhyungConv
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Returns False when no source rows match, and True after every matched row has been updated
    ''' or copied. The jrR argument supplies the new key values, jrauto and dd; ojrAuto and oJinchal
    ''' are the old values used to find the source rows.
    ''' </summary>
    Private Function jcTableConv(jrR As pelnodexCalculateStructure.clsCalculateStructure.jrRecord, clsCalculate As Object, ojrAuto As Double, oJinchal As String) As Boolean
        Dim SqlStr As String
        Dim RtnStr As String
        Dim ioResult As DataTable
        Dim jcDup As Integer

        Dim jcR As pelnodexCalculateStructure.clsCalculateStructure.jcRecord

        ' Seeds the dup counter from the new key in the after database, so renumbered rows follow
        ' the rows already there. For example, if 2 comes back and three rows match, they get dups
        ' 3, 4 and 5.
        jcDup = jcDupSeek(_afterRecord.dbName, _afterRecord.jcTable, jrR.Saup, jrR.Weibgu, jrR.Chart, jrR.Yuhyung, jrR.Jinchal, jrR.Ymd)

        SqlStr = " SELECT * FROM " & Me._beforeRecord.jcTable & " "
        SqlStr = SqlStr & " WHERE jc_saup = '" & SqlText(_beforeRecord.Saup) & "' "
        SqlStr = SqlStr & " AND jc_weibgu = '" & SqlText(_beforeRecord.Weibgu) & "' "
        SqlStr = SqlStr & " AND jc_chart = '" & SqlText(_beforeRecord.Chart) & "' "
        SqlStr = SqlStr & " AND jc_yuhyung = '" & SqlText(_beforeRecord.Yuhyung) & "' "
        SqlStr = SqlStr & " AND jc_jinchal = '" & SqlText(oJinchal) & "' "
        ' The date filter uses jrR.Ymd rather than the before record, so the date is assumed to
        ' stay the same across the conversion.
        SqlStr = SqlStr & " AND jc_ymd = '" & SqlText(jrR.Ymd) & "' "
        '//2023.01.12...그룹형/분리형 기능구분으로 인하여 ojrAuto 추가
        If UCase(WSREC.Setup122) = "Y" And UCase(WSREC.Setup189) = "Y" Then
            ' The old jrauto narrows the match only when both setup flags are "Y". Otherwise every
            ' row with the same key, jinchal and date is taken, whatever its jrauto.
            SqlStr = SqlStr & " AND jc_jrauto = " & ojrAuto & " "
        End If
        ' The order fixes which row gets which new dup, because the counter goes up in this row
        ' order.
        SqlStr += " ORDER BY jc_jinchal ASC, jc_chgubun ASC, jc_dup ASC "

        ioResult = My_SELECT(myCon, SqlStr, _beforeRecord.dbName)

        ' An empty result is reported as False after the table is released, and nothing is
        ' written.
        If ioResult.Rows.Count < 1 Then
            ioResult.Dispose()
            ioResult = Nothing
            jcTableConv = False
            Exit Function
        End If

        '//처방실시대상 Loop
        For Each ioRR As DataRow In ioResult.Rows
            ' Late-bound call on clsCalculate that turns the DataRow into a jcRecord. jcR keeps
            ' the row's own jinchal, dup and jrauto, which the UPDATE needs to target exactly this
            ' row.
            jcR = clsCalculate.jcReadFromRs(ioRR)

            '//2023.02.01...동일키에 dup값으로 증가되도록 한다.
            jcDup = jcDup + 1

            ' Trimmed comparison, so Saup values that differ only by padding count as the same
            ' site and the rows are moved in place.
            If Trim(_beforeRecord.Saup) = Trim(_afterRecord.Saup) Then '//동일사업장이면 update
                RtnStr = " UPDATE " & _beforeRecord.jcTable & " SET "
                RtnStr = RtnStr & " jc_jrauto = " & jrR.Auto & ", "
                RtnStr = RtnStr & " jc_weibgu = '" & SqlText(jrR.Weibgu) & "', "
                RtnStr = RtnStr & " jc_yuhyung = '" & SqlText(jrR.Yuhyung) & "', "
                RtnStr = RtnStr & " jc_jinchal = '" & SqlText(jrR.Jinchal) & "', "
                ' The row's dup is replaced by the running counter, so it sits after any rows
                ' already under the new key instead of clashing with them.
                RtnStr = RtnStr & " jc_dup = " & jcDup & " "
                RtnStr = RtnStr & " WHERE jc_saup = '" & SqlText(_beforeRecord.Saup) & "' "
                RtnStr = RtnStr & " AND jc_weibgu = '" & SqlText(_beforeRecord.Weibgu) & "' "
                RtnStr = RtnStr & " AND jc_chart = '" & SqlText(_beforeRecord.Chart) & "' "
                RtnStr = RtnStr & " AND jc_yuhyung = '" & SqlText(_beforeRecord.Yuhyung) & "' "
                ' The WHERE uses the row's current jinchal and dup (jcR), not the new values, so
                ' only the row just read is changed.
                RtnStr = RtnStr & " AND jc_jinchal = '" & SqlText(jcR.Jinchal) & "' "
                RtnStr = RtnStr & " AND jc_ymd = '" & SqlText(jrR.Ymd) & "' "
                RtnStr = RtnStr & " AND jc_dup = " & jcR.Dup & " "
                '//2023.01.12...그룹형/분리형 기능구분으로 인하여 ojrAuto 추가
                If UCase(WSREC.Setup122) = "Y" And UCase(WSREC.Setup189) = "Y" Then
                    ' Mirrors the optional jrauto filter of the SELECT, using the jrauto stored on
                    ' this row.
                    RtnStr = RtnStr & " AND jc_jrauto = " & jcR.jrAuto & " "
                End If
                My_EXECUTE(myCon, RtnStr, _beforeRecord.dbName)
            Else
                ' Across sites the source row is left in place and a copy is written to the after
                ' table. Identity columns come from jrR, detail columns from jcR, and jc_dup is
                ' the renumbered counter. REPLACE overwrites any row that already holds the same
                ' unique key.
                RtnStr = " REPLACE INTO " & _afterRecord.jcTable & " "
                RtnStr += " ( jc_jrauto, jc_saup, jc_weibgu, jc_chart, jc_yuhyung, jc_jinchal, jc_dd, jc_ymd, jc_dup, jc_chgubun, jc_spgubun, jc_spcode, jc_yscode, jc_jydup, "
                RtnStr += " jc_chamgo, jc_username, jc_indate, jc_etc1, jc_etc2, jc_etc3, jc_etc4, jc_etc5 ) "
                RtnStr += " VALUES ( "
                RtnStr = RtnStr & " " & jrR.Auto & ", '" & SqlText(jrR.Saup) & "', '" & SqlText(jrR.Weibgu) & "', '" & SqlText(jrR.Chart) & "', '" & SqlText(jrR.Yuhyung) & "', '" & SqlText(jrR.Jinchal) & "', '" & SqlText(jrR.Dd) & "', "
                RtnStr = RtnStr & " '" & SqlText(jrR.Ymd) & "', " & jcDup & ", '" & SqlText(jcR.chGubun) & "', '" & SqlText(jcR.spGubun) & "', '" & SqlText(jcR.spCode) & "', '" & SqlText(jcR.ysCode) & "', " & jcR.jyDup & ", '" & SqlText(jcR.Chamgo) & "', "
                RtnStr = RtnStr & " '" & SqlText(jcR.Username) & "', '" & SqlText(jcR.inDate) & "', '" & SqlText(jcR.Etc1) & "', '" & SqlText(jcR.Etc2) & "', '" & SqlText(jcR.Etc3) & "', '" & SqlText(jcR.Etc4) & "', '" & SqlText(jcR.Etc5) & "' ) "

                My_EXECUTE(myCon, RtnStr, _afterRecord.dbName)
            End If
        Next

        ioResult.Dispose()
        ioResult = Nothing
        jcTableConv = True
    End Function


    ''' <summary>
    ''' Same flow as jcTableConv for the kb table, but without renumbering. Each row keeps its
    ''' kb_gyobu, which also serves as the row's distinguishing key in the UPDATE.
    ''' </summary>
    Private Function kbTableConv(jrR As pelnodexCalculateStructure.clsCalculateStructure.jrRecord, clsCalculate As Object, ojrAuto As Double, oJinchal As String) As Boolean
        Dim SqlStr As String
        Dim RtnStr As String
        Dim ioResult As DataTable

        Dim kbR As pelnodexCalculateStructure.clsCalculateStructure.kbRecord

        SqlStr = " SELECT * FROM " & _beforeRecord.kbTable & " "
        SqlStr = SqlStr & " WHERE kb_saup = '" & SqlText(_beforeRecord.Saup) & "' "
        SqlStr = SqlStr & " AND kb_weibgu = '" & SqlText(_beforeRecord.Weibgu) & "' "
        SqlStr = SqlStr & " AND kb_chart = '" & SqlText(_beforeRecord.Chart) & "' "
        SqlStr = SqlStr & " AND kb_yuhyung = '" & SqlText(_beforeRecord.Yuhyung) & "' "
        SqlStr = SqlStr & " AND kb_jinchal = '" & SqlText(oJinchal) & "' "
        SqlStr = SqlStr & " AND kb_ymd = '" & SqlText(jrR.Ymd) & "' "
        '//2023.01.12...그룹형/분리형 기능구분으로 인하여 ojrAuto 추가
        If UCase(WSREC.Setup122) = "Y" And UCase(WSREC.Setup189) = "Y" Then
            SqlStr = SqlStr & " AND kb_jrauto = " & ojrAuto & " "
        End If
        ' Sorting by gyobu only sets the processing order. Nothing here depends on it, because no
        ' counter is carried between rows.
        SqlStr += " ORDER BY kb_gyobu ASC "

        ioResult = My_SELECT(myCon, SqlStr, _beforeRecord.dbName)

        If ioResult.Rows.Count < 1 Then
            ioResult.Dispose()
            ioResult = Nothing
            kbTableConv = False
            Exit Function
        End If

        '//병동상세 Loop
        For Each ioRR As DataRow In ioResult.Rows
            kbR = clsCalculate.kbReadFromRs(ioRR)

            ' A same-site move rewrites the key columns in place. A different site inserts copies
            ' into the after database and leaves the originals untouched.
            If Trim(_beforeRecord.Saup) = Trim(_afterRecord.Saup) Then '//동일사업장이면 update
                RtnStr = " UPDATE " & _beforeRecord.kbTable & " SET "
                RtnStr = RtnStr & " kb_jrauto = " & jrR.Auto & ", "
                RtnStr = RtnStr & " kb_weibgu = '" & SqlText(jrR.Weibgu) & "', "
                RtnStr = RtnStr & " kb_yuhyung = '" & SqlText(jrR.Yuhyung) & "', "
                RtnStr = RtnStr & " kb_jinchal = '" & SqlText(jrR.Jinchal) & "' "
                RtnStr = RtnStr & " WHERE kb_saup = '" & SqlText(_beforeRecord.Saup) & "' "
                RtnStr = RtnStr & " AND kb_weibgu = '" & SqlText(_beforeRecord.Weibgu) & "' "
                RtnStr = RtnStr & " AND kb_chart = '" & SqlText(_beforeRecord.Chart) & "' "
                RtnStr = RtnStr & " AND kb_yuhyung = '" & SqlText(_beforeRecord.Yuhyung) & "' "
                RtnStr = RtnStr & " AND kb_jinchal = '" & SqlText(kbR.Jinchal) & "' "
                RtnStr = RtnStr & " AND kb_ymd = '" & SqlText(jrR.Ymd) & "' "
                ' kb_gyobu comes from the row just read, so each UPDATE hits a single source row
                ' rather than every row under the old key.
                RtnStr = RtnStr & " AND kb_gyobu = " & kbR.Gyobu & " "
                '//2023.01.12...그룹형/분리형 기능구분으로 인하여 ojrAuto 추가
                If UCase(WSREC.Setup122) = "Y" And UCase(WSREC.Setup189) = "Y" Then
                    RtnStr = RtnStr & " AND kb_jrauto = " & kbR.jrAuto & " "
                End If
                My_EXECUTE(myCon, RtnStr, _beforeRecord.dbName)
            Else
                ' The copied row takes its key and jrauto from jrR, while the gyobu, gigan,
                ' chongto, indate and etc fields are carried over from the source row unchanged.
                RtnStr = " REPLACE INTO " & _afterRecord.kbTable & " "
                RtnStr += " ( kb_jrauto, kb_saup, kb_weibgu, kb_chart, kb_yuhyung, kb_jinchal, kb_dd, kb_ymd, kb_gyobu, kb_gigan, kb_chongto, kb_indate, kb_etc1, kb_etc2, kb_etc3, "
                RtnStr += " kb_etc4, kb_etc5 ) "
                RtnStr += " VALUES ( "
                RtnStr = RtnStr & " " & jrR.Auto & ", '" & SqlText(jrR.Saup) & "', '" & SqlText(jrR.Weibgu) & "', '" & SqlText(jrR.Chart) & "', '" & SqlText(jrR.Yuhyung) & "', '" & SqlText(jrR.Jinchal) & "', '" & SqlText(jrR.Dd) & "', "
                RtnStr = RtnStr & " '" & SqlText(jrR.Ymd) & "', " & kbR.Gyobu & ", " & kbR.Gigan & ", " & kbR.Chongto & ", '" & SqlText(kbR.inDate) & "', '" & SqlText(kbR.Etc1) & "', '" & SqlText(kbR.Etc2) & "', '" & SqlText(kbR.Etc3) & "', "
                RtnStr = RtnStr & " '" & SqlText(kbR.Etc4) & "', '" & SqlText(kbR.Etc5) & "' ) "

                My_EXECUTE(myCon, RtnStr, _afterRecord.dbName)
            End If
        Next

        ioResult.Dispose()
        ioResult = Nothing
        kbTableConv = True
    End Function


    ''' <summary>
    ''' Finds the highest jy_dup under a full key in the given table. Sorting descending puts the
    ''' maximum in the first row, so no MAX aggregate is needed.
    ''' </summary>
    Private Function SeekJyDup(dbName As String, jyTable As String, Saup As String, Weibgu As String, Chart As String,
                                Yuhyung As String, Jinchal As String, Ymd As String) As Object
        Dim SqlStr As String
        Dim ioResult As DataTable

        SqlStr = " SELECT jy_dup FROM " & jyTable & " "
        SqlStr = SqlStr & " WHERE jy_saup = '" & SqlText(Saup) & "' "
        SqlStr = SqlStr & " AND jy_weibgu = '" & SqlText(Weibgu) & "' "
        SqlStr = SqlStr & " AND jy_chart = '" & SqlText(Chart) & "' "
        SqlStr = SqlStr & " AND jy_yuhyung = '" & SqlText(Yuhyung) & "' "
        SqlStr = SqlStr & " AND jy_jinchal = '" & SqlText(Jinchal) & "' "
        SqlStr = SqlStr & " AND jy_ymd = '" & SqlText(Ymd) & "' "
        SqlStr += " ORDER BY jy_dup DESC "

        ioResult = My_SELECT(myCon, SqlStr, dbName)

        ' A key with no rows yields 0, so the first renumbered row gets dup 1.
        If ioResult.Rows.Count < 1 Then
            SeekJyDup = 0
        Else
            ' Returned as Object straight from the DataRow, and converted implicitly when assigned
            ' to an Integer by the caller.
            SeekJyDup = ioResult.Rows(0).Item("jy_dup")
        End If

        ioResult.Dispose()
        ioResult = Nothing
    End Function

    ''' <summary>
    ''' Gives the largest jy_milto stored under one jrauto, or 0 when there is none, and jiTableConv
    ''' continues numbering from it.
    ''' </summary>
    Public Function GetJyMaxSeq(dbName As String, jyTbl As String, jrAuto As Double) As Long
        Dim SqlStr As String
        Dim ioResult As DataTable

        ' IFNULL makes an empty match return one row with 0 instead of NULL. The row-count and
        ' DBNull checks below are further fallbacks that also yield 0.
        SqlStr = " SELECT IFNULL(MAX(jy_milto), 0) AS maxseq FROM " & jyTbl & " "
        SqlStr = SqlStr & " WHERE jy_jrauto = " & jrAuto & " "

        ioResult = My_SELECT(myCon, SqlStr, dbName)

        If ioResult.Rows.Count < 1 Then
            GetJyMaxSeq = 0
        Else
            If IsDBNull(ioResult.Rows(0).Item("maxseq")) Then
                GetJyMaxSeq = 0
            Else
                GetJyMaxSeq = ioResult.Rows(0).Item("maxseq")
            End If
        End If
        ioResult.Dispose()
        ioResult = Nothing
    End Function


    ''' <summary>
    ''' Renumbers the fee-detail rows of the old visit in place and moves them to the new key. It
    ''' works only when both records share a Saup; it returns False across sites, or when no rows
    ''' match, without writing anything.
    ''' </summary>
    Private Function jiTableConv(jrR As pelnodexCalculateStructure.clsCalculateStructure.jrRecord, clsCalculate As Object, ojrAuto As Double, oJinchal As String) As Boolean
        Dim SqlStr As String
        Dim ioResult As DataTable
        Dim jyR As pelnodexCalculateStructure.clsCalculateStructure.jyRecord
        jyR = New pelnodexCalculateStructure.clsCalculateStructure.jyRecord
        Dim UpdateStr As String
        Dim Cont1 As Integer
        Dim Cont2 As Integer
        Dim jrMcAuto As Integer
        Dim jyMcAuto As Integer

        Cont1 = 0
        Cont2 = 0
        jrMcAuto = 0
        jyMcAuto = 0

        If Trim(_beforeRecord.Saup) <> Trim(_afterRecord.Saup) Then
            '//타사업장이면 rtn
            jiTableConv = False
            Exit Function
        End If

        ' Cont1 continues jy_dup and Cont2 continues jy_milto. Both start from what already exists
        ' under the new key and the new jrauto in the after ji table.
        Cont1 = SeekJyDup(_afterRecord.dbName, _afterRecord.jiTable, jrR.Saup, jrR.Weibgu, jrR.Chart, jrR.Yuhyung, jrR.Jinchal, jrR.Ymd)
        '//2022.11.09...전국수회의시 추가(IT지원팀)
        Cont2 = GetJyMaxSeq(_afterRecord.dbName, _afterRecord.jiTable, jrR.Auto)
        ' When the new jrauto has no milto yet, milto numbering starts from the same base as dup.
        ' For example, a max dup of 4 and no milto makes the first row's dup and milto both 5.
        If Cont2 = 0 Then Cont2 = Cont1

        SqlStr = " SELECT * FROM " & _beforeRecord.jyTable & " "
        SqlStr = SqlStr & " WHERE jy_saup = '" & SqlText(_beforeRecord.Saup) & "' "
        SqlStr = SqlStr & " AND jy_weibgu = '" & SqlText(_beforeRecord.Weibgu) & "' "
        SqlStr = SqlStr & " AND jy_chart = '" & SqlText(_beforeRecord.Chart) & "' "
        SqlStr = SqlStr & " AND jy_yuhyung = '" & SqlText(_beforeRecord.Yuhyung) & "' "
        SqlStr = SqlStr & " AND jy_jinchal = '" & SqlText(oJinchal) & "' "
        SqlStr = SqlStr & " AND jy_ymd = '" & SqlText(jrR.Ymd) & "' "
        ' Rows whose jy_dc is '1' are excluded, so they keep their old key and numbering.
        SqlStr = SqlStr & " AND jy_dc <> '1' "
        SqlStr += " ORDER BY jy_jinchal ASC, jy_chgubun ASC, jy_dup ASC "

        ioResult = My_SELECT(myCon, SqlStr, _beforeRecord.dbName)

        If ioResult.Rows.Count < 1 Then
            ioResult.Dispose()
            ioResult = Nothing
            jiTableConv = False
            Exit Function
        End If

        '//수가내역 Loop
        For Each ioRR As DataRow In ioResult.Rows
            jyR = clsCalculate.jiReadFromRs(ioRR)

            '//2022.11.02...jy_milto update문제(IT지원팀)
            Cont1 = Cont1 + 1
            ' Dup and milto advance together, one step per row, in the ORDER BY sequence.
            Cont2 = Cont2 + 1
            jyR.Dup = Cont1
            jyR.mIlto = Cont2

            '//2022.07.04...패키지처방 count증가되도록 수정(IT지원팀)
            If UCase(jyR.Gu) = "M" Or UCase(jyR.Extendcode) = "M" Or Trim(jyR.Gu) = "8" Then
                ' Remembers the package head's old mcAuto and its new milto, then points the
                ' head's mcAuto at its own new milto. Members that follow can then be remapped to
                ' it. For example, with old mcAuto 7 and new milto 11, the head becomes mcAuto 11.
                jrMcAuto = jyR.mcAuto
                jyMcAuto = jyR.mIlto
                jyR.mcAuto = jyR.mIlto
            Else
                ' A row with mcAuto 0 ends the current package, so later rows are not remapped to
                ' the previous head.
                If jyR.mcAuto = 0 Then
                    jrMcAuto = 0
                    jyMcAuto = 0
                End If
                If jrMcAuto > 0 Then
                    ' A member that carried the head's old mcAuto (7 in the example) is given the
                    ' head's new milto (11). A member with a different non-zero mcAuto keeps its
                    ' own value.
                    If jyR.mcAuto = jrMcAuto Then
                        jyR.mcAuto = jyMcAuto
                    End If
                Else
                    '2022.05.23
                    '실제 수가테이블에서 m_dup = 0으로 insert되어 있는 데이터 존재(jyR.mcAuto = 0)
                    jyR.mcAuto = 0
                End If
            End If

            ' Each row is updated by its jy_auto and date, so a row's own identity selects it. The
            ' key columns, package link, milto and dup are all rewritten in one statement.
            UpdateStr = " UPDATE " & _beforeRecord.jiTable & " SET "
            UpdateStr = UpdateStr & " jy_jrauto = " & jrR.Auto & ", "
            UpdateStr = UpdateStr & " jy_weibgu = '" & SqlText(jrR.Weibgu) & "', "
            UpdateStr = UpdateStr & " jy_yuhyung = '" & SqlText(jrR.Yuhyung) & "', "
            UpdateStr = UpdateStr & " jy_jinchal = '" & SqlText(jrR.Jinchal) & "', "
            UpdateStr = UpdateStr & " jy_mcauto = " & jyR.mcAuto & ", "
            UpdateStr = UpdateStr & " jy_milto = " & jyR.mIlto & ", "
            UpdateStr = UpdateStr & " jy_dup = " & jyR.Dup & " "
            UpdateStr = UpdateStr & " WHERE jy_auto = " & jyR.Auto & " "
            UpdateStr = UpdateStr & " AND jy_ymd = '" & SqlText(jrR.Ymd) & "' "

            My_EXECUTE(myCon, UpdateStr, _beforeRecord.dbName)
        Next

        ioResult.Dispose()
        ioResult = Nothing
        jiTableConv = True
    End Function
    ''' <summary>
    ''' Writes one sy row from a visit record and one fee-detail record. jyDup becomes sy_dup and
    ''' Gubun becomes sy_gubun, which is "A" unless the caller passes another value. Because of
    ''' REPLACE INTO, a second write with the same unique key replaces the earlier row instead of
    ''' adding one.
    ''' </summary>
    Private Sub syTableInsert(dbName As String, jrR As pelnodexCalculateStructure.clsCalculateStructure.jrRecord,
                                jyR As pelnodexCalculateStructure.clsCalculateStructure.jyRecord,
                                syTable As String, jyDup As Integer, Optional Gubun As String = "A")
        Dim SqlStr As String

        SqlStr = " REPLACE INTO " & syTable & " "
        SqlStr += " ( sy_jyauto, sy_saup, sy_weibgu, sy_chart, sy_yuhyung, sy_jinchal, sy_dd, sy_ymd, sy_gubun, sy_time, sy_dup, sy_yscode, sy_myung, sy_gu, sy_wecode, sy_hcode, "
        SqlStr += " sy_mcode, sy_danga, sy_jumsu, sy_ilto, sy_haesu, sy_chongto, sy_htoyak, sy_yongbup, sy_simya, sy_extendcode, sy_gyobu, sy_kumak, sy_gumymd, sy_changeymd, sy_gschk, "
        SqlStr += " sy_username, sy_deletetime, sy_deleteuser, sy_etc1, sy_etc2, sy_etc3, sy_giwang, sy_dpgubun, sy_sutakgu, sy_sutakkiho, sy_send, sy_bcode, sy_jcode, sy_chamgo, "
        SqlStr += " sy_bs, sy_rilto, sy_milto, sy_lilto, sy_dilto, sy_bilto, sy_ybchasu, sy_etc4, sy_etc5, sy_dc, sy_ogu, sy_owecode, sy_oilto, sy_ohaesu, sy_ochongto, sy_oyongbup, "
        SqlStr += " sy_osimya, sy_ogonghyu, sy_ostat, sy_ogschk, sy_oextendcode, sy_ochamgo, sy_ogiwang, sy_odpgubun, sy_odpcode, sy_osend, sy_docdate, sy_dcdate, sy_docuser, "
        SqlStr += " sy_dcuser, sy_insign, sy_docsign, sy_upsign, sy_dcsign, sy_incert, sy_doccert, sy_upcert, sy_dccert, sy_etc6, sy_etc7, sy_etc8, sy_etc9, sy_etc10 ) "
        SqlStr += " VALUES ( "
        SqlStr = SqlStr & " " & jyR.Auto & ", '" & SqlText(jrR.Saup) & "', '" & SqlText(jrR.Weibgu) & "', '" & SqlText(jrR.Chart) & "', '" & SqlText(jrR.Yuhyung) & "', '" & SqlText(jrR.Jinchal) & "', '" & SqlText(jrR.Dd) & "', '" & SqlText(jrR.Ymd) & "', "
        ' sy_time is taken from the database server's clock as a 14-digit yyyyMMddHHmmss string,
        ' not from the client.
        SqlStr = SqlStr & " '" & SqlText(Gubun) & "', DATE_FORMAT(now(),'%Y%m%d%H%i%s'), " & jyDup & ", '" & SqlText(jyR.ysCode) & "', '" & SqlText(jyR.Myung) & "', '" & SqlText(jyR.Gu) & "', '" & SqlText(jyR.Wecode) & "', '" & SqlText(jyR.hCode) & "', "
        SqlStr = SqlStr & " '" & SqlText(jyR.mCode) & "', " & jyR.Danga & ", " & jyR.Jumsu & ", " & jyR.Ilto & ", " & jyR.Haesu & ", " & jyR.Chongto & ", " & jyR.Htoyak & ", '" & SqlText(jyR.Yongbup) & "', '" & SqlText(jyR.Simya) & "', "
        ' The user comes from the USERNAME the module holds. The delete, etc and dc columns that
        ' follow are filled with empty strings and '0' rather than source values.
        SqlStr = SqlStr & " '" & SqlText(jyR.Extendcode) & "', " & jyR.Gyobu & ", " & jyR.Kumak & ", '" & SqlText(jyR.Gumsaymd) & "', '" & SqlText(jyR.Changeymd) & "', '" & SqlText(jyR.gsChk) & "', '" & SqlText(USERNAME) & "', '', '', '0', '', '', "
        SqlStr = SqlStr & " '" & SqlText(jyR.Giwang) & "', '" & SqlText(jyR.dpGubun) & "', '" & SqlText(jyR.dpCode) & "', '" & SqlText(jyR.SutakKiho) & "', '" & SqlText(jyR.Send) & "', '" & SqlText(jyR.bCode) & "', '" & SqlText(jyR.jCode) & "', '" & SqlText(jyR.Chamgo) & "', "
        ' After the source milto-family values, the o-prefixed columns are written as blanks and
        ' zeros, so any earlier values in a replaced row are lost.
        SqlStr = SqlStr & " '" & SqlText(jyR.Bs) & "', " & jyR.rIlto & ", " & jyR.mIlto & ", " & jyR.lIlto & ", " & jyR.dIlto & ", " & jyR.bIlto & ", '" & SqlText(jyR.ybChasu) & "', '', '', '0', '', 0, 0, 0, '', '', '', '', '', "
        ' The sign columns are written as NULL, and only docDate, docUser, inCert and docCert are
        ' carried over from jyR into this block.
        SqlStr = SqlStr & " '', '', '', '', '', '', '', '" & SqlText(jyR.docDate) & "', '', '" & SqlText(jyR.docUser) & "', '', NULL, NULL, NULL, NULL, '" & SqlText(jyR.inCert) & "', '" & SqlText(jyR.docCert) & "', '', '', '', '', '', '', "
        SqlStr += " ''  ) "
        ' The statement runs against the dbName passed in, which can differ from the database the
        ' caller read jyR from.
        My_EXECUTE(myCon, SqlStr, dbName)
    End Sub

End Class
