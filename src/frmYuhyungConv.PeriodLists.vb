Imports MySql.Data.MySqlClient
Imports ConvenientLib
Imports pelnodexModCommon.modCommon
Imports pelnodexCalculateStructure.clsCalculateStructure
Partial Public Class frmYuhyungConv
    Inherits DevComponents.DotNetBar.OfficeForm
    ''' <summary>
    ''' For each existing table hgd01 to hgd04, reads the source visit's entries that are not marked
    ''' gd_dc '1' and carries each one over to the new visit in jrR. If the new visit has no entry
    ''' with the same gubun and sebugubun, the source entry is repointed to the new visit's keys. If
    ''' it has one, the two flag columns are merged into that entry, ch rows pointing at the source
    ''' entry are moved to it, and the source entry is marked gd_dc '1'.
    ''' </summary>
    Private Function hgdTableConv(ByVal ojrR As jrRecord, ByVal jrR As jrRecord, ByVal ojrAuto As Double, ByVal oJinchal As String) As Boolean
        Dim rs1 As DataTable = Nothing
        Dim sQuery As String = ""
        Dim sQuery1 As String = ""
        Dim kk As Integer
        Dim tTable As String
        Dim gdAuto As Double = 0
        Dim gdJupchk As String = "0"
        Dim gdOkchk As String = "0"
        Dim tAuto As Double = 0
        Dim tJupchk As String = "0"
        Dim tOkchk As String = "0"
        Dim hgdIndex As String
        Dim tGubun As String = ""
        Dim tSebugubun As String = ""
        ' Format(kk, "00") gives "01" to "04", so the tables visited are hgd01 to hgd04, and the
        ' same text is later matched against ch_gubun.
        For kk = 1 To 4
            hgdIndex = Format(kk, "00")
            tTable = "hgd" & hgdIndex
            ' A table that is not in the database is skipped without error, so a database may hold
            ' any subset of the four.
            If TableExist(myCon, "", WSREC.DBDir, tTable, False) = True Then
                sQuery = " SELECT gd_auto, gd_jupchk, gd_gubun, gd_sebugubun, gd_okchk FROM " & tTable & " "
                sQuery = sQuery & " WHERE gd_saup = '" & _beforeRecord.Saup & "' "
                sQuery = sQuery & " AND gd_weibgu = '" & _beforeRecord.Weibgu & "' "
                sQuery = sQuery & " AND gd_chart = '" & _beforeRecord.Chart & "' "
                sQuery = sQuery & " AND gd_yuhyung = '" & _beforeRecord.Yuhyung & "' "
                sQuery = sQuery & " AND gd_jinchal = '" & ojrR.Jinchal & "' "
                sQuery = sQuery & " AND gd_ymd = '" & ojrR.Ymd & "' "
                ' Entries already retired with gd_dc '1' are left out; the same mark is written
                ' below to retire a merged entry, so it is not picked up again.
                sQuery = sQuery & " AND gd_dc <> '1' "
                rs1 = My_SELECT(myCon, sQuery, WSREC.DBDir)
                If rs1.Rows.Count < 1 Then
                    rs1.Dispose()
                    rs1 = Nothing
                Else
                    For Each rs1Row As DataRow In rs1.Rows
                        gdAuto = CDbl(rs1Row.Item("gd_auto"))
                        gdJupchk = Trim(rs1Row.Item("gd_jupchk") & "")
                        gdOkchk = Trim(rs1Row.Item("gd_okchk") & "")
                        tGubun = Trim(rs1Row.Item("gd_gubun") & "")
                        tSebugubun = Trim(rs1Row.Item("gd_sebugubun") & "")
                        ' gdAutoSeek looks in the same table for the new visit's entry (jrR.Auto,
                        ' chart, date) with this row's gubun and sebugubun, and fills tJupchk and
                        ' tOkchk from it by reference. It returns 0 when there is none.
                        tAuto = gdAutoSeek(tTable, jrR.Auto, jrR.Chart, jrR.Ymd, tGubun, tSebugubun, tJupchk, tOkchk)
                        ' Nothing to move or merge for this row, so the next source entry is
                        ' taken.
                        If gdAuto = 0 And tAuto = 0 Then
                            '없는경우임
                            Continue For
                        End If
                        ' No matching entry under the new visit: the source row itself is given
                        ' the new visit's keys. Chart and date in the WHERE come from jrR, so the
                        ' row is found only when the new visit has the same chart and date as the
                        ' source.
                        If tAuto = 0 Then
                            sQuery1 = " UPDATE " & tTable & " SET "
                            sQuery1 = sQuery1 & " gd_jrauto = " & jrR.Auto & ", "
                            sQuery1 = sQuery1 & " gd_saup = '" & jrR.Saup & "', "
                            sQuery1 = sQuery1 & " gd_weibgu = '" & jrR.Weibgu & "', "
                            sQuery1 = sQuery1 & " gd_yuhyung = '" & jrR.Yuhyung & "', "
                            sQuery1 = sQuery1 & " gd_jinchal = '" & jrR.Jinchal & "' "
                            sQuery1 = sQuery1 & " WHERE gd_auto = '" & gdAuto & "' "
                            sQuery1 = sQuery1 & " AND gd_chart = '" & jrR.Chart & "' "
                            sQuery1 = sQuery1 & " AND gd_ymd = '" & jrR.Ymd & "' "
                            sQuery1 = sQuery1 & " AND gd_dc <> '1' "
                            My_EXECUTE(myCon, sQuery1, WSREC.DBDir)
                        Else
                            ' Merges the source jupchk into the target's. A source "1" forces "1".
                            ' A source "2" keeps a target "1" or "2" and turns anything else into
                            ' "1". Any other source value turns a target "1" or "2" into "1" and
                            ' leaves other target values alone. Example: source "2" with target
                            ' "0" gives "1"; source "0" with target "2" also gives "1".
                            Select Case Trim(gdJupchk)
                                Case "1"
                                    tJupchk = "1"
                                Case "2"
                                    Select Case Trim(tJupchk)
                                        Case "1", "2"
                                        Case Else
                                            tJupchk = "1"
                                    End Select
                                Case Else
                                    Select Case Trim(tJupchk)
                                        Case "1", "2"
                                            tJupchk = "1"
                                    End Select
                            End Select
                            ' okchk is merged by the same three rules as jupchk. Example: source
                            ' "1" with target "2" gives "1".
                            Select Case Trim(gdOkchk)
                                Case "1"
                                    tOkchk = "1"
                                Case "2"
                                    Select Case Trim(tOkchk)
                                        Case "1", "2"
                                        Case Else
                                            tOkchk = "1"
                                    End Select
                                Case Else
                                    Select Case Trim(tOkchk)
                                        Case "1", "2"
                                            tOkchk = "1"
                                    End Select
                            End Select
                            ' The surviving target entry takes the new visit's keys and the merged
                            ' flags. It is addressed by tAuto, which came from gdAutoSeek for this
                            ' same table.
                            sQuery1 = " UPDATE " & tTable & " SET "
                            sQuery1 = sQuery1 & " gd_jrauto = " & jrR.Auto & ", "
                            sQuery1 = sQuery1 & " gd_jrauto = " & jrR.Auto & ", "
                            sQuery1 = sQuery1 & " gd_saup = '" & jrR.Saup & "', "
                            sQuery1 = sQuery1 & " gd_weibgu = '" & jrR.Weibgu & "', "
                            sQuery1 = sQuery1 & " gd_yuhyung = '" & jrR.Yuhyung & "', "
                            sQuery1 = sQuery1 & " gd_jinchal = '" & jrR.Jinchal & "', "
                            sQuery1 = sQuery1 & " gd_jupchk = '" & tJupchk & "', "
                            sQuery1 = sQuery1 & " gd_okchk = '" & tOkchk & "' "
                            sQuery1 = sQuery1 & " WHERE gd_auto = " & tAuto & " "
                            sQuery1 = sQuery1 & " AND gd_chart = '" & jrR.Chart & "' "
                            sQuery1 = sQuery1 & " AND gd_ymd = '" & jrR.Ymd & "' "
                            sQuery1 = sQuery1 & " AND gd_dc <> '1' "
                            My_EXECUTE(myCon, sQuery1, WSREC.DBDir)
                            ' ch rows of the new visit that point at the source entry are moved to
                            ' the surviving entry. ch_gubun is the table index, so only ch rows
                            ' tied to this hgd table are touched. This must run before the source
                            ' entry is retired.
                            sQuery1 = " UPDATE " & _afterRecord.chTable & " SET "
                            sQuery1 = sQuery1 & " ch_gdauto = " & tAuto & " "
                            sQuery1 = sQuery1 & " WHERE ch_gdauto = " & gdAuto & " "
                            sQuery1 = sQuery1 & " AND ch_jrauto = '" & jrR.Auto & "' "
                            sQuery1 = sQuery1 & " AND ch_chart = '" & jrR.Chart & "' "
                            sQuery1 = sQuery1 & " AND ch_ymd = '" & jrR.Ymd & "' "
                            sQuery1 = sQuery1 & " AND ch_gubun = '" & hgdIndex & "' "
                            sQuery1 = sQuery1 & " AND ch_dc <> '1' "
                            My_EXECUTE(myCon, sQuery1, WSREC.DBDir)
                            ' When gdAuto equals tAuto, the source entry is the surviving one and
                            ' must stay live. Otherwise it is marked gd_dc '1', which hides it
                            ' from this method's reads and from gdAutoSeek.
                            If gdAuto <> tAuto Then
                                sQuery1 = " UPDATE " & tTable & " SET "
                                sQuery1 = sQuery1 & " gd_dc = '1' "
                                sQuery1 = sQuery1 & " WHERE gd_auto = " & gdAuto & " "
                                sQuery1 = sQuery1 & " AND gd_chart = '" & jrR.Chart & "' "
                                sQuery1 = sQuery1 & " AND gd_ymd = '" & jrR.Ymd & "' "
                                sQuery1 = sQuery1 & " AND gd_dc <> '1' "
                                My_EXECUTE(myCon, sQuery1, WSREC.DBDir)
                            End If
                        End If

                    Next
                    rs1.Dispose()
                    rs1 = Nothing
                End If
            End If
        Next
        ' Returns True whether or not any table or row was found.
        Return True
    End Function
    ''' <summary>
    ''' Moves jd rows for the before chart and yuhyung within Symd to Eymd onto the after yuhyung,
    ''' jinchal and saup. It acts only when the after convIndex is 2 or 3 and the jd table exists.
    ''' With convIndex 2, each moved row also gets jd_check '5'; with 3, jd_check is left as it was.
    ''' </summary>
    Private Function jdConv() As Boolean
        Dim rs1 As DataTable
        Dim sQuery As String
        Dim sQuery1 As String
        Dim tYmd As String
        Dim tJinchal As String
        Dim jdTime As String
        ' convIndex values other than 2 and 3 leave jd untouched.
        Select Case _afterRecord.convIndex
            Case 2, 3
            Case Else
                Return False
        End Select
        If TableExist(myCon, "", WSREC.DBDir, "jd", False) = False Then
            Return False
        End If
        sQuery = " SELECT * FROM jd "
        sQuery = sQuery & " WHERE jd_chart = '" & _beforeRecord.Chart & "' "
        sQuery = sQuery & " AND jd_yuhyung = '" & _beforeRecord.Yuhyung & "' "
        ' A before Jinchal of "00" drops the jinchal filter, so rows of every jinchal in the
        ' period are taken. The other period conversions below treat "00" the same way.
        If Trim(_beforeRecord.Jinchal) <> "00" Then
            sQuery = sQuery & " AND jd_jinchal = '" & _beforeRecord.Jinchal & "' "
        End If
        sQuery = sQuery & " AND jd_ymd >= '" & _beforeRecord.Symd & "' "
        sQuery = sQuery & " AND jd_ymd <= '" & _beforeRecord.Eymd & "' "
        sQuery = sQuery & " ORDER BY jd_ymd ASC, jd_jinchal ASC "
        rs1 = My_SELECT(myCon, sQuery, WSREC.DBDir)
        If rs1.Rows.Count < 1 Then
            rs1.Dispose()
            rs1 = Nothing
            Return False
        End If
        For Each rs1Row As DataRow In rs1.Rows
            ' Lets the form process pending window messages between rows, so it stays responsive
            ' while many rows are updated.
            Application.DoEvents()
            tYmd = Trim(rs1Row.Item("jd_ymd") & "")
            tJinchal = Trim(rs1Row.Item("jd_jinchal") & "")
            ' The row is found again by date, chart, yuhyung, jinchal and jd_time, since no key
            ' column is read. One UPDATE changes every jd row that shares all five values.
            jdTime = Trim(rs1Row.Item("jd_time") & "")
            Select Case _afterRecord.convIndex
                Case 2
                    sQuery1 = " UPDATE jd SET "
                    sQuery1 = sQuery1 & " jd_check = '5', "
                    sQuery1 = sQuery1 & " jd_yuhyung = '" & _afterRecord.Yuhyung & "', "
                    sQuery1 = sQuery1 & " jd_jinchal = '" & _afterRecord.Jinchal & "', "
                    sQuery1 = sQuery1 & " jd_saup = '" & _afterRecord.Saup & "' "
                    sQuery1 = sQuery1 & " WHERE jd_ymd = '" & tYmd & "' "
                    sQuery1 = sQuery1 & " AND jd_chart = '" & _beforeRecord.Chart & "' "
                    sQuery1 = sQuery1 & " AND jd_yuhyung = '" & _beforeRecord.Yuhyung & "' "
                    sQuery1 = sQuery1 & " AND jd_jinchal = '" & tJinchal & "' "
                    sQuery1 = sQuery1 & " AND jd_time = '" & jdTime & "' "
                    My_EXECUTE(myCon, sQuery1, WSREC.DBDir)
                ' Same move as case 2, but jd_check is not written.
                Case 3
                    sQuery1 = " UPDATE jd SET "
                    sQuery1 = sQuery1 & " jd_yuhyung = '" & _afterRecord.Yuhyung & "', "
                    sQuery1 = sQuery1 & " jd_jinchal = '" & _afterRecord.Jinchal & "', "
                    sQuery1 = sQuery1 & " jd_saup = '" & _afterRecord.Saup & "' "
                    sQuery1 = sQuery1 & " WHERE jd_ymd = '" & tYmd & "' "
                    sQuery1 = sQuery1 & " AND jd_chart = '" & _beforeRecord.Chart & "' "
                    sQuery1 = sQuery1 & " AND jd_yuhyung = '" & _beforeRecord.Yuhyung & "' "
                    sQuery1 = sQuery1 & " AND jd_jinchal = '" & tJinchal & "' "
                    sQuery1 = sQuery1 & " AND jd_time = '" & jdTime & "' "
                    My_EXECUTE(myCon, sQuery1, WSREC.DBDir)
            End Select
        Next
        rs1.Dispose()
        rs1 = Nothing
        Return False
    End Function
    ''' <summary>
    ''' True when sd has at least one row matching all six visit keys of tjrR (saup, weibgu, chart,
    ''' yuhyung, jinchal, date).
    ''' </summary>
    Private Function sdExist(ByVal tjrR As jrRecord) As Boolean
        Dim sQuery As String
        Dim rs As DataTable

        sQuery = " SELECT * FROM sd "
        sQuery = sQuery & " WHERE sd_saup = '" & tjrR.Saup & "' "
        sQuery = sQuery & " AND sd_weibgu = '" & tjrR.Weibgu & "' "
        sQuery = sQuery & " AND sd_chart = '" & tjrR.Chart & "' "
        sQuery = sQuery & " AND sd_yuhyung = '" & tjrR.Yuhyung & "' "
        sQuery = sQuery & " AND sd_jinchal = '" & tjrR.Jinchal & "' "
        sQuery = sQuery & " AND sd_ymd = '" & tjrR.Ymd & "' "
        rs = My_SELECT(myCon, sQuery, WSREC.DBDir)
        If rs.Rows.Count < 1 Then
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' Deletes every sd row matching the same six keys that sdExist checks, so a True from sdExist
    ''' means this call will remove rows.
    ''' </summary>
    Private Sub sdDelete(ByVal tjrR As jrRecord)
        Dim sQuery As String
        sQuery = " DELETE FROM sd "
        sQuery = sQuery & " WHERE sd_saup = '" & tjrR.Saup & "' "
        sQuery = sQuery & " AND sd_weibgu = '" & tjrR.Weibgu & "' "
        sQuery = sQuery & " AND sd_chart = '" & tjrR.Chart & "' "
        sQuery = sQuery & " AND sd_yuhyung = '" & tjrR.Yuhyung & "' "
        sQuery = sQuery & " AND sd_jinchal = '" & tjrR.Jinchal & "' "
        sQuery = sQuery & " AND sd_ymd = '" & tjrR.Ymd & "' "
        My_EXECUTE(myCon, sQuery, WSREC.DBDir)
    End Sub
    ''' <summary>
    ''' Gives jsd rows of the before saup, yuhyung and chart within the period the after saup,
    ''' jinchal and yuhyung. weibgu is neither matched nor changed. Returns False only when the jsd
    ''' table is missing.
    ''' </summary>
    Private Function jsdConv() As Boolean
        Dim sQuery As String = ""
        If TableExist(myCon, "", WSREC.DBDir, "jsd", False) = False Then
            Return False
        End If
        sQuery = " UPDATE jsd SET "
        sQuery = sQuery & " jsd_saup = '" & _afterRecord.Saup & "', "
        sQuery = sQuery & " jsd_jinchal = '" & _afterRecord.Jinchal & "', "
        sQuery = sQuery & " jsd_yuhyung = '" & _afterRecord.Yuhyung & "' "
        sQuery = sQuery & " WHERE jsd_saup = '" & _beforeRecord.Saup & "' "
        ' "00" means all jinchal values, as in jdConv.
        If Trim(_beforeRecord.Jinchal) <> "00" Then
            sQuery = sQuery & " AND jsd_jinchal = '" & _beforeRecord.Jinchal & "' "
        End If
        sQuery = sQuery & " AND jsd_yuhyung = '" & _beforeRecord.Yuhyung & "' "
        sQuery = sQuery & " AND jsd_chart = '" & _beforeRecord.Chart & "' "
        sQuery = sQuery & " AND jsd_ymd >= '" & _beforeRecord.Symd & "' "
        sQuery = sQuery & " AND jsd_ymd <= '" & _beforeRecord.Eymd & "' "
        My_EXECUTE(myCon, sQuery, WSREC.DBDir)
        Return True
    End Function
    ''' <summary>
    ''' Moves four tables of the before visit's period to the after values, each only if the table
    ''' exists, and returns True in every case. progressnote is matched and moved on saup, weibgu,
    ''' yuhyung and jinchal; ct on the same keys except weibgu.
    ''' </summary>
    Private Function progressConv() As Boolean
        Dim sQuery As String
        If TableExist(myCon, "", WSREC.DBDir, "progressnote", False) Then
            sQuery = " UPDATE progressnote SET "
            sQuery = sQuery & " prog_saup = '" & _afterRecord.Saup & "', "
            sQuery = sQuery & " prog_weibgu = '" & _afterRecord.Weibgu & "',"
            sQuery = sQuery & " prog_yuhyung = '" & _afterRecord.Yuhyung & "', "
            sQuery = sQuery & " prog_jinchal = '" & _afterRecord.Jinchal & "' "
            sQuery = sQuery & " WHERE prog_saup = '" & _beforeRecord.Saup & "' "
            sQuery = sQuery & " AND prog_weibgu = '" & _beforeRecord.Weibgu & "' "
            sQuery = sQuery & " AND prog_chart = '" & _beforeRecord.Chart & "' "
            sQuery = sQuery & " AND prog_yuhyung = '" & _beforeRecord.Yuhyung & "' "
            If Trim(_beforeRecord.Jinchal) <> "00" Then
                sQuery = sQuery & " AND prog_jinchal = '" & _beforeRecord.Jinchal & "' "
            End If
            sQuery = sQuery & " AND prog_ymd >= '" & _beforeRecord.Symd & "' "
            sQuery = sQuery & " AND prog_ymd <= '" & _beforeRecord.Eymd & "' "
            My_EXECUTE(myCon, sQuery, WSREC.DBDir)
        End If

        If TableExist(myCon, "", WSREC.DBDir, "ct", False) Then
            sQuery = " UPDATE ct SET "
            sQuery = sQuery & " ct_saup = '" & _afterRecord.Saup & "', "
            sQuery = sQuery & " ct_yuhyung = '" & _afterRecord.Yuhyung & "', "
            sQuery = sQuery & " ct_jinchal = '" & _afterRecord.Jinchal & "' "
            sQuery = sQuery & " WHERE ct_saup = '" & _beforeRecord.Saup & "' "
            sQuery = sQuery & " AND ct_chart = '" & _beforeRecord.Chart & "' "
            sQuery = sQuery & " AND ct_yuhyung = '" & _beforeRecord.Yuhyung & "' "
            If Trim(_beforeRecord.Jinchal) <> "00" Then
                sQuery = sQuery & " AND ct_jinchal = '" & _beforeRecord.Jinchal & "' "
            End If
            sQuery = sQuery & " AND ct_ymd >= '" & _beforeRecord.Symd & "' "
            sQuery = sQuery & " AND ct_ymd <= '" & _beforeRecord.Eymd & "' "
            My_EXECUTE(myCon, sQuery, WSREC.DBDir)
        End If

        ' ca and cap are matched only on chart, yuhyung and date, and only yuhyung is changed, so
        ' rows of any saup or jinchal in the period are moved.
        If TableExist(myCon, "", WSREC.DBDir, "ca", False) Then
            sQuery = " UPDATE ca SET "
            sQuery = sQuery & " ca_yuhyung = '" & _afterRecord.Yuhyung & "' "
            sQuery = sQuery & " WHERE ca_chart = '" & _beforeRecord.Chart & "' "
            sQuery = sQuery & " AND ca_yuhyung = '" & _beforeRecord.Yuhyung & "' "
            sQuery = sQuery & " AND ca_ymd >= '" & _beforeRecord.Symd & "' "
            sQuery = sQuery & " AND ca_ymd <= '" & _beforeRecord.Eymd & "' "
            My_EXECUTE(myCon, sQuery, WSREC.DBDir)
        End If

        If TableExist(myCon, "", WSREC.DBDir, "cap", False) Then
            sQuery = " UPDATE cap SET "
            sQuery = sQuery & " cap_yuhyung = '" & _afterRecord.Yuhyung & "' "
            sQuery = sQuery & " WHERE cap_chart = '" & _beforeRecord.Chart & "' "
            sQuery = sQuery & " AND cap_yuhyung = '" & _beforeRecord.Yuhyung & "' "
            sQuery = sQuery & " AND cap_ymd >= '" & _beforeRecord.Symd & "' "
            sQuery = sQuery & " AND cap_ymd <= '" & _beforeRecord.Eymd & "' "
            My_EXECUTE(myCon, sQuery, WSREC.DBDir)
        End If

        Return True
    End Function
    ''' <summary>
    ''' Runs only when the before yuhyung is "05" and the before convIndex is not 0 or 1; it returns
    ''' False when nothing qualifies. Depending on the after values, it either moves the before
    ''' period's nmessage4 rows to the after keys or retires them in place.
    ''' </summary>
    Private Function careConv() As Boolean
        Dim sQuery As String
        Dim Query1 As String
        Dim rs As DataTable
        Dim tGubun As String

        If Trim(_beforeRecord.Yuhyung) <> "05" Then
            Return False
        End If
        ' This reads convIndex from _beforeRecord, while jdConv reads it from _afterRecord.
        Select Case _beforeRecord.convIndex
            Case 0, 1
                Return False
        End Select
        tGubun = "0"
        ' The SELECT only checks that at least one nmessage4 row exists in the period. The rows
        ' are then changed by set-based statements below, not one by one.
        sQuery = " SELECT msg4_auto, msg4_gubun FROM nmessage4 "
        sQuery = sQuery & " WHERE msg4_saup = '" & _beforeRecord.Saup & "' "
        sQuery = sQuery & " AND msg4_weibgu = '" & _beforeRecord.Weibgu & "' "
        sQuery = sQuery & " AND msg4_chart = '" & _beforeRecord.Chart & "' "
        sQuery = sQuery & " AND msg4_yuhyung = '" & _beforeRecord.Yuhyung & "' "
        If Trim(_beforeRecord.Jinchal) <> "00" Then
            sQuery = sQuery & " AND msg4_jinchal = '" & _beforeRecord.Jinchal & "' "
        End If
        sQuery = sQuery & " AND msg4_ymd >= '" & _beforeRecord.Symd & "' "
        sQuery = sQuery & " AND msg4_ymd <= '" & _beforeRecord.Eymd & "' "
        sQuery = sQuery & " ORDER BY msg4_ymd ASC, msg4_auto ASC "
        rs = My_SELECT(myCon, sQuery, WSREC.DBDir)
        If rs.Rows.Count < 1 Then
            rs.Dispose()
            rs = Nothing
            Return False
        End If
        ' tGubun is "1" only when the after yuhyung is "05" and the after weibgu is "2"; every
        ' other combination gives "2". Example: after yuhyung "05" with weibgu "1" gives "2", and
        ' after yuhyung "01" gives "2" whatever the weibgu.
        If Trim(_afterRecord.Yuhyung) = "05" Then
            If Trim(_afterRecord.Weibgu) = "2" Then
                tGubun = "1"
            Else
                tGubun = "2"
            End If
        Else
            tGubun = "2"
        End If
        Select Case Trim(tGubun)
            ' Rows keep their msg4_gubun and are moved to the after saup, weibgu, yuhyung and
            ' jinchal.
            Case "1"
                Query1 = " UPDATE nmessage4 SET "
                Query1 = Query1 & " msg4_saup = '" & _afterRecord.Saup & "', "
                Query1 = Query1 & " msg4_weibgu = '" & _afterRecord.Weibgu & "', "
                Query1 = Query1 & " msg4_yuhyung = '" & _afterRecord.Yuhyung & "', "
                Query1 = Query1 & " msg4_jinchal = '" & _afterRecord.Jinchal & "' "
                Query1 = Query1 & " WHERE msg4_saup = '" & _beforeRecord.Saup & "' "
                Query1 = Query1 & " AND msg4_weibgu = '" & _beforeRecord.Weibgu & "' "
                Query1 = Query1 & " AND msg4_chart = '" & _beforeRecord.Chart & "' "
                Query1 = Query1 & " AND msg4_yuhyung = '" & _beforeRecord.Yuhyung & "' "
                If Trim(_beforeRecord.Jinchal) <> "00" Then
                    Query1 = Query1 & " AND msg4_jinchal = '" & _beforeRecord.Jinchal & "' "
                End If
                Query1 = Query1 & " AND msg4_ymd >= '" & _beforeRecord.Symd & "' "
                Query1 = Query1 & " AND msg4_ymd <= '" & _beforeRecord.Eymd & "' "
                My_EXECUTE(myCon, Query1, WSREC.DBDir)
            ' Rows stay under the before keys. The delete must run before the update: run the
            ' other way, the rows just set to "3" would match msg4_gubun <> '1' and be deleted.
            Case "2"
                'msg4_gubun 이 1이 아닌 것은 삭제
                Query1 = " DELETE FROM nmessage4 "
                Query1 = Query1 & " WHERE msg4_saup = '" & _beforeRecord.Saup & "' "
                Query1 = Query1 & " AND msg4_weibgu = '" & _beforeRecord.Weibgu & "' "
                Query1 = Query1 & " AND msg4_chart = '" & _beforeRecord.Chart & "' "
                Query1 = Query1 & " AND msg4_yuhyung = '" & _beforeRecord.Yuhyung & "' "
                If Trim(_beforeRecord.Jinchal) <> "00" Then
                    Query1 = Query1 & " AND msg4_jinchal = '" & _beforeRecord.Jinchal & "' "
                End If
                Query1 = Query1 & " AND msg4_ymd >= '" & _beforeRecord.Symd & "' "
                Query1 = Query1 & " AND msg4_ymd <= '" & _beforeRecord.Eymd & "' "
                ' Under SQL comparison, a row whose msg4_gubun is NULL matches neither this <> '1'
                ' test nor the = '1' test below, so it is neither deleted nor renumbered.
                Query1 = Query1 & " AND msg4_gubun <> '1' "
                My_EXECUTE(myCon, Query1, WSREC.DBDir)
                'msg4_gubun 1인것은 3으로 변환
                Query1 = " UPDATE nmessage4 SET "
                Query1 = Query1 & " msg4_gubun = '3' "
                Query1 = Query1 & " WHERE msg4_saup = '" & _beforeRecord.Saup & "' "
                Query1 = Query1 & " AND msg4_weibgu = '" & _beforeRecord.Weibgu & "' "
                Query1 = Query1 & " AND msg4_chart = '" & _beforeRecord.Chart & "' "
                Query1 = Query1 & " AND msg4_yuhyung = '" & _beforeRecord.Yuhyung & "' "
                If Trim(_beforeRecord.Jinchal) <> "00" Then
                    Query1 = Query1 & " AND msg4_jinchal = '" & _beforeRecord.Jinchal & "' "
                End If
                Query1 = Query1 & " AND msg4_ymd >= '" & _beforeRecord.Symd & "' "
                Query1 = Query1 & " AND msg4_ymd <= '" & _beforeRecord.Eymd & "' "
                ' The rows that survived the delete, those with msg4_gubun "1", are marked "3" in
                ' place.
                Query1 = Query1 & " AND msg4_gubun = '1' "
                My_EXECUTE(myCon, Query1, WSREC.DBDir)
        End Select
        Return True
    End Function

End Class
