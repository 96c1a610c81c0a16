' Builds per-day counts of records over a yyyyMMdd date range, split by Yuhyung into slots 4, 5,
' 7, 8 and a catch-all slot 9, plus a TotalCount. GetDateCountDict first loads four DataSets once
' through TempDataQuery: ich rows joined with it, bsh history, monthly jr tables and bs rows. It
' then walks each day from symd to eymd and calls DateCount_ds, which filters the ich rows in
' memory and classifies each one using lookups in the other three sets. Each day's DateCountRecord
' is stored under its date string and also added into a running total returned through tDcR.
Imports pelnodexCalculateStructure
Imports pelnodexCalculateStructure.modMain
Imports pelnodexCalculateStructure.modYuhyung
Imports pelnodexCalculateStructure.clsCalculateStructure
Imports pelnodexCalculateStructure.clsCalculateStructure.clsYuhyungSub
Imports pelnodexModCommon.modCommon
Imports pelnodexVarSetup.clsVarSetup
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports ConvenientLib.Convert
Imports ConvenientLib.Error
Imports ConvenientLib.Math
Imports ConvenientLib.DateConverter
Imports ConvenientLib.Numeric
Imports pelnodexVarSetup
Imports pelnodexModels

Public Class YoyangCountManager

    ''' <summary>
    ''' Each loader leaves its target as passed in when its query throws or returns no rows, so the
    ''' consumers below must accept empty, table-less DataSets.
    ''' </summary>
    Private Shared Sub TempDataQuery(Saup As String, Symd As String, Eymd As String, ByRef tdSich As DataSet, ByRef tdSjr As DataSet, ByRef tdSbsh As DataSet, ByRef tdSbs As DataSet)
        TempDataICH(Saup, Symd, Eymd, tdSich)
        TempDataBSH(Symd, Eymd, tdSbsh)
        TempDataJr(Saup, Symd, Eymd, tdSjr)
        TempDataBS(Symd, Eymd, tdSbs)
    End Sub

    ''' <summary>
    ''' Returns bsh_bscode from the newest bsh row for this chart and ibymd whose bsh_ymd is on or
    ''' before Ymd. For example, with rows dated D1 &lt; D2 and Ymd between them, D1's code is
    ''' returned. Plain string comparison works because the dates are fixed-width yyyyMMdd. No match
    ''' or a filter error gives an empty string.
    ''' </summary>
    Private Shared Function bsCodeSeek_Ds(dS As DataSet, Chart As String, Ibymd As String, Ymd As String) As String
        If dS Is Nothing OrElse dS.Tables.Count = 0 Then Return ""
        Dim srcD As DataTable = dS.Tables(0)
        If srcD Is Nothing Then Return ""

        Try
            Dim drs() As DataRow = srcD.Select(" bsh_chart = '" & Chart & "' AND bsh_ibymd = '" & Ibymd & "' " &
               " AND bsh_ymd <= '" & Ymd & "' ", " bsh_ymd DESC")
            If drs.Length = 0 Then Return ""
            Return drs(0)("bsh_bscode").ToString
        Catch ex As Exception
            Return ""
        End Try
    End Function


    ''' <summary>
    ''' Splits bsCode into bs_dong (first 3 characters) and bs_sil (the next 4, from position 4), so
    ''' "ABC1234" gives "ABC" and "1234". It then takes the newest bs row whose symd..eymd period
    ''' covers Ymd. The result is True only when that row has bs_yewe "2" and bs_etc2 not "1". No
    ''' match, any other value or a filter error gives False.
    ''' </summary>
    Private Shared Function bsCheck_Ds(dS As DataSet, bsCode As String, Ymd As String) As Boolean
        If dS Is Nothing OrElse dS.Tables.Count = 0 Then Return False
        Dim srcD As DataTable = dS.Tables(0)
        If srcD Is Nothing Then Return False

        Try
            Dim drs() As DataRow = srcD.Select(" bs_dong = '" & Left(bsCode, 3) & "' AND bs_sil = '" & Mid(bsCode, 4, 4) & "' AND bs_symd <= '" & Ymd & "' " &
               " AND bs_eymd >= '" & Ymd & "' ", " bs_symd DESC")
            If drs.Length = 0 Then Return False
            If Trim(drs(0)("bs_yewe") & "") = "2" Then
                If Trim(drs(0)("bs_etc2") & "") = "1" Then Return False
                Return True
            End If
            Return False
        Catch ex As Exception
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Loads ich rows joined to their it row that overlap Symd..Eymd: the row started on or before
    ''' Eymd and is either open (empty ch_endymd) or ends on or after Symd, with ch_jabo below '1'.
    ''' Saup "00" adds no ch_saup filter. Rows are ordered by chart, then ibymd.
    ''' </summary>
    Private Shared Sub TempDataICH(Saup As String, Symd As String, Eymd As String, ByRef tdsICh As DataSet)
        Dim strSql As String = ""
        Dim tds As DataSet

        Try
            strSql = " SELECT it_fymd, it_np, it_etc10, it_etc11, ich.* FROM it, ich "
            strSql &= " WHERE it_auto  = ch_itauto "
            strSql &= " AND ch_startymd <= '" & Eymd & "' "
            strSql &= " AND (( ch_endymd <> '' AND ch_endymd >= '" & Symd & "' ) "
            strSql &= " OR ( ch_endymd = '' )) "
            strSql &= " AND ch_jabo < '1' "
            If Trim(Saup) <> "00" Then
                strSql &= " AND ch_saup = '" & Saup & "' "
            End If
            strSql &= " ORDER BY ch_chart ASC, ch_ibymd ASC "
            tds = My_SELECT_dS(myCon, strSql, WSREC.DBDir, "src")
        Catch ex As Exception
            ErrLog2(strSql, True) : Exit Sub
        End Try
        ' Only a non-empty result replaces tdsICh, so DateCount_ds's Tables.Count check covers the
        ' no-row case.
        If tds.Tables(0).Rows.Count = 0 Then tds = Nothing : Exit Sub
        tdsICh = tds
        tds = Nothing
    End Sub

    ''' <summary>
    ''' Keeps every bsh row up to Eymd with no lower bound, so bsCodeSeek_Ds can still find a code
    ''' set before Symd that is in force during the range. Only it rows admitted by Eymd and not
    ''' ended before Symd are included.
    ''' </summary>
    Private Shared Sub TempDataBSH(Symd As String, Eymd As String, ByRef tdSbsh As DataSet)
        Dim Sql As String = ""
        Dim sDs As DataSet

        Try
            Sql = " SELECT bsh_itauto, bsh_chart, bsh_ibymd, bsh_ymd, bsh_bscode, bsh_jinchal FROM it, bsh "
            Sql &= " WHERE it_auto = bsh_itauto "
            Sql &= " AND it_ibymd <= '" & Eymd & "' and ( it_teymd = '' OR ( it_teymd <> '' AND it_teymd >= '" & Symd & "' )) "
            Sql &= " AND bsh_ymd <= '" & Eymd & "' "
            Sql &= " GROUP BY bsh_chart, bsh_ibymd, bsh_ymd "
            Sql &= " ORDER BY bsh_chart ASC, bsh_ibymd ASC, bsh_ymd ASC "
            sDs = My_SELECT_dS(myCon, Sql, WSREC.DBDir, "src")
        Catch ex As Exception
            ErrLog2(Sql, True) : Exit Sub
        End Try
        If sDs.Tables(0).Rows.Count = 0 Then sDs = Nothing : Exit Sub
        tdSbsh = sDs
        ' The GROUP BY makes each chart/ibymd/ymd triple unique, so this key can be set without
        ' duplicate rows.
        tdSbsh.Tables(0).PrimaryKey = New DataColumn() {tdSbsh.Tables(0).Columns("bsh_chart"), tdSbsh.Tables(0).Columns("bsh_ibymd"),
           tdSbsh.Tables(0).Columns("bsh_ymd")}
        sDs = Nothing
    End Sub

    Private Shared Sub TempDataJr(Saup As String, Symd As String, Eymd As String, ByRef tdsJR As DataSet)
        Dim strSql As String = ""

        ' Saup "00" is read from the "01" entry. That entry's kSetup11 flag in WKSREC chooses
        ' MisDir or JinryoDir as the folder, suffixed with Saup.
        If Saup = "00" Then Saup = "01"

        Dim tbName As String
        Dim Dt As DataTable
        Dim idbDir As String

        If WKSREC(CInt(Saup)).kSetup11 = "Y" Then
            idbDir = WSREC.MisDir & Saup
        Else
            idbDir = WSREC.JinryoDir & Saup
        End If

        ' Bounds are yyyyMMdd strings reformatted to yyyy-MM-dd so IsDate can check them; if
        ' either is invalid, nothing is loaded. The loop visits every month from Symd's month
        ' through Eymd's, so a range from March to May queries jr tables for March, April and May
        ' when they exist.
        If IsDate(Format(Val(Symd), "0000-00-00")) AndAlso IsDate(Format(Val(Eymd), "0000-00-00")) Then
            Dim startDate As Date = Format(Val(Symd), "0000-00-00")
            Dim endDate As Date = Format(Val(Eymd), "0000-00-00")
            Do
                tbName = "jr" & Format(startDate, "yyyyMM")

                If TableExists(idbDir, tbName) = True Then
                    Try
                        ' Each month table is filtered to the whole Symd..Eymd range, the given
                        ' Saup, jr_weibgu '1' and jr_dc other than '1'.
                        strSql = " SELECT  jr_ymd, jr_chart, jr_yuhyung,  jr_chojae FROM " & tbName & " "
                        strSql &= " WHERE jr_saup = '" & Saup & "' "
                        strSql &= " AND jr_weibgu = '1' "
                        strSql &= " AND jr_ymd >= '" & Symd & "' "
                        strSql &= " AND jr_ymd <= '" & Eymd & "' "
                        strSql &= " AND jr_dc <> '1' "
                        Dt = My_SELECT(myCon, strSql, idbDir)
                    Catch ex As Exception
                        ' A failed query stops the month walk; tables already added stay in tdsJR.
                        ErrLog2(strSql, True) : Exit Do
                    End Try
                    If Dt.Rows.Count <> 0 Then
                        ' The table is stored under its jrYYYYMM name, so ChojaeCheck_ds can find
                        ' a day's table as "jr" plus that day's first six characters.
                        Dt.TableName = tbName
                        tdsJR.Tables.Add(Dt)
                        Dt.Dispose() : Dt = Nothing
                    End If
                End If
                ' Comparing yyyyMM strings rather than full dates keeps Eymd's month in the walk
                ' even when Symd's day of month is later than Eymd's.
                startDate = startDate.AddMonths(1)
            Loop While Format(startDate, "yyyyMM") <= Format(endDate, "yyyyMM")
        End If
    End Sub

    ''' <summary>
    ''' Loads bs rows whose bs_symd..bs_eymd period overlaps the range, keyed by dong, sil, symd and
    ''' eymd for bsCheck_Ds.
    ''' </summary>
    Private Shared Sub TempDataBS(Symd As String, Eymd As String, ByRef tdSbs As DataSet)
        Dim Sql As String = ""
        Dim sDs As DataSet

        Try
            Sql = " SELECT * FROM bs "
            Sql &= " WHERE bs_symd <= '" & Eymd & "' "
            Sql &= " AND bs_eymd >= '" & Symd & "' "
            Sql &= " ORDER BY bs_dong ASC, bs_sil ASC, bs_symd ASC "
            sDs = My_SELECT_dS(myCon, Sql, WSREC.DBDir, "src")
        Catch ex As Exception
            ErrLog2(Sql, True) : Exit Sub
        End Try
        If sDs.Tables(0).Rows.Count = 0 Then sDs = Nothing : Exit Sub
        tdSbs = sDs
        tdSbs.Tables(0).PrimaryKey = New DataColumn() {tdSbs.Tables(0).Columns("bs_dong"), tdSbs.Tables(0).Columns("bs_sil"),
           tdSbs.Tables(0).Columns("bs_symd"), tdSbs.Tables(0).Columns("bs_eymd")}
        sDs = Nothing
    End Sub

    ''' <summary>
    ''' Finds the first row in that day's month table with the same jr_ymd, chart and Yuhyung, and
    ''' returns its jr_chojae. It returns an empty string when the month table or the row is absent.
    ''' </summary>
    Private Shared Function ChojaeCheck_ds(ds As DataSet, Saup As String, Chart As String, Yuhyung As String, Ymd As String,
                                           Optional Chojae As String = "") As String
        If ds Is Nothing OrElse ds.Tables.Count = 0 Then Return ""
        Dim srcD As DataTable

        srcD = ds.Tables("jr" & Left(Ymd, 6))
        If srcD Is Nothing Then Return ""

        Dim drs() As DataRow

        Try
            drs = srcD.Select(" jr_ymd = '" & Ymd & "' AND jr_chart = '" & Chart & "' " &
                    " AND jr_yuhyung = '" & Yuhyung & "' ")
        Catch ex As Exception
            Return False
        End Try
        If drs.Length = 0 Then Return ""
        Return drs(0)("jr_chojae").ToString
    End Function

    ''' <summary>
    ''' Counts one day. Each call replaces the RowFilter on the shared ich DefaultView, so the view
    ''' reflects only the most recent Ymd between calls.
    ''' </summary>
    Private Shared Function DateCount_ds(sSaup As String, Ymd As String, dsIch As DataSet, dsJr As DataSet,
              ByRef dsBsh As DataSet, ByRef dsBs As DataSet) As DateCountRecord

        If dsIch Is Nothing OrElse dsIch.Tables.Count = 0 Then Return Nothing

        Dim strSql As String
        Dim DRec As DateCountRecord
        Dim Saup As String
        Dim Chart As String
        Dim Yuhyung As String
        Dim Gubun As String
        Dim ibYmd As String
        Dim teYmd As String
        Dim dcTime As String
        Dim Kwamok As String
        Dim icTugu As String
        Dim itTugu As String
        Dim itfYmd As String
        Dim Bscode As String
        Dim Ibymd_bshymd As Boolean
        Dim Noon_bshymd As Boolean
        Dim Tdymd_ibymd As Boolean
        Dim Jinchal_el As Boolean
        Dim icuGubun As String
        Dim yukyGubun As String
        Dim tdSich As DataTable

        Dim dvIch As DataView
        Dim myStr As String
        Dim kbsCode As Boolean
        Dim muYuhyung As Double
        Dim ekwamok As Boolean

        Dim iCnt As Integer

        strSql = ""

        DateCount_ds = Nothing
        DRec = New DateCountRecord
        itTugu = ""
        tdSich = dsIch.Tables(0)
        dvIch = tdSich.DefaultView
        Bscode = ""
        kbsCode = False
        yukyGubun = ""
        DRec.Clear()
        Try
            ' The same active-on-a-date rule as TempDataICH, narrowed to the single day Ymd.
            myStr = "ch_startymd <='" & Ymd & "' AND ((ch_endymd<> '' AND ch_endymd >='" & Ymd & "') OR (ch_endymd ='')) " &
                    " and ch_jabo < '1' "

            If Trim(sSaup) <> "00" Then
                myStr &= " AND ch_saup = '" & sSaup & "' "
            End If
            dvIch.RowFilter = myStr

        Catch ex As Exception
            ErrLog2(strSql, True)
        End Try
        If tdSich.Rows.Count < 0 Then Exit Function

        For Each drv As DataRowView In dvIch
            ' Lets the window's message queue run between rows so that long ranges do not freeze
            ' the UI.
            Call Application.DoEvents()
            Saup = Trim(drv("ch_saup").ToString & "")
            Chart = Trim(drv("ch_chart").ToString & "")
            Yuhyung = Trim(drv("ch_yuhyung").ToString & "")
            Gubun = Trim(drv("ch_gubun").ToString & "")
            ibYmd = Trim(drv("ch_ibymd").ToString & "")
            teYmd = Trim(drv("ch_endymd").ToString & "")
            dcTime = Trim(drv("ch_tetime").ToString & "")
            Kwamok = Trim(drv("ch_kwamok").ToString & "")
            icTugu = Trim(drv("ch_etc4").ToString & "")
            itfYmd = Trim(drv("it_fymd").ToString)
            icuGubun = Trim(drv("it_np").ToString)
            itTugu = Trim(drv("it_etc10").ToString)
            yukyGubun = Trim(drv("it_etc11").ToString & "")
            ' Bscode is the bsh code in force on Ymd for this chart and admission, or empty.
            Bscode = bsCodeSeek_Ds(dsBsh, Chart, ibYmd, Ymd)
            Ibymd_bshymd = False
            Noon_bshymd = False
            Tdymd_ibymd = False
            ekwamok = False
            Jinchal_el = False
            kbsCode = False
            ' This is a string comparison. When ch_kwamok is "80" or above, ekwamok is set, which
            ' bypasses the ch_etc4 "9" skip and the chojae and bs checks below.
            If Trim(Kwamok) >= "80" Then
                ekwamok = True
            End If

            ' Only the first matching branch applies. A row counted as admitted on Ymd can
            ' therefore not also be marked as ending on Ymd. Ending needs ch_endymd = Ymd,
            ' ch_gubun "2" and a non-empty ch_tetime.
            If Trim(ibYmd) = Trim(Ymd) And Trim(itTugu) = "1" Then
                Ibymd_bshymd = True
            ElseIf Trim(itfYmd) = Trim(ibYmd) And Trim(ibYmd) = Trim(Ymd) And Trim(itTugu) <> "2" Then
                Ibymd_bshymd = True
            ElseIf Trim(teYmd) = Trim(Ymd) And Trim(Gubun) = "2" And Trim(dcTime) <> "" Then
                Tdymd_ibymd = True
            End If

            If Not ekwamok And Trim(icTugu) = "9" Then Continue For

            Dim tChojae As String = ChojaeCheck_ds(dsJr, Saup, Chart, Yuhyung, Ymd, "")
            ' A jr_chojae of "3" or "4" sets Jinchal_el. A bs code that passes bsCheck_Ds sets
            ' kbsCode. Either one routes the row to the icu counters below.
            If Not ekwamok And Trim(icTugu) <> "9" And (tChojae = "3" Or tChojae = "4") Then Jinchal_el = True
            If Not ekwamok And Trim(icTugu) <> "9" And Trim(Bscode) <> "" Then kbsCode = bsCheck_Ds(dsBs, Bscode, Ymd)

            ' A jr_chojae of "A" (either case) sets Noon_bshymd, which also exempts the row from
            ' the two skips that follow.
            If Not ekwamok And tChojae.ToUpper = "A" Then Noon_bshymd = True

            ' Drops rows whose first day, admission day and end day are all equal with gubun "2"
            ' and it_etc11 not "1". Also drops rows with it_np "2" or "3".
            If Not Noon_bshymd And Trim(itfYmd) = Trim(ibYmd) And Trim(ibYmd) = Trim(teYmd) And
                Trim(Gubun) = "2" And Trim(yukyGubun) <> "1" Then Continue For
            If Not Noon_bshymd And (Trim(icuGubun) = "2" Or Trim(icuGubun) = "3") Then Continue For

            ' Yuhyung 4, 5, 7 or 8 selects its own slot. Any other value, including empty (Val
            ' gives 0), goes to slot 9. For example, "07" gives slot 7 and "6" gives slot 9.
            muYuhyung = Val(Yuhyung)
            If muYuhyung = 4 OrElse muYuhyung = 5 OrElse muYuhyung = 7 OrElse muYuhyung = 8 Then
                iCnt = CInt(Val(Yuhyung))
            Else
                iCnt = 9
            End If

            ' An icu row adds to icuCount. It also adds to ibICUCount if admitted on Ymd;
            ' otherwise it adds to prevCount, plus teICUCount if ending on Ymd. A chojae "A" row
            ' adds to noonCount and prevCount. Any other row adds to teCount and prevCount when
            ' ending, to ibCount alone when admitted, and to prevCount otherwise. Each row updates
            ' its slot and TotalCount in the same way.
            If Jinchal_el Or kbsCode Then
                If Ibymd_bshymd Then
                    DRec.YuhyungCounts(iCnt).ibICUCount += 1
                    DRec.TotalCount.ibICUCount += 1
                Else
                    If Tdymd_ibymd Then
                        DRec.YuhyungCounts(iCnt).teICUCount += 1
                        DRec.TotalCount.teICUCount += 1
                    End If
                    DRec.YuhyungCounts(iCnt).prevCount += 1
                    DRec.TotalCount.prevCount += 1
                End If
                DRec.YuhyungCounts(iCnt).icuCount += 1
                DRec.TotalCount.icuCount += 1
            ElseIf Noon_bshymd Then

                DRec.YuhyungCounts(iCnt).noonCount += 1
                DRec.YuhyungCounts(iCnt).prevCount += 1
                DRec.TotalCount.noonCount += 1
                DRec.TotalCount.prevCount += 1
            Else
                If Tdymd_ibymd Then
                    DRec.YuhyungCounts(iCnt).teCount += 1
                    DRec.YuhyungCounts(iCnt).prevCount += 1
                    DRec.TotalCount.teCount += 1
                    DRec.TotalCount.prevCount += 1
                ElseIf Ibymd_bshymd Then
                    DRec.YuhyungCounts(iCnt).ibCount += 1
                    DRec.TotalCount.ibCount += 1
                Else
                    DRec.YuhyungCounts(iCnt).prevCount += 1
                    DRec.TotalCount.prevCount += 1
                End If
            End If
        Next

        ' Each slot's curCount is prev + (ib − te) − icu when the day's TotalCount ib exceeds
        ' TotalCount te, and prev − icu otherwise. The same total-based choice applies to every
        ' slot. Example: slot prev 10, ib 2, te 1, icu 3 with totals ib 5 > te 4 gives 10 + 1 − 3
        ' = 8. With totals ib 4 and te 4 it gives 10 − 3 = 7.
        For iCnt = 4 To 9
            If DRec.TotalCount.ibCount > DRec.TotalCount.teCount Then
                DRec.YuhyungCounts(iCnt).curCount = DRec.YuhyungCounts(iCnt).prevCount +
                (DRec.YuhyungCounts(iCnt).ibCount - DRec.YuhyungCounts(iCnt).teCount) -
                    DRec.YuhyungCounts(iCnt).icuCount
            Else
                DRec.YuhyungCounts(iCnt).curCount = DRec.YuhyungCounts(iCnt).prevCount - DRec.YuhyungCounts(iCnt).icuCount
            End If
        Next
        ' The same rule applies to the total: prev 30, ib 5, te 4, icu 6 gives 30 + 1 − 6 = 25.
        If DRec.TotalCount.ibCount > DRec.TotalCount.teCount Then
            DRec.TotalCount.curCount = DRec.TotalCount.prevCount +
                        (DRec.TotalCount.ibCount - DRec.TotalCount.teCount) - DRec.TotalCount.icuCount
        Else
            DRec.TotalCount.curCount = DRec.TotalCount.prevCount - DRec.TotalCount.icuCount
        End If
        Return DRec
    End Function

    ''' <summary>
    ''' Overload for callers that need neither the day count nor the summed record.
    ''' </summary>
    Public Shared Function GetDateCountDict(saup As String, symd As String, eymd As String) As Dictionary(Of String, DateCountRecord)
        Dim inSaup As String = saup
        Dim inSymd As String = symd
        Dim inEymd As String = eymd
        Dim rCntInternal As Integer = 0
        Dim tDcRInternal As DateCountRecord = New DateCountRecord
        GetDateCountDict = GetDateCountDict(inSaup, inSymd, inEymd, rCntInternal, tDcRInternal)
    End Function

    Public Shared Function GetDateCountDict(saup As String, symd As String, eymd As String, ByRef rCnt As Integer, ByRef tDcR As DateCountRecord) As Dictionary(Of String, DateCountRecord)
        Dim strDate As String
        Dim sCnt As Integer
        Dim tdsIch As New DataSet
        Dim tdsJr As New DataSet
        Dim tdSbsh As New DataSet
        Dim tdSbs As New DataSet
        Dim dateDict As New Dictionary(Of String, DateCountRecord)
        Dim dcnt As Long = 0


        ' rCnt is the inclusive number of calendar days, so bounds three days apart give 4. tDcR
        ' is cleared here and then collects the field-by-field sum of every kept daily record,
        ' including curCount.
        rCnt = DateDiff("d", Dtrim(symd), Dtrim(eymd)) + 1
        tDcR.Clear()

        ' All data for the range is loaded once here; each day afterwards only filters these
        ' in-memory sets.
        TempDataQuery(saup, symd, eymd, tdsIch, tdsJr, tdSbsh, tdSbs)

        strDate = symd
        ' strDate moves forward one day at a time in yyyyMMdd form. The string comparison matches
        ' date order because both bounds share that fixed width, and each dictionary key is a
        ' distinct day.
        Do While Trim(strDate) <= Trim(eymd)
            Call Application.DoEvents()
            dcnt += 1
            Dim dcR As DateCountRecord = DateCount_ds(saup, strDate, tdsIch, tdsJr, tdSbsh, tdSbs)
            ' A day whose record has no YuhyungCounts array is left out of both the dictionary and
            ' the totals.
            If dcR.YuhyungCounts IsNot Nothing Then
                For sCnt = 4 To 9
                    tDcR.YuhyungCounts(sCnt).prevCount += dcR.YuhyungCounts(sCnt).prevCount
                    tDcR.YuhyungCounts(sCnt).ibCount += dcR.YuhyungCounts(sCnt).ibCount
                    tDcR.YuhyungCounts(sCnt).teCount += dcR.YuhyungCounts(sCnt).teCount
                    tDcR.YuhyungCounts(sCnt).noonCount += dcR.YuhyungCounts(sCnt).noonCount
                    tDcR.YuhyungCounts(sCnt).icuCount += dcR.YuhyungCounts(sCnt).icuCount
                    tDcR.YuhyungCounts(sCnt).ibICUCount += dcR.YuhyungCounts(sCnt).ibICUCount
                    tDcR.YuhyungCounts(sCnt).teICUCount += dcR.YuhyungCounts(sCnt).teICUCount
                    tDcR.YuhyungCounts(sCnt).curCount += dcR.YuhyungCounts(sCnt).curCount
                Next
                tDcR.TotalCount.prevCount += dcR.TotalCount.prevCount
                tDcR.TotalCount.ibCount += dcR.TotalCount.ibCount
                tDcR.TotalCount.teCount += dcR.TotalCount.teCount
                tDcR.TotalCount.noonCount += dcR.TotalCount.noonCount
                tDcR.TotalCount.icuCount += dcR.TotalCount.icuCount
                tDcR.TotalCount.ibICUCount += dcR.TotalCount.ibICUCount
                tDcR.TotalCount.teICUCount += dcR.TotalCount.teICUCount
                tDcR.TotalCount.curCount += dcR.TotalCount.curCount
                dateDict.Add(strDate, dcR)
            End If
            strDate = Format(DateAdd("d", 1, Dtrim(strDate)), "yyyyMMdd")
        Loop

        Return dateDict

    End Function
End Class
