Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports pelnodexCalculateStructure.clsCalculateStructure
Imports pelnodexDrawPrint.clsDrawPrintGrid
Imports pelnodexDrawPrint.clsDrawPrintGridChar
Imports pelnodexModCommon
Imports System.Drawing.Printing
Imports System.Math

Partial Public Class frmYuhyungConv
    Inherits DevComponents.DotNetBar.OfficeForm


    ''' <summary>
    ''' Works out which after-side visit matches the old visit (ojrR) and returns it. It searches
    ''' the after-side jr table for a live row with the after keys on the old visit's date. If none
    ''' is found, the old visit itself becomes the after visit: it is updated in place when both
    ''' sides share a trimmed Saup, and inserted into the after table otherwise. If an after visit
    ''' already exists, that row is returned and the old visit is marked jr_dc '1' so the two do not
    ''' both stay live. dR supplies the sign columns copied on insert.
    ''' </summary>
    Private Function jrTableConv(ByVal ojrR As jrRecord,
                                 ByVal dR As DataRow,
                                 ByVal clsCalculate As Object) As jrRecord
        Dim tbl As DataTable
        Dim sql, SqlStmt As String
        Dim jrR As jrRecord


        ' Reads every column plus the decrypted jumin under the alias jrjumin. The keys come from
        ' the after record, but the date comes from the old visit, so only a visit on that same
        ' day can match.
        sql = " SELECT *, " & modCommon.Decryptsql("jr_jumin", "jrjumin") & "  FROM " & _afterRecord.jrTable & " " '20160712 수정
        sql = sql & " WHERE jr_saup = '" & _afterRecord.Saup & "' "
        sql = sql & " AND jr_weibgu = '" & _afterRecord.Weibgu & "' "
        sql = sql & " AND jr_chart = '" & _afterRecord.Chart & "' "
        sql = sql & " AND jr_yuhyung = '" & _afterRecord.Yuhyung & "' "
        sql = sql & " AND jr_jinchal = '" & _afterRecord.Jinchal & "' "

        sql = sql & " AND jr_ymd = '" & ojrR.Ymd & "' "

        ' The bohungubun condition is added only when Setup122 and Setup189 are both "Y". The same
        ' pair of settings gates every bohungubun and js_jrauto condition in this file.
        If UCase(WSREC.Setup122) = "Y" And UCase(WSREC.Setup189) = "Y" Then
            sql = sql & " AND jr_bohungubun = '" & ojrR.bohunGubun & "' "
        End If

        ' Rows with jr_dc '1' are left out. A visit marked by the else branch below is therefore
        ' never picked up again as a match.
        sql = sql & " AND jr_dc <> '1' "

        tbl = modCommon.My_SELECT(myCon, sql, _afterRecord.dbName)

        ' No live after-side visit exists on this date, so the old visit's record becomes the
        ' result and is rewritten to the after keys.
        If tbl.Rows.Count < 1 Then
            jrR = ojrR
            ' A non-numeric Yewe is replaced: with "*" when the after Weibgu is "1", and with
            ' blank for any other Weibgu. A numeric Yewe is kept on both paths.
            If Trim(_afterRecord.Weibgu) = "1" Then
                If Not IsNumeric(jrR.Yewe) Then jrR.Yewe = "*"
            Else
                If Not IsNumeric(jrR.Yewe) Then jrR.Yewe = ""
            End If

            ' With the same trimmed Saup the visit stays in the before table and only its
            ' condition columns change. With a different Saup the visit is written as a new row in
            ' the after table.
            If Trim(_beforeRecord.Saup) = Trim(_afterRecord.Saup) Then 'MODIFY MODE
                jrR.Weibgu = _afterRecord.Weibgu
                jrR.Yuhyung = _afterRecord.Yuhyung
                jrR.Jinchal = _afterRecord.Jinchal
                jrR.Kwamok = _afterRecord.Kwamok
                ' Etc9 is set to the after Jinchal as well, so it repeats the room written into
                ' jr_jinchal.
                jrR.Etc9 = _afterRecord.Jinchal
                jrR.Etc10 = _afterRecord.docKind
                jrR.Etc11 = _afterRecord.docMeonheo


                SqlStmt = " UPDATE " & _beforeRecord.jrTable & " SET "
                SqlStmt = SqlStmt & " jr_yewe = '" & jrR.Yewe & "', "
                SqlStmt = SqlStmt & " jr_weibgu = '" & jrR.Weibgu & "', "
                SqlStmt = SqlStmt & " jr_yuhyung = '" & jrR.Yuhyung & "', "
                SqlStmt = SqlStmt & " jr_jinchal = '" & jrR.Jinchal & "', "

                SqlStmt = SqlStmt & " jr_kwamok = '" & jrR.Kwamok & "', "

                SqlStmt = SqlStmt & " jr_etc9 = '" & jrR.Etc9 & "', "
                SqlStmt = SqlStmt & " jr_etc10 = '" & jrR.Etc10 & "', "
                SqlStmt = SqlStmt & " jr_etc11 = '" & jrR.Etc11 & "' "

                ' The row is found by its own jr_auto and date (plus bohungubun under the two
                ' settings), not by the old condition columns that this statement overwrites.
                SqlStmt = SqlStmt & " WHERE jr_auto = " & jrR.Auto & " "
                SqlStmt = SqlStmt & " AND jr_ymd = '" & jrR.Ymd & "' "

                If UCase(WSREC.Setup122) = "Y" And UCase(WSREC.Setup189) = "Y" Then
                    SqlStmt = SqlStmt & " AND jr_bohungubun = '" & jrR.bohunGubun & "' "
                End If
                modCommon.My_EXECUTE(myCon, SqlStmt, _beforeRecord.dbName)
            Else 'INSERT MODE
                ' Auto is cleared because jrTableInsert writes jr_auto as NULL. The key the table
                ' assigns is read back with jrAutoSeek on the next line but one.
                jrR.Auto = 0
                jrR.Weibgu = _afterRecord.Weibgu
                jrR.Yuhyung = _afterRecord.Yuhyung
                jrR.Jinchal = _afterRecord.Jinchal
                jrR.Kwamok = _afterRecord.Kwamok
                jrR.Etc9 = _afterRecord.Jinchal
                jrR.Etc10 = _afterRecord.docKind
                jrR.Etc11 = _afterRecord.docMeonheo

                Call jrTableInsert(jrR, _afterRecord.dbName, _afterRecord.jrTable)
                ' The new key is found again from the record's own Saup, Weibgu, Chart, Yuhyung,
                ' Jinchal and Ymd. Later js rows are tied to the visit through this Auto.
                jrR.Auto = jrAutoSeek(_afterRecord.dbName, _afterRecord.jrTable, jrR.Saup, jrR.Weibgu, jrR.Chart, jrR.Yuhyung, jrR.Jinchal, jrR.Ymd)
                ' When Setup240 is "Y", the four sign columns are copied from the source row dR.
                ' This is needed because jrTableInsert always writes them as NULL.
                If UCase(WSREC.Setup240) = "Y" Then
                    SqlStmt = " UPDATE " & _afterRecord.jrTable & " SET "
                    SqlStmt = SqlStmt & " jr_insign = " & Blob_To_Str(dR("jr_insign")) & ", "
                    SqlStmt = SqlStmt & " jr_docsign = " & Blob_To_Str(dR("jr_docsign")) & ", "
                    SqlStmt = SqlStmt & " jr_upsign = " & Blob_To_Str(dR("jr_upsign")) & ", "
                    SqlStmt = SqlStmt & " jr_dcsign = " & Blob_To_Str(dR("jr_dcsign")) & " "
                    SqlStmt = SqlStmt & " WHERE jr_auto = " & jrR.Auto & " "

                    If UCase(WSREC.Setup122) = "Y" And UCase(WSREC.Setup189) = "Y" Then
                        SqlStmt = SqlStmt & " AND jr_bohungubun = '" & jrR.bohunGubun & "' "
                    End If
                    modCommon.My_EXECUTE(myCon, SqlStmt, _afterRecord.dbName)
                End If
            End If
        Else

            ' The existing after visit is returned as read by clsCalculate. The old visit is then
            ' marked jr_dc '1' by its auto and date in the before table.
            jrR = clsCalculate.jrReadFromDr(tbl.Rows(0))
            SqlStmt = " UPDATE " & _beforeRecord.jrTable & " SET "


            SqlStmt = SqlStmt & " jr_dc = '1' "

            SqlStmt = SqlStmt & " WHERE jr_auto = " & ojrR.Auto & " "
            SqlStmt = SqlStmt & " AND jr_ymd = '" & ojrR.Ymd & "' "
            modCommon.My_EXECUTE(myCon, SqlStmt, _beforeRecord.dbName)
        End If

        jrTableConv = jrR
    End Function

    ''' <summary>
    ''' Writes one jr row from every field of the record, using REPLACE INTO. The value list must
    ''' stay in step with the column list position by position, so a new column has to be added to
    ''' both lists at the same place.
    ''' </summary>
    Private Sub jrTableInsert(ByVal ojrR As jrRecord, ByVal dbName As String, ByVal jrTbl As String)
        Dim SqlStmt As String
        SqlStmt = " REPLACE INTO " & jrTbl & " "
        SqlStmt = SqlStmt & " ( jr_auto, jr_saup, jr_weibgu, jr_chart, jr_yuhyung, jr_jinchal, jr_dd, jr_ymd, jr_chojae, jr_yewe, jr_time, jr_jy, jr_gongje, jr_gongsang, jr_toyak, jr_chong, "
        SqlStmt = SqlStmt & " jr_bon, jr_chung, jr_bigupyeo, jr_gyobu, jr_chongto, jr_gigan, jr_chktime, jr_username, jr_suname, jr_jumin, jr_sex, jr_age, jr_saupkiho, jr_jungno, jr_piboname, "
        SqlStmt = SqlStmt & " jr_jongbl, jr_kwamok, jr_sisulkiho, jr_sjhuhyu, jr_sjgubun, jr_stat, jr_simsa, jr_gongdong, jr_caltext, jr_etc1, jr_etc2, jr_etc3, jr_etc4, jr_etc5, jr_dc, "
        SqlStmt = SqlStmt & " jr_vcode, jr_np, jr_disnumber, jr_techongto, jr_indate, jr_docdate, jr_update, jr_dcdate, jr_docuser, jr_upuser, jr_dcuser, jr_insign, jr_docsign, jr_upsign, "
        SqlStmt = SqlStmt & " jr_dcsign, jr_incert, jr_doccert, jr_upcert, jr_dccert, jr_etc6, jr_etc7, jr_etc8, jr_etc9, jr_etc10, jr_etc11, jr_etc12, jr_etc13, jr_etc14, jr_etc15, jr_enctype, "
        SqlStmt = SqlStmt & " jr_birthday, jr_skcode, jr_skkwamok, jr_bohungubun ) "
        SqlStmt = SqlStmt & " VALUES ( "
        ' jr_auto is written as NULL, not the record's Auto. A caller that needs the new key must
        ' look it up afterwards, as jrTableConv does.
        SqlStmt = SqlStmt & " NULL, '" & SqlText(ojrR.Saup) & "', '" & SqlText(ojrR.Weibgu) & "', '" & SqlText(ojrR.Chart) & "', '" & SqlText(ojrR.Yuhyung) & "', '" & SqlText(ojrR.Jinchal) & "', '" & SqlText(ojrR.Dd) & "', '" & SqlText(ojrR.Ymd) & "', '" & SqlText(ojrR.Chojae) & "', "
        ' Toyak, Chong, Bon and Chung are written without quotes as numbers; the other fields are
        ' quoted after going through SqlText.
        SqlStmt = SqlStmt & " '" & SqlText(ojrR.Yewe) & "', '" & SqlText(ojrR.Time) & "', '" & SqlText(ojrR.Jy) & "', '" & SqlText(ojrR.Gongje) & "', '" & SqlText(ojrR.Gongsang) & "', " & ojrR.Toyak & ", " & ojrR.Chong & ", " & ojrR.Bon & ", " & ojrR.Chung & ", "
        ' Jumin is inserted through Encryptsql without quotes, because that call supplies an SQL
        ' expression rather than a plain value.
        SqlStmt = SqlStmt & " " & ojrR.Bigub & ", " & ojrR.Gyobu & ", " & ojrR.Chongto & ", " & ojrR.Gigan & ", '" & SqlText(ojrR.ChkTime) & "', '" & SqlText(ojrR.Username) & "', '" & SqlText(ojrR.Suname) & "', " & Encryptsql(ojrR.Jumin) & ", "
        SqlStmt = SqlStmt & " '" & SqlText(ojrR.Sex) & "', " & ojrR.Age & ", '" & SqlText(ojrR.SaupKiho) & "', '" & SqlText(ojrR.Jungno) & "', '" & SqlText(ojrR.Piboname) & "', '" & SqlText(ojrR.Jongbl) & "', '" & SqlText(ojrR.Kwamok) & "', '" & SqlText(ojrR.SisulKiho) & "', "
        SqlStmt = SqlStmt & " '" & SqlText(ojrR.sjHuhyu) & "', '" & SqlText(ojrR.sjGubun) & "', '" & SqlText(ojrR.Stat) & "', '" & SqlText(ojrR.Simsa) & "', '" & SqlText(ojrR.Gongdong) & "', '" & SqlText(ojrR.Caltext) & "', '" & SqlText(ojrR.Etc1) & "', '" & SqlText(ojrR.Etc2) & "', "
        SqlStmt = SqlStmt & " '" & SqlText(ojrR.Etc3) & "', '" & SqlText(ojrR.Etc4) & "', '" & SqlText(ojrR.Etc5) & "', '" & SqlText(ojrR.DC) & "', '" & SqlText(ojrR.Vcode) & "', '" & SqlText(ojrR.Np) & "', '" & SqlText(ojrR.disNumber) & "', " & ojrR.teChongto & ", '" & SqlText(ojrR.inDate) & "', "
        ' The four NULLs fill jr_insign, jr_docsign, jr_upsign and jr_dcsign, so a copied visit
        ' has no signs unless they are set separately.
        SqlStmt = SqlStmt & " '" & SqlText(ojrR.docDate) & "', '" & SqlText(ojrR.upDate) & "', '" & SqlText(ojrR.dcDate) & "', '" & SqlText(ojrR.docUser) & "', '" & SqlText(ojrR.upUser) & "', '" & SqlText(ojrR.dcUser) & "', NULL, NULL, NULL, NULL, '" & SqlText(ojrR.inCert) & "', "
        SqlStmt = SqlStmt & " '" & SqlText(ojrR.docCert) & "', '" & SqlText(ojrR.upCert) & "', '" & SqlText(ojrR.dcCert) & "', '" & SqlText(ojrR.Etc6) & "', '" & SqlText(ojrR.Etc7) & "', '" & SqlText(ojrR.Etc8) & "', '" & SqlText(ojrR.Etc9) & "', '" & SqlText(ojrR.Etc10) & "', '" & SqlText(ojrR.Etc11) & "', "
        ' jr_enctype takes WSREC.Setup237 rather than a field of the record, matching the
        ' encryption used for jr_jumin.
        SqlStmt = SqlStmt & " '" & SqlText(ojrR.Etc12) & "', '" & SqlText(ojrR.Etc13) & "', '" & SqlText(ojrR.Etc14) & "', '" & SqlText(ojrR.Etc15) & "', '" & WSREC.Setup237 & "', '" & SqlText(ojrR.birthDay) & "', '" & SqlText(ojrR.skCode) & "', '" & SqlText(ojrR.skKwamok) & "', "
        SqlStmt = SqlStmt & " '" & SqlText(ojrR.bohunGubun) & "' ) "
        modCommon.My_EXECUTE(myCon, SqlStmt, dbName)
    End Sub

    ''' <summary>
    ''' Brings the jn row for the chart onto the after conditions. With the same trimmed Saup the
    ''' before rows are updated in place; otherwise an after-side row is built from the visit jrR.
    ''' The function returns True on every path that completes.
    ''' </summary>
    Private Function jnTableConv(ByVal jrR As jrRecord) As Boolean
        Dim SqlStmt As String

        If Trim(_beforeRecord.Saup) = Trim(_afterRecord.Saup) Then
            SqlStmt = " UPDATE " & _beforeRecord.jnTable & " SET "
            SqlStmt = SqlStmt & " jn_weibgu = '" & jrR.Weibgu & "', "
            SqlStmt = SqlStmt & " jn_yuhyung = '" & jrR.Yuhyung & "' "

            ' This condition has no jinchal filter, so every jn row of the chart under the before
            ' Saup, Weibgu and Yuhyung is updated, whatever its room.
            SqlStmt = SqlStmt & " WHERE jn_saup = '" & _beforeRecord.Saup & "' "
            SqlStmt = SqlStmt & " AND jn_weibgu = '" & _beforeRecord.Weibgu & "' "
            SqlStmt = SqlStmt & " AND jn_chart = '" & _beforeRecord.Chart & "' "
            SqlStmt = SqlStmt & " AND jn_yuhyung = '" & _beforeRecord.Yuhyung & "' "

            modCommon.My_EXECUTE(myCon, SqlStmt, _beforeRecord.dbName)
        Else
            ' REPLACE INTO lets a conversion that runs again overwrite an after-side jn row with
            ' the same key instead of adding a second one.
            SqlStmt = " REPLACE INTO " & _afterRecord.jnTable & " "
            SqlStmt = SqlStmt & " ( jn_saup, jn_weibgu, jn_chart, jn_yuhyung, jn_jinchal, jn_saupkiho, jn_suname, jn_jumin, jn_jungno, jn_piboname, jn_jongbl, jn_username, jn_enctype ) "
            SqlStmt = SqlStmt & " VALUES ( "
            SqlStmt = SqlStmt & " '" & jrR.Saup & "', '" & jrR.Weibgu & "', '" & jrR.Chart & "', '" & jrR.Yuhyung & "', '" & jrR.Jinchal & "', '" & jrR.SaupKiho & "', '" & jrR.Suname & "', "
            SqlStmt = SqlStmt & " " & Encryptsql(jrR.Jumin) & ", '" & jrR.Jungno & "', '" & jrR.Piboname & "', '" & jrR.Jongbl & "', '" & jrR.Username & "', '" & WSREC.Setup237 & "' )"
            modCommon.My_EXECUTE(myCon, SqlStmt, _afterRecord.dbName)
        End If

        jnTableConv = True
    End Function

    ''' <summary>
    ''' Returns the highest js_dup for the given keys and date, or 0 when no row exists. For
    ''' example, dups 1, 2 and 3 give 3. With no declared return type, the result is an Object.
    ''' </summary>
    Private Function jsDupSeek(ByVal dbName As String, ByVal jsTbl As String, ByVal Saup As String, ByVal Weibgu As String, ByVal Chart As String, ByVal Yuhyung As String, ByVal Jinchal As String, ByVal Ymd As String)
        Dim tbl As DataTable
        Dim sql As String

        sql = " SELECT js_dup FROM " & jsTbl & " "
        sql = sql & " WHERE js_saup = '" & Saup & "' "
        sql = sql & " AND js_weibgu = '" & Weibgu & "' "
        sql = sql & " AND js_chart = '" & Chart & "' "
        sql = sql & " AND js_yuhyung = '" & Yuhyung & "' "
        sql = sql & " AND js_jinchal = '" & Jinchal & "' "
        sql = sql & " AND js_ymd = '" & Ymd & "' "
        sql = sql & " ORDER BY js_dup DESC "

        tbl = modCommon.My_SELECT(myCon, sql, dbName)

        If tbl.Rows.Count < 1 Then
            jsDupSeek = 0
        Else
            jsDupSeek = tbl.Rows(0)("js_dup")
        End If

        tbl.Dispose()
        tbl = Nothing
    End Function

    ''' <summary>
    ''' Merges the diagnoses of the old visit into the after visit for its date. The after side's
    ''' existing js rows come first, then the before side's rows, which are renumbered to follow
    ''' them. jsR returns all of them from index 1. The function returns False when the before side
    ''' has none for oJinchal.
    ''' </summary>
    Private Function jsTableConv(ByVal jrR As jrRecord, ByVal clsCalculate As Object, ByRef jsR() As jsRecord, ByVal ojrAuto As Double, ByVal oJinchal As String) As Boolean
        Dim tbl As DataTable
        Dim sql, SqlStmt As String
        Dim i, Dup As Integer
        Dup = 0

        ' jsR is rebuilt as a one-element array whose slot 0 is never filled. Entries start at
        ' index 1, and i (initially 0) counts them across both loops.
        jsR = Nothing
        ReDim Preserve jsR(0)

        sql = " SELECT * FROM " & _afterRecord.jsTable & " "
        sql = sql & " WHERE js_saup = '" & _afterRecord.Saup & "' "
        sql = sql & " AND js_weibgu = '" & _afterRecord.Weibgu & "' "
        sql = sql & " AND js_chart = '" & _afterRecord.Chart & "' "
        sql = sql & " AND js_yuhyung = '" & _afterRecord.Yuhyung & "' "
        sql = sql & " AND js_jinchal = '" & _afterRecord.Jinchal & "' "

        sql = sql & " AND js_ymd = '" & jrR.Ymd & "' "
        ' The ascending order leaves Dup holding the largest existing js_dup after this loop, and
        ' the before rows are numbered on from that value.
        sql = sql & " ORDER BY js_dup ASC "
        tbl = modCommon.My_SELECT(myCon, sql, _afterRecord.dbName)
        If tbl.Rows.Count > 0 Then
            For Each dR As DataRow In tbl.Rows
                i = i + 1
                ReDim Preserve jsR(i)

                jsR(i) = clsCalculate.jsReadFromRs(dR)

                Dup = jsR(i).Dup

                SqlStmt = " UPDATE " & _afterRecord.jsTable & " SET "

                SqlStmt = SqlStmt & " js_dup = " & Dup & " "

                SqlStmt = SqlStmt & " WHERE js_saup = '" & _afterRecord.Saup & "' "
                SqlStmt = SqlStmt & " AND js_weibgu = '" & _afterRecord.Weibgu & "' "
                SqlStmt = SqlStmt & " AND js_chart = '" & _afterRecord.Chart & "' "
                SqlStmt = SqlStmt & " AND js_yuhyung = '" & _afterRecord.Yuhyung & "' "
                SqlStmt = SqlStmt & " AND js_jinchal = '" & _afterRecord.Jinchal & "' "

                SqlStmt = SqlStmt & " AND js_ymd = '" & jrR.Ymd & "' "
                SqlStmt = SqlStmt & " AND js_dup = " & jsR(i).Dup & " "
                If UCase(WSREC.Setup122) = "Y" And UCase(WSREC.Setup189) = "Y" Then
                    SqlStmt = SqlStmt & " AND js_jrauto = " & jsR(i).jrAuto & " "
                End If
                modCommon.My_EXECUTE(myCon, SqlStmt, _afterRecord.dbName)
            Next
        End If
        tbl.Dispose()
        tbl = Nothing

        sql = " SELECT * FROM " & _beforeRecord.jsTable & " "
        sql = sql & " WHERE js_saup = '" & _beforeRecord.Saup & "' "
        sql = sql & " AND js_weibgu = '" & _beforeRecord.Weibgu & "' "
        sql = sql & " AND js_chart = '" & _beforeRecord.Chart & "' "
        sql = sql & " AND js_yuhyung = '" & _beforeRecord.Yuhyung & "' "
        ' The room comes from the oJinchal argument and not from the before record, so the caller
        ' chooses which room's diagnoses move.
        sql = sql & " AND js_jinchal = '" & oJinchal & "' "

        If UCase(WSREC.Setup122) = "Y" And UCase(WSREC.Setup189) = "Y" Then
            sql = sql & " AND js_jrauto = " & ojrAuto & " "
        End If
        sql = sql & " AND js_ymd = '" & jrR.Ymd & "' "
        sql = sql & " ORDER BY js_dup ASC "
        tbl = modCommon.My_SELECT(myCon, sql, _beforeRecord.dbName)


        ' When there are no before rows, jsR keeps only the after side's rows and nothing is
        ' changed for the before side.
        If tbl.Rows.Count < 1 Then
            jsTableConv = False
        Else
            For Each dR1 As DataRow In tbl.Rows
                i = i + 1
                ReDim Preserve jsR(i)

                jsR(i) = clsCalculate.jsReadFromRs(dR1)
                ' Each before row takes the next number after the last one used. For example,
                ' after-side dups 1 and 2 plus before-side dups 1 and 2 give 3 and 4, which avoids
                ' clashes on the shared key.
                Dup = Dup + 1
                With jsR(i)
                    ' With the same trimmed Saup the row is moved in place: it is re-keyed to the
                    ' after conditions, linked to jrR.Auto, and renumbered.
                    If Trim(_beforeRecord.Saup) = Trim(_afterRecord.Saup) Then 'MODIFY MODE
                        SqlStmt = " UPDATE " & _beforeRecord.jsTable & " SET "
                        SqlStmt = SqlStmt & " js_dockind = '" & _afterRecord.docKind & "', "
                        SqlStmt = SqlStmt & " js_docmeonheo = '" & _afterRecord.docMeonheo & "', "
                        SqlStmt = SqlStmt & " js_jrauto = " & jrR.Auto & ", "
                        SqlStmt = SqlStmt & " js_weibgu = '" & jrR.Weibgu & "', "
                        SqlStmt = SqlStmt & " js_yuhyung = '" & jrR.Yuhyung & "', "
                        SqlStmt = SqlStmt & " js_jinchal = '" & jrR.Jinchal & "', "
                        SqlStmt = SqlStmt & " js_dup = " & Dup & " "

                        SqlStmt = SqlStmt & " WHERE js_saup = '" & _beforeRecord.Saup & "' "
                        SqlStmt = SqlStmt & " AND js_weibgu = '" & _beforeRecord.Weibgu & "' "
                        SqlStmt = SqlStmt & " AND js_chart = '" & _beforeRecord.Chart & "' "
                        SqlStmt = SqlStmt & " AND js_yuhyung = '" & _beforeRecord.Yuhyung & "' "
                        ' The row is found by the Jinchal and Dup values it was read with. These
                        ' are still its stored values, because this statement is what changes
                        ' them.
                        SqlStmt = SqlStmt & " AND js_jinchal = '" & .Jinchal & "' "

                        SqlStmt = SqlStmt & " AND js_ymd = '" & jrR.Ymd & "' "
                        SqlStmt = SqlStmt & " AND js_dup = " & .Dup & " "
                        If UCase(WSREC.Setup122) = "Y" And UCase(WSREC.Setup189) = "Y" Then
                            SqlStmt = SqlStmt & " AND js_jrauto = " & .jrAuto & " "
                        End If
                        modCommon.My_EXECUTE(myCon, SqlStmt, _beforeRecord.dbName)
                    Else 'INSERT MODE
                        ' With a different Saup a copy goes into the after table under the visit's
                        ' Auto and the new Dup; the before row is left as it is.
                        SqlStmt = " REPLACE INTO " & _afterRecord.jsTable & " "
                        SqlStmt = SqlStmt & " ( js_jrauto, js_saup, js_weibgu, js_chart, js_yuhyung, js_jinchal, js_dd, js_ymd, js_dup, js_skcode, js_kwamok, js_symd, js_sanghae, js_specialcode, "
                        SqlStmt = SqlStmt & " js_result, js_username, js_part, js_etc1, js_etc2, js_etc3, js_dockind, js_docmeonheo, js_etc4, js_etc5, js_indate, js_etc6, js_etc7, js_etc8, "
                        SqlStmt = SqlStmt & " js_etc9, js_etc10 ) "
                        SqlStmt = SqlStmt & " VALUES ("
                        SqlStmt = SqlStmt & " " & jrR.Auto & ", '" & jrR.Saup & "', '" & jrR.Weibgu & "', '" & jrR.Chart & "', '" & jrR.Yuhyung & "', '" & jrR.Jinchal & "', '" & jrR.Dd & "', "
                        SqlStmt = SqlStmt & " '" & jrR.Ymd & "', " & Dup & ", '" & .skCode & "', '" & .Kwamok & "', '" & .Symd & "', '" & .Sanghae & "', '" & .SpecialCode & "', '" & .Result & "', "
                        SqlStmt = SqlStmt & " '" & .Username & "', '" & .Part & "', '" & .Etc1 & "', '" & .Etc2 & "', '" & .Etc3 & "', '" & _afterRecord.docKind & "', '" & _afterRecord.docMeonheo & "', "
                        ' js_etc4 receives the row's skMyung, not its Etc4. docKind and docMeonheo
                        ' come from the after record on both paths.
                        SqlStmt = SqlStmt & " '" & .skMyung & "', '" & .Etc5 & "', '" & .inDate & "', '" & .Etc6 & "', '" & .Etc7 & "', '" & .Etc8 & "', '" & .Etc9 & "', '" & .Etc10 & "' ) "
                        modCommon.My_EXECUTE(myCon, SqlStmt, _afterRecord.dbName)
                    End If
                End With
            Next
            tbl.Dispose()
            tbl = Nothing
            jsTableConv = True
        End If
    End Function

    ''' <summary>
    ''' Returns the highest jc_dup for the given keys and date, or 0 when none exists. It works the
    ''' same way as jsDupSeek but returns an Integer.
    ''' </summary>
    Private Function jcDupSeek(ByVal dbName As String, ByVal jcTbl As String, ByVal Saup As String, ByVal Weibgu As String, ByVal Chart As String, ByVal Yuhyung As String, ByVal Jinchal As String, ByVal Ymd As String) As Integer
        Dim tbl As DataTable
        Dim sql As String

        sql = " SELECT jc_dup FROM " & jcTbl & " "
        sql = sql & " WHERE jc_saup = '" & Saup & "' "
        sql = sql & " AND jc_weibgu = '" & Weibgu & "' "
        sql = sql & " AND jc_chart = '" & Chart & "' "
        sql = sql & " AND jc_yuhyung = '" & Yuhyung & "' "
        sql = sql & " AND jc_jinchal = '" & Jinchal & "' "

        sql = sql & " AND jc_ymd = '" & Ymd & "' "
        sql = sql & " ORDER BY jc_dup DESC "

        tbl = modCommon.My_SELECT(myCon, sql, dbName)

        If tbl.Rows.Count < 1 Then
            jcDupSeek = 0
        Else
            jcDupSeek = tbl.Rows(0)("jc_dup")
        End If

        tbl.Dispose()
        tbl = Nothing
    End Function

End Class
