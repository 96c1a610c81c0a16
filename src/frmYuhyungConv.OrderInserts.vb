Imports System.Data
Imports System.Data.OleDb
Imports pelnodexCalculateStructure
Imports ConvenientLib

Imports pelnodexModCommon.modCommon
Imports pelnodexModComSpread.modCommSpd

Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.SuperGrid
Imports DevComponents.Editors

Partial Public Class frmYuhyungConv
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Writes one record into jiTable. Unlike jyTableInsert, it also fills jy_oauto from jiR.oAuto
    ''' and lists its columns in a different order, so the two statements cannot share a column
    ''' list. jy_dup comes from the jiDup argument, not from the record.
    ''' </summary>
    Private Sub jiTableInsert(jiR As pelnodexCalculateStructure.clsCalculateStructure.jyRecord, jrR As pelnodexCalculateStructure.clsCalculateStructure.jrRecord, dbName As String, jiTable As String, jiDup As Integer)
        ' If an existing row clashes with this one on a primary or unique key, REPLACE makes MySQL
        ' delete that row before inserting, so a repeated run overwrites it instead of failing
        ' with a duplicate-key error.
        Dim strSql As String = " REPLACE INTO " + jiTable + " "
        ' The column list and the VALUES list match by position, so each column here needs its
        ' value at the same index below. Adding or moving a column means editing both lists
        ' together; otherwise values land in the wrong columns, or the counts differ and the
        ' statement fails.
        strSql += " ( jy_auto, jy_oauto, jy_jrauto, jy_saup, jy_weibgu, jy_chart, jy_yuhyung, jy_jinchal, jy_dd, jy_ymd, jy_dup, jy_mcauto, jy_yscode, jy_myung, jy_gu, jy_wecode, "
        strSql += " jy_hcode, jy_mcode, jy_danga, jy_jumsu, jy_ilto, jy_haesu, jy_chongto, jy_htoyak, jy_yongbup, jy_simya, jy_extendcode, jy_gyobu, jy_kumak, jy_gumymd, jy_changeymd, "
        strSql += " jy_gschk, jy_username, jy_giwang, jy_dpgubun, jy_dpcode, jy_sutakkiho, jy_send, jy_bcode, jy_jcode, jy_chamgo, jy_bs, jy_rilto, jy_milto, jy_lilto, jy_dilto, "
        strSql += " jy_bilto, jy_ybchasu, jy_etc1, jy_etc2, jy_etc3, jy_etc4, jy_etc5, jy_ogu, jy_owecode, jy_oilto, jy_ohaesu, jy_ochongto, jy_oyongbup, jy_osimya, jy_ogonghyu, "
        strSql += " jy_ostat, jy_ogschk, jy_oextendcode, jy_ochamgo, jy_ogiwang, jy_odpgubun, jy_odpcode, jy_osend, jy_changed, jy_etc6, jy_etc7, jy_etc8, jy_etc9, jy_etc10, jy_etc11, "
        strSql += " jy_etc12, jy_etc13, jy_etc14, jy_etc15, jy_etc16, jy_etc17, jy_etc18, jy_etc19, jy_etc20, jy_dc, jy_orderday, jy_orderchongto, jy_tewonyak, jy_docdate, jy_dcdate, "
        strSql += " jy_pudate, jy_actdate, jy_docuser, jy_upuser, jy_dcuser, jy_puuser, jy_actuser, jy_insign, jy_docsign, jy_upsign, jy_dcsign, jy_pusign, jy_actsign, jy_incert, "
        strSql += " jy_doccert, jy_upcert, jy_dccert, jy_pucert, jy_actcert, jy_ordernumber, jy_durnumber ) "
        strSql += " VALUES ( "
        ' jy_auto gets NULL so the server can assign it. jy_oauto and jy_jrauto are numeric and go
        ' in unquoted, while the text header fields from jrR are escaped and wrapped in single
        ' quotes. A Nothing string becomes '' through EscapeSqlValue, so it is stored as an empty
        ' string, not NULL.
        strSql += " NULL, " + CStr(jiR.oAuto) + ", " + CStr(jrR.Auto) + ", '" + EscapeSqlValue(jrR.Saup) + "', '" + EscapeSqlValue(jrR.Weibgu) + "', '" + EscapeSqlValue(jrR.Chart) + "', '" + EscapeSqlValue(jrR.Yuhyung) + "', '" + EscapeSqlValue(jrR.Jinchal) + "', "
        strSql += " '" + EscapeSqlValue(jrR.Dd) + "', '" + EscapeSqlValue(jrR.Ymd) + "', " + CStr(jiDup) + ", " + CStr(jiR.mcAuto) + ", '" + EscapeSqlValue(jiR.ysCode) + "', '" + EscapeSqlValue(GetStr(jiR.Myung, 0)) + "', '" + EscapeSqlValue(jiR.Gu) + "', '" + EscapeSqlValue(jiR.Wecode) + "', "
        ' Numeric fields such as Danga, Jumsu, Ilto and Chongto are turned into text with CStr and
        ' written unquoted, so the text CStr produces must be a number literal MySQL accepts.
        strSql += " '" + EscapeSqlValue(jiR.hCode) + "', '" + EscapeSqlValue(jiR.mCode) + "', " + CStr(jiR.Danga) + ", " + CStr(jiR.Jumsu) + ", " + CStr(jiR.Ilto) + ", " + CStr(jiR.Haesu) + ", " + CStr(jiR.Chongto) + ", " + CStr(jiR.Htoyak) + ", '" + EscapeSqlValue(jiR.Yongbup) + "', "
        strSql += " '" + EscapeSqlValue(jiR.Simya) + "', '" + EscapeSqlValue(jiR.Extendcode) + "', " + CStr(jiR.Gyobu) + ", " + CStr(jiR.Kumak) + ", '" + EscapeSqlValue(jiR.Gumsaymd) + "', '" + EscapeSqlValue(jiR.Changeymd) + "', '" + EscapeSqlValue(jiR.gsChk) + "', '" + EscapeSqlValue(jiR.Username) + "', "
        strSql += " '" + EscapeSqlValue(jiR.Giwang) + "', '" + EscapeSqlValue(jiR.dpGubun) + "', '" + EscapeSqlValue(jiR.dpCode) + "', '" + EscapeSqlValue(jiR.SutakKiho) + "', '" + EscapeSqlValue(jiR.Send) + "', '" + EscapeSqlValue(jiR.bCode) + "', '" + EscapeSqlValue(jiR.jCode) + "', '" + EscapeSqlValue(jiR.Chamgo) + "', "
        strSql += " '" + EscapeSqlValue(jiR.Bs) + "', " + CStr(jiR.rIlto) + ", " + CStr(jiR.mIlto) + ", " + CStr(jiR.lIlto) + ", " + CStr(jiR.dIlto) + ", " + CStr(jiR.bIlto) + ", '" + EscapeSqlValue(jiR.ybChasu) + "', '" + EscapeSqlValue(jiR.Etc1) + "', '" + EscapeSqlValue(jiR.Etc2) + "', "
        strSql += " '" + EscapeSqlValue(jiR.Etc3) + "', '" + EscapeSqlValue(jiR.Etc4) + "', '" + EscapeSqlValue(jiR.Etc5) + "', '" + EscapeSqlValue(jiR.oGu) + "', '" + EscapeSqlValue(jiR.oWecode) + "', " + CStr(jiR.oIlto) + ", " + CStr(jiR.oHaesu) + ", " + CStr(jiR.oChongto) + ", '" + EscapeSqlValue(jiR.oYongbup) + "', "
        strSql += " '" + EscapeSqlValue(jiR.oSimya) + "', '" + EscapeSqlValue(jiR.oGonghyu) + "', '" + EscapeSqlValue(jiR.oStat) + "', '" + EscapeSqlValue(jiR.oGsChk) + "', '" + EscapeSqlValue(jiR.oExtendcode) + "', '" + EscapeSqlValue(jiR.oChamgo) + "', '" + EscapeSqlValue(jiR.oGiwang) + "', '" + EscapeSqlValue(jiR.odpGubun) + "', "
        strSql += " '" + EscapeSqlValue(jiR.odpCode) + "', '" + EscapeSqlValue(jiR.oSend) + "', '" + EscapeSqlValue(jiR.Changed) + "', '" + EscapeSqlValue(jiR.Etc6) + "', '" + EscapeSqlValue(jiR.Etc7) + "', '" + EscapeSqlValue(jiR.Etc8) + "', '" + EscapeSqlValue(jiR.Etc9) + "', '" + EscapeSqlValue(jiR.Etc10) + "', '" + EscapeSqlValue(jiR.Etc11) + "', "
        strSql += " '" + EscapeSqlValue(jiR.Etc12) + "', '" + EscapeSqlValue(jiR.Etc13) + "', '" + EscapeSqlValue(jiR.Etc14) + "', '" + EscapeSqlValue(jiR.Etc15) + "', '" + EscapeSqlValue(jiR.Etc16) + "', '" + EscapeSqlValue(jiR.Etc17) + "', '" + EscapeSqlValue(jiR.Etc18) + "', '" + EscapeSqlValue(jiR.Etc19) + "', '" + EscapeSqlValue(jiR.Etc20) + "', "
        strSql += " '" + EscapeSqlValue(jiR.DC) + "', '" + EscapeSqlValue(jiR.OrderDay) + "', " + CStr(jiR.OrderChongto) + ", '" + EscapeSqlValue(jiR.TewonYak) + "', '" + EscapeSqlValue(jiR.docDate) + "', '" + EscapeSqlValue(jiR.dcDate) + "', '" + EscapeSqlValue(jiR.puDate) + "', '" + EscapeSqlValue(jiR.actDate) + "', "
        ' The six sign columns, jy_insign through jy_actsign, are always written as NULL, so a
        ' REPLACE over an existing row clears any value stored there. The cert columns after them
        ' are still copied from jiR.
        strSql += " '" + EscapeSqlValue(jiR.docUser) + "', '" + EscapeSqlValue(jiR.upUser) + "', '" + EscapeSqlValue(jiR.dcUser) + "', '" + EscapeSqlValue(jiR.puUser) + "', '" + EscapeSqlValue(jiR.actUser) + "', NULL, NULL, NULL, NULL, NULL, NULL, '" + EscapeSqlValue(jiR.inCert) + "', "
        strSql += " '" + EscapeSqlValue(jiR.docCert) + "', '" + EscapeSqlValue(jiR.upCert) + "', '" + EscapeSqlValue(jiR.dcCert) + "', '" + EscapeSqlValue(jiR.puCert) + "', '" + EscapeSqlValue(jiR.actCert) + "', '" + EscapeSqlValue(jiR.orderNumber) + "', '" + EscapeSqlValue(jiR.durNumber) + "' ) "

        ' Runs on the shared myCon connection, which jyAutoSeek depends on to read the new key
        ' with LAST_INSERT_ID.
        My_EXECUTE(myCon, strSql, dbName)
    End Sub
    ''' <summary>
    ''' The same kind of REPLACE as jiTableInsert, but without jy_oauto, with a Long duplicate
    ''' number, and with its columns in another order. Here the dc and order fields follow etc5,
    ''' etc6 to etc15 follow the cert columns, and etc16 to etc20 come last, so keep this column
    ''' list and its VALUES list aligned on their own.
    ''' </summary>
    Private Sub jyTableInsert(dbName As String, jrR As pelnodexCalculateStructure.clsCalculateStructure.jrRecord, jyR As pelnodexCalculateStructure.clsCalculateStructure.jyRecord, jyTable As String, jyDup As Long)
        Dim strSql As String = " REPLACE INTO " + jyTable + " "
        strSql += " ( jy_auto, jy_jrauto, jy_saup, jy_weibgu, jy_chart, jy_yuhyung, jy_jinchal, jy_dd, jy_ymd, jy_dup, jy_mcauto, jy_yscode, jy_myung, jy_gu, jy_wecode, jy_hcode, "
        strSql += " jy_mcode, jy_danga, jy_jumsu, jy_ilto, jy_haesu, jy_chongto, jy_htoyak, jy_yongbup, jy_simya, jy_extendcode, jy_gyobu, jy_kumak, jy_gumymd, jy_changeymd, jy_gschk, "
        strSql += " jy_username, jy_giwang, jy_dpgubun, jy_dpcode, jy_sutakkiho, jy_send, jy_bcode, jy_jcode, jy_chamgo, jy_bs, jy_rilto, jy_milto, jy_lilto, jy_dilto, jy_bilto, "
        strSql += " jy_ybchasu, jy_etc1, jy_etc2, jy_etc3, jy_etc4, jy_etc5, jy_dc, jy_orderday, jy_orderchongto, jy_tewonyak, jy_ogu, jy_owecode, jy_oilto, jy_ohaesu, jy_ochongto, "
        strSql += " jy_oyongbup, jy_osimya, jy_ogonghyu, jy_ostat, jy_ogschk, jy_oextendcode, jy_ochamgo, jy_ogiwang, jy_odpgubun, jy_odpcode, jy_osend, jy_docdate, jy_dcdate, "
        strSql += " jy_pudate, jy_actdate, jy_docuser, jy_upuser, jy_dcuser, jy_puuser, jy_actuser, jy_insign, jy_docsign, jy_upsign, jy_dcsign, jy_pusign, jy_actsign, jy_incert, "
        strSql += " jy_doccert, jy_upcert, jy_dccert, jy_pucert, jy_actcert, jy_etc6, jy_etc7, jy_etc8, jy_etc9, jy_etc10, jy_etc11, jy_etc12, jy_etc13, jy_etc14, jy_etc15, "
        strSql += " jy_ordernumber, jy_durnumber, jy_etc16, jy_etc17, jy_etc18, jy_etc19, jy_etc20 ) "
        strSql += " VALUES ( "
        ' Values from jrR fill jy_jrauto through jy_ymd. Everything from jy_mcauto on comes from
        ' jyR, with jy_dup taken from the jyDup argument.
        strSql += " NULL, " + CStr(jrR.Auto) + ", '" + EscapeSqlValue(jrR.Saup) + "', '" + EscapeSqlValue(jrR.Weibgu) + "', '" + EscapeSqlValue(jrR.Chart) + "', '" + EscapeSqlValue(jrR.Yuhyung) + "', '" + EscapeSqlValue(jrR.Jinchal) + "', '" + EscapeSqlValue(jrR.Dd) + "', "
        strSql += " '" + EscapeSqlValue(jrR.Ymd) + "', " + CStr(jyDup) + ", " + CStr(jyR.mcAuto) + ", '" + EscapeSqlValue(jyR.ysCode) + "', '" + EscapeSqlValue(GetStr(jyR.Myung, 0)) + "', '" + EscapeSqlValue(jyR.Gu) + "', '" + EscapeSqlValue(jyR.Wecode) + "', '" + EscapeSqlValue(jyR.hCode) + "', "
        strSql += " '" + EscapeSqlValue(jyR.mCode) + "', " + CStr(jyR.Danga) + ", " + CStr(jyR.Jumsu) + ", " + CStr(jyR.Ilto) + ", " + CStr(jyR.Haesu) + ", " + CStr(jyR.Chongto) + ", " + CStr(jyR.Htoyak) + ", '" + EscapeSqlValue(jyR.Yongbup) + "', '" + EscapeSqlValue(jyR.Simya) + "', "
        strSql += " '" + EscapeSqlValue(jyR.Extendcode) + "', " + CStr(jyR.Gyobu) + ", " + CStr(jyR.Kumak) + ", '" + EscapeSqlValue(jyR.Gumsaymd) + "', '" + EscapeSqlValue(jyR.Changeymd) + "', '" + EscapeSqlValue(jyR.gsChk) + "', '" + EscapeSqlValue(jyR.Username) + "', '" + EscapeSqlValue(jyR.Giwang) + "', "
        strSql += " '" + EscapeSqlValue(jyR.dpGubun) + "', '" + EscapeSqlValue(jyR.dpCode) + "', '" + EscapeSqlValue(jyR.SutakKiho) + "', '" + EscapeSqlValue(jyR.Send) + "', '" + EscapeSqlValue(jyR.bCode) + "', '" + EscapeSqlValue(jyR.jCode) + "', '" + EscapeSqlValue(jyR.Chamgo) + "', '" + EscapeSqlValue(jyR.Bs) + "', " + CStr(jyR.rIlto) + ", "
        strSql += " " + CStr(jyR.mIlto) + ", " + CStr(jyR.lIlto) + ", " + CStr(jyR.dIlto) + ", " + CStr(jyR.bIlto) + ", '" + EscapeSqlValue(jyR.ybChasu) + "', '" + EscapeSqlValue(jyR.Etc1) + "', '" + EscapeSqlValue(jyR.Etc2) + "', '" + EscapeSqlValue(jyR.Etc3) + "', '" + EscapeSqlValue(jyR.Etc4) + "', "
        strSql += " '" + EscapeSqlValue(jyR.Etc5) + "', '" + EscapeSqlValue(jyR.DC) + "', '" + EscapeSqlValue(jyR.OrderDay) + "', " + CStr(jyR.OrderChongto) + ", '" + EscapeSqlValue(jyR.TewonYak) + "', '" + EscapeSqlValue(jyR.oGu) + "', '" + EscapeSqlValue(jyR.oWecode) + "', " + CStr(jyR.oIlto) + ", "
        strSql += " " + CStr(jyR.oHaesu) + ", " + CStr(jyR.oChongto) + ", '" + EscapeSqlValue(jyR.oYongbup) + "', '" + EscapeSqlValue(jyR.oSimya) + "', '" + EscapeSqlValue(jyR.oGonghyu) + "', '" + EscapeSqlValue(jyR.oStat) + "', '" + EscapeSqlValue(jyR.oGsChk) + "', '" + EscapeSqlValue(jyR.oExtendcode) + "', "
        strSql += " '" + EscapeSqlValue(jyR.oChamgo) + "', '" + EscapeSqlValue(jyR.oGiwang) + "', '" + EscapeSqlValue(jyR.odpGubun) + "', '" + EscapeSqlValue(jyR.odpCode) + "', '" + EscapeSqlValue(jyR.oSend) + "', '" + EscapeSqlValue(jyR.docDate) + "', '" + EscapeSqlValue(jyR.dcDate) + "', '" + EscapeSqlValue(jyR.puDate) + "', "
        ' As in jiTableInsert, the six sign columns are written as NULL, so a REPLACE loses
        ' whatever the replaced row held in them.
        strSql += " '" + EscapeSqlValue(jyR.actDate) + "', '" + EscapeSqlValue(jyR.docUser) + "', '" + EscapeSqlValue(jyR.upUser) + "', '" + EscapeSqlValue(jyR.dcUser) + "', '" + EscapeSqlValue(jyR.puUser) + "', '" + EscapeSqlValue(jyR.actUser) + "', NULL, NULL, NULL, NULL, NULL, NULL, "
        strSql += " '" + EscapeSqlValue(jyR.inCert) + "', '" + EscapeSqlValue(jyR.docCert) + "', '" + EscapeSqlValue(jyR.upCert) + "', '" + EscapeSqlValue(jyR.dcCert) + "', '" + EscapeSqlValue(jyR.puCert) + "', '" + EscapeSqlValue(jyR.actCert) + "', '" + EscapeSqlValue(jyR.Etc6) + "', '" + EscapeSqlValue(jyR.Etc7) + "', "
        strSql += " '" + EscapeSqlValue(jyR.Etc8) + "', '" + EscapeSqlValue(jyR.Etc9) + "', '" + EscapeSqlValue(jyR.Etc10) + "', '" + EscapeSqlValue(jyR.Etc11) + "', '" + EscapeSqlValue(jyR.Etc12) + "', '" + EscapeSqlValue(jyR.Etc13) + "', '" + EscapeSqlValue(jyR.Etc14) + "', '" + EscapeSqlValue(jyR.Etc15) + "', '" + EscapeSqlValue(jyR.orderNumber) + "', "
        strSql += " '" + EscapeSqlValue(jyR.durNumber) + "', '" + EscapeSqlValue(jyR.Etc16) + "', '" + EscapeSqlValue(jyR.Etc17) + "', '" + EscapeSqlValue(jyR.Etc18) + "', '" + EscapeSqlValue(jyR.Etc19) + "', '" + EscapeSqlValue(jyR.Etc20) + "' ) "

        My_EXECUTE(myCon, strSql, dbName)
    End Sub

    Public Function jyAutoSeek(dbName As String, jyTable As String, jrAuto As Double, Ymd As String) As Double
        Dim myTable As DataTable
        Dim strSql As String = " SELECT LAST_INSERT_ID() AS jyauto FROM " + jyTable + " "
        ' jrAuto is a Double joined with &, so Visual Basic's default conversion formats it into
        ' the text. Ymd is escaped and quoted.
        strSql += " WHERE jy_jrauto = " & jrAuto & " "
        strSql += " AND jy_ymd = '" & EscapeSqlValue(Ymd) & "' "

        myTable = My_SELECT(myCon, strSql, dbName)

        ' An empty result means no matching row, and it is reported as 0 rather than as an error.
        If myTable.Rows.Count < 1 Then
            jyAutoSeek = 0
        Else
            ' LAST_INSERT_ID is 0 when the connection has made no auto-increment insert, so 0 can
            ' also come back here even when rows match.
            jyAutoSeek = CDbl(myTable.Rows(0).Item("jyauto"))
        End If

        ' The value has already been copied into the return value, so the DataTable is released
        ' before the function ends.
        myTable.Dispose()
        myTable = Nothing
    End Function

    ''' <summary>
    ''' Shared helper used for every quoted string in this class. Nothing becomes an empty string,
    ''' and any other value goes through MySqlHelper.EscapeString, which backslash-escapes quotes
    ''' and other special characters so a quote inside the value stays part of the string. The
    ''' result has no quotes around it, so callers add them. Example: ab'c becomes ab\'c.
    ''' </summary>
    Private Shared Function EscapeSqlValue(value As String) As String
        If value Is Nothing Then Return ""
        Return Global.MySql.Data.MySqlClient.MySqlHelper.EscapeString(value)
    End Function
End Class
