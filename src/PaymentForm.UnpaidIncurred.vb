' Builds two report layouts on the payment form's ResultSheet from MySQL data. SumQuery writes
' per-room amount totals for each visit type, with a subtotal after each type and a grand total,
' to the second sheet. MsQuery_misu lists each unpaid receipt in a date range on the "미수발생일별"
' sheet. For each receipt it calls misuSunapSubList, which writes the later payments beneath it
' and returns their sum, and it adds day, month and overall total rows through MsSumDisplay. Both
' report routines poll SearchCancel, drive the Bar progress control, grow sheets in 1000-row
' blocks and trim them to the last used row at the end.
Option Explicit On

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports pelnodexModCommon
Imports MySql.Data.MySqlClient

Partial Public Class PaymentForm
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Aggregates the sn{SuYear} ledger by treatment room and visit type over StartYmd..EndYmd and
    ''' appends the results below existing content. The display lambda uses SumDisplay for a date
    ''' range and SumDisplayBigo when both dates are equal.
    ''' </summary>
    Private Sub SumQuery(ByVal SuYear As String, ByVal StartYmd As String, ByVal EndYmd As String, _
                         ByVal SMagam As String, ByVal EMagam As String, ByVal Yuhyung As String)

        Dim i As Integer
        Dim rs As DataTable
        Dim strQuery As String
        Dim iMaxrow As Integer

        Dim InJason As String = ""
        Dim JinArr() As String = Nothing
        Dim MyuArr() As String = Nothing
        Dim SuTemp As String = ""
        Dim OldYuhyung As String = ""

        Dim ComSrec As SumRecord = Nothing
        Dim SosoSrec As SumRecord = Nothing
        Dim TSrec As SumRecord = Nothing


        ' OldYuhyung is captured, not passed. It is empty when the first room of a type is shown
        ' and holds the current type for the later rooms and the subtotal.
        Dim DataDisplay = Sub(Key As String, Srec As SumRecord, isBackColor As Color)
                              If EndYmd <> StartYmd Then
                                  ModSn.SumDisplay(ResultSheet, SuYear, Key, Srec, StartYmd, EndYmd, OldYuhyung, isBackColor)
                              Else
                                  ModSn.SumDisplayBigo(ResultSheet, Key, Srec, isBackColor)
                              End If
                          End Sub

        Dim Pysical = Sub(ByRef JangRec As SumRecord, srec As SumRecord)
                          Call ModSn.PysicalSum(JangRec, srec)
                      End Sub

        ' A room counts as active if it started on or before EndYmd and either has no stop date or
        ' stops on or after EndYmd. Sorting by code ascending, then start date descending, puts
        ' each code's newest row first.
        strQuery = " SELECT doctor_code, doctor_myung FROM doctor "
        strQuery += " WHERE (( doctor_jungji = '' AND doctor_ymd <= '" & EscapeSql(EndYmd) & "' ) "
        strQuery += " OR ( doctor_jungji <> '' AND doctor_ymd <= '" & EscapeSql(EndYmd) & "' AND doctor_jungji >= '" & EscapeSql(EndYmd) & "' ))"
        strQuery += " ORDER BY doctor_code ASC, doctor_ymd DESC  "

        rs = modCommon.My_SELECT(modCommon.myCon, strQuery, WSREC.DBDir)
        ' Without at least one room there is nothing to group by, so the report stops after the
        ' message.
        If rs.Rows.Count = 0 Then
            modCommon.Msg("기타코드등록에서 진료실을 등록하세요.!!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        Dim i_row As Integer = 0
        For Each row As DataRow In rs.Rows
            ' Only the first row of each code run is kept. Because rows arrive sorted by code,
            ' duplicates are adjacent, and the kept name comes from the latest start date.
            If Trim(SuTemp) <> Trim(CStr(row("doctor_code") & "")) Then
                ReDim Preserve JinArr(i_row)
                ReDim Preserve MyuArr(i_row)
                JinArr(i_row) = Trim(CStr(row("doctor_code") & ""))
                MyuArr(i_row) = Trim(CStr(row("doctor_myung") & ""))
                SuTemp = Trim(CStr(row("doctor_code") & ""))
                i_row += 1
            End If
        Next

        rs.Dispose()
        rs = Nothing

        Dim deltaMonth = 0
        Dim month_cnt As Integer = 0

        ' "00" means all types and runs the outer loop for types 4 through 9, which is six passes.
        ' Any other value, such as "03", runs a single pass with i = 3.
        If Yuhyung = "00" Then
            month_cnt = 4
            deltaMonth = 9
        Else
            month_cnt = CInt(Yuhyung)
            deltaMonth = CInt(Yuhyung)
        End If

        With Me.ResultSheet.Sheets(1)
            Me.ResultSheet.Sheets(1).ColumnHeader.Cells(0, 0).Value = Set_Weibgu(Criteria.Weibgu)
            Me.ResultSheet.Sheets(1).ColumnHeader.Cells(0, 0).Font = New Font("돋움", 9, FontStyle.Bold)

            ' The header goes on the first empty row, so repeated calls stack their blocks one
            ' under another.
            iMaxrow = .GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1

            If .RowCount <= iMaxrow Then .RowCount += 1000

            .Cells(iMaxrow, 0).Value = " (" & Format(myVal(StartYmd), "0000년 00월 00일") & " ~ " & _
                                             Format(myVal(EndYmd), "0000년 00월 00일") & ")"
            .AddSpanCell(iMaxrow, 0, 1, .ColumnCount)
            .Cells(iMaxrow, 0).Font = New Font("돋움", 10, FontStyle.Bold)
            .Cells(iMaxrow, 0).BackColor = Color.Black
            .Cells(iMaxrow, 0).ForeColor = Color.White
            .Cells(iMaxrow, 0).HorizontalAlignment = CellHorizontalAlignment.Left
        End With

        For i = month_cnt To deltaMonth
            SosoSrec = Nothing
            OldYuhyung = ""
            ' Yuhyung is overwritten with the two-digit loop value, so the WHERE clause and the
            ' progress text use the current type, not the caller's "00".
            Yuhyung = Format(i, "00")
            Bar.Value = 0

            Dim Jin_i As Integer = 0
            For j As Integer = 0 To UBound(JinArr)
                If SearchCancel = True Then Exit Sub

                Dim NumVal = Function(Value As Object) As Double
                                 If IsDBNull(Value) Then
                                     Return 0
                                 End If
                                 Return CDbl(Value)
                             End Function

                ' Clears the previous room's amounts so a room with no matching rows is shown with
                ' the record's defaults.
                ComSrec = Nothing

                ' The room code is formatted to two digits to match the stored sn_jinchal values.
                Dim Jin As String = Format(myVal(JinArr(j)), "00")

                '차트별 접수실 동시 사용 추가
                Dim strWhere = " AND sn_weibgu = '" & EscapeSql(Criteria.Weibgu) & "' "
                strWhere += " AND sn_jinchal = '" & Jin & "' "
                strWhere += " AND sn_yuhyung =  '" & Yuhyung & "'  "
                strWhere += " AND sn_ymd >= '" & EscapeSql(StartYmd) & "' AND sn_ymd <= '" & EscapeSql(EndYmd) & "' "

                If SnChart <> "" Then strWhere &= "  AND  sn_chart = '" & EscapeSql(CStr(SnChart)) & "'  "


                If Criteria.Saup <> "00" Then
                    strWhere += " AND sn_saup = '" & EscapeSql(Criteria.Saup) & "' "
                End If

                ' In these setups the range is also bounded on sn_memoment by the date followed by
                ' the closing-time strings SMagam and EMagam.
                If UCase(WSREC.Local) = "M" Or UCase(WSREC.Setup173) = "Y" Then
                    strWhere += " AND  sn_memoment   >= '" & EscapeSql(StartYmd & SMagam) & "'   "
                    strWhere += " AND  sn_memoment <= '" & EscapeSql(EndYmd & EMagam) & "'   "
                End If


                strQuery = "  SELECT  sum(sn_chongkumak),  sum(sn_chungkumak ), sum(sn_boninkumak), sum(sn_bigupkumak),  "
                strQuery += "  sum(sn_cash+sn_kicash),  sum(sn_card+sn_kicard ), sum(sn_dckumak+sn_kidc ), sum(sn_misukumak + sn_kimisu), SUM( sn_cashyongkumak+ sn_kicashyong), "
                strQuery += "  sum(sn_drugmargin) ,  sum(sn_schong), sum(sn_jangkumak), sum(sn_etc1), SUM(sn_etc2), SUM(sn_bchung),  "
                strQuery += "  sum(sn_daebulkumak) ,  sum(sn_sanghankumak) "

                strQuery += " FROM  sn" & SuYear
                strQuery += " WHERE sn_etc6 <> '1' "


                ' Outpatient (Weibgu "1") reads sunapgu '2' rows and inpatient ("2") reads sunapgu
                ' '1' rows. Any other Weibgu adds no sunapgu filter.
                Select Case Criteria.Weibgu    '외래/입원구분
                    Case "1"
                        strQuery += " AND sn_sunapgu  = '2' "
                    Case "2"
                        strQuery += " AND sn_sunapgu  = '1' "
                End Select

                strQuery += strWhere
                rs = modCommon.My_SELECT(modCommon.myCon, strQuery, WSREC.DBDir)

                If rs.Rows.Count > 0 Then
                    With rs.Rows(0)
                        ' SUM returns NULL when no rows match, so the record is filled only if the
                        ' first total exists. NumVal still guards the other columns individually.
                        If IsDBNull(.Item(0)) = False Then
                            ComSrec.ChongKumak = NumVal(.Item(0))
                            ComSrec.ChungKumak = NumVal(.Item(1))
                            ComSrec.BoninKumak = NumVal(.Item(2))
                            ComSrec.BigupKumak = NumVal(.Item(3))
                            ComSrec.CashKumak = NumVal(.Item(4))
                            ComSrec.CardKumak = NumVal(.Item(5))
                            ComSrec.DcKumak = NumVal(.Item(6))
                            ComSrec.MisuKumak = NumVal(.Item(7))
                            ComSrec.CashYongKumak = NumVal(.Item(8))
                            ComSrec.DrugMargin = NumVal(.Item(9))
                            ComSrec.SchongKumak = NumVal(.Item(10))
                            ComSrec.JangKumak = NumVal(.Item(11))
                            ComSrec.JiwonKumak = NumVal(.Item(12))
                            ComSrec.PregKumak = NumVal(.Item(13))
                            ComSrec.BChungKumak = NumVal(.Item(14))
                            ' Two summed columns are folded into one field.
                            ComSrec.DaebulKumak = NumVal(.Item(15)) + NumVal(.Item(16))
                            ' Collected money is cash + card + cash-receipt amounts. KitaKumak is
                            ' whatever part of the patient share is not explained by collections,
                            ' discounts or unpaid amounts. For example, 50,000 share minus (30,000
                            ' collected + 5,000 discount + 10,000 unpaid) gives 5,000.
                            ComSrec.SunapGae = ComSrec.CashKumak + ComSrec.CardKumak + ComSrec.CashYongKumak
                            ComSrec.KitaKumak = ComSrec.BoninKumak - (ComSrec.SunapGae + ComSrec.DcKumak + ComSrec.MisuKumak)
                        End If
                    End With
                End If

                rs.Dispose()
                rs = Nothing

                ' Sunapgu '5' rows are summed separately into HbKumak, with the same room, type
                ' and date filters but without the sn_etc6 exclusion. IFNULL makes each sum 0 when
                ' nothing matches.
                strQuery = " SELECT IFNULL(SUM(sn_cash), 0) AS hbcash, IFNULL(SUM(sn_card), 0) AS hbcard, IFNULL(SUM(sn_cashyongkumak), 0) AS hbcashyong FROM sn" & SuYear
                strQuery += " WHERE sn_sunapgu  = '5' "
                strQuery += strWhere
                rs = modCommon.My_SELECT(modCommon.myCon, strQuery, WSREC.DBDir)

                If rs.Rows.Count > 0 Then
                    With rs.Rows(0)
                        ComSrec.HbKumak = NumVal(.Item("hbcash")) + NumVal(.Item("hbcard")) + NumVal(.Item("hbcashyong"))
                    End With
                End If

                rs.Dispose()
                rs = Nothing

                DataDisplay(JinArr(j) & " " & MyuArr(j), ComSrec, Color.Empty)
                ' Adds the room's figures into the current type's subtotal after the room row is
                ' shown.
                Pysical(SosoSrec, ComSrec)
                OldYuhyung = Yuhyung
                Bar.Visible = True
                Jin_i += 1
                ' Progress is the share of rooms done within the current type, so it restarts for
                ' each type. With 3 rooms it shows 33, 66, then 100.
                Bar.Value = CInt(Int(Jin_i / JinArr.Length * 100))
                Bar.Text = SuYear & "년도 (" & Set_Yuhyung(Format(i, "00")) & ") - " & Bar.Value & "%"
            Next

            DataDisplay("소    계 ", SosoSrec, Color.FromArgb(255, 255, 192))

            ' The subtotal then flows into the grand total shown after all types.
            Pysical(TSrec, SosoSrec)
        Next

        DataDisplay(InJason & "합    계", TSrec, Color.FromArgb(207, 253, 206))

        ' Drops the unused spare rows added in 1000-row blocks.
        ResultSheet.Sheets(1).RowCount = ResultSheet.Sheets(1).GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1

    End Sub

    ''' <summary>
    ''' Returns, through ByRef arguments, a receipt's unpaid amount (the largest), remaining amount
    ''' (the smallest) and latest payment date. It matches rows where the receipt is either the
    ''' originating one or the previous one. The outputs are reset first, so with no match the
    ''' caller gets 0, 0 and "".
    ''' </summary>
    Private Sub misu_rest_Return(ByVal Chart As String, _
                                 ByVal snAuto As Integer, _
                                 ByRef Misu As Double, _
                                 ByRef Rest As Double, _
                                 ByRef MaxSnYmd As String)

        Dim rs As DataTable
        Dim strQuery As String

        Misu = 0
        Rest = 0
        MaxSnYmd = ""

        strQuery = " SELECT IFNULL(max(ms_misukumak), 0) as misu, IFNULL(min(ms_restkumak), 0) as rest, max(ms_snymd) as snymd FROM misu"
        strQuery += " WHERE ms_chart = '" & EscapeSql(Chart) & "' "
        strQuery += " AND (ms_snauto = " & snAuto & " OR ms_prevauto = " & snAuto & ") "
        ' Grouping can yield several groups, but only the first returned row is read.
        strQuery += " GROUP BY ms_saup, ms_chart, ms_ymd, ms_jinchal, ms_yuhyung"

        rs = modCommon.My_SELECT(modCommon.myCon, strQuery, WSREC.DBDir)
        If rs.Rows.Count > 0 Then
            Misu = CDbl(rs.Rows(0)("misu"))
            Rest = CDbl(rs.Rows(0)("rest"))
            MaxSnYmd = Trim(CStr(rs.Rows(0)("snymd") & ""))
        End If

        rs.Dispose()
        rs = Nothing

    End Sub

    ''' <summary>
    ''' Lists unpaid receipts with ms_gubun '0' whose date falls between Fymd and Lymd. Each receipt
    ''' gets one row followed by its payment rows, and running totals are accumulated for day, month
    ''' and overall summary rows.
    ''' </summary>
    Public Sub MsQuery_misu(ByVal SuYear As String, _
                            ByVal Symd As String, _
                            ByVal Eymd As String, _
                            ByVal Fymd As String, _
                            ByVal Lymd As String, _
                            ByVal SMagam As String, _
                            ByVal EMagam As String, _
                            ByVal sChart As String, _
                            ByVal sYuhyung As String)

        Dim t1, t2, t3, t4, t5, t6, t7, t8, t9 As Double

        Dim Srec As ModSn.MisuRecord
        Dim strQuery As String

        Dim OldYmd As String = ""
        Dim Sunap As String = "0"

        ' Sunap "0" means every patient, "1" means only patients still admitted and "2" means only
        ' discharged patients. It applies only to Weibgu "1".
        If optJae.Checked = True Then
            Sunap = "1"
        ElseIf optTe.Checked = True Then
            Sunap = "2"
        End If


        strQuery = " SELECT ms_saup, ms_chart, ms_suname, ms_jinchal, ms_yuhyung, ms_weibgu, ms_misukumak, ms_ymd, ms_snauto "

        If Trim(Criteria.Weibgu) = "1" Then
            ' For these rows, the subquery picks the latest admission that began by ms_fymd and
            ' that is either open or ended on or after ms_fymd. It returns that admission's
            ' discharge date, or '' when there is none.
            strQuery += ", IFNULL(( SELECT it_teymd FROM it WHERE it_chart = ms_chart AND it_ibymd <= ms_fymd AND ( it_teymd = '' OR (it_teymd <> '' AND it_teymd >= ms_fymd)) ORDER BY it_ibymd DESC LIMIT 1), '') ms_teymd "
        End If

        strQuery += " From misu 
                WHERE ms_ymd >= @Fymd
                AND ms_ymd <= @Lymd
                AND ms_weibgu = @Weibgu
                AND ms_gubun = '0' "

        ' With optSaup checked, the business filter applies only for a positive business code.
        ' Otherwise the rows are limited to the rooms in Criteria.JinArr.
        If optSaup.Checked = True Then
            If Val(Criteria.Saup) > 0 Then
                strQuery += " AND ms_saup = @Saup "
            End If
        Else
            strQuery += String.Format(" AND ms_jinchal IN ('{0}') ", Join(Criteria.JinArr, "','"))
        End If

        If Trim(sChart) <> "" Then
            strQuery += " AND ms_chart = @sChart "
        End If

        ' A blank type or "00" means all types.
        If Trim(sYuhyung) <> "" And Trim(sYuhyung) <> "00" Then
            strQuery += " AND ms_Yuhyung = @sYuhyung  "
        End If

        ' Grouping by ms_snauto gives one row per originating receipt.
        strQuery += " GROUP BY ms_snauto "

        If Trim(Criteria.Weibgu) = "1" Then
            Select Case Trim(Sunap)
                Case "1" '재원환자
                    strQuery += " HAVING ms_teymd = '' "
                Case "2" '퇴원환자
                    strQuery += " HAVING ms_teymd <> '' "
            End Select
        End If

        strQuery += " ORDER BY ms_ymd , ms_chart "

        ' The anonymous object supplies @Fymd, @Lymd, @Weibgu, @Saup, @sChart and @sYuhyung.
        ' Weibgu and Saup take their names from the Criteria members.
        Dim MisuList As List(Of pelnodexModels.Cs2002.Misu) = DpQuery(Of pelnodexModels.Cs2002.Misu)(modCommon.myCon,
           strQuery, CType(New With {Fymd, Lymd, Criteria.Weibgu, Criteria.Saup, sChart, sYuhyung}, Object), "cs2002")


        Dim sppSheet = Me.ResultSheet.Sheets("미수발생일별")

        Dim i As Integer = 0

        For Each mrec In MisuList
            ' Pumping messages lets the UI repaint and lets a cancel click set SearchCancel
            ' between receipts.
            Application.DoEvents()
            If SearchCancel = True Then Exit Sub

            Srec.Saup = Trim(mrec.Saup)
            Srec.Chart = Trim(mrec.Chart)
            Srec.Suname = Trim(mrec.Suname)

            If Trim(Srec.Suname) = "" Then Srec.Suname = SunameSeek(Srec.Chart)

            Srec.Jinchal = Trim(mrec.Jinchal)
            Srec.Yuhyung = Trim(mrec.Yuhyung)
            Srec.Weibgu = Trim(mrec.Weibgu)
            Srec.MisuKumak = mrec.Misukumak
            Srec.Ymd = Trim(mrec.Ymd)
            Srec.SnAuto = CInt(mrec.Snauto)

            strQuery = $"SELECT sn_number FROM sn{SuYear} WHERE sn_auto = @SnAuto "
            ConvenientLib.Utils.DapperUtil.FormatSql(strQuery, CType(New With {.SnAuto = Srec.SnAuto}, Object))

            Dim rsStr = modCommon.DpQueryFirst(Of String)(modCommon.myCon, strQuery,
                        CType(New With {.SnAuto = Srec.SnAuto}, Object), "cs2002")

            If Not String.IsNullOrWhiteSpace(rsStr) Then
                Srec.snNumber = rsStr
            End If

            ' The next free row lies after any payment rows the previous receipt wrote, so
            ' receipts never overlap.
            Dim iMaxrow As Integer = sppSheet.GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1

            If sppSheet.RowCount <= iMaxrow Then sppSheet.RowCount += 1000

            ' The date is written only on the first receipt of each date, which visually groups
            ' the rows.
            If Trim(OldYmd) <> Trim(Srec.Ymd) Then
                sppSheet.Cells(iMaxrow, sppSheet.Columns("미수발생일").Index).Value = Format(myVal(Srec.Ymd), "0000-00-00")
                OldYmd = Trim(Srec.Ymd)
            End If

            ' Payments start on this same row and continue downward. The returned total includes
            ' discounts.
            Dim SunapSum = misuSunapSubList(iMaxrow, Srec.Chart, Srec.Ymd, Srec.SnAuto)
            Dim Rest = Srec.MisuKumak - SunapSum

            ' A payment total larger than the unpaid amount shows as 0 remaining rather than a
            ' negative value.
            If Rest < 0 Then Rest = 0

            ' The whole record is kept in the row's first cell Tag for later use by the form.
            sppSheet.Cells(iMaxrow, 0).Tag = Srec

            sppSheet.Cells(iMaxrow, sppSheet.Columns("차트번호").Index).Value = Srec.Chart
            sppSheet.Cells(iMaxrow, sppSheet.Columns("수진자명").Index).Value = Srec.Suname
            sppSheet.Cells(iMaxrow, sppSheet.Columns("유형").Index).Value = Srec.Yuhyung
            sppSheet.Cells(iMaxrow, sppSheet.Columns("미수금").Index).Value = Format(Srec.MisuKumak, "#,##0")
            ' "#,###" renders zero as an empty cell, whereas the unpaid amount uses "#,##0" and
            ' shows 0.
            sppSheet.Cells(iMaxrow, sppSheet.Columns("미수수납금").Index).Value = Format(SunapSum, "#,###")
            sppSheet.Cells(iMaxrow, sppSheet.Columns("현미수금").Index).Value = Format(Rest, "#,###")
            sppSheet.Cells(iMaxrow, sppSheet.Columns("사업").Index).Value = Srec.Saup

            ' Three identical running sums feed three levels: t1/t4/t7 for day rows, t2/t5/t8 for
            ' month rows and t3/t6/t9 for the final total.
            t1 += Srec.MisuKumak
            t2 += Srec.MisuKumak
            t3 += Srec.MisuKumak
            t4 += SunapSum
            t5 += SunapSum
            t6 += SunapSum
            t7 += Rest
            t8 += Rest
            t9 += Rest

            ' ChongR is form-level, so these totals also include amounts from earlier calls.
            ChongR.MisuKumak += Srec.MisuKumak
            ChongR.MisuCount += 1

            ' Day and month rows are emitted only when listing all charts. Since rows are ordered
            ' by date, a day row follows the last receipt of a date. A month row is added too when
            ' the next receipt's first six characters (year and month) differ.
            If sChart = "" Then
                If i = MisuList.Count - 1 Then
                    MsSumDisplay("d", t1, 2, Nothing, t4, t7)
                    MsSumDisplay("m", t2, 2, Nothing, t5, t8)
                Else
                    Dim v_newymd = MisuList(i + 1).Ymd
                    If v_newymd <> Srec.Ymd Then
                        MsSumDisplay("d", t1, 2, Nothing, t4, t7)
                        If Strings.Left(v_newymd, 6) <> Strings.Left(Srec.Ymd, 6) Then
                            MsSumDisplay("m", t2, 2, Nothing, t5, t8)
                        End If
                    End If
                End If
            End If

            Bar.Visible = True
            i += 1
            ' Progress is receipts done out of MisuList.Count. The loop is not entered for an
            ' empty list, so there is no division by zero.
            Bar.Value = CInt(Int(i / MisuList.Count * 100))
            Bar.Text = SuYear & "년도 (발생일별) - " & Bar.Value & "%"

        Next

        ' The overall total row is written even when no receipt was found.
        MsSumDisplay("t", t3, 2, Nothing, t6, t9)

        sppSheet.RowCount = sppSheet.GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1

    End Sub

    ''' <summary>
    ''' Writes each payment linked to a receipt through ms_prevauto, for the same chart and origin
    ''' date, in payment-date order. It returns the summed amounts. With no payments it writes
    ''' nothing and returns 0.
    ''' </summary>
    Private Function misuSunapSubList(ByVal row As Integer, _
                                      ByVal chart As String, _
                                      ByVal msymd As String, _
                                      ByVal msAuto As Double) As Double

        Dim sppSheet = Me.ResultSheet.Sheets("미수발생일별")
        ' Stepping back one row means the first payment lands on the caller's receipt row and
        ' later ones on the rows below.
        row = row - 1
        Dim misuSist As Double
        Dim strQuery = "
SELECT ms_snymd, ms_cash, ms_cashyong, ms_card, ms_dckumak FROM misu 
WHERE ms_chart = @Chart 
AND ms_ymd = @Msymd
AND ms_prevauto = @MsAuto 
ORDER BY ms_snymd ASC "

        ' The anonymous members chart, msymd and msAuto supply @Chart, @Msymd and @MsAuto.
        Dim misuList As List(Of pelnodexModels.Cs2002.Misu) = DpQuery(Of pelnodexModels.Cs2002.Misu)(modCommon.myCon,
                    strQuery, CType(New With {chart, msymd, msAuto}, Object), "cs2002")

        For Each msrec In misuList

            row += 1

            ' A payment counts cash, cash-receipt, card and discount. For example, 10,000 + 0 +
            ' 5,000 + 1,000 gives 16,000.
            Dim sisu = msrec.Cash + msrec.Cashyong + msrec.Card + msrec.Dckumak

            misuSist += sisu
            If sppSheet.RowCount <= row Then sppSheet.RowCount += 1000

            sppSheet.Cells(row, sppSheet.Columns("미수수납일").Index).Value = sFormat(msrec.Snymd, "0000-00-00")
            sppSheet.Cells(row, sppSheet.Columns("수납금액").Index).Value = Format(sisu, "#,###")
            sppSheet.Cells(row, sppSheet.Columns("현금").Index).Value = Format(msrec.Cash, "#,###")
            sppSheet.Cells(row, sppSheet.Columns("현금영수증").Index).Value = Format(msrec.Cashyong, "#,###")
            sppSheet.Cells(row, sppSheet.Columns("카드").Index).Value = Format(msrec.Card, "#,###")
            sppSheet.Cells(row, sppSheet.Columns("할인금액").Index).Value = Format(msrec.Dckumak, "#,###")

        Next

        Return misuSist

    End Function

    ''' <summary>
    ''' Appending "" turns Nothing into an empty string before escaping, so values can be placed
    ''' inside single-quoted SQL literals.
    ''' </summary>
    Private Shared Function EscapeSql(ByVal Value As String) As String
        Return MySqlHelper.EscapeString(Value & "")
    End Function

End Class
