' Renames codes in stored records. Each data row of sprYs is read into a convRecord by
' spreadToTypeFromYs, and that record's old values select rows in jyTbl. Each selected row is
' rewritten with the new values. When dataGubun is "1", the change also spreads to chTbl, laTbl,
' ptlist, the md or hmd table and a per-chart history table. Under an extra setting, the same
' conversion is then repeated on jiTbl. Each value placed in SQL text goes through SqlText. The
' progress bar and label are refreshed per row, and DoEvents keeps the form responsive during the
' long loops.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports pelnodexModels
Imports pelnodexModCommon
Imports pelnodexModComSpread
Imports pelnodexRefInterface
Imports ConvenientLib.Extensions

Partial Public Class frmCodeConv
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Returns True, and sets monthConved to True, only when at least one jyTbl or jiTbl row was
    ''' rewritten for some sheet row. Otherwise both stay False. tHanbang picks "hmd" over "md" and
    ''' is passed to every name, code and history-table lookup.
    ''' </summary>
    Private Function ysCodeConv(ByVal dataGubun As String, ByVal dbName As String, ByVal jyTbl As String, ByVal jiTbl As String, ByVal chTbl As String, ByVal laTbl As String, _
                              ByVal sSaup As String, ByVal sWeibgu As String, ByVal Fymd As String, ByVal Lymd As String, ByVal sChart As String, Optional ByVal tHanbang As Boolean = False, _
                              Optional ByRef monthConved As Boolean = False) As Boolean

        Dim cSql = String.Empty
        Dim Dt As DataTable

        Dim uRec As convRecord = New convRecord
        Dim Rows, Cnt As Integer

        Dim tAuto As Double
        Dim tChart As String
        Dim tYuhyung As String
        Dim tJinchal As String
        Dim tYmd As String
        Dim jBcode As String
        Dim jy_Hcode As String
        Dim jy_Mcode As String
        Dim tTbl As String
        Dim IlsuDr32 As Boolean

        Dim ChoBoo As String
        Dim ChoBooTbl As String
        Dim tHCode, tMCode As String

        Dim mdTbl As String

        '여기서는 이력에 관한 처리를 한다.

        mdTbl = If(tHanbang = True, "hmd", "md")
        monthConved = False

        ysCodeConv = False
        Dim Dr As DataRow
        Dim jyMonth As Boolean = False

        monthConved = False

        With sprYs.ActiveSheet
            ' Sheet rows that spreadToTypeFromYs rejects are skipped. uRec is the same object on
            ' every pass, so values such as nName carry over unless that call replaces them.
            For Rows = 0 To .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
                Application.DoEvents()

                '수코드를 검색한다.
                If spreadToTypeFromYs(Rows, uRec) = False Then GoTo Continue01

                '아이템을 정리한다.
                cSql = " SELECT * FROM " & jyTbl & " "
                ' Filters on the old gu, yewe, ilto, dp code and giwang are added only when the
                ' old value is non-blank or above zero. A blank old value therefore matches rows
                ' with any value in that column.
                cSql = cSql & " WHERE jy_saup = '" & SqlText(sSaup) & "' "
                cSql = cSql & " AND jy_weibgu = '" & SqlText(sWeibgu) & "' "
                If Trim(sChart) <> "" Then cSql = cSql & " AND jy_chart = '" & SqlText(sChart) & "' "
                If Trim(uRec.oGu) <> "" Then cSql = cSql & " AND jy_gu = '" & SqlText(uRec.oGu) & "' "
                cSql = cSql & " AND jy_yscode = '" & SqlText(uRec.oCode) & "' "
                If Trim(uRec.oYewe) <> "" Then cSql = cSql & " AND jy_wecode = '" & SqlText(uRec.oYewe) & "' "
                If uRec.oIlto > 0 Then cSql = cSql & " AND jy_ilto = " & uRec.oIlto & " "

                If Trim(uRec.odpCode) <> "" Then cSql = cSql & " AND jy_dpgubun = '01' AND jy_dpcode = '" & SqlText(uRec.odpCode) & "' "
                If uRec.oGiwang <> "" Then
                    cSql &= $" AND jy_giwang = '{SqlText(uRec.oGiwang)}' "
                End If

                ' The date limits are inclusive string comparisons on jy_ymd, and rows with jy_dc
                ' = '1' are excluded.
                cSql = cSql & " AND jy_ymd >= '" & SqlText(Fymd) & "' "
                cSql = cSql & " AND jy_ymd <= '" & SqlText(Lymd) & "' "
                cSql = cSql & " AND jy_dc <> '1' "

                Dt = modCommon.My_SELECT(myCon, cSql, dbName)
                ' With no matching rows, control jumps straight to the next sheet row, so the
                ' jiTbl pass is also skipped for this sheet row.
                If Dt.Rows.Count = 0 Then
                    Dt.Dispose()
                    Dt = Nothing
                    GoTo Continue01
                End If

                Bar.Value = 0
                Cnt = 0
                Dim nCnt As Integer = Dt.Rows.Count

                For Each Dr In Dt.Rows
                    Application.DoEvents()
                    jyMonth = True
                    Cnt = Cnt + 1

                    ' jy_auto is the key that ties every later UPDATE, in this table and in the
                    ' dependent tables, to this row.
                    tAuto = Dr("jy_auto")
                    tChart = Trim(Dr("jy_chart") & "")
                    tYuhyung = Trim(Dr("jy_yuhyung") & "")
                    tJinchal = Trim(Dr("jy_jinchal") & "")
                    tYmd = Trim(Dr("jy_ymd") & "")
                    jBcode = Trim(Dr("jy_bcode"))       '지급급여 구분이 필요하다.

                    ChoBoo = Trim(Dr("jy_wecode") & "")
                    ChoBooTbl = Trim(Dr("jy_yongbup") & "")

                    jy_Hcode = Trim(Dr("jy_hcode") & "")
                    jy_Mcode = Trim(Dr("jy_mcode") & "")

                    '<< 이력에 관한 분류 >>
                    tTbl = pelnodexModCommon.modCommon.HistoryTableNameSeek(tChart, tHanbang)

                    ' The name is looked up only while nName is empty, as the newest jk_kormyung
                    ' whose jk_ymd is on or before this row's date. Later rows reuse the name
                    ' found for the first row's date.
                    If uRec.nName = "" Then
                        uRec.nName = JkData.GetModel("jk_kormyung",
                                                     $"AND jk_code = '{SqlText(uRec.nCode)}' AND jk_ymd <= '{SqlText(tYmd)}' ORDER BY jk_ymd DESC",
                                                     tHanbang).kormyung

                    End If

                    '시설장 코드이면서 이동이 발생한다면...

                    IlsuDr32 = False

                    ' IlsuDr32 is set only for bcode "03" with a non-blank new dp code. It later
                    ' decides whether ch_sutakchk and la_etc2 get "1" or "0".
                    If Trim(jBcode) = "03" Then
                        If Trim(uRec.ndpCode) <> "" Then
                            IlsuDr32 = True
                        End If
                    End If

                    tHCode = uRec.nHCode
                    tMCode = uRec.nMCode

                    '의료기관 고용보험이면 내역정리 해야함.
                    If Trim(tHCode) = "04" Then
                        If Trim(ChoBoo) <> "" Then
                            If Trim(ChoBooTbl) <> "" Then
                                If Trim(jy_Hcode) <> "04" OrElse Trim(jy_Mcode) < "30" OrElse Trim(jy_Mcode) > "32" Then
                                    tMCode = pelnodexModCommon.BrData.GetModel("br_mcode", $"AND br_code = '14{SqlText(ChoBooTbl)}'", tHanbang).mcode
                                End If
                                If Trim(tMCode) = "" Then tMCode = uRec.nMCode
                            End If
                        End If
                    End If
                    ' Changed-only columns are each appended with a trailing comma. The
                    ' always-written columns follow, and jy_etc3 comes last without a comma, so it
                    ' closes the SET list.
                    cSql = " UPDATE " & jyTbl & " SET "
                    If Trim(uRec.oGu) <> Trim(uRec.nGu) Then cSql = cSql & " jy_gu = '" & SqlText(uRec.nGu) & "', "
                    If Trim(uRec.oYewe) <> Trim(uRec.nYewe) Then cSql = cSql & " jy_wecode = '" & SqlText(uRec.nYewe) & "', "
                    If uRec.oIlto <> uRec.nIlto Then cSql = cSql & " jy_ilto = " & uRec.nIlto & ", "
                    ' When the dp code changes, a non-blank new code sets dpgubun "01", the code
                    ' and the sutakkiho together. A blank new code clears all three.
                    If Trim(uRec.odpCode) <> Trim(uRec.ndpCode) Then
                        '이력제 사용하는 경우.

                        If Trim(uRec.ndpCode) <> "" Then
                            cSql &= " jy_dpgubun = '01', "
                            cSql = cSql & " jy_dpcode = '" & SqlText(uRec.ndpCode) & "', "
                            cSql = cSql & " jy_sutakkiho = '" & SqlText(uRec.ndpYoyangkiho) & "', "
                        Else
                            cSql &= " jy_dpgubun = '', "
                            cSql &= " jy_dpcode = '', "
                            cSql &= " jy_sutakkiho = '', "
                        End If
                    End If

                    ' giwang is written only when the new value is non-blank and differs from the
                    ' old one.
                    If uRec.nGiwang <> "" Then
                        If uRec.oGiwang <> uRec.nGiwang Then
                            cSql &= $" jy_giwang = '{SqlText(uRec.nGiwang)}', "
                        End If

                    End If
                    cSql = cSql & " jy_yscode = '" & SqlText(uRec.nCode) & "', "
                    cSql = cSql & " jy_myung = '" & SqlText(uRec.nName) & "', "
                    cSql = cSql & " jy_hcode = '" & SqlText(tHCode) & "', "
                    cSql = cSql & " jy_mcode = '" & SqlText(tMCode) & "', "
                    cSql = cSql & " jy_upuser = '" & SqlText(cusrR.ID) & "', "
                    ' Stamps the update time through MySQL as a 14-digit year-to-second string.
                    cSql &= " jy_etc3 = DATE_FORMAT(now(),'%Y%m%d%H%i%s') "
                    cSql = cSql & " WHERE jy_auto = " & tAuto & " "

                    modCommon.My_EXECUTE(myCon, cSql, dbName)

                    ' The cascade to dependent tables runs only for dataGubun "1". The jy update
                    ' uses dbName, but these statements use WSREC.DBDir.
                    If Trim(dataGubun) = "1" Then
                        Select Case (Trim(jBcode))
                            ' The chTbl row is matched by its jy key plus date. The sutakchk flag
                            ' is written only for bcode "03" when the dp code changed.
                            Case "01", "02", "03", "04", "05", "09", "20"
                                cSql = " UPDATE " & chTbl & " SET "
                                If Trim(jBcode) = "03" Then
                                    If Trim(uRec.odpCode) <> Trim(uRec.ndpCode) Then
                                        cSql = cSql & " ch_sutakchk = '" & If(IlsuDr32 = True, "1", "0") & "', "
                                    End If
                                End If

                                If uRec.oIlto <> uRec.nIlto Then cSql = cSql & " ch_ilto = " & uRec.nIlto & ", "

                                cSql = cSql & " ch_yscode = '" & SqlText(uRec.nCode) & "', "
                                cSql = cSql & " ch_myung = '" & SqlText(uRec.nName) & "' "
                                cSql = cSql & " WHERE ch_jyauto = " & tAuto & " "
                                cSql = cSql & " AND ch_ymd = '" & SqlText(tYmd) & "' "

                                modCommon.My_EXECUTE(myCon, cSql, pelnodexModCommon.modCommon.WSREC.DBDir)

                                Select Case Trim(jBcode)
                                    Case "03"
                                        ' The laTbl row is matched by its jy key and by the eight
                                        ' characters of la_key starting at position 21, which must
                                        ' equal the row date.
                                        cSql = " UPDATE " & laTbl & " SET "
                                        If Trim(uRec.odpCode) <> Trim(uRec.ndpCode) Then
                                            cSql = cSql & " la_etc2 = '" & If(IlsuDr32 = True, "1", "0") & "', "
                                        End If
                                        cSql = cSql & " la_yscode = '" & SqlText(uRec.nCode) & "' "
                                        cSql = cSql & " WHERE la_jyauto = " & tAuto & " "
                                        cSql = cSql & " AND MID(la_key, 21, 8) = '" & SqlText(tYmd) & "' "
                                        modCommon.My_EXECUTE(myCon, cSql, pelnodexModCommon.modCommon.WSREC.DBDir)
                                    Case "04"           '외래진료 구분(2010.02.22 : 명칭 변경 처리)
                                        ' ptListConv passes the new code and name on to ptlist
                                        ' through the "04" chTbl row.
                                        ptListConv(chTbl, tChart, tYmd, tAuto, uRec.nCode, uRec.nName)  '환자리스트 처리한다.
                                End Select

                                ' The md or hmd row is updated only when sWeibgu is "1".
                                If Trim(sWeibgu) = "1" Then
                                    cSql = " UPDATE " & mdTbl & " SET "
                                    If uRec.oIlto <> uRec.nIlto Then cSql = cSql & " md_ilto = " & uRec.nIlto & ", "
                                    cSql = cSql & " md_yscode = '" & SqlText(uRec.nCode) & "', "
                                    cSql = cSql & " md_etc1 = '" & SqlText(uRec.nName) & "' "
                                    cSql = cSql & " WHERE md_chart = '" & SqlText(tChart) & "' "
                                    cSql = cSql & " AND md_ymd = '" & SqlText(tYmd) & "' "
                                    cSql = cSql & " AND md_jyauto = " & tAuto & " "
                                    modCommon.My_EXECUTE(myCon, cSql, pelnodexModCommon.modCommon.WSREC.DBDir)
                                End If
                        End Select

                        '시뮬레이션 처리한다.
                        cSql = " UPDATE " & tTbl & " SET "
                        If Trim(uRec.oGu) <> Trim(uRec.nGu) Then cSql = cSql & " dd_gupyeo = '" & SqlText(uRec.nGu) & "', "
                        If Trim(uRec.oYewe) <> Trim(uRec.nYewe) Then cSql = cSql & " dd_yewe = '" & SqlText(uRec.nYewe) & "', "
                        If uRec.oIlto <> uRec.nIlto Then cSql = cSql & " dd_ilto = " & uRec.nIlto & ", "
                        cSql = cSql & " dd_hcode = '" & SqlText(tHCode) & "', "
                        cSql = cSql & " dd_mcode = '" & SqlText(tMCode) & "', "
                        cSql = cSql & " dd_code = '" & SqlText(uRec.nCode) & "', "
                        cSql = cSql & " dd_myung = '" & SqlText(uRec.nName) & "' "
                        cSql = cSql & " WHERE dd_saup = '" & SqlText(sSaup) & "' "
                        cSql = cSql & " AND dd_weibgu = '" & SqlText(sWeibgu) & "' "
                        cSql = cSql & " AND dd_chart = '" & SqlText(tChart) & "' "
                        cSql = cSql & " AND dd_yuhyung = '" & SqlText(tYuhyung) & "' "
                        cSql = cSql & " AND dd_jinchal = '" & SqlText(tJinchal) & "' "
                        cSql = cSql & " AND dd_ymd = '" & SqlText(tYmd) & "' "
                        cSql = cSql & " AND dd_code = '" & SqlText(uRec.oCode) & "' "

                        modCommon.My_EXECUTE(myCon, cSql, pelnodexModCommon.modCommon.WSREC.DBDir)
                    End If

                    lblInfo.Text = Trim(uRec.oCode) & ":" & Trim(tYmd) & " => " & Trim(uRec.nCode) & ":" & Trim(tYmd)
                    ' Percent of rows done for this sheet row, for example 1 of 4 rows gives 25.
                    ' Cnt and nCnt restart for each sheet row.
                    Bar.Value = (Cnt / nCnt) * 100
                    Bar.Text = Bar.Value & " %"

                Next

                Dt.Dispose()
                Dt = Nothing

                '-->2299 회귀 처리
                If Trim(dataGubun) = "1" And Trim(sWeibgu) = "1" And
                   UCase(modCommon.WSREC.Setup204) = "Y" Then

                    ' Repeats the jyTbl filter against jiTbl, but only when dataGubun and sWeibgu
                    ' are both "1" and Setup204 is "Y" in any case.
                    cSql = " SELECT * FROM " & jiTbl & " "
                    cSql = cSql & " WHERE jy_saup = '" & SqlText(sSaup) & "' "
                    cSql = cSql & " AND jy_weibgu = '" & SqlText(sWeibgu) & "' "
                    If Trim(sChart) <> "" Then cSql = cSql & " AND jy_chart = '" & SqlText(sChart) & "' "
                    If Trim(uRec.oGu) <> "" Then cSql = cSql & " AND jy_gu = '" & SqlText(uRec.oGu) & "' "
                    cSql = cSql & " AND jy_yscode = '" & SqlText(uRec.oCode) & "' "
                    If Trim(uRec.oYewe) <> "" Then cSql = cSql & " AND jy_wecode = '" & SqlText(uRec.oYewe) & "' "
                    If uRec.oIlto > 0 Then cSql = cSql & " AND jy_ilto = " & uRec.oIlto & " "

                    If Trim(uRec.odpCode) <> "" Then cSql = cSql & " AND jy_dpgubun = '01' AND jy_dpcode = '" & SqlText(uRec.odpCode) & "' "
                    If uRec.oGiwang <> "" Then
                        cSql &= $" AND jy_giwang = '{SqlText(uRec.oGiwang)}' "
                    End If

                    cSql = cSql & " AND jy_ymd >= '" & SqlText(Fymd) & "' "
                    cSql = cSql & " AND jy_ymd <= '" & SqlText(Lymd) & "' "
                    cSql = cSql & " AND jy_dc <> '1' "

                    Dt = modCommon.My_SELECT(myCon, cSql, dbName)
                    If Dt.Rows.Count = 0 Then
                        Dt.Dispose()
                        Dt = Nothing
                        GoTo Continue01
                    End If

                    Bar.Value = 0
                    Cnt = 0
                    nCnt = Dt.Rows.Count

                    For Each Dr In Dt.Rows
                        Application.DoEvents()
                        jyMonth = True
                        Cnt = Cnt + 1

                        tAuto = Dr("jy_auto")
                        tChart = Trim(Dr("jy_chart") & "")
                        tYuhyung = Trim(Dr("jy_yuhyung") & "")
                        tJinchal = Trim(Dr("jy_jinchal") & "")
                        tYmd = Trim(Dr("jy_ymd") & "")

                        ChoBoo = Trim(Dr("jy_wecode") & "")
                        ChoBooTbl = Trim(Dr("jy_yongbup") & "")

                        tHCode = uRec.nHCode
                        tMCode = uRec.nMCode
                        ' Here the br lookup runs whenever hcode "04", wecode and yongbup are all
                        ' present, with no check of the stored codes.
                        If Trim(tHCode) = "04" Then
                            If Trim(ChoBoo) <> "" Then
                                If Trim(ChoBooTbl) <> "" Then
                                    tMCode = pelnodexModCommon.BrData.GetModel("br_mcode", $"AND br_code = '14{SqlText(ChoBooTbl)}'", tHanbang).mcode

                                    If Trim(tMCode) = "" Then tMCode = uRec.nMCode
                                End If
                            End If
                        End If

                        ' This pass writes neither jy_upuser nor jy_etc3 and ends the SET list at
                        ' jy_mcode. A dp change always writes dpgubun "01", and giwang is written
                        ' whenever it differs.
                        cSql = " UPDATE " & jiTbl & " SET "
                        If Trim(uRec.oGu) <> Trim(uRec.nGu) Then cSql = cSql & " jy_gu = '" & SqlText(uRec.nGu) & "', "
                        If Trim(uRec.oYewe) <> Trim(uRec.nYewe) Then cSql = cSql & " jy_wecode = '" & SqlText(uRec.nYewe) & "', "
                        If uRec.oIlto <> uRec.nIlto Then cSql = cSql & " jy_ilto = " & uRec.nIlto & ", "
                        If Trim(uRec.odpCode) <> Trim(uRec.ndpCode) Then
                            cSql &= " jy_dpgubun = '01', "
                            cSql = cSql & " jy_dpcode = '" & SqlText(uRec.ndpCode) & "', "
                            cSql = cSql & " jy_sutakkiho = '" & SqlText(uRec.ndpYoyangkiho) & "', "
                        End If

                        If uRec.oGiwang <> uRec.nGiwang Then
                            cSql &= $" jy_giwang = '{SqlText(uRec.nGiwang)}', "
                        End If
                        cSql = cSql & " jy_yscode = '" & SqlText(uRec.nCode) & "', "
                        cSql = cSql & " jy_myung = '" & SqlText(uRec.nName) & "', "
                        cSql = cSql & " jy_hcode = '" & SqlText(tHCode) & "', "
                        cSql = cSql & " jy_mcode = '" & SqlText(tMCode) & "' "
                        cSql = cSql & " WHERE jy_auto = " & tAuto & " "

                        pelnodexModCommon.modCommon.My_EXECUTE(myCon, cSql, dbName)

                        lblInfo.Text = Trim(uRec.oCode) & ":" & Trim(tYmd) & " => " & Trim(uRec.nCode) & ":" & Trim(tYmd)
                        Bar.Value = (Cnt / nCnt) * 100
                        Bar.Text = Bar.Value & " %"
                    Next

                    Dt.Dispose()
                    Dt = Nothing
                End If
Continue01:
            Next
        End With

        ' jyMonth is never reset inside the loop, so a match on any sheet row makes the whole call
        ' return True.
        monthConved = jyMonth

        ysCodeConv = jyMonth
    End Function

    ''' <summary>
    ''' Finds the first chTbl row that is not flagged dc, with ch_gubun "04", for the given chart,
    ''' date and jy key. It then copies the new code and name into every ptlist row for that date
    ''' whose pl_chauto matches that row and that is not flagged dc. With no such row nothing is
    ''' changed.
    ''' </summary>
    Private Sub ptListConv(ByVal chTbl As String, ByVal Chart As String, ByVal Ymd As String, ByVal jyAuto As Double, ByVal ysCode As String, ByVal ysName As String)
        Dim Dt As DataTable
        Dim sAuto As Double

        Dim sSql As String

        sSql = " SELECT ch_auto FROM " & chTbl & vbCrLf & _
               "            WHERE ch_chart = '" & SqlText(Chart) & "'" & vbCrLf & _
               "            AND ch_ymd = '" & SqlText(Ymd) & "'" & vbCrLf & _
               "            AND ch_jyauto = " & jyAuto & vbCrLf & _
               "            AND ch_gubun = '04' " & vbCrLf & _
               "            AND ch_dc <> '1' "

        Dt = modCommon.My_SELECT(myCon, sSql, pelnodexModCommon.modCommon.WSREC.DBDir)
        If Dt.Rows.Count < 1 Then
            Dt.Dispose()
            Dt = Nothing
            Exit Sub
        End If

        ' Only the first row is used even when several match.
        sAuto = Dt.Rows.Item(0).Item("ch_auto")

        sSql = " UPDATE ptlist SET " & vbCrLf & _
               "            pl_yscode = '" & SqlText(ysCode) & "', " & vbCrLf & _
               "            pl_myung = '" & SqlText(ysName) & "' " & vbCrLf & _
               "            WHERE pl_ymd = '" & SqlText(Ymd) & "' " & vbCrLf & _
               "            AND pl_chauto = " & sAuto & " " & vbCrLf & _
               "            AND pl_dc <> '1' "

        modCommon.My_EXECUTE(myCon, sSql, pelnodexModCommon.modCommon.WSREC.DBDir)

        Dt.Dispose()
        Dt = Nothing
    End Sub

    ''' <summary>
    ''' Escapes a value with MySqlHelper.EscapeString for use inside the quoted SQL literals built
    ''' above. Nothing is treated as an empty string.
    ''' </summary>
    Private Shared Function SqlText(ByVal value As String) As String
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(value, String.Empty))
    End Function

    ''' <summary>
    ''' Returns the index of every row, from 0 to RowCount - 1, in which at least one of the given
    ''' columns reads as empty text. Untouched rows at the end of the sheet are included. An empty
    ''' codeColumns array yields an empty list.
    ''' </summary>
    Private Function GetRowList(ByVal sv As SheetView, ByVal codeColumns As Integer()) As List(Of Integer)
        Dim rowHasEmpty = Function(r As Integer) codeColumns.Any(Function(c) sv.GetValue(r, c).ToStringOrEmpty = "")
        Dim filteredRows = New List(Of Integer)
        For j = 0 To sv.RowCount - 1
            If (rowHasEmpty(j)) Then
                filteredRows.Add(j)
            End If
        Next

        Return filteredRows
    End Function

End Class
