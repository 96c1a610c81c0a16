' Moves one visit's charge data from the record held in _beforeRecord to the one in _afterRecord,
' rewriting MySQL rows in place through My_SELECT and My_EXECUTE on the shared myCon connection.
' Both functions build SQL by concatenating text, passing string values through SqlText, and read
' settings from WSREC. chTableConv handles one charge line: it finds the old rows by the old visit
' id (oJrAuto) and old line id (jyR.OldJyAuto) and rewrites them to jrR.Auto and jyR.Auto,
' together with related blood, lab, barcode, wait and report rows. gdTableConv works per group
' table instead of per line. It either moves each old group row to the new visit or merges it into
' a matching new-side row that gdAutoSeek finds, then repoints the charges to that row.
Imports System.Math
Imports DevComponents.DotNetBar
Imports MySql.Data.MySqlClient
Imports pelnodexModCommon.modCommon

Partial Public Class frmYuhyungConv
	Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Appending "" turns a Nothing field into an empty string before escaping. The result is only
    ''' fit to sit inside single quotes in the built SQL.
    ''' </summary>
    Private Shared Function SqlText(ByVal value As String) As String
        Return MySqlHelper.EscapeString(value & "")
    End Function

    ''' <summary>
    ''' Returns False when the trimmed charge code is outside the set accepted for the visit kind;
    ''' by then only the bloodout update may have run. Otherwise it returns True whether or not any
    ''' charge or report row matched.
    ''' </summary>
    Private Function chTableConv(ByVal jrR As pelnodexCalculateStructure.clsCalculateStructure.jrRecord, ByVal jyR As pelnodexCalculateStructure.clsCalculateStructure.jyRecord, ByVal jyDup As Integer, oJrAuto As Double, ByVal oJinchal As String) As Boolean
        Dim jiTable As DataTable
        Dim sQuery As String
        Dim kumWhere1 As String
        Dim kumWhere2 As String
        Dim tmpJyAuto As Double
        Dim chAuto As Double
        Dim chGdAuto As Double
        Dim gdAuto As Double
        Dim oldGubun As String = ""
        Dim oldSebugubun As String = ""

        Dim tableName As String

        ' Both keys join saup, weibgu, chart, yuhyung, jinchal and ymd with commas. The old key
        ' takes its jinchal from oJinchal rather than _beforeRecord, and both keys use the ymd of
        ' jrR.
        kumWhere1 = Trim(_beforeRecord.Saup) & "," & Trim(_beforeRecord.Weibgu) & "," & Trim(_beforeRecord.Chart) & "," & Trim(_beforeRecord.Yuhyung) & "," & Trim(oJinchal) & "," & Trim(jrR.Ymd)
        kumWhere2 = Trim(_afterRecord.Saup) & "," & Trim(_afterRecord.Weibgu) & "," & Trim(_afterRecord.Chart) & "," & Trim(_afterRecord.Yuhyung) & "," & Trim(_afterRecord.Jinchal) & "," & Trim(jrR.Ymd)

        ' This runs before the code check below, so bloodout rows are rekeyed even for codes that
        ' make the function return False. The LIKE matches on only the first 28 characters of the
        ' old key, followed by anything.
        If UCase(Trim(WSREC.Setup75)) = "Y" And _beforeRecord.Hanbang = False Then
            sQuery = " UPDATE bloodout SET "
            sQuery = sQuery & " bo_jrauto = " & jrR.Auto & ", "
            sQuery = sQuery & " bo_jyauto = " & jyR.Auto & ", "
            sQuery = sQuery & " bo_key = '" & SqlText(kumWhere2) & "' "
            sQuery = sQuery & " WHERE bo_jrauto = " & oJrAuto & " "
            sQuery = sQuery & " AND bo_jyauto = " & jyR.OldJyAuto & " "
            sQuery = sQuery & " AND bo_key LIKE '" & SqlText(Strings.Left(kumWhere1, 28)) & "%' "
            My_EXECUTE(myCon, sQuery, WSREC.DBDir)
        End If
        ' Hanbang visits accept only codes 01-04, while other visits also accept 05, 09 and 20;
        ' any other code stops here.
        If _beforeRecord.Hanbang Then
            Select Case Trim(jyR.bCode)
                Case "01", "02", "03", "04"
                Case Else
                    chTableConv = False
                    Exit Function
            End Select
        Else
            Select Case Trim(jyR.bCode)
                Case "01", "02", "03", "04", "05", "09", "20"
                Case Else
                    chTableConv = False
                    Exit Function
            End Select
        End If

        ' ak rows are looked up by the old ids and the old chart, then given the new ids, the new
        ' visit fields and the new duplicate number.
        If WSREC.Jaboyn = True And Trim(jyR.bCode) = "05" And _beforeRecord.Hanbang = False Then
            sQuery = " UPDATE ak SET "
            sQuery = sQuery & " ak_jrauto = " & jrR.Auto & ", "
            sQuery = sQuery & " ak_jyauto = " & jyR.Auto & ", "
            sQuery = sQuery & " ak_saup = '" & SqlText(_afterRecord.Saup) & "', "
            sQuery = sQuery & " ak_weibgu = '" & SqlText(_afterRecord.Weibgu) & "', "
            sQuery = sQuery & " ak_yuhyung = '" & SqlText(_afterRecord.Yuhyung) & "', "
            sQuery = sQuery & " ak_jinchal = '" & SqlText(_afterRecord.Jinchal) & "', "
            sQuery = sQuery & " ak_dup = " & jyDup & " "
            sQuery = sQuery & " WHERE ak_jrauto = " & oJrAuto & " "
            sQuery = sQuery & " AND ak_jyauto = " & jyR.OldJyAuto & " "
            sQuery = sQuery & " ANd ak_chart = '" & SqlText(_beforeRecord.Chart) & "' "
            sQuery = sQuery & " AND ak_ymd = '" & SqlText(jrR.Ymd) & "' "
            My_EXECUTE(myCon, sQuery, WSREC.DBDir)
        End If

        ' The old charge row is read from the before-table with the old ids; if several rows
        ' match, only the first is used.
        sQuery = " SELECT * FROM " & _beforeRecord.chTable & " "
        sQuery = sQuery & " WHERE ch_jrauto = " & oJrAuto & " "
        sQuery = sQuery & " AND ch_jyauto = " & jyR.OldJyAuto & " "
        sQuery = sQuery & " ANd ch_chart = '" & SqlText(_beforeRecord.Chart) & "' "
        sQuery = sQuery & " AND ch_ymd = '" & SqlText(jrR.Ymd) & "' "
        jiTable = My_SELECT(myCon, sQuery, WSREC.DBDir)
        If jiTable.Rows.Count > 0 Then
            chAuto = jiTable.Rows(0).Item("ch_auto")
            chGdAuto = jiTable.Rows(0).Item("ch_gdauto")
            oldGubun = Trim(jiTable.Rows(0).Item("ch_gubun") & "")
            oldSebugubun = Trim(jiTable.Rows(0).Item("ch_sebugubun") & "")
            ' The extended keys add gubun and sebugubun from the old charge row, plus the old
            ' duplicate number (jyR.OldJy) or the new one (jyDup).
            kumWhere1 = kumWhere1 & "," & oldGubun & "," & oldSebugubun & "," & jyR.OldJy
            kumWhere2 = kumWhere2 & "," & oldGubun & "," & oldSebugubun & "," & jyDup

            ' The table name uses bCode as it stands, without the Trim applied in the code checks
            ' above.
            tableName = "gd" & jyR.bCode
            If _beforeRecord.Hanbang = True Then
                tableName = "hgd" & jyR.bCode
            End If
            If TableExist(myCon, "", WSREC.DBDir, tableName, False) = True Then
                ' The group row is sought under the new visit id but the before chart, with both
                ' check flags passed as "0".
                gdAuto = gdAutoSeek(tableName, jrR.Auto, _beforeRecord.Chart, jrR.Ymd, oldGubun, oldSebugubun, "0", "0")
                sQuery = " UPDATE " & _afterRecord.chTable & " SET "
                ' ch_gdauto is changed only when a group row was found; with gdAuto = 0 the column
                ' keeps its value.
                If gdAuto > 0 Then sQuery = sQuery & " ch_gdauto = " & gdAuto & ", "
                sQuery = sQuery & " ch_jrauto = " & jrR.Auto & ", "
                sQuery = sQuery & " ch_jyauto = " & jyR.Auto & ", "
                sQuery = sQuery & " ch_saup = '" & SqlText(_afterRecord.Saup) & "', "
                sQuery = sQuery & " ch_weibgu = '" & SqlText(_afterRecord.Weibgu) & "', "
                sQuery = sQuery & " ch_yuhyung = '" & SqlText(_afterRecord.Yuhyung) & "', "
                sQuery = sQuery & " ch_jinchal = '" & SqlText(_afterRecord.Jinchal) & "', "
                sQuery = sQuery & " ch_dup1 = " & jyDup & " "
                ' The WHERE matches the new jyR.Auto and jrR.Chart, not the old ids used in the
                ' SELECT above.
                sQuery = sQuery & " WHERE ch_jyauto = " & jyR.Auto & " "
                sQuery = sQuery & " AND ch_chart = '" & SqlText(jrR.Chart) & "' "
                sQuery = sQuery & " AND ch_ymd = '" & SqlText(jrR.Ymd) & "' "
                My_EXECUTE(myCon, sQuery, WSREC.DBDir)

                If _beforeRecord.Hanbang = False Then
                    Select Case Trim(jyR.bCode)
                        Case "03"
                            ' Lab, barcode and wait rows exist here only for code 03 on
                            ' non-Hanbang visits with Setup75 set to "Y".
                            If UCase(Trim(WSREC.Setup75)) = "Y" Then
                                sQuery = " UPDATE " & _afterRecord.laTable & " SET "
                                If gdAuto > 0 Then sQuery = sQuery & " la_gdauto = " & gdAuto & ", "
                                sQuery = sQuery & " la_jyauto = " & jyR.Auto & ", "
                                sQuery = sQuery & " la_key = '" & SqlText(kumWhere2) & "' "
                                ' These rows are found by the old ch_gdauto and ch_auto read from
                                ' the charge row, so that row's values must be taken before
                                ' anything changes it.
                                sQuery = sQuery & " WHERE la_gdauto = " & chGdAuto & " "
                                sQuery = sQuery & " AND la_chauto = " & chAuto & " "
                                My_EXECUTE(myCon, sQuery, WSREC.DBDir)

                                sQuery = " UPDATE barlist SET "
                                If gdAuto > 0 Then sQuery = sQuery & " bar_gdauto = " & gdAuto & ", "
                                ' The barcode, blood-wait and equipment-wait keys keep only the
                                ' first 34 characters of the extended new key.
                                sQuery = sQuery & " bar_key = '" & SqlText(Strings.Left(kumWhere2, 34)) & "' "
                                sQuery = sQuery & " WHERE bar_gdauto = " & chGdAuto & " "
                                My_EXECUTE(myCon, sQuery, WSREC.DBDir)

                                sQuery = " UPDATE blwait SET "
                                If gdAuto > 0 Then sQuery = sQuery & " bw_gdauto = " & gdAuto & ", "
                                sQuery = sQuery & " bw_key = '" & SqlText(Strings.Left(kumWhere2, 34)) & "' "
                                sQuery = sQuery & " WHERE bw_gdauto = " & chGdAuto & " "
                                My_EXECUTE(myCon, sQuery, WSREC.DBDir)

                                sQuery = " UPDATE eqwait SET "
                                If gdAuto > 0 Then sQuery = sQuery & " ew_gdauto = " & gdAuto & ", "
                                sQuery = sQuery & " ew_key = '" & SqlText(Strings.Left(kumWhere2, 34)) & "' "
                                sQuery = sQuery & " WHERE ew_gdauto = " & chGdAuto & " "
                                My_EXECUTE(myCon, sQuery, WSREC.DBDir)
                            End If
                    End Select
                End If
            End If

        End If
        ' jiTable is disposed here whether or not rows were found, so the report lookup below
        ' assigns a new table.
        jiTable.Dispose()
        jiTable = Nothing

        ' And binds tighter than Or, so code 05 enters without the Hanbang test. A Hanbang visit
        ' with 05 or 09 has already returned False above, so only non-Hanbang visits get here.
        If Trim(jyR.bCode) = "05" Or Trim(jyR.bCode) = "09" And _beforeRecord.Hanbang = False Then
            sQuery = " SELECT * FROM breport "
            sQuery = sQuery & " WHERE bre_jrauto = " & oJrAuto & " "
            sQuery = sQuery & " AND bre_jyauto = " & jyR.OldJyAuto & " "
            sQuery = sQuery & " ANd bre_chart = '" & SqlText(_beforeRecord.Chart) & "' "
            sQuery = sQuery & " AND bre_yuhyung = '" & SqlText(_beforeRecord.Yuhyung) & "' "
            sQuery = sQuery & " AND bre_ymd = '" & SqlText(jrR.Ymd) & "' "
            jiTable = My_SELECT(myCon, sQuery, WSREC.DBDir)
            If jiTable.Rows.Count > 0 Then
                ' bre_auto is kept so the update below can target exactly the first matching
                ' report row.
                tmpJyAuto = jiTable.Rows(0).Item("bre_auto")
                chGdAuto = jiTable.Rows(0).Item("bre_gdauto")

                ' The group lookup always uses gd09, even for code 05, and uses the charge's bCode
                ' and jCode as gubun and sebugubun.
                gdAuto = gdAutoSeek("gd09", jrR.Auto, jrR.Chart, jrR.Ymd, jyR.bCode, jyR.jCode, "0", "0")
                sQuery = " UPDATE breport SET "
                If gdAuto > 0 Then sQuery = sQuery & " bre_gdauto = " & gdAuto & ", "
                sQuery = sQuery & " bre_jrauto = " & jrR.Auto & ", "
                sQuery = sQuery & " bre_jyauto = " & jyR.Auto & ", "
                sQuery = sQuery & " bre_saup = '" & SqlText(_afterRecord.Saup) & "', "
                sQuery = sQuery & " bre_weibgu = '" & SqlText(_afterRecord.Weibgu) & "', "
                sQuery = sQuery & " bre_yuhyung = '" & SqlText(_afterRecord.Yuhyung) & "', "
                sQuery = sQuery & " bre_jinchal = '" & SqlText(_afterRecord.Jinchal) & "', "
                sQuery = sQuery & " bre_dup = " & jyDup & " "
                sQuery = sQuery & " WHERE bre_auto = " & tmpJyAuto & " "
                My_EXECUTE(myCon, sQuery, WSREC.DBDir)
            End If
            jiTable.Dispose()
            jiTable = Nothing
        End If

        ' Reached even when no charge or report row matched.
        chTableConv = True
    End Function
	''' <summary>
	''' Always returns True. Each group table gd01-gd05, gd09 and gd20 that exists is searched for
	''' rows of the old visit. A row with no counterpart on the new visit is moved in place. A row
	''' with a counterpart is merged into it, charges are repointed to it, and the old row is
	''' flagged with gd_dc. ojrR supplies the old jinchal and ymd; jrR supplies the new ones.
	''' </summary>
	Private Function gdTableConv(ByVal ojrR As pelnodexCalculateStructure.clsCalculateStructure.jrRecord, ByVal jrR As pelnodexCalculateStructure.clsCalculateStructure.jrRecord, oJrAuto As Double, ByVal oJinchal As String) As Boolean
		Dim jgTable As DataTable = Nothing
		Dim kumWhere As String = ""
		Dim sQuery As String
		Dim gdAuto As Double = 0
		Dim gdJupChk As String = "0"
		Dim gdOkChk As String = "0"
        ' These are set back to "0" for each old gd row, so flags merged for one row do not
        ' carry into the lookup and the merge of later rows and tables.
        Dim tempJupChk As String = "0"
        Dim tempOkChk As String = "0"
        Dim tempGdAuto As Double = 0
		Dim gdCode As String
		Dim tableName As String
		Dim gubun As String = ""
		Dim sebugubun As String = ""
		Dim i As Integer

		' Only codes 01-05, 09 and 20 are handled, as "01" through "20". These are the same codes
		' chTableConv accepts for non-Hanbang visits.
		For i = 1 To 20
			Select Case i
				Case 1 To 5, 9, 20
					' Format with "00" pads the code, so i = 9 gives "09" and table gd09.
					gdCode = Format(i, "00")
					tableName = "gd" & gdCode
					If TableExist(myCon, "", WSREC.DBDir, tableName, False) = True Then
						' Old rows are selected by the before saup, weibgu, chart and yuhyung plus
						' ojrR's jinchal and ymd.
						kumWhere = " SELECT gd_auto, gd_jupchk, gd_gubun, gd_sebugubun, gd_okchk FROM " & tableName & " "
						kumWhere = kumWhere & " WHERE gd_saup = '" & SqlText(_beforeRecord.Saup) & "' "
						kumWhere = kumWhere & " AND gd_weibgu = '" & SqlText(_beforeRecord.Weibgu) & "' "
						kumWhere = kumWhere & " AND gd_chart = '" & SqlText(_beforeRecord.Chart) & "' "
						kumWhere = kumWhere & " AND gd_yuhyung = '" & SqlText(_beforeRecord.Yuhyung) & "' "
                        kumWhere = kumWhere & " AND gd_jinchal = '" & SqlText(ojrR.Jinchal) & "' "
                        kumWhere = kumWhere & " AND gd_ymd = '" & SqlText(ojrR.Ymd) & "' "

                        jgTable = My_SELECT(myCon, kumWhere, WSREC.DBDir)
						If jgTable.Rows.Count < 1 Then
							jgTable.Dispose()
							jgTable = Nothing
						Else
							For Each jgR As DataRow In jgTable.Rows
								gdAuto = jgR.Item("gd_auto")
								gdJupChk = Trim(jgR.Item("gd_jupchk") & "")
								gdOkChk = Trim(jgR.Item("gd_okchk") & "")
								gubun = Trim(jgR.Item("gd_gubun") & "")
								sebugubun = Trim(jgR.Item("gd_sebugubun") & "")
                                tempJupChk = "0"
                                tempOkChk = "0"
                                ' Looks for a row with the same gubun and sebugubun already under
                                ' the new visit id jrR.Auto; 0 means none.
                                tempGdAuto = gdAutoSeek(tableName, jrR.Auto, jrR.Chart, jrR.Ymd, gubun, sebugubun, tempJupChk, tempOkChk)
                                ' A zero gd_auto with no new-side row leaves nothing to move or
                                ' merge.
                                If (gdAuto = 0 And tempGdAuto = 0) Then Continue For
                                ' With no new-side row, the old row itself is rewritten to the new
                                ' visit and its own gd_auto and flags stay.
                                If (tempGdAuto = 0) Then
                                    sQuery = " UPDATE " & tableName & " SET "
                                    sQuery = sQuery & " gd_jrauto = " & jrR.Auto & ", "
                                    sQuery = sQuery & " gd_saup = '" & SqlText(jrR.Saup) & "', "
                                    sQuery = sQuery & " gd_weibgu = '" & SqlText(jrR.Weibgu) & "', "
                                    sQuery = sQuery & " gd_yuhyung = '" & SqlText(jrR.Yuhyung) & "', "
                                    sQuery = sQuery & " gd_jinchal = '" & SqlText(jrR.Jinchal) & "' "
                                    sQuery = sQuery & " WHERE gd_auto = '" & gdAuto & "' "
                                    sQuery = sQuery & " AND gd_chart = '" & SqlText(jrR.Chart) & "' "
                                    sQuery = sQuery & " AND gd_ymd = '" & SqlText(jrR.Ymd) & "' "
                                    My_EXECUTE(myCon, sQuery, WSREC.DBDir)
                                Else
                                    ' Merges the old row's flag into tempJupChk (tempOkChk below
                                    ' follows the same rule). Old "1" gives "1". Old "2" keeps a
                                    ' temp of "1" or "2" and otherwise gives "1". Any other old
                                    ' value turns a temp of "1" or "2" into "1" and leaves other
                                    ' temps as they are. So old "2" with temp "0" yields "1", and
                                    ' old "0" with temp "0" stays "0". The numeric 1 is stored as
                                    ' the string "1".
                                    Select Case Trim(gdJupChk)
                                        Case "1"
                                            tempJupChk = 1
                                        Case "2"
                                            Select Case Trim(tempJupChk)
                                                Case "1", "2"
                                                Case Else
                                                    tempJupChk = 1
                                            End Select
                                        Case Else
                                            Select Case Trim(tempJupChk)
                                                Case "1", "2"
                                                    tempJupChk = 1
                                            End Select
                                    End Select
                                    Select Case Trim(gdOkChk)
                                        Case "1"
                                            tempOkChk = 1
                                        Case "2"
                                            Select Case Trim(tempOkChk)
                                                Case "1", "2"
                                                Case Else
                                                    tempOkChk = 1
                                            End Select
                                        Case Else
                                            Select Case Trim(tempOkChk)
                                                Case "1", "2"
                                                    tempOkChk = 1
                                            End Select
                                    End Select

                                    ' The merged flags and the new visit fields go onto the
                                    ' new-side row tempGdAuto, not the old row.
                                    sQuery = " UPDATE " & tableName & " SET "
                                    sQuery = sQuery & " gd_jrauto = " & jrR.Auto & ", "
                                    sQuery = sQuery & " gd_saup = '" & SqlText(jrR.Saup) & "', "
                                    sQuery = sQuery & " gd_weibgu = '" & SqlText(jrR.Weibgu) & "', "
                                    sQuery = sQuery & " gd_yuhyung = '" & SqlText(jrR.Yuhyung) & "', "
                                    sQuery = sQuery & " gd_jinchal = '" & SqlText(jrR.Jinchal) & "', "
                                    sQuery = sQuery & " gd_jupchk = '" & tempJupChk & "', "
                                    sQuery = sQuery & " gd_okchk = '" & tempOkChk & "' "

                                    sQuery = sQuery & " WHERE gd_auto = " & tempGdAuto & " "
                                    sQuery = sQuery & " AND gd_chart = '" & SqlText(jrR.Chart) & "' "
                                    sQuery = sQuery & " AND gd_ymd = '" & SqlText(jrR.Ymd) & "' "
                                    My_EXECUTE(myCon, sQuery, WSREC.DBDir)

                                    ' Only charges already carrying the new jrR.Auto and whose
                                    ' ch_gubun equals this table's code are moved from the old
                                    ' group row to tempGdAuto.
                                    sQuery = " UPDATE " & _afterRecord.chTable & " SET "
                                    sQuery = sQuery & " ch_gdauto = " & tempGdAuto & " "
                                    sQuery = sQuery & " WHERE ch_gdauto = " & gdAuto & " "
                                    sQuery = sQuery & " AND ch_jrauto = '" & jrR.Auto & "' "
                                    sQuery = sQuery & " AND ch_chart = '" & SqlText(jrR.Chart) & "' "
                                    sQuery = sQuery & " AND ch_ymd = '" & SqlText(jrR.Ymd) & "' "
                                    sQuery = sQuery & " AND ch_gubun = '" & gdCode & "' "
                                    My_EXECUTE(myCon, sQuery, WSREC.DBDir)

                                    ' When the old row differs from the target, it gets gd_dc =
                                    ' '1' rather than being deleted. This also applies when gdAuto
                                    ' is 0.
                                    If gdAuto <> tempGdAuto Then
                                        sQuery = " UPDATE " & tableName & " SET "
                                        sQuery = sQuery & " gd_dc = '1' "
                                        sQuery = sQuery & " WHERE gd_auto = " & gdAuto & " "
                                        sQuery = sQuery & " AND gd_chart = '" & SqlText(jrR.Chart) & "' "
                                        sQuery = sQuery & " AND gd_ymd = '" & SqlText(jrR.Ymd) & "' "
                                        My_EXECUTE(myCon, sQuery, WSREC.DBDir)
                                    End If

                                End If
                            Next
                            jgTable.Dispose()
                            jgTable = Nothing
                        End If
                    End If
			End Select
		Next
		' Reached after every table, whether or not any rows matched.
		gdTableConv = True
	End Function
End Class
