' Moves the order rows of one visit from the source record to the target record during a
' visit-type conversion, renumbering them and keeping dependent tables in step. jyTableConv reads
' the source rows in order and gives each one new dup and milto numbers that continue the target's
' counters. It rewrites each row in place when the business unit is unchanged, or inserts it into
' the target otherwise. It then mirrors each row into the ji, sy, fd and ch tables as settings
' require, and repoints jc rows through setJcJySeq. fdAutoSeek and fdTableInsert keep one fd row
' per old order row, and every statement is built as text, with string values passed through
' EscapeSqlText.
Imports pelnodexCalculateStructure
Imports pelnodexModCommon

Partial Public Class frmYuhyungConv : Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Returns False and writes nothing when no source rows match, otherwise True after every row
    ''' is handled. emrSunap 0 leaves the ji counters at zero, 1 updates ji rows in place (same
    ''' business unit and DataGubun "1" only), and 2 inserts ji rows through jiTableInsert.
    ''' </summary>
    Private Function jyTableConv(ByVal jrR As clsCalculateStructure.jrRecord, ByVal clsCalculate As Object, ByVal emrSunap As Integer, ByVal ojrAuto As Double, ByVal oJinchal As String) As Boolean
        Dim jyDt As DataTable = Nothing, SqlStr As String = "", sqlUp As String = ""
        Dim jyR As New clsCalculateStructure.jyRecord
        Dim jyDup As Integer = 0, LastJyDup As Integer = 0
        Dim jiDup As Integer = 0, LastJiDup As Integer = 0
        Dim mcAuto As Integer = 0
        Dim mcDup As Integer = 0, mcPgDup As Integer = 0
        Dim jiPgDup As Integer = 0, oldJySeq As Integer = 0

        ' jyDup continues from the target visit's current dup and LastJyDup from the target's
        ' highest milto for the jr auto. Example: if SeekJyDup gives 3 and GetJyMaxSeq gives 0,
        ' LastJyDup falls back to 3, so the first copied row gets dup 4 and milto 4.
        jyDup = SeekJyDup(_afterRecord.dbName, _afterRecord.jyTable, jrR.Saup, jrR.Weibgu, jrR.Chart, jrR.Yuhyung, jrR.Jinchal, jrR.Ymd)
        LastJyDup = GetJyMaxSeq(_afterRecord.dbName, _afterRecord.jyTable, jrR.Auto)
        If (LastJyDup = 0) Then LastJyDup = jyDup

        If emrSunap > 0 Then
            jiDup = SeekJyDup(_afterRecord.dbName, _afterRecord.jiTable, jrR.Saup, jrR.Weibgu, jrR.Chart, jrR.Yuhyung, jrR.Jinchal, jrR.Ymd)
            LastJiDup = GetJyMaxSeq(_afterRecord.dbName, _afterRecord.jiTable, jrR.Auto)
            If (LastJiDup = 0) Then LastJiDup = jiDup
        End If

        ' The business unit, division, chart and type come from the source record, but the visit
        ' code is oJinchal and the date is the new record's date.
        SqlStr = " SELECT * FROM " & _beforeRecord.jyTable & " "
        SqlStr += " WHERE jy_saup = '" & EscapeSqlText(_beforeRecord.Saup) & "' "
        SqlStr += " AND jy_weibgu = '" & EscapeSqlText(_beforeRecord.Weibgu) & "' "
        SqlStr += " AND jy_chart = '" & EscapeSqlText(_beforeRecord.Chart) & "' "
        SqlStr += " AND jy_yuhyung = '" & EscapeSqlText(_beforeRecord.Yuhyung) & "' "
        SqlStr += " AND jy_jinchal = '" & EscapeSqlText(oJinchal) & "' "
        SqlStr += " AND jy_ymd = '" & EscapeSqlText(jrR.Ymd) & "' "
        If UCase(WSREC.Setup122) = "Y" And UCase(WSREC.Setup189) = "Y" Then             '계열사별로  jrauto가 다르고, 지정된 설정이면
            SqlStr += " AND jy_jrauto = " & ojrAuto & " "
        End If
        ' The order fixes the new numbering, and a grouped child row is relinked only if its group
        ' head has already been read earlier in this order.
        SqlStr += " ORDER BY jy_jinchal ASC, jy_dup ASC "
        jyDt = My_SELECT(myCon, SqlStr, _beforeRecord.dbName)

        If (jyDt.Rows.Count < 1) Then
            jyDt.Dispose()
            jyDt = Nothing
            Return False
        End If

        For Each dRow As DataRow In jyDt.Rows
            jyR = clsCalculate.jyReadFromRs(dRow)
            ' Both counters advance once per row. The old auto and dup are kept on the record
            ' because fdTableInsert finds the existing fd row by OldJyAuto.
            jyDup += 1 : LastJyDup += 1
            ' oldJySeq keeps the row's previous milto so that setJcJySeq can find the jc rows that
            ' still carry it.
            oldJySeq = jyR.mIlto
            jyR.OldJyAuto = jyR.Auto
            jyR.OldJy = jyR.Dup
            jyR.Dup = jyDup
            jyR.mIlto = LastJyDup
            If emrSunap > 0 Then
                jiDup += 1
                LastJiDup += 1
            End If
            ' A group head (Gu or Extendcode "M", or Gu "8") remembers its own old mcAuto and
            ' takes its new milto as its mcAuto. Example: a head with old mcAuto 120 and new milto
            ' 5 gets mcAuto 5, and later rows whose mcAuto is 120 are relinked to 5.
            If UCase(jyR.Gu) = "M" Or UCase(jyR.Extendcode) = "M" Or Trim(jyR.Gu) = "8" Then
                mcAuto = jyR.mcAuto : mcDup = LastJyDup : jyR.mcAuto = LastJyDup : mcPgDup = LastJiDup : jiPgDup = LastJiDup
            Else
                ' In a single-line If, all the colon-joined statements run only when the condition
                ' holds, so an mcAuto of 0 clears the remembered group. With no group remembered,
                ' any nonzero mcAuto is reset to 0.
                If jyR.mcAuto = 0 Then mcAuto = 0 : mcDup = 0 : mcPgDup = 0 : jiPgDup = 0
                If mcAuto > 0 Then
                    If jyR.mcAuto = mcAuto Then jyR.mcAuto = mcDup : jiPgDup = mcPgDup
                Else
                    jyR.mcAuto = 0
                End If
            End If

            If (Trim(jrR.Jinchal) <> Trim(oJinchal)) Then '기존 진찰과 다를 경우에만
                jyR.Etc8 = jrR.Jinchal
                ' These are trimmed string comparisons, so only values from "04" to "06" in text
                ' order keep their Etc9 and Etc10.
                If (Trim(jyR.dpGubun) < "04" Or Trim(jyR.dpGubun) > "06") Then '수술,병상
                    jyR.Etc9 = jrR.Etc10
                    jyR.Etc10 = jrR.Etc11
                End If
            End If

            ' With the same business unit the row keeps its jy_auto and is updated in the source
            ' table. Otherwise it is inserted in the target database, and jyR.Auto is replaced by
            ' the new row's auto.
            If Trim(_beforeRecord.Saup) = Trim(_afterRecord.Saup) Then
                sqlUp = " UPDATE " & _beforeRecord.jyTable & " SET "
                sqlUp += " jy_etc8 = '" & EscapeSqlText(jyR.Etc8) & "', "
                sqlUp += " jy_etc9 = '" & EscapeSqlText(jyR.Etc9) & "', "
                sqlUp += " jy_etc10 = '" & EscapeSqlText(jyR.Etc10) & "', "
                sqlUp += " jy_mcauto = " & jyR.mcAuto & ", "
                sqlUp += " jy_milto = " & jyR.mIlto & ", "
                sqlUp += " jy_jrauto = " & jrR.Auto & ", "
                sqlUp += " jy_weibgu = '" & EscapeSqlText(jrR.Weibgu) & "', "
                sqlUp += " jy_yuhyung = '" & EscapeSqlText(jrR.Yuhyung) & "', "
                sqlUp += " jy_jinchal = '" & EscapeSqlText(jrR.Jinchal) & "', "
                sqlUp += " jy_dup = " & jyDup & " "
                sqlUp += " WHERE jy_auto = " & jyR.Auto & " "
                sqlUp += " AND jy_ymd = '" & EscapeSqlText(jrR.Ymd) & "' "
                My_EXECUTE(myCon, sqlUp, _beforeRecord.dbName)
                If Trim(_beforeRecord.DataGubun) = "1" Then
                    Call syTableInsert(_beforeRecord.dbName, jrR, jyR, _beforeRecord.syTable, jyDup, "C")

                    '수납적용일 때 수진자의 jy1tbl insert/update
                    If emrSunap = 1 Then
                        ' The ji row is matched by jy_oauto, which points at this order row. It
                        ' takes LastJiDup as milto and jiPgDup as mcauto, while the mcCode-derived
                        ' mcAuto stays on jyR for the later calls.
                        jyR.mIlto = LastJiDup
                        If Val(jyR.mcCode) > 0 Then jyR.mcAuto = Val(jyR.mcCode)
                        sqlUp = " UPDATE " & _beforeRecord.jiTable & " SET "
                        sqlUp += " jy_etc8 = '" & EscapeSqlText(jyR.Etc8) & "', "
                        sqlUp += " jy_etc9 = '" & EscapeSqlText(jyR.Etc9) & "', "
                        sqlUp += " jy_etc10 = '" & EscapeSqlText(jyR.Etc10) & "', "
                        sqlUp += " jy_oauto = " & jyR.Auto & ", "           '20180123
                        sqlUp += " jy_mcauto = " & jiPgDup & ", "            '20180123
                        sqlUp += " jy_milto = " & jyR.mIlto & ", "
                        sqlUp += " jy_jrauto = " & jrR.Auto & ", "
                        sqlUp += " jy_weibgu = '" & EscapeSqlText(jrR.Weibgu) & "', "
                        sqlUp += " jy_yuhyung = '" & EscapeSqlText(jrR.Yuhyung) & "', "
                        sqlUp += " jy_jinchal = '" & EscapeSqlText(jrR.Jinchal) & "', "
                        sqlUp += " jy_dup = " & jiDup & " "
                        sqlUp += " WHERE jy_oauto = " & jyR.Auto & " "      '20180123
                        sqlUp += " AND jy_ymd = '" & EscapeSqlText(jrR.Ymd) & "' "
                        My_EXECUTE(myCon, sqlUp, _beforeRecord.dbName)
                    End If
                End If
            Else
                ' The new auto is looked up right after the insert, so the signature copy, sy row,
                ' ji row and fd row all reference the target row.
                Call jyTableInsert(_afterRecord.dbName, jrR, jyR, _beforeRecord.jyTable, jyDup)
                jyR.Auto = jyAutoSeek(_afterRecord.dbName, _afterRecord.jyTable, jrR.Auto, jrR.Ymd) '현계열사 jy Auto
                ' The signature columns are copied from the source DataRow, and whatever text
                ' Blob_To_Str returns is spliced into the statement unquoted.
                If UCase(WSREC.Setup240) = "Y" Then
                    sqlUp = " UPDATE " & _afterRecord.jyTable & " SET "
                    sqlUp += " jy_insign = " & Blob_To_Str(dRow.Item("jy_insign")) & ", "
                    sqlUp += " jy_docsign = " & Blob_To_Str(dRow.Item("jy_docsign")) & ", "
                    sqlUp += " jy_upsign = " & Blob_To_Str(dRow.Item("jy_upsign")) & ", "
                    sqlUp += " jy_dcsign = " & Blob_To_Str(dRow.Item("jy_dcsign")) & ", "
                    sqlUp += " jy_pusign = " & Blob_To_Str(dRow.Item("jy_pusign")) & ", "
                    sqlUp += " jy_actsign = " & Blob_To_Str(dRow.Item("jy_actsign")) & " "
                    sqlUp += " WHERE jy_auto = " & jyR.Auto & " "
                    My_EXECUTE(myCon, sqlUp, _afterRecord.dbName)
                End If
                If Trim(_beforeRecord.DataGubun) = "1" Then Call syTableInsert(_beforeRecord.dbName, jrR, jyR, _beforeRecord.syTable, jyDup, "A")
            End If

            ' The ji row's oAuto is the current order auto: the unchanged one on the same business
            ' unit, or the newly inserted one otherwise.
            If emrSunap = 2 Then
                jyR.oAuto = jyR.Auto : jyR.mIlto = LastJiDup
                If jiPgDup > 0 Then jyR.mcAuto = jiPgDup
                jyR.Changed = "0"
                Call jiTableInsert(jyR, jrR, _afterRecord.dbName, _afterRecord.jiTable, jiDup)
            End If

            ' The empty Then branches mean fdTableInsert runs only when the date rule of
            ' Setup202/Setup203 does not apply, hCode is "02", mCode starts with "9" and Gu is not
            ' "M". It is still skipped for type "05" with mCode "90" and Gu at or above "1" as
            ' text.
            If (UCase(WSREC.Setup202) = "Y" And Trim(jrR.Ymd) >= Trim(WSREC.Setup203)) Or Trim(jyR.hCode) <> "02" Or Strings.Left(jyR.mCode, 1) <> "9" Or UCase(jyR.Gu) = "M" Then
            Else
                '[교정] jyR.Gu 가 1,2,3,4,L 일때 탈락
                If Trim(jrR.Yuhyung) = "05" And Trim(jyR.mCode) = "90" And Trim(jyR.Gu) >= "1" Then
                Else
                    Call fdTableInsert(jrR, jyR, jyDup)
                End If
            End If
            ' In this combination chTableConv is skipped, and only the renumbering done above is
            ' applied.
            If (Trim(_beforeRecord.DataGubun) = "2" And UCase(WSREC.Setup4) = "Y") Then '처방복사만
                '처방복사의 경우 처방수정 외에는 처방에 변화가 없다 - Yuhyung_Conv() 참조
                '상단 채번까지는 긴요하여서 변경분만 업데이트  - 2011.10.12
            Else
                Call chTableConv(jrR, jyR, jyDup, ojrAuto, oJinchal)
            End If

            ' jc rows are moved only when the milto actually changed.
            If oldJySeq <> LastJyDup Then Call setJcJySeq(jrR, jyR.ysCode, oldJySeq, LastJyDup) '20180926

        Next
        jyDt.Dispose()
        jyDt = Nothing
        Return True

    End Function

    ''' <summary>
    ''' Moves jc rows for this order code from the old milto to the new one in the target jc table.
    ''' They are matched by the new record's keys, so they must already carry those keys. Failures
    ''' are logged with the stack trace and swallowed, so the conversion loop continues.
    ''' </summary>
    Private Sub setJcJySeq(ByVal jrR As clsCalculateStructure.jrRecord, ByVal ysCode As String, ByVal ojySeq As Integer, ByVal jySeq As Integer)
        Dim Sql As String = ""

        Try
            Sql = String.Format(" 
        UPDATE {0} SET
        jc_jydup = {1}
        WHERE jc_saup = '{2}'
        And jc_weibgu = '{3}'
        And jc_chart = '{4}'
        And jc_yuhyung = '{5}'
        And jc_jinchal = '{6}'
        And jc_ymd = '{7}'
        And jc_yscode = '{8}'
        And jc_jydup = {9} ",
        _afterRecord.jcTable, jySeq, EscapeSqlText(jrR.Saup), EscapeSqlText(jrR.Weibgu), EscapeSqlText(jrR.Chart), EscapeSqlText(jrR.Yuhyung), EscapeSqlText(jrR.Jinchal), EscapeSqlText(jrR.Ymd), EscapeSqlText(ysCode), ojySeq)
            My_EXECUTE(myCon, Sql, _afterRecord.dbName)
        Catch ex As Exception
            Dim exs As New Exception("에러내용 : " & ex.StackTrace)
            Ref.PelnodexLogs.LoggingErrorAsync(exs)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the fd_auto of the first matching row, or 0 when there is none, so 0 also means not
    ''' found. The fd table is always read from WSREC.DBDir.
    ''' </summary>
    Private Function fdAutoSeek(ByVal jyAuto As Double, ByVal Chart As String, ByVal Ymd As String) As Double
        Dim SqlStr As String = "", dt As DataTable = Nothing

        SqlStr = " SELECT fd_auto FROM fd "
        SqlStr += " WHERE fd_jyauto = " & jyAuto & " "
        SqlStr += " AND fd_chart = '" & EscapeSqlText(Chart) & "' "
        SqlStr += " AND fd_ymd = '" & EscapeSqlText(Ymd) & "' "
        dt = My_SELECT(myCon, SqlStr, WSREC.DBDir)
        If (dt.Rows.Count < 1) Then
            fdAutoSeek = 0
        Else
            fdAutoSeek = dt.Rows(0)("fd_auto")
        End If
        dt.Dispose()
        dt = Nothing
    End Function

    Private Sub fdTableInsert(ByVal jrR As clsCalculateStructure.jrRecord, ByVal jyR As clsCalculateStructure.jyRecord, ByVal jyDup As Integer)
        Dim Sql As String = "", YongName As String = ""

        ' A blank Yongbup is derived from Ilto: 3 gives "7", 2 gives "4", 1 gives "1". Any other
        ' Ilto leaves both the code and the name empty.
        If Trim(jyR.Yongbup) = "" Then
            Select Case jyR.Ilto
                Case 3
                    jyR.Yongbup = "7" : YongName = "아침+점심+저녁"
                Case 2
                    jyR.Yongbup = "4" : YongName = "아침+점심"
                Case 1
                    jyR.Yongbup = "1" : YongName = "아침"
            End Select
        Else
            ' The name is looked up with the prefix "12", and a numeric result passes through CDec
            ' before being stored back as text.
            YongName = brNameSeek("12" & jyR.Yongbup) : If IsNumeric(YongName) = True Then YongName = CDec(YongName)
        End If
        ' Chamgo is normalised through GetStr before it is written to fd_etc1.
        jyR.Chamgo = GetStr(jyR.Chamgo, 0)

        ' If no fd row exists for the old order auto, a new one is written with NULL auto so the
        ' database assigns it. Otherwise the existing row is repointed to the new jr auto, jy
        ' auto, business unit and dup.
        If fdAutoSeek(jyR.OldJyAuto, jrR.Chart, jrR.Ymd) = 0 Then
            Sql = " REPLACE INTO fd "
            Sql += " ( fd_auto, fd_jrauto, fd_jyauto, fd_saup, fd_ymd, fd_chart, fd_yscode, fd_dup, fd_Bchk, fd_Lchk, fd_Dchk, fd_Kchk, fd_bscode, fd_suname, fd_sex, fd_age, "
            Sql += " fd_brcode, fd_yongbup, fd_user, fd_etc1, fd_etc2, fd_etc3 ) "
            Sql += " VALUES ( "
            Sql += " NULL, " & jrR.Auto & ", " & jyR.Auto & ", '" & EscapeSqlText(jrR.Saup) & "', '" & EscapeSqlText(jrR.Ymd) & "', '" & EscapeSqlText(jrR.Chart) & "', '" & EscapeSqlText(jyR.ysCode) & "', " & jyDup & ", '0', '0', '0', '0', "
            ' In column order, fd_brcode receives the Yongbup code and fd_yongbup receives its
            ' name.
            Sql += " ' ', '" & EscapeSqlText(jrR.Suname) & "', '" & EscapeSqlText(jrR.Sex) & "', '" & EscapeSqlText(jrR.Age) & "', '" & EscapeSqlText(jyR.Yongbup) & "', '" & EscapeSqlText(YongName) & "', '" & EscapeSqlText(USERNAME) & "', '" & EscapeSqlText(jyR.Chamgo) & "', '" & EscapeSqlText(jyR.Myung) & "', "
            Sql += " '0' ) "
            My_EXECUTE(myCon, Sql, WSREC.DBDir)
        Else
            Sql = " UPDATE fd SET "
            Sql += " fd_jrauto = " & jrR.Auto & ", "
            Sql += " fd_jyauto = " & jyR.Auto & ", "
            Sql += " fd_saup = '" & EscapeSqlText(jrR.Saup) & "', "
            Sql += " fd_dup = " & jyDup & " "
            Sql += " WHERE fd_jyauto = " & jyR.OldJyAuto & " "
            Sql += " AND fd_chart = '" & EscapeSqlText(jrR.Chart) & "' "
            Sql += " AND fd_ymd = '" & EscapeSqlText(jrR.Ymd) & "' "
            My_EXECUTE(myCon, Sql, WSREC.DBDir)
        End If
    End Sub

    ''' <summary>
    ''' Rows with gd_dc "1" are ignored. On no match it returns 0 and leaves jupChk and okChk
    ''' unchanged; otherwise it returns the first row's auto and fills both flags. The &amp; ""
    ''' turns a DBNull flag into an empty string, and gdTbl is inserted into the statement as given.
    ''' </summary>
    Public Function gdAutoSeek(ByVal gdTbl As String, ByVal jrAuto As Double, ByVal Chart As String, ByVal Ymd As String, ByVal Gubun As String, ByVal sebuGubun As String, Optional ByRef jupChk As String = "0", Optional ByRef okChk As String = "0") As Double
        Dim SqlStr As String = "", dt As DataTable = Nothing

        SqlStr = " SELECT gd_auto, gd_jupchk, gd_okchk FROM " & gdTbl & " "
        SqlStr += " WHERE gd_jrauto = " & jrAuto & " "
        SqlStr += " AND gd_chart = '" & EscapeSqlText(Chart) & "' "
        SqlStr += " AND gd_ymd = '" & EscapeSqlText(Ymd) & "' "
        SqlStr += " AND gd_gubun = '" & EscapeSqlText(Gubun) & "' "
        SqlStr += " AND gd_sebugubun = '" & EscapeSqlText(sebuGubun) & "' "
        SqlStr += " AND gd_dc <> '1' "
        dt = My_SELECT(myCon, SqlStr, WSREC.DBDir)
        If (dt.Rows.Count < 1) Then
            gdAutoSeek = 0
        Else
            gdAutoSeek = dt.Rows(0)("gd_auto")
            jupChk = Trim(dt.Rows(0)("gd_jupchk") & "")
            okChk = Trim(dt.Rows(0)("gd_okchk") & "")
        End If
        dt.Dispose()
        dt = Nothing
    End Function

    ''' <summary>
    ''' Nothing becomes an empty string before escaping. The result is meant to sit inside single
    ''' quotes, because EscapeString escapes characters but adds no quotes.
    ''' </summary>
    Private Shared Function EscapeSqlText(ByVal value As String) As String
        Return Global.MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(value, ""))
    End Function

End Class
