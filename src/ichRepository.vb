' Saves ich records to MySQL and keeps an ichlog history beside them. The two ichInsertTable
' overloads are the public entry points: they insert or update the ich row, write a log row when
' asked, and for gubun "2" close matching consult rows. Each statement is built as text, with
' strings passed through Esc, and run through My_EXECUTE on myCon. Each private step catches its
' own exception, logs the message with the query text, and reports failure as 0 or False instead
' of throwing.
Imports pelnodexModels
Imports pelnodexCalculateStructure.clsCalculateStructure
Imports pelnodexModCommon.modCommon
Imports MySql.Data.MySqlClient
Public Class ichRepository

    ''' <summary>
    ''' Nothing becomes an empty string before escaping, so absent fields are stored as '' rather
    ''' than failing or writing NULL.
    ''' </summary>
    Private Shared Function Esc(value As String) As String
        Return MySqlHelper.EscapeString(If(value, ""))
    End Function

    ''' <summary>
    ''' Inserts a new row whatever Auto held before, and writes one log row unless the insert
    ''' failed; no result is returned to the caller.
    ''' </summary>
    Public Shared Sub ichInsertTable(tchR As ichRecord, uID As String)
        ' The key that My_EXECUTE reports for the inserted row (its lastInsertedId) becomes Auto.
        ' Later updates and log rows use it as ch_auto.
        tchR.Auto = ichTableInsert(tchR, uID)
        If tchR.Auto <> 0 Then
            ichLogTableInsert(tchR, uID)
        End If
    End Sub

    ''' <summary>
    ''' Saves by key: a nonzero Auto means the row exists and is updated, and zero means a new row
    ''' is inserted and Auto takes its key. Returns False when that save fails, otherwise the result
    ''' of the consult step or True.
    ''' </summary>
    Public Shared Function ichInsertTable(tchR As ichRecord, uID As String, chChanged As Boolean) As Boolean

        If tchR.Auto <> 0 Then
            ' A failed update is reported as failed, and nothing is logged.
            If Not ichTableUpdate(tchR, uID) Then Return False
        Else
            tchR.Auto = ichTableInsert(tchR, uID)
            ' A failed insert returns 0: nothing is logged and the save is reported as failed.
            If tchR.Auto = 0 Then Return False
        End If

        ' The log is written after the save so that a new row's log entry carries the key just
        ' assigned to Auto.
        If chChanged = True Then
            ichLogTableInsert(tchR, uID)
        End If

        ' Failures in the log are only logged. After an insert or update that worked, the return
        ' value reflects only this consult step.
        If Trim(tchR.Gubun) = "2" Then
            ' Gubun is trimmed before the comparison, so a padded value such as " 2 " also closes
            ' the consult rows.
            Return consultTableUpdate(tchR)
        End If
        Return True
    End Function

    ''' <summary>
    ''' Marks as ended the consult rows of the same chart and admission date whose end date is later
    ''' than this record's Endymd, and pulls their end date back to Endymd. Dates are compared as
    ''' text, which matches date order only while both sides use one fixed-width form. Returns False
    ''' only when the statement throws.
    ''' </summary>
    Private Shared Function consultTableUpdate(tchR As ichRecord) As Boolean
        Dim strSql As String = ""
        Try
            strSql = " UPDATE consult SET "
            strSql &= vbLf & " con_end = '1' , "
            strSql &= vbLf & " con_endymd = '" & Esc(tchR.Endymd) & "' "

            strSql &= vbLf & " WHERE con_chart = '" & Esc(tchR.Chart) & "' "
            strSql &= vbLf & " AND con_ibymd = '" & Esc(tchR.Ibymd) & "' "
            strSql &= vbLf & " AND con_endymd > '" & Esc(tchR.Endymd) & "' "

            My_EXECUTE(myCon, strSql, WSREC.DBDir)
            consultTableUpdate = True
        Catch ex As Exception
            Dim sqlEx = New Exception("에러내용 : " & ex.Message & vbCrLf & "쿼리 : " & strSql)
            Ref.PelnodexLogs.LoggingErrorAsync(sqlEx)
            consultTableUpdate = False
        End Try
    End Function

    Private Shared Function ichTableInsert(tchR As ichRecord, uID As String) As Double
        Dim strSql As String = ""
        Dim cnt As Double = 0
        Try

            ' ch_auto is sent as NULL so the database chooses the key, and the audit columns are
            ' filled here rather than from the record: ch_dc '0', ch_indate the current time as
            ' 14-digit yyyyMMddHHmmss text, ch_inuser the user id, the other user, date and cert
            ' fields empty, and the sign fields NULL.
            strSql = " REPLACE INTO ich "
            strSql &= " ( ch_auto, ch_itauto, ch_chart, ch_ibymd, ch_saup, ch_yuhyung, ch_startymd, ch_endymd, ch_jabo, ch_kwamok, ch_gubun, ch_toyakilsu, ch_tetime, "
            strSql &= " ch_simchk, ch_etc1, ch_etc2, ch_sang, ch_bonkumak, ch_etc3, ch_etc4, ch_etc5, ch_etc6, ch_etc7, ch_etc8, ch_etc9, ch_etc10, ch_dc, ch_indate, "
            strSql &= " ch_update, ch_dcdate, ch_inuser, ch_upuser, ch_dcuser, ch_insign, ch_upsign, ch_dcsign, ch_incert, ch_upcert, ch_dccert, ch_etc11, ch_etc12, "
            strSql &= " ch_etc13, ch_etc14, ch_etc15 ) "
            strSql &= " VALUES ( "
            ' itAuto, ToyakIlsu and bonKumak are concatenated without quotes as numbers; each text
            ' field goes through Esc.
            strSql &= " NULL, " & tchR.itAuto & ", '" & Esc(tchR.Chart) & "', '" & Esc(tchR.Ibymd) & "', '" & Esc(tchR.Saup) & "', '" & Esc(tchR.Yuhyung) & "', '" & Esc(tchR.Startymd) & "', '" & Esc(tchR.Endymd) & "', "
            strSql &= " '" & Esc(tchR.Jabo) & "', '" & Esc(tchR.Kwamok) & "', '" & Esc(tchR.Gubun) & "', " & tchR.ToyakIlsu & ", '" & Esc(tchR.TeTime) & "', '" & Esc(tchR.simChk) & "', '" & Esc(tchR.Etc1) & "', '" & Esc(tchR.Etc2) & "', "
            strSql &= " '" & Esc(tchR.Sang) & "', " & tchR.bonKumak & ", '" & Esc(tchR.Etc3) & "', '" & Esc(tchR.Etc4) & "', '" & Esc(tchR.Etc5) & "', '" & Esc(tchR.Etc6) & "', '" & Esc(tchR.Etc7) & "', '" & Esc(tchR.Etc8) & "', "
            strSql &= " '" & Esc(tchR.Etc9) & "', '" & Esc(tchR.Etc10) & "', '0', DATE_FORMAT(now(),'%Y%m%d%H%i%s'), '', '', '" & Esc(uID) & "', '', '', NULL, NULL, NULL, '', '', '', "
            strSql &= " '" & Esc(tchR.Etc11) & "', '" & Esc(tchR.Etc12) & "', '" & Esc(tchR.Etc13) & "', '" & Esc(tchR.Etc14) & "', '" & Esc(tchR.Etc15) & "') "

            My_EXECUTE(myCon, strSql, WSREC.DBDir, cnt)
            ' cnt stays 0 unless My_EXECUTE sets it, so 0 is the failure value that both callers
            ' check.
            ichTableInsert = cnt
        Catch ex As Exception
            Dim sqlEx = New Exception("에러내용 : " & ex.Message & vbCrLf & "쿼리 : " & strSql)
            Ref.PelnodexLogs.LoggingErrorAsync(sqlEx)
            ichTableInsert = 0
        End Try
    End Function

    ''' <summary>
    ''' Chart, admission date, simChk, Etc6, Etc10, Etc12, Etc14, Etc15 and the creation fields keep
    ''' their inserted values. It returns False only when the statement throws.
    ''' </summary>
    Private Shared Function ichTableUpdate(tchR As ichRecord, uID As String) As Boolean
        Dim strSql As String = ""
        Try

            strSql = " UPDATE ich SET "
            strSql &= vbLf & " ch_itauto = " & tchR.itAuto & " , "
            strSql &= vbLf & " ch_saup = '" & Esc(tchR.Saup) & "' , "
            strSql &= vbLf & " ch_yuhyung = '" & Esc(tchR.Yuhyung) & "' , "
            strSql &= vbLf & " ch_startymd = '" & Esc(tchR.Startymd) & "' , "
            strSql &= vbLf & " ch_endymd = '" & Esc(tchR.Endymd) & "' , "
            strSql &= vbLf & " ch_jabo = '" & Esc(tchR.Jabo) & "' , "
            strSql &= vbLf & " ch_kwamok = '" & Esc(tchR.Kwamok) & "' , "
            strSql &= vbLf & " ch_gubun = '" & Esc(tchR.Gubun) & "' , "
            strSql &= vbLf & " ch_toyakilsu = " & tchR.ToyakIlsu & " , "
            strSql &= vbLf & " ch_tetime = '" & Esc(tchR.TeTime) & "' , "
            strSql &= vbLf & " ch_etc1 = '" & Esc(tchR.Etc1) & "' , "
            strSql &= vbLf & " ch_etc2 = '" & Esc(tchR.Etc2) & "' , "
            strSql &= vbLf & " ch_sang = '" & Esc(tchR.Sang) & "' , "
            strSql &= vbLf & " ch_bonkumak = " & tchR.bonKumak & " , "
            strSql &= vbLf & " ch_etc3 = '" & Esc(tchR.Etc3) & "' , "
            strSql &= vbLf & " ch_etc4 = '" & Esc(tchR.Etc4) & "' , "
            strSql &= vbLf & " ch_etc5 = '" & Esc(tchR.Etc5) & "' , "
            strSql &= vbLf & " ch_etc7 = '" & Esc(tchR.Etc7) & "' , "
            strSql &= vbLf & " ch_etc8 = '" & Esc(tchR.Etc8) & "' , "
            strSql &= vbLf & " ch_etc9 = '" & Esc(tchR.Etc9) & "' , "
            strSql &= vbLf & " ch_etc11 = '" & Esc(tchR.Etc11) & "', "
            ' ch_etc13 is written from lastRoom, not from Etc13, so the record's Etc13 value is
            ' not carried to this column on update.
            strSql &= vbLf & " ch_etc13 = '" & Esc(tchR.lastRoom) & "', "
            strSql &= vbLf & " ch_update = DATE_FORMAT(now(),'%Y%m%d%H%i%s') , "
            strSql &= vbLf & " ch_upuser = '" & Esc(uID) & "' "
            ' Auto is the key from ichTableInsert; the caller only reaches this with a nonzero
            ' Auto.
            strSql &= vbLf & " WHERE ch_auto = " & tchR.Auto & " "

            My_EXECUTE(myCon, strSql, WSREC.DBDir)
            ichTableUpdate = True
        Catch ex As Exception
            Dim sqlEx = New Exception("에러내용 : " & ex.Message & vbCrLf & "쿼리 : " & strSql)
            Ref.PelnodexLogs.LoggingErrorAsync(sqlEx)
            ichTableUpdate = False
        End Try
    End Function

    ''' <summary>
    ''' Appends a snapshot of the record to ichlog, with its own generated ch_logauto and the
    ''' current time in ch_date, linked back to the ich row through ch_auto. Both callers run it
    ''' only after Auto holds a nonzero key, so the link points at a saved row.
    ''' </summary>
    Private Shared Sub ichLogTableInsert(tichR As ichRecord, uID As String)
        Dim strSql As String = ""
        Try
            strSql = " REPLACE INTO ichlog "
            strSql &= " ( ch_logauto, ch_date, ch_auto, ch_itauto, ch_chart, ch_ibymd, ch_saup, ch_yuhyung, ch_startymd, ch_endymd, ch_jabo, ch_kwamok, ch_gubun, "
            strSql &= " ch_toyakilsu, ch_tetime, ch_simchk, ch_etc1, ch_etc2, ch_sang, ch_bonkumak, ch_etc3, ch_etc4, ch_etc5, ch_etc6, ch_etc7, ch_etc8, ch_etc9, ch_etc10, "
            strSql &= " ch_dc, ch_indate, ch_update, ch_dcdate, ch_inuser, ch_upuser, ch_dcuser, ch_insign, ch_upsign, ch_dcsign, ch_incert, ch_upcert, ch_dccert, ch_etc11, "
            strSql &= " ch_etc12, ch_etc13, ch_etc14, ch_etc15 ) "
            strSql &= " VALUES ( "
            strSql &= " NULL, DATE_FORMAT(now(),'%Y%m%d%H%i%s'), " & tichR.Auto & ", " & tichR.itAuto & ", '" & Esc(tichR.Chart) & "', '" & Esc(tichR.Ibymd) & "', '" & Esc(tichR.Saup) & "', '" & Esc(tichR.Yuhyung) & "', "
            strSql &= " '" & Esc(tichR.Startymd) & "', '" & Esc(tichR.Endymd) & "', '" & Esc(tichR.Jabo) & "', '" & Esc(tichR.Kwamok) & "', '" & Esc(tichR.Gubun) & "', " & tichR.ToyakIlsu & ", '" & Esc(tichR.TeTime) & "', '" & Esc(tichR.simChk) & "', "
            strSql &= " '" & Esc(tichR.Etc1) & "', '" & Esc(tichR.Etc2) & "', '" & Esc(tichR.Sang) & "', " & tichR.bonKumak & ", '" & Esc(tichR.Etc3) & "', '" & Esc(tichR.Etc4) & "', '" & Esc(tichR.Etc5) & "', '" & Esc(tichR.Etc6) & "', "
            ' Unlike the ich insert, ch_etc10 is not taken from the record: it gets the fixed text
            ' shown, and the '0' that follows goes to ch_dc.
            strSql &= " '" & Esc(tichR.Etc7) & "', '" & Esc(tichR.Etc8) & "', '" & Esc(tichR.Etc9) & "', '청구분리', '0', DATE_FORMAT(now(),'%Y%m%d%H%i%s'), '', '', '" & Esc(uID) & "', '', '', NULL, NULL, NULL, '', '', '', "
            ' ch_etc15 holds COMNAME instead of the record's Etc15.
            strSql &= " '" & Esc(tichR.Etc11) & "', '" & Esc(tichR.Etc12) & "', '" & Esc(tichR.Etc13) & "', '" & Esc(tichR.Etc14) & "', '" & Esc(COMNAME) & "') "

            My_EXECUTE(myCon, strSql, WSREC.DBDir)
        Catch ex As Exception
            ' The full query text is logged with the error; the caller is not told.
            Dim sqlEx = New Exception("에러내용 : " & ex.Message & vbCrLf & "쿼리 : " & strSql)
            Ref.PelnodexLogs.LoggingErrorAsync(sqlEx)
        End Try
    End Sub

End Class
