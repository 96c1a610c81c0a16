' Builds a monthly inpatient census for the chosen month, the month before and the same month a
' year earlier, optionally limited to one ward, and writes the results to spread sheets for
' viewing, printing and Excel export. ibwonCountStart loads the bed table bs and the bed-history
' table bsh once and passes them to ibwonMonthCount for each month. That function reads the stays
' overlapping the month from it and clips each stay to the month. Through icsRecortSetting and
' icsCountFromDate, it adds one day's counts per patient per day into a per-day array and a
' running total. Rates and per-day averages are derived only after all stays have been summed. The
' checkbox chk퇴원일수포함 decides whether a discharge day also counts as an in-care day.
Imports pelnodexModCommon
Imports pelnodexModComSpread

Partial Public Class FrmItTeList
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Holds the counts for one day, or a month's totals or per-day averages of them. The bed rates
    ''' are percentages of bedCount.
    ''' </summary>
    Private Structure ibwonCountSubRecord
        Dim Ymd As String
        Dim Week As String
        Dim bedCount As Double
        Dim IbCount As Double
        Dim teCount As Double
        Dim teNormalCount As Double
        Dim teDeathCount As Double
        Dim inCount As Double
        Dim bedWorkPer As Double
        Dim bedRotationPer As Double
        Sub Initialize()
            Ymd = ""
            Week = ""
            bedCount = 0
            IbCount = 0
            teCount = 0
            teNormalCount = 0
            teDeathCount = 0
            inCount = 0
            bedWorkPer = 0
            bedRotationPer = 0
        End Sub
    End Structure

    ''' <summary>
    ''' Holds one month's census. The summary fields are copied or derived from ticsR and icsR after
    ''' every stay has been added.
    ''' </summary>
    Private Structure ibwonCountRecord
        Dim Ym As String
        Dim Days As Integer

        Dim prevInCount As Double   '------ 전월이월
        Dim ibCount As Double       '------ 입원
        Dim teCount As Double       '------ 퇴원
        Dim teNormalCount As Double '------ 퇴원
        Dim teDeathCount As Double  '------ 사망
        Dim personCount As Double   '------ 계
        Dim lastInCount As Double   '------ 차월이월
        Dim inCount As Double
        Dim bedCount As Double
        Dim bedWorkPer As Double
        Dim bedRotationPer As Double
        Dim plusMinusPer As Double
        ''' <summary>
        ''' Running totals over every counted day. Its bedCount is the month's bed-days and its
        ''' inCount the month's patient-days.
        ''' </summary>
        Dim ticsR As ibwonCountSubRecord
        ''' <summary>
        ''' Per-day averages, computed from ticsR divided by Days.
        ''' </summary>
        Dim picsR As ibwonCountSubRecord
        ''' <summary>
        ''' Indexed by day of month 1 to Days. Element 0 is initialized but not filled by the code
        ''' here.
        ''' </summary>
        Dim icsR() As ibwonCountSubRecord

        Sub Initialize()
            Ym = ""
            Days = 0

            prevInCount = 0
            ibCount = 0
            teCount = 0
            teNormalCount = 0
            teDeathCount = 0
            personCount = 0
            lastInCount = 0 '------ 차월이월
            inCount = 0
            bedCount = 0
            bedWorkPer = 0
            bedRotationPer = 0
            plusMinusPer = 0
            ticsR.Initialize()
            picsR.Initialize()

            icsR = Nothing
            ' After icsR is set to Nothing, ReDim Preserve simply allocates 32 elements (0 to 31),
            ' enough for any day number.
            ReDim Preserve icsR(31)
            Dim ii As Integer = 0
            Do While ii <= 31
                Call icsR(ii).Initialize()
                ii += 1
            Loop
        End Sub
    End Structure

    ''' <summary>
    ''' Symd and Eymd hold the stay clipped to the counted month as yyyyMMdd strings. This lets
    ''' icsRecortSetting compare days as plain strings.
    ''' </summary>
    Private Structure chartTermRecord
        Dim Chart As String
        Dim FIbymd As String
        Dim Ibymd As String
        Dim Teymd As String
        Dim teTime As String
        Dim teGubun As String
        Dim teResult As String
        Dim ibGubun As String
        Dim Symd As String
        Dim Eymd As String
        Sub Initialize()
            Chart = ""
            FIbymd = ""
            Ibymd = ""
            Teymd = ""
            teTime = ""
            teGubun = ""
            teResult = ""
            ibGubun = ""
            Symd = ""
            Eymd = ""
        End Sub
    End Structure

    ''' <summary>
    ''' Each column holds different figures by row. For example, the 재원 column carries person count,
    ''' carry-over, patient-days, average beds and occupancy in rows T1 to T5. addChar picks the
    ''' column set for the current, previous or year-ago month.
    ''' </summary>
    Private Sub spreadTotalDisplay(ByVal sprObj As FarPoint.Win.Spread.FpSpread, ByVal oicR As ibwonCountRecord, Optional ByVal nSheet As Integer = 0, Optional ByVal addChar As String = "")
        With sprObj.Sheets(nSheet)
            .Cells(.Rows("T1").Index, .Columns("일반" & addChar).Index).Value = Format(oicR.prevInCount, "#,###0")
            .Cells(.Rows("T2").Index, .Columns("일반" & addChar).Index).Value = Format(oicR.ibCount, "#,###0")
            .Cells(.Rows("T3").Index, .Columns("일반" & addChar).Index).Value = Format(oicR.teCount, "#,###0")
            .Cells(.Rows("T4").Index, .Columns("일반" & addChar).Index).Value = Format(oicR.teNormalCount, "#,###0")
            .Cells(.Rows("T5").Index, .Columns("일반" & addChar).Index).Value = Format(oicR.teDeathCount, "#,###0")

            .Cells(.Rows("T1").Index, .Columns("재원" & addChar).Index).Value = Format(oicR.personCount, "#,###0")
            .Cells(.Rows("T2").Index, .Columns("재원" & addChar).Index).Value = Format(oicR.lastInCount, "#,###0")
            .Cells(.Rows("T3").Index, .Columns("재원" & addChar).Index).Value = Format(oicR.inCount, "#,###0")
            .Cells(.Rows("T4").Index, .Columns("재원" & addChar).Index).Value = Format(oicR.bedCount, "#,###0")
            .Cells(.Rows("T5").Index, .Columns("재원" & addChar).Index).Value = Format(oicR.bedWorkPer, "#,###0.0#")

            .Cells(.Rows("T5").Index, .Columns("가동율(%)" & addChar).Index).Value = Format(oicR.bedRotationPer, "#,###0.0#")
        End With
    End Sub

    ''' <summary>
    ''' With disKind 0 the day number (characters 7 and 8 of yyyyMMdd) is written. disKind 2 formats
    ''' every count with decimals, for averages. disKind 1 leaves the two rate columns untouched.
    ''' </summary>
    Private Sub spreadDisplay(ByVal sprObj As FarPoint.Win.Spread.FpSpread, ByVal Row As Integer, ByVal oicsR As ibwonCountSubRecord, Optional ByVal disKind As Integer = 0, Optional ByVal nSheet As Integer = 0, Optional ByVal addChar As String = "")
        With sprObj.Sheets(nSheet)
            If disKind = 0 Then
                .Cells(Row, .Columns("일자" & addChar).Index).Value = Mid(oicsR.Ymd, 7, 2)
            End If
            .Cells(Row, .Columns("병상수" & addChar).Index).Value = Format(oicsR.bedCount, If(disKind = 2, "#,##0.0#", "#,###0"))
            .Cells(Row, .Columns("입원" & addChar).Index).Value = Format(oicsR.IbCount, If(disKind = 2, "#,##0.0#", "#,###0"))
            .Cells(Row, .Columns("일반" & addChar).Index).Value = Format(oicsR.teNormalCount, If(disKind = 2, "#,##0.0#", "#,###0"))
            .Cells(Row, .Columns("사망" & addChar).Index).Value = Format(oicsR.teDeathCount, If(disKind = 2, "#,##0.0#", "#,###0"))
            .Cells(Row, .Columns("계" & addChar).Index).Value = Format(oicsR.teCount, If(disKind = 2, "#,##0.0#", "#,###0"))
            .Cells(Row, .Columns("재원" & addChar).Index).Value = Format(oicsR.inCount, If(disKind = 2, "#,##0.0#", "#,###0"))
            If disKind <> 1 Then
                .Cells(Row, .Columns("가동율(%)" & addChar).Index).Value = Format(oicsR.bedWorkPer, "#,##0.0#")
                .Cells(Row, .Columns("회전율(%)" & addChar).Index).Value = Format(oicsR.bedRotationPer, "#,##0.0#")
            End If
        End With
    End Sub

    Private Sub ibwonCountClear()
        Call spreadClear(sprCust)
        Call spreadClear(sprPrev)
        Call spreadClear(sprYear)
    End Sub

    ''' <summary>
    ''' Loads the whole bs table once so that bedCountSeek can filter it in memory for every day of
    ''' three months. Setting the composite key throws if loaded rows share the same start date,
    ''' ward and room.
    ''' </summary>
    Private Function bsDataSetSetting() As DataSet
        Dim bsDs As New DataSet

        Dim bsDT As DataTable = Nothing
        Dim Sql As String = " SELECT * FROM bs "
        bsDT = My_SELECT(myCon, Sql, WSREC.DBDir)
        bsDT.TableName = "bs"
        bsDT.PrimaryKey = New DataColumn() {bsDT.Columns("bs_symd"), bsDT.Columns("bs_dong"), bsDT.Columns("bs_sil")}
        bsDs.Tables.Add(bsDT)

        bsDataSetSetting = bsDs
    End Function

    ''' <summary>
    ''' Loads the whole bed-history table once, keyed by chart, admission date, history date and
    ''' bsh_auto, for the repeated lookups in bshWardCheck.
    ''' </summary>
    Private Function bshDataSetSetting() As DataSet
        Dim bshDs As New DataSet

        Dim bshDT As DataTable = Nothing
        Dim Sql As String = " SELECT * FROM bsh "
        bshDT = My_SELECT(myCon, Sql, WSREC.DBDir)
        bshDT.TableName = "bsh"
        bshDT.PrimaryKey = New DataColumn() {bshDT.Columns("bsh_chart"), bshDT.Columns("bsh_ibymd"), bshDT.Columns("bsh_ymd"), bshDT.Columns("bsh_auto")}
        bshDs.Tables.Add(bshDT)

        bshDataSetSetting = bshDs
    End Function

    Private Function ibwonCountStart() As Boolean
        Dim Ym As String = Format(dtpYm.Value, "yyyyMMdd")
        Dim thisYm As String = Strings.Left(Ym, 6)
        ' The yyyyMMdd number is reshaped to "yyyy-MM-dd" so DateAdd can parse it. For example,
        ' 20240315 gives 202402 here and 202303 on the next line.
        Dim prevMonthYm As String = Format(DateAdd("m", -1, Format(Val(Ym), "0000-00-00")), "yyyyMM")
        Dim prevYearYm As String = Format(DateAdd("yyyy", -1, Format(Val(Ym), "0000-00-00")), "yyyyMM")

        Dim jh As New ibwonCountRecord
        jh.Initialize()

        Dim prevIbRec As New ibwonCountRecord
        prevIbRec.Initialize()

        Dim yearIbRec As New ibwonCountRecord
        yearIbRec.Initialize()

        Dim bsDs As DataSet = bsDataSetSetting()
        Dim bshDs As DataSet = bshDataSetSetting()
        ' The ward code is the first three characters of the combo text. An empty code turns off
        ' every ward filter below.
        Dim Ward As String = Strings.Left(cmbWard.Text, 3)

        Call ibwonCountClear()

        ' All three months share the same loaded tables, so the database is read for bs and bsh
        ' only once per run.
        jh = ibwonMonthCount(thisYm, bsDs, bshDs, Ward)
        prevIbRec = ibwonMonthCount(prevMonthYm, bsDs, bshDs, Ward)
        yearIbRec = ibwonMonthCount(prevYearYm, bsDs, bshDs, Ward)

        ' Gives the percentage change of the current month's patient-days against the compared
        ' month, with 0 when the compared month has none. For example, 620 against 600 gives
        ' (620-600)/600*100 = 3.33 after rounding.
        Dim changePercent = Function(ibRec As ibwonCountRecord) If(ibRec.ticsR.inCount = 0, 0D, CDec((jh.ticsR.inCount - ibRec.ticsR.inCount) / ibRec.ticsR.inCount * 100))

        prevIbRec.plusMinusPer = RoundD(CDbl(changePercent(prevIbRec)), 2, False, "")
        yearIbRec.plusMinusPer = RoundD(CDbl(changePercent(yearIbRec)), 2, False, "")

        Call countDisplay(sprCust, jh, 0)
        Call countDisplay(sprPrev, prevIbRec, 1)
        Call countDisplay(sprYear, yearIbRec, 2)

        Call printDisplay(sprPrint, jh)
        Call excelDisplay(sprPrint, jh, lblCustTitle.Text, "")
        Call excelDisplay(sprPrint, prevIbRec, lblPrevTitle.Text, "P")
        Call excelDisplay(sprPrint, yearIbRec, lblYearTitle.Text, "Y")

        ibwonCountStart = True
    End Function

    ''' <summary>
    ''' Sums bs_bed over every bs row whose bs_symd to bs_eymd period includes the given day, within
    ''' the ward when one is given. It returns 0 when no row matches.
    ''' </summary>
    Private Function bedCountSeek(ByVal bsDS As DataSet, ByVal Ymd As String, Optional ByVal Ward As String = "") As Integer
        Dim bsDT As DataTable = bsDS.Tables("bs")
        Dim Sql As String

        bedCountSeek = 0
        Sql = " bs_symd <= '" & Ymd & "' "
        Sql = Sql & " AND bs_eymd >= '" & Ymd & "' "
        If Trim(Ward) <> "" Then
            Sql = Sql & " AND bs_dong = '" & Ward & "' "
        End If
        Dim bsRows() As DataRow = bsDT.Select(Sql, "")

        If bsRows.Count = 0 Then
            bedCountSeek = 0
        Else
            Dim ii As Integer
            For ii = 0 To bsRows.Count - 1
                bedCountSeek += bsRows(ii)("bs_bed")
            Next
        End If

        bsDT.Dispose()
        bsDT = Nothing
    End Function

    ''' <summary>
    ''' Returns an initialized record, with Days 0 and empty Ym, when no stay overlaps the month. In
    ''' that case every later division is skipped.
    ''' </summary>
    Private Function ibwonMonthCount(ByVal Ym As String, ByVal bsDs As DataSet, ByVal bshDs As DataSet, Optional ByVal Ward As String = "") As ibwonCountRecord
        Dim jh As New ibwonCountRecord
        Dim ymdRecord As New chartTermRecord
        jh.Initialize()

        Dim dt As DataTable = Nothing
        ' Keeps stays admitted in or before the month and either still open (empty discharge date)
        ' or discharged in or after the month. That is, every stay that overlaps the month.
        Dim Sql As String = String.Format(" SELECT * FROM it 
                 WHERE LEFT(it_ibymd, 6) <= '{0}' 
                 AND ( it_teymd = '' OR ( it_teymd <> '' AND LEFT(it_teymd, 6) >= '{1}' ) ) ", Ym, Ym)

        dt = My_SELECT(myCon, Sql, WSREC.DBDir)
        If dt.Rows.Count < 1 Then
            dt.Dispose()
            dt = Nothing
            ibwonMonthCount = jh
            Exit Function
        End If

        jh.Ym = Ym
        jh.Days = NalsuGaesan2(CInt(Val(Strings.Left(Ym, 4))), CInt(Val(Mid(Ym, 5, 2))))

        Dim ii As Integer
        ' Bed-days are collected day by day before any stay is counted. icsRecordJoin never
        ' touches bedCount, so these values survive the counting loop.
        For ii = 1 To jh.Days
            jh.icsR(ii).Ymd = jh.Ym & Format(ii, "00")
            jh.icsR(ii).bedCount = bedCountSeek(bsDs, jh.icsR(ii).Ymd, Ward)
            jh.ticsR.bedCount += jh.icsR(ii).bedCount
        Next

        Dim dRw As DataRow
        For Each dRw In dt.Rows
            ymdRecord.Initialize()
            ymdRecord.Chart = Trim(dRw("it_chart") & "")
            ymdRecord.FIbymd = Trim(dRw("it_fymd") & "")
            ymdRecord.Ibymd = Trim(dRw("it_ibymd") & "")
            ymdRecord.Teymd = Trim(dRw("it_teymd") & "")
            ymdRecord.teTime = Trim(dRw("it_tetime") & "")
            ymdRecord.teGubun = Trim(dRw("it_gubun") & "")
            ymdRecord.teResult = Trim(dRw("it_etc15") & "")
            ymdRecord.ibGubun = Trim(dRw("it_etc10") & "")

            ymdRecord.Symd = ymdRecord.Ibymd
            ' A stay begun before the month starts counting on day 01. For example, admission
            ' 20240220 counted for 202403 gets Symd 20240301.
            If Strings.Left(ymdRecord.Ibymd, 6) < Trim(Ym) Then
                ymdRecord.Symd = Ym & "01"
            End If
            ymdRecord.Eymd = ymdRecord.Teymd
            ' An open stay, or one discharged after the month, runs to the last day. Days is
            ' appended as is, so 202402 with 29 days gives 20240229.
            If Trim(ymdRecord.Eymd) = "" Or Strings.Left(ymdRecord.Eymd, 6) > Trim(Ym) Then
                ymdRecord.Eymd = Ym & jh.Days
            End If
            Call icsRecortSetting(jh, ymdRecord, bshDs, Ward)
        Next

        dt.Dispose()
        dt = Nothing

        ' Daily rates can only be computed after every stay has been added to that day's counts.
        For ii = 1 To jh.Days
            With jh.icsR(ii)
                .bedWorkPer = RoundD(jh.icsR(ii).inCount / jh.icsR(ii).bedCount * 100, 2, False, "")
                .bedRotationPer = RoundD(jh.icsR(ii).IbCount / jh.icsR(ii).bedCount * 100, 2, False, "")
            End With
        Next

        With jh.picsR
            .bedCount = RoundD(jh.ticsR.bedCount / jh.Days, 2, False, "")
            .IbCount = RoundD(jh.ticsR.IbCount / jh.Days, 2, False, "")
            .teNormalCount = RoundD(jh.ticsR.teNormalCount / jh.Days, 2, False, "")
            .teDeathCount = RoundD(jh.ticsR.teDeathCount / jh.Days, 2, False, "")
            .teCount = RoundD(jh.ticsR.teCount / jh.Days, 2, False, "")
            .inCount = RoundD(jh.ticsR.inCount / jh.Days, 2, False, "")
            ' Monthly occupancy uses total patient-days over total bed-days, not the average of
            ' daily rates. For example, 620 / 930 * 100 = 66.67.
            .bedWorkPer = RoundD(jh.ticsR.inCount / jh.ticsR.bedCount * 100, 2, False, "")
            .bedRotationPer = RoundD(jh.ticsR.IbCount / jh.ticsR.bedCount * 100, 2, False, "")
        End With

        ' Patients carried over from the last month are day 1's in-care count less day 1's
        ' admissions plus day 1's discharges when those are not already in the in-care count,
        ' e.g. 40 - 3 + 2 = 39.
        jh.prevInCount = jh.icsR(1).inCount - jh.icsR(1).IbCount + If(chk퇴원일수포함.Checked, 0.0, jh.icsR(1).teCount)
        jh.ibCount = jh.ticsR.IbCount
        jh.teCount = jh.ticsR.teCount
        jh.teNormalCount = jh.ticsR.teNormalCount
        jh.teDeathCount = jh.ticsR.teDeathCount
        ' The next-month carry-over is simply the in-care count on the month's last day.
        jh.lastInCount = jh.icsR(jh.Days).inCount
        jh.inCount = jh.ticsR.inCount
        jh.bedCount = RoundD(jh.ticsR.bedCount / jh.Days, 0, False, "")
        jh.bedWorkPer = RoundD(jh.ticsR.inCount / jh.ticsR.bedCount * 100, 2, False, "")
        jh.bedRotationPer = RoundD(jh.ticsR.IbCount / jh.ticsR.bedCount * 100, 2, False, "")

        ibwonMonthCount = jh
    End Function

    ''' <summary>
    ''' Returns True only when the patient's latest bed-history entry for this admission on or
    ''' before the day has a bsh_bscode whose first three characters match the ward. A patient with
    ''' no such entry is treated as outside the ward.
    ''' </summary>
    Private Function bshWardCheck(ByVal bshDs As DataSet, ByVal Chart As String, ByVal Ibymd As String, ByVal Ymd As String, ByVal Ward As String) As Boolean
        Dim bshDt As DataTable = bshDs.Tables("bsh")
        Dim Sql As String = " bsh_chart = '" & Chart & "' 
                AND bsh_ibymd = '" & Ibymd & "'
                AND bsh_ymd <= '" & Ymd & "' "
        ' Sorting by bsh_ymd descending makes element 0 the assignment in effect on that day.
        Dim bshRows() As DataRow = bshDt.Select(Sql, " bsh_ymd DESC ")
        If bshRows.Count = 0 Then
            bshWardCheck = False
        Else
            bshWardCheck = (Strings.Left(Trim(bshRows(0)("bsh_bscode") & ""), 3) = Strings.Left(Ward, 3))
        End If
        bshDt.Dispose()
        bshDt = Nothing
    End Function

    ''' <summary>
    ''' Adds one stay's daily counts into oicR, which is passed ByRef so the caller's record
    ''' collects every stay. The ward is checked per day, so a patient moved between wards is
    ''' counted only on the days spent in the selected ward.
    ''' </summary>
    Private Sub icsRecortSetting(ByRef oicR As ibwonCountRecord, ByVal octR As chartTermRecord, ByVal bshDs As DataSet, Optional ByVal Ward As String = "")
        Dim Ymd As String
        Dim nIbwonCheck As Boolean = False
        Dim ii As Integer

        Dim icsR As New ibwonCountSubRecord

        For ii = 1 To oicR.Days
            Ymd = oicR.Ym & Format(ii, "00")
            If Trim(Ward) = "" OrElse bshWardCheck(bshDs, octR.Chart, octR.Ibymd, Ymd, Ward) Then
                ' yyyyMMdd strings compare in date order, so this keeps only the days inside the
                ' clipped stay.
                If Trim(Ymd) >= Trim(octR.Symd) AndAlso Trim(Ymd) <= Trim(octR.Eymd) Then
                    nIbwonCheck = True
                    icsR = icsCountFromDate(Ymd, octR)
                    oicR.icsR(ii) = icsRecordJoin(oicR.icsR(ii), icsR)
                    oicR.ticsR = icsRecordJoin(oicR.ticsR, icsR)
                End If
            End If
        Next
        ' Counts each stay once, and only when at least one day of it fell in the month and ward.
        If nIbwonCheck = True Then
            oicR.personCount += 1
        End If
    End Sub

    ''' <summary>
    ''' Adds only the patient counts. The base record's Ymd, bedCount and rates are kept, which is
    ''' why day and total bed figures stay intact.
    ''' </summary>
    Private Function icsRecordJoin(ByVal oicsR As ibwonCountSubRecord, ByVal nicsR As ibwonCountSubRecord) As ibwonCountSubRecord
        oicsR.IbCount += nicsR.IbCount
        oicsR.teCount += nicsR.teCount
        oicsR.teNormalCount += nicsR.teNormalCount
        oicsR.teDeathCount += nicsR.teDeathCount
        oicsR.inCount += nicsR.inCount
        icsRecordJoin = oicsR
    End Function

    Private Function icsCountFromDate(ByVal Ymd As String, ByVal octR As chartTermRecord) As ibwonCountSubRecord
        Dim icsR As New ibwonCountSubRecord
        Dim wGubun As String

        icsR.Initialize()

        ' And binds tighter than Or here. A day counts as an admission either when it is the
        ' admission date with ibGubun "1", or when it is the first admission date with ibGubun not
        ' "2". An admission day is also an in-care day.
        If Trim(octR.Ibymd) = Trim(Ymd) And Trim(octR.ibGubun) = "1" Or Trim(octR.FIbymd) = Trim(octR.Ibymd) And Trim(octR.Ibymd) = Trim(Ymd) And Trim(octR.ibGubun) <> "2" Then
            icsR.IbCount = 1
            icsR.inCount = 1
        ElseIf Trim(octR.Teymd) = Trim(Ymd) And Trim(octR.teGubun) = "2" And Trim(octR.teTime) <> "" Then
            wGubun = Trim(octR.teResult)
            Select Case wGubun
                Case "4"    '-- 사망
                    icsR.teDeathCount = 1
                Case Else   '-- 일반
                    icsR.teNormalCount = 1
            End Select
            icsR.teCount = 1
            ' When checked, the discharge day is also a patient-day. The prevInCount formula then
            ' omits the day-1 discharges, which are already inside inCount.
            If chk퇴원일수포함.Checked = True Then
                icsR.inCount = 1
            End If
        Else
            icsR.inCount = 1
        End If

        icsCountFromDate = icsR
    End Function

    Private Sub printStat()
        ' The approval-line setting is read as one "|"-separated string and spread over the header
        ' row H1.
        Dim result As String = clsBaseList.Seeks("출력", "결재란", "bl_myung")

        With sprPrint.Sheets(0)
            If Trim(result) <> "" Then
                Dim fields() As String = Split(result, "|")
                ' Forces exactly five entries, so a setting with fewer parts leaves the rest as
                ' Nothing instead of failing on the index, and extra parts are dropped.
                ReDim Preserve fields(4)
                .Cells(.Rows("H1").Index, .Columns("결재1").Index).Value = fields(0)
                .Cells(.Rows("H1").Index, .Columns("계").Index).Value = fields(1)
                .Cells(.Rows("H1").Index, .Columns("결재3").Index).Value = fields(2)
                .Cells(.Rows("H1").Index, .Columns("결재4").Index).Value = fields(3)
                .Cells(.Rows("H1").Index, .Columns("가동율(%)").Index).Value = fields(4)
            End If
        End With

        With sprPrint.Sheets(0).PrintInfo
            .Orientation = FarPoint.Win.Spread.PrintOrientation.Portrait
            .UseMax = True
            .ShowBorder = False
            .Margin.Left = 70
            .Margin.Top = 100
            .PrintType = FarPoint.Win.Spread.PrintType.All
            .UseSmartPrint = True
        End With
        sprPrint.PrintSheet(0)
    End Sub

    Private Sub saveExcelStat()
        ' Sheet 0 is hidden while SaveExcel runs and shown again afterwards. The export timestamp
        ' is written into sheet 1's H1 row first.
        sprPrint.Sheets(0).Visible = False
        With sprPrint.Sheets(1)
            .Cells(.Rows("H1").Index, .Columns("입원").Index).Value = Format(Now, "yyyy년 MM월 dd일 HH시 mm분 ss초")
        End With
        Call SaveExcel("입퇴원환자 통계", sprPrint, False)
        sprPrint.Sheets(0).Visible = True
    End Sub

    ''' <summary>
    ''' The ward list is reloaded through bsLoad each time the list is opened.
    ''' </summary>
    Private Sub cmbWard_DropDown(sender As Object, e As EventArgs) Handles cmbWard.DropDown
        Call bsLoad(cmbWard)
    End Sub

End Class
