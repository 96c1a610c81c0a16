' Builds three hospital census grids for a chosen period: patients staying during it, patients
' admitted within it, and patients discharged by its end. The filter is either a business code or
' a clinic code, plus an optional ward range. It selects admissions joined to patient-contact
' data, then narrows each one by its latest ward history and its insurance-change rows. Each
' surviving insurance period is written to the staying grid and, depending on its dates, to the
' admission and discharge grids, with per-type counters kept in form fields. Per-sheet totals and
' an overall sum are computed after the loop.
Option Strict Off
Option Explicit On

Imports pelnodexCalculateStructure.CalculateStructure
Imports pelnodexModCommon
Imports pelnodexControls

Imports VB = Microsoft.VisualBasic
Imports FarPoint.Win.Spread


Partial Public Class FrmItTeList
    Inherits DevComponents.DotNetBar.OfficeForm


    ''' <summary>
    ''' Returns False when input validation fails, the admission query throws, or no admissions
    ''' match. Otherwise it returns True after filling all three sheets, even if every patient was
    ''' filtered out.
    ''' </summary>
    Private Function IbwonList() As Boolean


        Dim strSQL As String = ""
        Dim RecordSet As DataTable = Nothing
        Dim strChSQL As String = ""
        Dim ChRecordSet As DataTable = Nothing

        ' The name is built from "iilist" plus COMNAME and passed to TmpTableCreate before any
        ' querying; nothing else here reads it.
        Dim TmpTable As String

        ' Independent write cursors: nRow for StayingSheet, TRow for DischargeSheet and CRow for
        ' AdmissionSheet. Each starts at zero and advances only when its own sheet receives a row.
        Dim nRow As Integer
        Dim TRow As Integer
        Dim CRow As Integer
        Dim mySangTae As String
        Dim ReIbYmd As String
        ' The ReIbwonIl result of the last insurance row actually written for the current patient.
        ' It is reset per patient so the first row of each patient is always eligible.
        Dim PrevReIbYmd As String

        Dim IpSaup As String
        Dim IpJinryo As String

        Dim strChart As String
        Dim strIbYmd As String
        Dim strTeYmd As String
        Dim strSname As String
        Dim strChojae As String
        Dim strJinchal As String
        Dim strBscode As String
        Dim strBonin As String
        Dim strSex As String
        Dim strBirthday As String
        Dim strAge As String
        Dim strJaizinFirst As String
        Dim strJaizinSecond As String
        Dim strJaizinThird As String
        Dim strJaizinFourth As String
        Dim strJaizinFifth As String

        Dim VanwonIl As Single


        Dim ChStartYmd As String
        Dim ChEndYmd As String
        Dim ChYuhyung As String
        Dim ChSaupNo As String
        Dim ChKihoRate As String = ""
        Dim ChKihoName As String = ""
        Dim strJongbl As String
        Dim SBs As String
        Dim EBs As String
        Dim PrePegEndYmd As String
        Dim NowPegYmd As String

        Dim Han As Single
        Dim keep As Single


        ' Flags for whether the admission date (SDone) and the discharge date (TDone) fall inside
        ' the period. Together they pick the row colour of the staying grid.
        Dim SDone As Boolean
        Dim TDone As Boolean

        Dim strInJaPrintYn As String = ""

        ' The radio button decides which filter is active; the inactive one is set to "00", which
        ' every later check treats as "no filter".
        If optSaup.Checked = True Then
            IpSaup = Strings.Left(cmbGubun.Text, 2)
            IpJinryo = "00"
            If Trim(IpSaup) = "" Then
                Msg("사업자를 선택해주세요.!!!", MessageBoxButtons.OK, 1, "")
                IbwonList = False
                Exit Function
            End If
        Else
            IpJinryo = Strings.Left(cmbGubun.Text, 2)
            IpSaup = "00"
            If Trim(IpJinryo) = "" Then
                Msg("진료실을 선택해주세요.!!!", MessageBoxButtons.OK, 1, "")
                IbwonList = False
                Exit Function
            End If
        End If

        ' Both period bounds are turned into numbers and then reformatted with dashes, so an
        ' 8-digit entry is checked as a year-month-day date before any query runs.
        If Not IsDate(VB.Format(myVal(Symd), "0000-00-00")) Then
            Msg("시작일자 입력이 잘 못되었습니다.!!", MessageBoxButtons.OK, 1, "")
            dtpSymd.Focus()
            IbwonList = False
            Exit Function
        ElseIf Not IsDate(VB.Format(myVal(Eymd), "0000-00-00")) Then
            Msg("종료일자 입력이 잘 못되었습니다.!!", MessageBoxButtons.OK, 1, "")
            dtpEymd.Focus()
            IbwonList = False
            Exit Function
        ElseIf Trim(Symd) > Trim(Eymd) Then
            Msg("기간 입력이 잘 못되었습니다.!!", MessageBoxButtons.OK, 1, "")
            dtpEymd.Focus()
            IbwonList = False
            Exit Function
        Else

            ' Only the first three characters of each ward combo entry are used as the ward code.
            SBs = Strings.Left(cmbSBs.Text, 3)
            EBs = Strings.Left(cmbEBs.Text, 3)

            ' A start ward that is not numeric turns the whole ward filter off by setting both
            ' bounds to "000". A numeric start requires a numeric end that is not smaller; for
            ' example "101" to "105" passes, while "105" to "101" is rejected.
            If Not IsNumeric(SBs) Then
                SBs = "000"
                EBs = "000"
            Else
                If Not IsNumeric(EBs) Then
                    Msg("종료병동선택이 잘 못되었습니다.!!", MessageBoxButtons.OK, 1, "")
                    cmbEBs.Focus()
                    IbwonList = False
                    Exit Function
                ElseIf Trim(SBs) > Trim(EBs) Then
                    Msg("시작병동이 종료병동보다 더 큽니다.!!", MessageBoxButtons.OK, 1, "")
                    cmbEBs.Focus()
                    IbwonList = False
                    Exit Function
                End If
            End If

            ' Called before any row is read, presumably so the counters below start from zero for
            ' this run.
            Call NumClear()

            TmpTable = "iilist" & COMNAME

            Call TmpTableCreate(TmpTable)

            nRow = 0
            TRow = 0
            CRow = 0
            SDone = False
            TDone = False
            mySangTae = "0"

            ' 입원중인 환자를 입원일순으로 추출
            Try
                ' Each admission row carries the patient's contact columns from wj, matched on
                ' chart number.
                strSQL = " SELECT a.*, b.wj_post, b.wj_bunji, b.wj_tel, b.wj_hptel, b.wj_chamgo, b.wj_juso FROM it a, wj b
                    WHERE a.it_chart = b.wj_chart"
                ' Eymd fills {0} and Symd fills {1}. An admission qualifies when it began on or
                ' before the period end and is either marked '2' with a discharge date on or after
                ' the period start, or is not marked '2' at all.
                strSQL = strSQL & String.Format(" AND a.it_ibymd <= '{0}'
                    AND (( a.it_gubun = '2' AND a.it_teymd >= '{1}' )
                    OR ( a.it_gubun <> '2' )) ", Eymd, Symd)
                ' Sorting by chart and then admission date keeps each patient's admissions
                ' together and in time order.
                strSQL = strSQL & " ORDER BY a.it_chart ASC, a.it_ibymd ASC "

                RecordSet = My_SELECT(myCon, strSQL, WSREC.DBDir)
            Catch ex As Exception
                ' On failure the SQL is logged and the method returns before RecordSet, still
                ' Nothing, is touched.
                ErrLog2(strSQL, False)
                Return False
            End Try

            If RecordSet.Rows.Count = 0 Then
                Msg(" 해당하는 기간에 입원중인 환자가 없습니다.!!", MessageBoxButtons.OK, 1, "")
                RecordSet.Dispose()
                RecordSet = Nothing
                Return False
            End If

            ' All three sheets are pre-sized to the admission count. They grow by ten rows
            ' whenever a cursor reaches the end and are trimmed to their data after the loop.
            StayingSheet.ActiveSheet.RowCount = RecordSet.Rows.Count
            AdmissionSheet.ActiveSheet.RowCount = RecordSet.Rows.Count
            DischargeSheet.ActiveSheet.RowCount = RecordSet.Rows.Count

            IbwonList = True

            ' The bar counts admission rows, and every path through the loop, including skips,
            ' advances it once at NextRecord.
            bar1.Visible = True
            bar1.IsRunning = True
            bar1.Maximum = RecordSet.Rows.Count
            bar1.Value = 0

            For Each tR As DataRow In RecordSet.Rows
                ' The UI is pumped for each of the first 30 rows and then only on every tenth
                ' index, so rows 30, 40 and 50 pump messages but row 35 does not.
                If RecordSet.Rows.IndexOf(tR) < 30 Then
                    System.Windows.Forms.Application.DoEvents()
                Else
                    If (RecordSet.Rows.IndexOf(tR) Mod 10) = 0 Then
                        System.Windows.Forms.Application.DoEvents()
                    End If
                End If
                strChart = tR.Item("it_chart")
                strIbYmd = tR.Item("it_ibymd")
                strTeYmd = tR.Item("it_teymd")
                strSname = tR.Item("it_suname")
                strChojae = tR.Item("it_chojae")
                strJinchal = tR.Item("it_jinchal")

                ' Fetches ward history for this admission dated between the admission day and the
                ' period end, newest first. Its clinic and ward code drive the first round of
                ' filters.
                Dim bshItem As BshModel = BshData.GetModel("bsh_jinchal, bsh_ymd, bsh_bscode ", String.Format("
                    AND bsh_chart = '{0}' 
                    AND bsh_ibymd = '{1}'
                    AND bsh_ymd >= '{2}' AND bsh_ymd <='{3}'
                    ORDER BY bsh_ymd DESC", strChart, Replace(strIbYmd, "-", ""), strIbYmd, Eymd))
                ' The clinic read from the admission row is replaced by the ward-history value,
                ' and the clinic filter on the next lines compares against this value.
                strJinchal = bshItem.jinchal
                strInJaPrintYn = ""
                ' An empty clinic code leaves the print text blank rather than calling
                ' jinchalMyungSeek.
                If strJinchal <> "" Then
                    strInJaPrintYn = modCommon.jinchalMyungSeek(strJinchal, Symd, "")
                End If

                ' Passes when the ward filter is off ("000") or the ward-history ward code lies
                ' between the bounds by string comparison. For example, with bounds "101" and
                ' "105", a code starting "103" passes and one starting "107" is skipped.
                If Not (Trim(SBs) <> "000" And Trim(EBs) <> "000") OrElse
                    Not (Strings.Left(bshItem.bscode, 3) < Trim(SBs) Or Strings.Left(bshItem.bscode, 3) > Trim(EBs)) Then
                    ' Passes when no clinic is selected ("00") or the selected clinic equals the
                    ' ward-history clinic.
                    If Not (Trim(IpJinryo) <> "00" And Trim(IpJinryo) <> Trim(strJinchal)) Then

                        strBscode = tR.Item("it_bscode")
                        strBonin = tR.Item("it_ibtime")
                        strBirthday = tR.Item("it_birthday")
                        strSex = tR.Item("it_sex")
                        ' Age is taken from the first three characters returned by AgeCalculate
                        ' for today's date and the birthday, converted with Val.
                        strAge = Val(Strings.Left(modCommon.AgeCalculate(Format(DateTime.Now, "yyyyMMdd"), strBirthday), 3))
                        strJaizinFirst = tR.Item("wj_post")
                        strJaizinSecond = tR.Item("wj_chamgo")
                        strJaizinThird = tR.Item("wj_tel")
                        strJaizinFourth = tR.Item("wj_bunji")
                        strJaizinFifth = tR.Item("wj_juso")

                        ' 이전 차트번호 Keep
                        ReIbYmd = Trim(strIbYmd)

                        ' Cleared per admission so that the first insurance row of each patient
                        ' always gets written.
                        PrevReIbYmd = ""

                        Try
                            ' The chart number and admission date are concatenated into the SQL
                            ' text directly.
                            strChSQL = " SELECT * FROM ich  "
                            strChSQL = strChSQL & vbCrLf & " WHERE ch_chart = '" & strChart & "' "
                            strChSQL = strChSQL & " AND ch_ibymd = '" & strIbYmd & "' "

                            ' With a business selected, only insurance-change rows under that
                            ' business are read. In clinic mode every business is included.
                            If Trim(IpSaup) <> "00" Then
                                strChSQL = strChSQL & " AND ch_saup = '" & IpSaup & "' "
                            End If

                            ' Keeps rows with ch_jabo below '1' that started on or before the
                            ' period end, newest start first, so later insurance periods are
                            ' handled before earlier ones.
                            strChSQL = strChSQL & " AND ch_jabo < '1' "
                            strChSQL = strChSQL & " AND ch_startymd <= '" & Eymd & "' "
                            strChSQL = strChSQL & " ORDER BY ch_startymd DESC "

                            ChRecordSet = My_SELECT(myCon, strChSQL, WSREC.DBDir)
                        Catch ex As Exception
                            ErrLog2(strChSQL, False)
                            ' The patient is skipped and the loop continues with the next one.
                            GoTo SkipCharts
                        End Try

                        ' An admission with no matching insurance rows writes nothing, yet it
                        ' still advances the progress bar.
                        If ChRecordSet.Rows.Count > 0 Then
                            For Each chR As DataRow In ChRecordSet.Rows
                                ' The date flags are per written row, so they are reset for every
                                ' insurance row before the staying grid reads them.
                                SDone = False
                                TDone = False
                                ' The admission fields are re-read from the outer row for each
                                ' insurance row, because later steps such as IbwonJinchal may
                                ' replace strJinchal.
                                strChart = tR.Item("it_chart")
                                strIbYmd = tR.Item("it_ibymd")
                                strSname = tR.Item("it_suname")
                                strChojae = tR.Item("it_chojae")
                                strJinchal = tR.Item("it_jinchal")

                                ' The clinic is checked again here, against the same bsh value
                                ' used by the first clinic filter. A mismatch skips the
                                ' whole patient.
                                If Trim(IpJinryo) <> "00" And Trim(IpJinryo) <> Trim(bshItem.jinchal) Then
                                    GoTo NextRecord
                                End If

                                strBscode = tR.Item("it_bscode")
                                strBonin = tR.Item("it_ibtime")
                                strBirthday = tR.Item("it_birthday")
                                strSex = tR.Item("it_sex")
                                strAge = Val(Strings.Left(modCommon.AgeCalculate(Format(DateTime.Now, "yyyyMMdd"), strBirthday), 3))

                                ' Concatenating "" before trimming turns a DBNull column into an
                                ' empty string instead of raising an error.
                                ChStartYmd = Trim(chR.Item("ch_startymd") & "")
                                ChEndYmd = Trim(chR.Item("ch_endymd") & "")

                                ' A closed insurance period (ch_gubun "2") must overlap the report
                                ' period, meaning it ends on or after Symd and starts on or before
                                ' Eymd. Otherwise the rest of the patient's insurance rows are
                                ' abandoned.
                                If Trim(Trim(chR.Item("ch_gubun") & "")) = "2" Then
                                    If Trim(ChEndYmd) >= Trim(Symd) And Trim(ChStartYmd) <= Trim(Eymd) Then
                                    Else
                                        ChRecordSet = Nothing
                                        GoTo NextRecord
                                    End If
                                Else
                                    ' Open periods have their end date blanked, and IlsuGaesan
                                    ' then receives an empty end date for them.
                                    ChEndYmd = ""
                                End If

                                ChYuhyung = Trim(chR.Item("ch_yuhyung") & "")
                                ChSaupNo = Trim(chR.Item("ch_saup") & "")
                                ' Val turns the ch_etc2 text into a number, which is stored back
                                ' as text because Option Strict is off. For example, " 2" becomes
                                ' "2".
                                strJongbl = Val(Trim(chR.Item("ch_etc2") & ""))

                                PrePegEndYmd = ""
                                NowPegYmd = "" '이번 입력된 퇴원계를 입력 후에도 퇴원계로 출력하지 않으면 '
                                ' 이 값을 초기화 함

                                ReIbYmd = ReIbwonIl(strChart, strIbYmd, ChStartYmd)

                                ' Only the first ich row for each ReIbwonIl result is written to
                                ' the grids. Later rows that give the same value are passed over,
                                ' because PrevReIbYmd is only updated once a row has been written.
                                If Trim(PrevReIbYmd) <> Trim(ReIbYmd) Then

                                    ' Fills ChKihoRate and ChKihoName for this insurance type and
                                    ' start date.
                                    Call SaupKihoSeek(strChart, ChYuhyung, ChStartYmd, ChKihoRate, ChKihoName)
                                    ' The clinic shown in the grids comes from IbwonJinchal for
                                    ' the admission up to the period end, not from the
                                    ' ward-history value used for filtering.
                                    strJinchal = modWonmu.IbwonJinchal(strChart, strIbYmd, Eymd, strBscode)

                                    ' The second ward check uses strBscode after IbwonJinchal and
                                    ' only looks at SBs being set. Failing it skips the patient's
                                    ' remaining insurance rows through SkipCharts.
                                    If Trim(SBs) <> "000" Then
                                        If Strings.Left(strBscode, 3) < SBs Or Strings.Left(strBscode, 3) > EBs Then
                                            GoTo SkipCharts
                                        End If
                                    End If

                                    ' The print text is recomputed from the clinic just returned,
                                    ' so the grids match the clinic column.
                                    strInJaPrintYn = modCommon.jinchalMyungSeek(strJinchal, Symd, "")

                                    '입/퇴원일수 max값 Check
                                    Call IlsuGaesan(strChart, strIbYmd, ReIbYmd, ChEndYmd, PrePegEndYmd, VanwonIl, Symd, Eymd, keep)
                                    Call IlsuGaesan(strChart, strIbYmd, ReIbYmd, ChEndYmd, "03", Han, Symd, Eymd, 0)

                                    With StayingSheet.ActiveSheet
                                        ' A patient with several written insurance periods can
                                        ' produce more rows than admissions, so the sheet grows by
                                        ' ten whenever the cursor reaches its current size.
                                        If nRow >= .RowCount Then
                                            .RowCount += 10
                                        End If

                                        ' The chart column is found by header name, while the
                                        ' other columns use fixed indexes 1 to 11, so those
                                        ' positions must match the sheet layout.
                                        .Cells(nRow, .Columns("차트번호").Index).Value = Trim(strChart)

                                        ' Column 1 holds the insurance label and each case bumps
                                        ' one staying counter; "01" and "04" share a label. An
                                        ' unlisted type leaves column 1 blank and counts nothing,
                                        ' yet the row is still written.
                                        Select Case Trim(ChYuhyung)
                                            Case "01", "04"
                                                .Cells(nRow, 1).Value = "보 험"
                                                Bohum += 1
                                            Case "05"
                                                .Cells(nRow, 1).Value = "급 여"
                                                ' strJongbl holds a Val result, and it is compared
                                                ' numerically against the case labels. Values not
                                                ' listed leave column 2 blank.
                                                Select Case Val(strJongbl)
                                                    Case "1"
                                                        .Cells(nRow, 2).Value = "1 종"
                                                    Case "2"
                                                        .Cells(nRow, 2).Value = "2 종"
                                                    Case "4"
                                                        .Cells(nRow, 2).Value = "행려"
                                                    Case "5"
                                                        .Cells(nRow, 2).Value = "성병"
                                                    Case "7"
                                                        .Cells(nRow, 2).Value = "2장애"
                                                End Select
                                                Boho += 1
                                            Case "06"
                                                .Cells(nRow, 1).Value = "일 반"
                                                ILban += 1
                                            Case "07"
                                                .Cells(nRow, 1).Value = "자 보"
                                                Jabo += 1
                                            Case "08"
                                                .Cells(nRow, 1).Value = "산 재"
                                                Sanjae += 1
                                            Case "09"
                                                .Cells(nRow, 1).Value = "보100"
                                                FullyCoveredTotal += 1
                                        End Select

                                        .Cells(nRow, 3).Value = Trim(strSname)
                                        .Cells(nRow, 4).Value = Format(myVal(strIbYmd), "0000-00-00")
                                        .Cells(nRow, 5).Value = ""
                                        ' The discharge date comes from the admission row, not
                                        ' from the insurance row's end date, so every period of
                                        ' one admission shows the same date.
                                        If Trim(strTeYmd) <> "" Then .Cells(nRow, 5).Value = Format(myVal(strTeYmd), "0000-00-00")
                                        .Cells(nRow, 6).Value = strSex
                                        .Cells(nRow, 7).Value = strAge
                                        .Cells(nRow, 8).Value = Format(myVal(strBirthday), "0000-00-00")

                                        .Cells(nRow, 9).Value = Trim(strInJaPrintYn)
                                        .Cells(nRow, 10).Value = ""
                                        If Trim(strBscode) <> "" Then .Cells(nRow, 10).Value = modCommon.Bstrim(strBscode, 0)

                                        .Cells(nRow, 11).Value = Trim(strJinchal)

                                        ' Dates are compared as strings against the period bounds;
                                        ' a date equal to either bound counts as inside.
                                        If strIbYmd >= Symd And strIbYmd <= Eymd Then
                                            SDone = True
                                        End If

                                        ' TDone stays False while the admission has no discharge
                                        ' date.
                                        If Trim(strTeYmd) <> "" Then
                                            If strTeYmd >= Symd And strTeYmd <= Eymd Then
                                                TDone = True
                                            End If
                                        End If

                                        ' Four colours mark the four flag combinations: discharged
                                        ' only, admitted only, both in period, or neither (white).
                                        If TDone = True And SDone = False Then
                                            .Rows(nRow).BackColor = System.Drawing.Color.FromArgb(223, 202, 145)
                                        ElseIf SDone = True And TDone = False Then
                                            .Rows(nRow).BackColor = System.Drawing.Color.FromArgb(135, 214, 153)
                                        ElseIf SDone = True And TDone = True Then
                                            .Rows(nRow).BackColor = System.Drawing.Color.FromArgb(223, 192, 254)
                                        ElseIf SDone = False And TDone = False Then
                                            .Rows(nRow).BackColor = System.Drawing.Color.White
                                        End If

                                        nRow += 1
                                    End With

                                    With AdmissionSheet.ActiveSheet
                                        ' Only a lower bound is checked here, because the
                                        ' admission query already limited admission dates to Eymd
                                        ' or earlier.
                                        If strIbYmd >= Symd Then
                                            If CRow >= .RowCount Then
                                                .RowCount += 10
                                            End If

                                            ' The admission grid repeats the staying layout column
                                            ' for column, with its own IB-prefixed counters.
                                            .Cells(CRow, .Columns("차트번호").Index).Value = Trim(strChart)

                                            Select Case Trim(ChYuhyung)
                                                Case "01", "04"
                                                    .Cells(CRow, 1).Value = "보 험"
                                                    IBBohum += 1
                                                Case "05"
                                                    .Cells(CRow, 1).Value = "급 여"
                                                    Select Case Val(strJongbl)
                                                        Case "1"
                                                            .Cells(CRow, 2).Value = "1 종"
                                                        Case "2"
                                                            .Cells(CRow, 2).Value = "2 종"
                                                        Case "4"
                                                            .Cells(CRow, 2).Value = "행려"
                                                        Case "5"
                                                            .Cells(CRow, 2).Value = "성병"
                                                        Case "7"
                                                            .Cells(CRow, 2).Value = "2장애"
                                                    End Select
                                                    IBBoho += 1
                                                Case "06"
                                                    .Cells(CRow, 1).Value = "일 반"
                                                    IBILban += 1
                                                Case "07"
                                                    .Cells(CRow, 1).Value = "자 보"
                                                    IBJabo += 1
                                                Case "08"
                                                    .Cells(CRow, 1).Value = "산 재"
                                                    IBSanjae += 1
                                                Case "09"
                                                    .Cells(CRow, 1).Value = "보100"
                                                    AdmissionFullyCoveredTotal += 1
                                            End Select
                                            .Cells(CRow, 3).Value = Trim(strSname)
                                            .Cells(CRow, 4).Value = Format(myVal(strIbYmd), "0000-00-00")
                                            .Cells(CRow, 5).Value = ""
                                            If Trim(strTeYmd) <> "" Then .Cells(CRow, 5).Value = Format(myVal(strTeYmd), "0000-00-00")
                                            .Cells(CRow, 6).Value = strSex
                                            .Cells(CRow, 7).Value = strAge
                                            .Cells(CRow, 8).Value = Format(myVal(strBirthday), "0000-00-00")
                                            .Cells(CRow, 9).Value = Trim(strInJaPrintYn)
                                            .Cells(CRow, 10).Value = ""
                                            If Trim(strBscode) <> "" Then .Cells(CRow, 10).Value = modCommon.Bstrim(strBscode, 0)
                                            .Cells(CRow, 11).Value = Trim(strJinchal)
                                            CRow += 1
                                        End If
                                    End With

                                    With DischargeSheet.ActiveSheet
                                        ' Discharged rows need a non-empty discharge date on or
                                        ' before Eymd. For rows marked '2', the admission query
                                        ' already required it to be on or after Symd.
                                        If strTeYmd <> "" And strTeYmd <= Eymd Then
                                            If TRow >= .RowCount Then
                                                .RowCount += 10
                                            End If
                                            .Cells(TRow, .Columns("차트번호").Index).Value = Trim(strChart)

                                            Select Case Trim(ChYuhyung)
                                                Case "01", "04"
                                                    .Cells(TRow, 1).Value = "보 험"
                                                    TeBohum += 1
                                                Case "05"
                                                    .Cells(TRow, 1).Value = "급 여"
                                                    Select Case Val(strJongbl)
                                                        Case "1"
                                                            .Cells(TRow, 2).Value = "1 종"
                                                        Case "2"
                                                            .Cells(TRow, 2).Value = "2 종"
                                                        Case "4"
                                                            .Cells(TRow, 2).Value = "행려"
                                                        Case "5"
                                                            .Cells(TRow, 2).Value = "성병"
                                                        Case "7"
                                                            .Cells(TRow, 2).Value = "2장애"
                                                    End Select
                                                    TeBoho += 1
                                                Case "06"
                                                    .Cells(TRow, 1).Value = "일 반"
                                                    TeILban += 1
                                                Case "07"
                                                    .Cells(TRow, 1).Value = "자 보"
                                                    TeJabo += 1
                                                Case "08"
                                                    .Cells(TRow, 1).Value = "산 재"
                                                    TeSanjae += 1
                                                Case "09"
                                                    .Cells(TRow, 1).Value = "보100"
                                                    DischargeFullyCoveredTotal += 1
                                            End Select

                                            .Cells(TRow, 3).Value = Trim(strSname)
                                            .Cells(TRow, 4).Value = Format(myVal(strIbYmd), "0000-00-00")
                                            .Cells(TRow, 5).Value = ""
                                            If Trim(strTeYmd) <> "" Then .Cells(TRow, 5).Value = Format(myVal(strTeYmd), "0000-00-00")
                                            .Cells(TRow, 6).Value = strSex
                                            .Cells(TRow, 7).Value = strAge
                                            .Cells(TRow, 8).Value = Format(myVal(strBirthday), "0000-00-00")
                                            .Cells(TRow, 9).Value = Trim(strInJaPrintYn)
                                            .Cells(TRow, 10).Value = ""
                                            If Trim(strBscode) <> "" Then .Cells(TRow, 10).Value = modCommon.Bstrim(strBscode, 0)
                                            .Cells(TRow, 11).Value = Trim(strJinchal)
                                            TRow += 1
                                        End If
                                    End With
                                    ' Recorded only after all three grids are written, so rows
                                    ' skipped earlier do not block a later row that returns the
                                    ' same value.
                                    PrevReIbYmd = Trim(ReIbYmd)
                                End If
                            Next
                        End If
' Reached after the last insurance row, after a failed insurance query, or after the second ward
' check fails; the insurance table is dropped in each case.
SkipCharts:
                        ChRecordSet = Nothing

                    End If
                End If

' Reached by every admission row, whether written, filtered out or abandoned, so the bar ends at
' its maximum.
NextRecord:
                bar1.Value += 1
            Next

            RecordSet.Dispose()
            RecordSet = Nothing
            ' Each sheet shrinks to its last row holding data plus one, which removes the unused
            ' rows added by pre-sizing and the ten-row growth.
            AdmissionSheet.Sheets(0).RowCount = AdmissionSheet.Sheets(0).GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1
            StayingSheet.Sheets(0).RowCount = StayingSheet.Sheets(0).GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1
            DischargeSheet.Sheets(0).RowCount = DischargeSheet.Sheets(0).GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1

            ' In business mode, SumQuery is called once for each of the three lists with the
            ' business code taken again from the selected item. In clinic mode a single SumJinryo
            ' call is made with the clinic code.
            If optSaup.Checked = True Then
                IpSaup = Strings.Left(cmbGubun.SelectedItem, 2)
                SumQuery("입원환자", IpSaup)
                SumQuery("재원환자", IpSaup)
                SumQuery("퇴원환자", IpSaup)
            Else
                IpJinryo = Strings.Left(cmbGubun.SelectedItem, 2)
                SumJinryo(IpJinryo)
            End If

            ' Run last, after all counters from the loop and the per-sheet totals are in place.
            DataSum()
            bar1.Visible = False

        End If

    End Function

End Class
