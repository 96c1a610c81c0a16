Option Explicit On

Imports MySql.Data.MySqlClient

Imports pelnodexCalculateStructure.clsCalculateStructure
Imports pelnodexModCommon.modCommon
Imports ConvenientLib.LibEnum


Partial Public Class frmYuhyungConv
    Inherits DevComponents.DotNetBar.OfficeForm

    Private Function monthTableCheck(ByVal Ym As String) As Boolean
        With _beforeRecord
            ' A DataGubun of "1" selects the plain month tables. Any other value selects the
            ' "c"-prefixed tables, except js, which keeps the plain "js" prefix unless
            ' JungmyungPrt is "Y". For example, Ym "202403" gives "jr202403" in the first case and
            ' "cjr202403" in the second.
            If Trim(.DataGubun) = "1" Then
                .jrTable = "jr" & Ym
                .jsTable = "js" & Ym
                .jcTable = "jc" & Ym
                .jyTable = "jy" & Ym
                .jnTable = "jn" & Ym
                .kbTable = "kb" & Ym
                .syTable = "sy" & Ym
                ' jiTable and syTable are only assigned in this branch. In the other branch they
                ' keep whatever they held before, and that value is still copied to _afterRecord
                ' below.
                .jiTable = "ji" & Ym

                ' jrGubun is the second argument to every TableExist and TableCreate call that
                ' follows. It is chosen from DataGubun and Hanbang, giving one of four values.
                If .Hanbang = True Then
                    .jrGubun = "hjinryo"
                Else
                    .jrGubun = "jinryo"
                End If
            Else
                .jrTable = "cjr" & Ym
                .jsTable = "js" & Ym
                If UCase(WSREC.JungmyungPrt) = "Y" Then
                    .jsTable = "cjs" & Ym
                End If
                .jcTable = "cjc" & Ym
                .jyTable = "cjy" & Ym
                .jnTable = "cjn" & Ym
                .kbTable = "ckb" & Ym

                If .Hanbang = True Then
                    .jrGubun = "hchung"
                Else
                    .jrGubun = "chung"
                End If
            End If

            ' ch and la names are built for every DataGubun. They are only created, in
            ' WSREC.DBDir, when DataGubun is "1".
            .chTable = "ch" & Ym
            If .Hanbang = True Then .chTable = "hch" & Ym
            .laTable = "la" & Ym

            ' The six core tables must already exist in the source database. The first missing one
            ' returns False, so nothing is created and _afterRecord is left unchanged.
            If TableExist(myCon, .jrGubun, .dbName, .jrTable) = False Then Return False

            If TableExist(myCon, .jrGubun, .dbName, .jsTable) = False Then Return False

            If TableExist(myCon, .jrGubun, .dbName, .jcTable) = False Then Return False

            If TableExist(myCon, .jrGubun, .dbName, .jyTable) = False Then Return False

            If TableExist(myCon, .jrGubun, .dbName, .jnTable) = False Then Return False

            If TableExist(myCon, .jrGubun, .dbName, .kbTable) = False Then Return False

            ' At this point all six tables are known to exist in the source database. TableCreate
            ' is still called with the same six names.
            TableCreate(myCon, .jrGubun, .dbName, {.jrTable, .jsTable, .jcTable, .jyTable, .jnTable, .kbTable})

            If Trim(.DataGubun) = "1" Then
                ' "And" is not short-circuiting, so both conditions are evaluated. The ji table is
                ' created only when Setup204 is "Y" and the record is not Hanbang.
                If UCase(WSREC.Setup204) = "Y" And .Hanbang = False Then
                    TableCreate(myCon, .jrGubun, .dbName, .jiTable)
                End If

                TableCreate(myCon, .jrGubun, .dbName, .syTable)

                If .Hanbang = True Then
                    ' Hanbang records get only the ch table, created under "hsupport". The others
                    ' get both ch and la under "support".
                    TableCreate(myCon, "hsupport", WSREC.DBDir, .chTable)
                Else
                    TableCreate(myCon, "support", WSREC.DBDir, .chTable)
                    TableCreate(myCon, "support", WSREC.DBDir, .laTable)
                End If
            End If

            ' The return value is set before the target-side tables are created. An exception from
            ' the creation calls below would still leave the function without returning.
            monthTableCheck = True

            '변환후
            With _afterRecord
                ' The target side reuses the source's jrGubun and table names, so both sides
                ' address the same month tables and differ only in dbName.
                .jrGubun = _beforeRecord.jrGubun
                .jrTable = _beforeRecord.jrTable
                .jsTable = _beforeRecord.jsTable
                .jcTable = _beforeRecord.jcTable
                .jyTable = _beforeRecord.jyTable
                .jnTable = _beforeRecord.jnTable
                .kbTable = _beforeRecord.kbTable
                .syTable = _beforeRecord.syTable
                .chTable = _beforeRecord.chTable
                .laTable = _beforeRecord.laTable
                .jiTable = _beforeRecord.jiTable

                TableCreate(myCon, .jrGubun, .dbName, {.jrTable, .jsTable, .jcTable, .jyTable, .jnTable, .kbTable})

                ' Inside this inner With block, DataGubun and Hanbang are read from _afterRecord.
                ' The ji and sy creation here can therefore differ from the source-side decision.
                If Trim(.DataGubun) = "1" Then
                    If UCase(WSREC.Setup204) = "Y" And .Hanbang = False Then
                        TableCreate(myCon, .jrGubun, .dbName, .jiTable)
                    End If

                    TableCreate(myCon, .jrGubun, .dbName, .syTable)
                End If
            End With
        End With
    End Function

    ''' <summary>
    ''' Converts one month of jr rows from _beforeRecord's identity (saup, weibgu, chart, yuhyung,
    ''' jinchal) to _afterRecord's. Each row goes through jrTableConv, and the resulting jr2 drives
    ''' the jc, js, kb, jy and gd conversions, the chojae update and the dur table updates. After
    ''' the loop, jnTableConv runs once with the last jr2. monthTableCheck must have filled the
    ''' table names first. The Boolean result and motheConvEnd are both True on success and both
    ''' False after a logged exception.
    ''' </summary>
    Private Function jinryoConv(
            ByVal Ym As String,
            ByVal Fymd As String,
            ByVal Lymd As String,
            ByVal wjR As wjtRecord,
            ByVal itR As ittRecord,
            ByVal clsCalculate As Object,
            ByRef motheConvEnd As Boolean
    ) As Boolean
        Dim strSQL As String

        Dim myDt As DataTable
        Dim jrR As jrRecord

        Dim jr2 As jrRecord
        Dim js5 As jsRecord()
        Dim Sysood As Integer

        jrR = New jrRecord
        jr2 = New jrRecord

        'sy는 변환전후로 두 테이블 1.01
        'js,jn,jc,jy,kb,unIndex

        '1 변환 전 체크
        'sy , ji,  - 두개는 상관 없을 듯

        '2.변환전 각차트 삭제

        '3.변환후 생성

        '변환전후가 2.0 인경우
        '변환후 계산하고 나서
        'sy에서 생성

        Sysood = 0

        ' Sysood stays 0 unless Setup204 is "Y" and the source is not Hanbang. When the source
        ' Weibgu is "1": target "2" gives 0, the same Saup gives 1, and a different Saup gives 2.
        ' For any other source Weibgu: target "2" gives 0, otherwise 2. The value is passed only
        ' to jyTableConv.
        If UCase(WSREC.Setup204) = "Y" And _beforeRecord.Hanbang = False Then
            If Trim(_beforeRecord.Weibgu) = "1" Then
                If Trim(_afterRecord.Weibgu) = "2" Then
                    Sysood = 0
                Else
                    If Trim(_beforeRecord.Saup) <> Trim(_afterRecord.Saup) Then
                        Sysood = 2
                    Else
                        Sysood = 1
                    End If
                End If
            Else
                If Trim(_afterRecord.Weibgu) = "2" Then
                    Sysood = 0
                Else
                    Sysood = 2
                End If
            End If
        End If

        Try
            ' Decryptsql adds an extra select expression for jr_jumin alongside all columns. That
            ' column is then available in each row handed to jrReadFromDr and jrTableConv.
            strSQL = " SELECT *, " & Decryptsql("jr_jumin", "jrjumin") & " FROM " & _beforeRecord.jrTable & " "
            ' Both the month prefix and the Fymd..Lymd range must match, so the range can only
            ' narrow the month, never extend past it.
            strSQL = strSQL & " WHERE LEFT(jr_ymd, 6) = '" & Ym & "' "
            strSQL = strSQL & " AND jr_saup = '" & _beforeRecord.Saup & "' "
            strSQL = strSQL & " AND jr_weibgu = '" & _beforeRecord.Weibgu & "' "
            strSQL = strSQL & " AND jr_chart = '" & _beforeRecord.Chart & "' "
            strSQL = strSQL & " AND jr_yuhyung = '" & _beforeRecord.Yuhyung & "' "

            ' A Jinchal of "00" adds no jinchal filter, so every jinchal in the range is
            ' converted.
            If Trim(_beforeRecord.Jinchal) <> "00" Then
                strSQL = strSQL & " AND jr_jinchal = '" & _beforeRecord.Jinchal & "' "
            End If

            strSQL = strSQL & " AND jr_ymd >= '" & Fymd & "' "
            strSQL = strSQL & " AND jr_ymd <= '" & Lymd & "' "
            ' Rows with jr_dc = '1' are never converted.
            strSQL = strSQL & " AND jr_dc <> '1' "

            ' Rows are processed in ascending date order. When chojaeCheck searches the target
            ' tables for earlier visits, rows from earlier days in this run have already been
            ' handled. The last row of the loop is the jr2 passed to jnTableConv.
            strSQL = strSQL & " ORDER BY jr_ymd ASC, jr_jinchal ASC "

            myDt = My_SELECT(myCon, strSQL, _beforeRecord.dbName)

            ' When no rows match, jnTableConv is skipped. Execution still continues to the
            ' ptschedule update and returns True.
            If myDt.Rows.Count < 1 Then
                myDt.Dispose()
                myDt = Nothing
            Else
                For Each tmpRow As DataRow In myDt.Rows
                    ' DoEvents lets the form repaint, so lblInfo shows progress during long
                    ' months.
                    System.Windows.Forms.Application.DoEvents()

                    ' clsCalculate is typed Object, so this call and the ones below are resolved
                    ' at run time.
                    jrR = clsCalculate.jrReadFromDr(tmpRow)
                    With jrR
                        ' For example, Ymd "20240315" displays "2024년 03월 15일 변환중...".
                        lblInfo.Text = Format(myVal(.Ymd), "0000년 00월 00일") & " 변환중..."

                        '변환 할꺼 한다
                        jr2 = jrTableConv(jrR, tmpRow, clsCalculate)

                        ' Every helper below receives the converted jr2 plus the source row's Auto
                        ' and Jinchal. The source values let them find the original rows while jr2
                        ' supplies the new identity.
                        jcTableConv(jr2, clsCalculate, .Auto, .Jinchal)

                        jsTableConv(jr2, clsCalculate, js5, .Auto, .Jinchal)

                        ' kb conversion runs only for non-Hanbang data.
                        If _beforeRecord.Hanbang = False Then
                            kbTableConv(jr2, clsCalculate, .Auto, .Jinchal)
                        End If

                        jyTableConv(jr2, clsCalculate, Sysood, .Auto, .Jinchal)

                        ' gd conversion is skipped only when DataGubun is "2" and Setup4 is "Y".
                        ' Otherwise Hanbang data goes through hgdTableConv and other data through
                        ' gdTableConv, each receiving both the source record and jr2.
                        If Not (Trim(_beforeRecord.DataGubun) = "2" And UCase(WSREC.Setup4) = "Y") Then
                            If _beforeRecord.Hanbang = True Then
                                'hgd, hjs
                                hgdTableConv(jrR, jr2, .Auto, .Jinchal)
                            Else
                                'gd, js(상공제)
                                gdTableConv(jrR, jr2, .Auto, .Jinchal)
                            End If
                        End If

                        ' A convIndex of 1 recomputes chojae with chojaeCheck. A convIndex of 2
                        ' forces "1" and also updates the inpatient row. Any other value leaves
                        ' jr_chojae as jrTableConv produced it.
                        Select Case _beforeRecord.convIndex
                            Case 1, 2
                                '1은 차트초재
                                '2는 전원초재
                                '둘다 초재

                                If CDbl(_beforeRecord.convIndex) = 1 Then
                                    '입원초재체크
                                    jr2.Chojae = chojaeCheck(jr2, wjR.Mansung)
                                End If

                                ' ibwonChojaeUpdate matches the it row by _beforeRecord.Chart and
                                ' the converted visit date, and writes the new chojae and
                                ' jr2.Time.
                                If CDbl(_beforeRecord.convIndex) = 2 Then
                                    jr2.Chojae = "1"
                                    '입원초재체크
                                    ibwonChojaeUpdate(jr2.Ymd, jr2.Chojae, jr2.Time)

                                End If

                                'jr 초재
                                strSQL = " UPDATE " & _afterRecord.jrTable & " SET "
                                ' The update targets the row in the target jr table identified by
                                ' jr2.Auto.
                                strSQL = strSQL & " jr_chojae = '" & jr2.Chojae & "' "
                                strSQL = strSQL & " WHERE jr_auto = " & jr2.Auto & " "
                                My_EXECUTE(myCon, strSQL, _afterRecord.dbName)
                        End Select

                        ' The sd, chuna, first-chart and trust conversions run only for DataGubun
                        ' "1". sd runs only for Weibgu "2", chuna only for Hanbang, and trust only
                        ' for Weibgu "1". firstChartConv runs for every row here.
                        If Trim(_beforeRecord.DataGubun) = "1" Then
                            If Trim(jrR.Weibgu) = "2" Then
                                '한의만
                                sdConvOne(jrR, jr2)
                            End If

                            If Trim(_beforeRecord.DataGubun) = "1" And _beforeRecord.Hanbang = True Then
                                '본가에서 바로 변환
                                '한의는 무조건

                                chunaConv(jrR, jr2)
                            End If

                            '첫차트
                            firstChartConv(jrR, jr2)

                            If Trim(jrR.Weibgu) = "1" Then
                                'trust
                                trustConv(jrR, jr2)
                            End If
                        End If

                        ' For non-Hanbang data, the three dur tables in WSREC.DBDir are re-keyed
                        ' from the source saup, weibgu, yuhyung and jinchal to jr2's values. Chart
                        ' is matched but not changed. Rows are matched by this visit's own jinchal
                        ' and date, so only dur rows belonging to the converted visit move.
                        If _beforeRecord.Hanbang = False Then
                            strSQL = " UPDATE durreason SET "
                            strSQL = strSQL & " durr_saup = '" & jr2.Saup & "', "
                            strSQL = strSQL & " durr_weibgu = '" & jr2.Weibgu & "', "
                            strSQL = strSQL & " durr_yuhyung = '" & jr2.Yuhyung & "', "
                            strSQL = strSQL & " durr_jinchal = '" & jr2.Jinchal & "' "
                            strSQL = strSQL & " WHERE durr_saup = '" & _beforeRecord.Saup & "' "
                            strSQL = strSQL & " AND durr_weibgu = '" & _beforeRecord.Weibgu & "' "
                            strSQL = strSQL & " AND durr_chart = '" & _beforeRecord.Chart & "' "
                            strSQL = strSQL & " AND durr_yuhyung = '" & _beforeRecord.Yuhyung & "' "
                            strSQL = strSQL & " AND durr_jinchal = '" & jrR.Jinchal & "' "
                            strSQL = strSQL & " AND durr_ymd = '" & jrR.Ymd & "' "
                            My_EXECUTE(myCon, strSQL, WSREC.DBDir)

                            ' Same re-keying as durreason, applied to durlist with the dl_ column
                            ' prefix.
                            strSQL = " UPDATE durlist SET "
                            strSQL = strSQL & " dl_saup = '" & jr2.Saup & "', "
                            strSQL = strSQL & " dl_weibgu = '" & jr2.Weibgu & "', "
                            strSQL = strSQL & " dl_yuhyung = '" & jr2.Yuhyung & "', "
                            strSQL = strSQL & " dl_jinchal = '" & jr2.Jinchal & "' "
                            strSQL = strSQL & " WHERE dl_saup = '" & _beforeRecord.Saup & "' "
                            strSQL = strSQL & " AND dl_weibgu = '" & _beforeRecord.Weibgu & "' "
                            strSQL = strSQL & " AND dl_chart = '" & _beforeRecord.Chart & "' "
                            strSQL = strSQL & " AND dl_yuhyung = '" & _beforeRecord.Yuhyung & "' "
                            strSQL = strSQL & " AND dl_jinchal = '" & jrR.Jinchal & "' "
                            strSQL = strSQL & " AND dl_ymd = '" & jrR.Ymd & "' "
                            My_EXECUTE(myCon, strSQL, WSREC.DBDir)

                            ' Same re-keying again for durreasonlist with the drl_ prefix. This is
                            ' the last per-row step before the next jr row.
                            strSQL = " UPDATE durreasonlist SET "
                            strSQL = strSQL & " drl_saup = '" & jr2.Saup & "', "
                            strSQL = strSQL & " drl_weibgu = '" & jr2.Weibgu & "', "
                            strSQL = strSQL & " drl_yuhyung = '" & jr2.Yuhyung & "', "
                            strSQL = strSQL & " drl_jinchal = '" & jr2.Jinchal & "' "
                            strSQL = strSQL & " WHERE drl_saup = '" & _beforeRecord.Saup & "' "
                            strSQL = strSQL & " AND drl_weibgu = '" & _beforeRecord.Weibgu & "' "
                            strSQL = strSQL & " AND drl_chart = '" & _beforeRecord.Chart & "' "
                            strSQL = strSQL & " AND drl_yuhyung = '" & _beforeRecord.Yuhyung & "' "
                            strSQL = strSQL & " AND drl_jinchal = '" & jrR.Jinchal & "' "
                            strSQL = strSQL & " AND drl_ymd = '" & jrR.Ymd & "' "
                            My_EXECUTE(myCon, strSQL, WSREC.DBDir)
                        End If

                    End With
                Next

                'jn
                jnTableConv(jr2)
            End If

            ' ptschedule rows change only their yuhyung. This happens only for DataGubun "1" with
            ' Setup153 "Y", a target Weibgu of "1", and non-Hanbang data. Rows are matched by the
            ' target chart and the same date range and jinchal rule as the jr query. It runs even
            ' when no jr rows were found.
            If Trim(_beforeRecord.DataGubun) = "1" And UCase(WSREC.Setup153) = "Y" And Trim(_afterRecord.Weibgu) = "1" Then
                If _beforeRecord.Hanbang = False Then
                    strSQL = " UPDATE ptschedule SET "
                    strSQL = strSQL & " ps_yuhyung = '" & _afterRecord.Yuhyung & "' "
                    strSQL = strSQL & " WHERE ps_chart = '" & _afterRecord.Chart & "' "
                    strSQL = strSQL & " AND ps_ymd >= '" & Fymd & "' "
                    strSQL = strSQL & " AND ps_ymd <= '" & Lymd & "' "
                    strSQL = strSQL & " AND ps_yuhyung = '" & _beforeRecord.Yuhyung & "' "

                    If Trim(_beforeRecord.Jinchal) <> "00" Then
                        strSQL = strSQL & " AND ps_jinchal = '" & _beforeRecord.Jinchal & "' "
                    End If

                    My_EXECUTE(myCon, strSQL, WSREC.DBDir)
                End If
            End If


            ' motheConvEnd mirrors the return value, so callers that only read the ByRef flag see
            ' the same outcome.
            motheConvEnd = True

            Return True
        Catch ex As Exception
            ' The log call is not awaited. The message carries the exception text and the month,
            ' for example Ym "202403" becomes "2024년 03월".
            Ref.PelnodexLogs.LoggingErrorAsync(New Exception($"에러내용 : {ex.Message}{vbCrLf}해당월 : {Format(Val(Ym), "0000년 00월")}"))
            motheConvEnd = False
            Return False
        End Try
    End Function

    '해당일자 이전거 찾기
    Public Function lastChojaeYmdSeek(Ymd As String, nMonth As Integer, Kwamok As String) As String
        ' Walks backward month by month from Ymd's month to nMonth months earlier, querying the
        ' target database's "jr"+yyyyMM tables. It always uses the plain prefix. It returns the
        ' latest earlier jr_ymd found, or "" when no month yields a row.
        Dim tmpCurMonth As String = Strings.Left(Ymd, 6)

        Dim myDt As DataTable

        Dim strSQL As String

        ' For example, Ymd "20240315" with nMonth 3 gives "202312", so months 202403, 202402,
        ' 202401 and 202312 are searched.
        Dim strDateCheck As String = Format(DateAdd("m", -nMonth, Format(myVal(Ymd), "0000-00-00")), "yyyyMM")
        Dim tmpCheckMonth As String

        Dim tmpYear As Integer
        Dim tmpMonth As Integer
        Dim tmpTableName As String

        lastChojaeYmdSeek = ""
        tmpCheckMonth = tmpCurMonth

        ' Both values are fixed-width yyyyMM strings, so string comparison orders them by date.
        While Trim(tmpCheckMonth) >= Trim(strDateCheck)
            tmpYear = Strings.Left(tmpCheckMonth, 4)
            tmpMonth = Mid(tmpCheckMonth, 5, 2)

            tmpTableName = "jr" & tmpCheckMonth

            ' Months without a table are skipped rather than ending the search.
            If TableExist(myCon, _afterRecord.jrGubun, _afterRecord.dbName, tmpTableName) = True Then
                strSQL = " SELECT * FROM " & tmpTableName & " "
                strSQL = strSQL & " WHERE jr_saup = '" & _afterRecord.Saup & "' "
                strSQL = strSQL & " AND jr_chart = '" & _afterRecord.Chart & "' "
                strSQL = strSQL & " AND jr_yuhyung = '" & _afterRecord.Yuhyung & "' "
                ' The comparison is strict, so other visits on the same date are not counted as
                ' earlier.
                strSQL = strSQL & " AND jr_ymd < '" & Ymd & "' "

                ' The kwamok filter applies only when the target saup's kSetup10 is "M". It
                ' compares against _afterRecord.Kwamok.
                If UCase(Trim(WKSREC(_afterRecord.Saup).kSetup10)) = "M" Then
                    strSQL = strSQL & " AND jr_kwamok = '" & _afterRecord.Kwamok & "' "
                End If

                ' Rows whose chojae is one of the listed codes, and rows with jr_dc = '1', are
                ' never returned as the earlier date.
                strSQL = strSQL & " AND NOT ( jr_chojae IN ( '8', 'E', 'H', 'I' ) ) "
                strSQL = strSQL & " AND jr_dc <> '1' "
                strSQL = strSQL & " ORDER BY jr_ymd DESC "

                myDt = My_SELECT(myCon, strSQL, _afterRecord.dbName)

                ' Months are searched newest first and rows are sorted descending, so the first
                ' row found is the most recent earlier visit.
                If myDt.Rows.Count > 0 Then
                    lastChojaeYmdSeek = Trim(myDt.Rows(0)("jr_ymd") & "")
                    myDt.Dispose()
                    myDt = Nothing

                    Exit Function
                Else
                    myDt.Dispose()
                    myDt = Nothing
                End If
            End If

            ' Handles the year rollover. For example, 202401 steps to 202312.
            tmpMonth = tmpMonth - 1
            If tmpMonth < 1 Then
                tmpYear = tmpYear - 1
                tmpMonth = 12
            End If

            tmpCheckMonth = Format(tmpYear, "0000") & Format(tmpMonth, "00")
        End While
    End Function

    '본인부담 초재 체크
    Private Function chojaeCheck(jrR As jrRecord, Mansung As String) As String
        ' Returns a chojae code built in two stages. A Mansung of "2" or "3" starts at "2".
        ' Otherwise the start is "1", or "2" when the last earlier visit is under 30 days back
        ' (under 90 days with a 3-month lookback when Mansung is "1"). The time of day then maps a
        ' "1" start to "3" or "5", and any other start to "4" or "6".
        Dim tmpWeekDay As Integer
        Dim tmpLastChojaeYmd As String '해당일자 이전 보험 초재일자
        Dim tmpTime As String
        Dim tmpCurTime As String

        Dim tmpStartTime As String = "09:00:00"
        Dim tmpSatLunchStart As String
        Dim tmpSatEndTime As String

        Dim tmpDayChojae As String
        Dim tmpDay As Integer

        ' Weekday uses Sunday as the first day, so vbSaturday is 7. Sunday falls into the weekday
        ' branch below.
        tmpWeekDay = Weekday(Format(myVal(jrR.Ymd), "0000-00-00"))

        tmpTime = jrR.Time

        ' Visit times are normalised for comparison. For example, "0930" becomes "09:30:00" and
        ' "093015" becomes "09:30:15". Other lengths are used as they are.
        If Len(jrR.Time) = 4 Then
            tmpTime = Format(myVal(jrR.Time), "00:00") + ":00"
        ElseIf Len(jrR.Time) = 6 Then
            tmpTime = Format(myVal(jrR.Time), "00:00:00")
        End If

        ' The Saturday limits depend on the visit date. Visits from 20060201 use 13:00 and 18:00;
        ' visits from 20010701 to 20060131 use 15:00 and 20:00; earlier visits use 13:00 and
        ' 18:00.
        If Trim(jrR.Ymd) >= "20060201" Then
            tmpSatLunchStart = "13:00:00"
            tmpSatEndTime = "18:00:00"
        ElseIf Trim(jrR.Ymd) >= "20010701" Then
            tmpSatLunchStart = "15:00:00"
            tmpSatEndTime = "20:00:00"
        Else
            tmpSatLunchStart = "13:00:00"
            tmpSatEndTime = "18:00:00"
        End If

        '일 건의 경우 
        '일건(5일)을 보면
        '90일건
        '무조건 1회만 본인부담금

        Select Case Trim(Mansung)
            Case "2", "3"
                tmpDayChojae = "2"
            Case Else
                tmpDay = 1
                If Trim(Mansung) = "1" Then
                    tmpDay = 3
                End If
                tmpLastChojaeYmd = lastChojaeYmdSeek(jrR.Ymd, tmpDay, jrR.Kwamok)

                tmpDayChojae = "1"

                If Trim(tmpLastChojaeYmd) <> "" Then
                    ' For example, a last date of 20240301 and a visit on 20240315 give 14 days,
                    ' which is under 30, so the code becomes "2".
                    tmpDay = DateDiff("d", Format(myVal(tmpLastChojaeYmd), "0000-00-00"), Format(myVal(jrR.Ymd), "0000-00-00"))
                    If Trim(Mansung) = "1" Then
                        If tmpDay < 90 Then
                            tmpDayChojae = "2"
                        End If
                    Else
                        If tmpDay < 30 Then
                            tmpDayChojae = "2"
                        End If
                    End If
                End If
        End Select

        ' The current clock time stands in whenever the visit time is empty or earlier than 09:00.
        ' In those cases the result depends on when the conversion runs.
        tmpCurTime = Format(DateTime.Now, "HH:mm:ss")

        If tmpWeekDay = vbSaturday Then
            If Trim(tmpTime) <> "" Then
                If Trim(tmpTime) >= Trim(tmpStartTime) Then tmpCurTime = tmpTime
            End If

            ' Times are compared as HH:mm:ss strings. Before 09:00 or at or after the Saturday end
            ' maps "1" to "3" and others to "4". From the lunch start up to the end maps "1" to
            ' "5" and others to "6". Between 09:00 and the lunch start nothing changes.
            If tmpCurTime < tmpStartTime Or tmpCurTime >= tmpSatEndTime Then
                '등록유형, 인증서인증, 토요공휴일 정상

                If Trim(tmpDayChojae) = "1" Then
                    tmpDayChojae = "3"
                Else
                    tmpDayChojae = "4"
                End If
            ElseIf tmpCurTime >= tmpSatLunchStart And tmpCurTime < tmpSatEndTime Then
                '토요일 점심시간
                If Trim(tmpDayChojae) = "1" Then
                    tmpDayChojae = "5"
                Else
                    tmpDayChojae = "6"
                End If
            End If
        Else
            If Trim(tmpTime) <> "" Then
                If Trim(tmpTime) >= Trim(tmpStartTime) Then tmpCurTime = tmpTime
            End If

            ' On other days the cut-off is a fixed 18:00, and there is no lunch band.
            If tmpCurTime < tmpStartTime Or tmpCurTime >= "18:00:00" Then
                '등록유형, 인증서인증, 토요공휴일 정상

                If Trim(tmpDayChojae) = "1" Then
                    tmpDayChojae = "3"
                Else
                    tmpDayChojae = "4"
                End If
            End If
        End If

        chojaeCheck = tmpDayChojae
    End Function

    '입원초재 업데이트
    Private Sub ibwonChojaeUpdate(Ibymd As String, Chojae As String, ibTime As String)
        ' Looks up the inpatient row for the source chart and admission date in WSREC.DBDir. It
        ' writes chojae and time only when such a row exists, so a missing row is silently
        ' skipped.
        Dim strSQL As String
        Dim myDt As DataTable

        strSQL = " SELECT * FROM it "
        strSQL = strSQL & " WHERE it_chart = '" & _beforeRecord.Chart & "' "
        strSQL = strSQL & " AND it_ibymd = '" & Ibymd & "' "

        myDt = My_SELECT(myCon, strSQL, WSREC.DBDir)

        If myDt.Rows.Count > 0 Then
            strSQL = " UPDATE it SET "
            strSQL = strSQL & " it_chojae = '" & Chojae & "' "
            strSQL = strSQL & " ,it_ibtime = '" & ibTime & "' "
            strSQL = strSQL & " WHERE it_chart = '" & _beforeRecord.Chart & "' "
            strSQL = strSQL & " AND it_ibymd = '" & Ibymd & "' "
            My_EXECUTE(myCon, strSQL, WSREC.DBDir)
        End If

        ' The DataTable is disposed on both paths, whether or not a row was found.
        myDt.Dispose()
    End Sub

End Class
