' Lists inpatient stays that overlap a date window. Each stay is placed in one to three FarPoint
' spread sheets: the staying list, the admission list and the discharge list. JaeQuery reads stays
' from the ich and it tables and checks each against its latest bsh history row, which supplies
' the department and ward filters. Each kept row adds to per-type counters before the summary
' routines run. JongQuery reads the most recent bh_jongbl for a chart on or before a given day.
Imports pelnodexCalculateStructure.pelnodexCalculateClass
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model

Imports pelnodexModels
Imports pelnodexRefInterface
Imports pelnodexModels.pelnodexModEnum
Imports pelnodexModels.pelnodexClass

Imports UserResizeControl
Imports pelnodexModCommon
Imports pelnodexModCommon.modCommon
Imports pelnodexModels.pelnodexStruct
Imports pelnodexControls.clsAddPrice
Imports MySql.Data.MySqlClient

Partial Public Class FrmItTeList
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Returns False when no business is chosen, the ward range is invalid, the query fails or it
    ''' returns no rows. Otherwise it returns True, even when every row is filtered out. Code is a
    ''' department or business code, and "00" or an empty string means no code filter. Form-level
    ''' counters are added to here, with NumClear called first, and the summary routines chosen by
    ''' the option buttons run at the end.
    ''' </summary>
    Private Function JaeQuery(ByVal Code As String) As Boolean
        Dim SQL As String = ""
        Dim RsIt As DataTable

        Dim Boho0 As Integer, ILban1 As Integer, Boho2 As Integer, Boho3 As Integer, Jabo1 As Integer
        Dim IbCount As Integer

        Dim Age As String

        Dim ChartNo As String = "", gubun As String

        Dim BohoJong As String, TeYmd As String
        Dim YuhYung As String, Sex As String, Birthday As String
        Dim YuhMyung As String = "", BohojongName As String = ""
        Dim Suname As String, Bscode As String, IbDate As String = ""

        Dim SheetI As SheetView, SheetJ As SheetView
        Dim JaeOk As Boolean = False, TeOk As Boolean = False
        Dim Jin0112 As String = ""

        Dim JaeSpRow As Integer = 0
        Dim TeSpRow As Integer = 0
        Dim IBSpRow As Integer = 0

        Dim JaeJinchalMyung As String = ""

        ' The first two characters of the business combo text are the business code, so an empty
        ' prefix means nothing is selected.
        If Microsoft.VisualBasic.Left(cmbGubun.Text, 2) = "" Then
            Msg("사업자를 선택해주세요.!!!", MessageBoxButtons.OK, 1, "")
            Return False
        End If


        ' These picker dates, in yyyy-MM-dd form, drive the row colours and the admission and
        ' discharge lists. The SQL window uses the Symd and Eymd fields instead.
        Dim SysDate As String = dtpSymd.Value.ToString("yyyy-MM-dd")
        Dim EysDate As String = dtpEymd.Value.ToString("yyyy-MM-dd")

        ' Ward codes are the first three characters of the combo text. A non-numeric start ward
        ' sets both bounds to "000", which turns the ward filter off later on.
        Dim strSBs As String = Trim(Microsoft.VisualBasic.Left(cmbSBs.Text, 3))
        Dim strEBs As String = Trim(Microsoft.VisualBasic.Left(cmbEBs.Text, 3))

        If IsNumeric(strSBs) = False Then
            strSBs = "000"
            strEBs = "000"
        Else
            If IsNumeric(strEBs) = False Then
                Msg("종료병동선택이 잘 못되었습니다.!!", MessageBoxButtons.OK, 1, "")
                cmbEBs.Focus()
                Return False
            Else
                ' This is a string comparison, so "105" > "101" is rejected. It matches numeric
                ' order only while both codes have three digits.
                If Trim(strSBs) > Trim(strEBs) Then
                    Msg("시작병동이 종료병동보다 더 큽니다.!!", MessageBoxButtons.OK, 1, "")
                    cmbEBs.Focus()
                    Return False
                End If
            End If
        End If

        gubun = Microsoft.VisualBasic.Left(cmbGubun.Text, 2)

        NumClear()

        Try
            ' DISTINCT with the chart/admission-date join returns one row per stay. The ORDER BY
            ' fixes the order in which rows fill the sheets.
            SQL = " SELECT DISTINCT it_chart, ch_yuhyung, it_ibymd, it_saup, it_suname, it_teymd, ch_etc2, it_jinchal, it_bscode, it_enctype, it_birthday, it_sex, it_etc10, it_etc11 "
            SQL = SQL & ControlChars.CrLf & " FROM ich, it "
            SQL = SQL & ControlChars.CrLf & " WHERE it_chart = ch_chart "
            SQL = SQL & ControlChars.CrLf & " AND it_ibymd = ch_ibymd "
            ' A stay with ch_gubun '0' only has to start by Eymd. Types '1' and '2' must also end
            ' on or after Symd, so their period has to overlap the window.
            SQL = SQL & ControlChars.CrLf & " AND ((ch_gubun = '0' AND ch_startymd <= '" & MySqlHelper.EscapeString(Eymd & "") & "' ) "
            SQL = SQL & ControlChars.CrLf & " OR ( ch_gubun = '1' AND ch_startymd <= '" & MySqlHelper.EscapeString(Eymd & "") & "' AND ch_endymd >= '" & MySqlHelper.EscapeString(Symd & "") & "' ) "
            SQL = SQL & ControlChars.CrLf & " OR ( ch_gubun = '2' AND ch_startymd <= '" & MySqlHelper.EscapeString(Eymd & "") & "' AND ch_endymd >= '" & MySqlHelper.EscapeString(Symd & "") & "' )) "

            ' The business filter applies only when the business option is chosen with a real
            ' code. In department mode, filtering happens per row after the bsh lookup.
            If Code <> "00" And Code <> "" AndAlso optJinchal.Checked = False AndAlso optSaup.Checked = True Then
                SQL = SQL & ControlChars.CrLf & "AND ch_saup = '" & MySqlHelper.EscapeString(Code) & "'   "
            End If

            ' This compares strings, so ch_jabo values sorting below '1', such as '0', are kept.
            SQL = SQL & " AND ch_jabo < '1' "
            SQL = SQL & ControlChars.CrLf & " ORDER BY it_chart ASC, ch_ibymd ASC, ch_yuhyung ASC "
            RsIt = My_SELECT(myCon, SQL, WSREC.DBDir)
        Catch ex As Exception

            ' Any failure while building or running the query is logged with its SQL text, and the
            ' sheets are left untouched.
            ErrLog2(SQL, False)
            Return False
        End Try

        If RsIt.Rows.Count = 0 Then
            RsIt = Nothing
            Return False
        Else

            ' The row count is an upper bound, because filtered rows leave no gaps and each sheet
            ' uses its own row index.
            StayingSheet.ActiveSheet.RowCount = RsIt.Rows.Count + 2
            AdmissionSheet.ActiveSheet.RowCount = RsIt.Rows.Count + 2
            DischargeSheet.ActiveSheet.RowCount = RsIt.Rows.Count + 2


            Dim KuCodi As String = ""
            Dim IlCodi As String = ""

            bar1.Visible = True
            bar1.IsRunning = True

            ' The bar advances once per source row, including rows skipped by the filters, so it
            ' always ends at Maximum.
            bar1.Maximum = RsIt.Rows.Count

            bar1.Value = 0

            For Each dr As DataRow In RsIt.Rows
                ' Yields to the message loop every tenth row so the form keeps repainting during
                ' long loops.
                If RsIt.Rows.IndexOf(dr) Mod 10 = 0 Then
                    System.Windows.Forms.Application.DoEvents()
                End If
                SheetI = StayingSheet.ActiveSheet

                ' Per-row state is reset so that flags and names from the previous stay cannot
                ' carry over.
                JaeJinchalMyung = ""
                JaeOk = False
                TeOk = False
                BohoJong = ""
                Jin0112 = Trim(dr("it_jinchal") & "")


                IbDate = Trim(dr("it_ibymd") & "")
                ChartNo = dr("it_chart") & ""

                KuCodi = Trim(dr("it_etc10") & "")
                IlCodi = Trim(dr("it_etc11") & "")


                ' Fetches the history row for this stay dated between admission and Eymd, newest
                ' first. bsh_ibymd is matched with dashes removed from IbDate, while bsh_ymd is
                ' compared with IbDate as read.
                Dim objbs = BshData.GetModel("bsh_jinchal, bsh_ymd, bsh_bscode ",
                                             $"
                    AND bsh_chart = '{MySqlHelper.EscapeString(ChartNo & "")}' 
                    AND bsh_ibymd = '{MySqlHelper.EscapeString(Replace(IbDate, "-", "") & "")}'
                    AND bsh_ymd >= '{MySqlHelper.EscapeString(IbDate & "")}' AND bsh_ymd <='{MySqlHelper.EscapeString(Eymd & "")}'
                    ORDER BY bsh_ymd DESC")


                ' The department from the history lookup replaces the it_jinchal value read above.
                ' Both the department filter and the displayed department come from this value.
                Jin0112 = objbs.jinchal

                '조회된 진료과에 이력이 있을때만...
                If Code = "00" OrElse Code = "" OrElse optJinchal.Checked = False OrElse Trim(Code) = Trim(Jin0112) Then
                    If Jin0112 <> "" Then
                        JaeJinchalMyung = jinchalMyungSeek(Jin0112, Symd, "")
                    End If


                    ' A row is kept unless both ward bounds are set and the ward prefix lies
                    ' outside them. With bounds "101" to "105", a bscode starting "103" is kept
                    ' and one starting "110" is skipped.
                    If Not (Trim(strSBs) <> "000" And Trim(strEBs) <> "000" AndAlso (Microsoft.VisualBasic.Left(objbs.bscode, 3) < Trim(strSBs) Or Microsoft.VisualBasic.Left(objbs.bscode, 3) > Trim(strEBs))) Then
                        '병동
                        Bscode = Bstrim(objbs.bscode, 0)

                        ' With no code the row goes straight to output. With a code in department
                        ' mode, only an exact department match continues; other rows jump to
                        ' NextRow, which still advances the bar.
                        If Not (Code <> "00" And Code <> "") Then
                            GoTo sk3
                        End If

                        If optJinchal.Checked Then
                            If Jin0112 = Code Then GoTo sk3
                            GoTo NextRow
                        ElseIf optSaup.Checked Then
                        End If
sk3:
                        ChartNo = dr("it_chart") & ""


                        SheetI.Cells(JaeSpRow, 0).Value = ChartNo
                        ' Stored dates are digit strings formatted through a number mask, so
                        ' 12345678 becomes "1234-56-78". A null value gives an empty string.
                        IbDate = IIf(IsDBNull(dr("it_ibymd")), "", Format(myVal(dr("it_ibymd")), "0000-00-00"))
                        Suname = If(IsDBNull(dr("it_suname")), "", Trim(dr("it_suname")))
                        TeYmd = If(IsDBNull(dr("it_teymd")), "", If(dr("it_teymd") = "", "", Format(myVal(dr("it_teymd")), "0000-00-00")))
                        YuhYung = Trim(dr("ch_yuhyung") & "")
                        BohoJong = Trim(dr("ch_etc2") & "")
                        Birthday = Trim(dr("it_birthday") & "")
                        Sex = Trim(dr("it_sex") & "")
                        ' Age is the numeric value of the first three characters returned by
                        ' AgeCalculate for today and the birthday.
                        Age = Val(Microsoft.VisualBasic.Left(AgeCalculate(Format(Now, "yyyyMMdd"), Birthday), 3))
                        ' The sub-type in ch_etc2 is kept only for type "05" and cleared for every
                        ' other type. This is why the sub-type column and the breakdown below fill
                        ' only for "05".
                        If YuhYung = "05" Then
                            BohoJong = dr("ch_etc2") & ""
                        Else
                            BohoJong = ""
                        End If

                        YuhyungMyung(YuhYung, YuhMyung)
                        SheetI.Cells(JaeSpRow, 1).Value = YuhMyung
                        If YuhYung = "05" Then
                            If Trim(BohoJong) <> "" Then
                                ' The sub-type name is resolved once here and reused for the
                                ' discharge and admission rows. A missing sub-type shows the
                                ' warning once for each list the row lands in, up to three times.
                                BohoJongMyung(BohoJong, BohojongName)
                                SheetI.Cells(JaeSpRow, 2).Value = BohojongName

                                Dim bCode As Double = Val(BohoJong)

                                If bCode = "1" Then
                                    Boho0 += 1
                                ElseIf bCode = "2" Then
                                    ILban1 += 1
                                ElseIf bCode = "4" Then
                                    Boho2 += 1
                                ElseIf bCode = "5" Then
                                    Boho3 += 1
                                ElseIf bCode = "7" Then
                                    Jabo1 += 1
                                End If
                            Else
                                Msg("차트번호 " + ChartNo + " 님의 종별이 없습니다. 확인하세요.!!!", MessageBoxButtons.OK, 1, "")
                            End If
                        End If
                        SheetI.Cells(JaeSpRow, 3).Value = Suname
                        SheetI.Cells(JaeSpRow, 4).Value = IbDate
                        ' Both sides are yyyy-MM-dd strings, so a lexical comparison gives the
                        ' date order. JaeOk marks an admission date that falls inside the picker
                        ' range.
                        If IbDate >= SysDate And IbDate <= EysDate Then JaeOk = True
                        ' With the type-change option checked, a stay whose it_etc10 is "2" is not
                        ' flagged by its admission date. Likewise a stay whose it_etc11 is "1" is
                        ' not flagged by its discharge date.
                        If chkYuhyungChange.Checked AndAlso Trim(KuCodi) = "2" Then
                            JaeOk = False
                        End If

                        If Trim(TeYmd) <> "" Then
                            If TeYmd >= SysDate And TeYmd <= EysDate Then TeOk = True
                            If chkYuhyungChange.Checked AndAlso Trim(IlCodi) = "1" Then
                                TeOk = False
                            End If
                        End If
                        SheetI.Cells(JaeSpRow, 5).Value = TeYmd
                        ' Codes "01" and "04" share one counter. Codes outside the listed set are
                        ' written to the sheet but not counted.
                        Select Case YuhYung
                            Case "01", "04"
                                Bohum += 1
                            Case "05"
                                Boho += 1
                            Case "06"
                                ILban += 1
                            Case "07"
                                Jabo += 1
                            Case "08"
                                Sanjae += 1
                            Case "09"
                                FullyCoveredTotal += 1
                        End Select

                        SheetI.Cells(JaeSpRow, 6).Text = Sex
                        SheetI.Cells(JaeSpRow, 7).Text = Age
                        SheetI.Cells(JaeSpRow, 8).Text = Format(myVal(Birthday), "0000-00-00")
                        SheetI.Cells(JaeSpRow, 9).Text = JaeJinchalMyung
                        SheetI.Cells(JaeSpRow, 11).Text = Jin0112
                        SheetI.Cells(JaeSpRow, 10).Text = Bscode
                        IbCount += 1

                        ' The four branches cover every flag combination: discharge only,
                        ' admission only, both, or neither (white).
                        If TeOk = True And JaeOk = False Then
                            SheetI.Rows(JaeSpRow).BackColor = Color.FromArgb(223, 202, 145)
                        ElseIf JaeOk = True And TeOk = False Then
                            SheetI.Rows(JaeSpRow).BackColor = Color.FromArgb(135, 214, 153)
                        ElseIf JaeOk = True And TeOk = True Then
                            SheetI.Rows(JaeSpRow).BackColor = Color.FromArgb(223, 192, 254)
                        ElseIf JaeOk = False And TeOk = False Then
                            SheetI.Rows(JaeSpRow).BackColor = Color.White
                        End If

                        SheetI = Nothing
                        ' The discharge list is filled only when its checkbox is on and the
                        ' discharge date lies in range. TeSpRow advances only here, so discharge
                        ' rows stay contiguous.
                        If chkTe.CheckState = CheckState.Checked And TeOk = True Then
                            SheetJ = DischargeSheet.ActiveSheet
                            SheetJ.Cells(TeSpRow, 0).Value = ChartNo
                            SheetJ.Cells(TeSpRow, 1).Value = YuhMyung
                            If YuhYung = "05" Then
                                If Trim(BohoJong) <> "" Then
                                    SheetJ.Cells(TeSpRow, 2).Value = BohojongName
                                    Dim bCode As Double = Val(BohoJong)

                                    If bCode = "1" Then
                                        Boho0 += 1
                                    ElseIf bCode = "2" Then
                                        ILban1 += 1
                                    ElseIf bCode = "4" Then
                                        Boho2 += 1
                                    ElseIf bCode = "5" Then
                                        Boho3 += 1
                                    ElseIf bCode = "7" Then
                                        Jabo1 += 1
                                    End If
                                Else
                                    Msg("차트번호 " + ChartNo + " 님의 종별이 없습니다. 확인하세요.!!!", MessageBoxButtons.OK, 1, "")
                                End If
                            End If
                            SheetJ.Cells(TeSpRow, 3).Value = Suname
                            SheetJ.Cells(TeSpRow, 4).Value = IbDate
                            SheetJ.Cells(TeSpRow, 5).Value = TeYmd
                            Select Case YuhYung
                                Case "01", "04"
                                    TeBohum += 1
                                Case "05"
                                    TeBoho += 1
                                Case "06"
                                    TeILban += 1
                                Case "07"
                                    TeJabo += 1
                                Case "08"
                                    TeSanjae += 1
                                Case "09"
                                    DischargeFullyCoveredTotal += 1
                            End Select

                            SheetJ.Cells(TeSpRow, 6).Value = Sex
                            SheetJ.Cells(TeSpRow, 7).Value = Age
                            SheetJ.Cells(TeSpRow, 8).Value = Format(myVal(Birthday), "0000-00-00")
                            SheetJ.Cells(TeSpRow, 9).Value = JaeJinchalMyung
                            SheetJ.Cells(TeSpRow, 11).Value = Jin0112
                            SheetJ.Cells(TeSpRow, 10).Value = Bscode

                            TeSpRow = TeSpRow + 1
                            SheetJ = Nothing
                        End If

                        ' The admission list mirrors the discharge block and is gated by chkIb and
                        ' JaeOk. Unlike the other two lists, it reads name and dates straight from
                        ' the data row.
                        If chkIb.CheckState = CheckState.Checked And JaeOk = True Then
                            SheetJ = AdmissionSheet.ActiveSheet
                            SheetJ.Cells(IBSpRow, 0).Value = ChartNo
                            SheetJ.Cells(IBSpRow, 1).Value = YuhMyung
                            If YuhYung = "05" Then
                                If Trim(BohoJong) <> "" Then
                                    SheetJ.Cells(IBSpRow, 2).Value = BohojongName
                                    Dim bCode As Double = Val(BohoJong)

                                    If bCode = "1" Then
                                        Boho0 += 1
                                    ElseIf bCode = "2" Then
                                        ILban1 += 1
                                    ElseIf bCode = "4" Then
                                        Boho2 += 1
                                    ElseIf bCode = "5" Then
                                        Boho3 += 1
                                    ElseIf bCode = "7" Then
                                        Jabo1 += 1
                                    End If
                                Else
                                    Msg("차트번호 " + ChartNo + " 님의 종별이 없습니다. 확인하세요.!!!", MessageBoxButtons.OK, 1, "")
                                End If
                            End If
                            SheetJ.Cells(IBSpRow, 3).Value = If(IsDBNull(dr("it_suname")), "", dr("it_suname"))
                            SheetJ.Cells(IBSpRow, 4).Value = Format(myVal(dr("it_ibymd")), "0000-00-00")
                            If IsDBNull(dr("it_teymd")) = False Then
                                ' An empty discharge date writes a single space. A null one leaves
                                ' the cell unwritten.
                                If dr("it_teymd") = "" Then
                                    AdmissionSheet.ActiveSheet.Cells(IBSpRow, 5).Value = " "
                                Else
                                    SheetJ.Cells(IBSpRow, 5).Value = Format(myVal(dr("it_teymd")), "0000-00-00")
                                End If
                            End If
                            Select Case YuhYung
                                Case "01", "04"
                                    IBBohum += 1
                                Case "05"
                                    IBBoho += 1
                                Case "06"
                                    IBILban += 1
                                Case "07"
                                    IBJabo += 1
                                Case "08"
                                    IBSanjae += 1
                                Case "09"
                                    AdmissionFullyCoveredTotal += 1
                            End Select

                            SheetJ.Cells(IBSpRow, 6).Value = Sex
                            SheetJ.Cells(IBSpRow, 7).Value = Age
                            SheetJ.Cells(IBSpRow, 8).Value = Format(myVal(Birthday), "0000-00-00")
                            SheetJ.Cells(IBSpRow, 9).Value = JaeJinchalMyung
                            SheetJ.Cells(IBSpRow, 11).Value = Jin0112
                            SheetJ.Cells(IBSpRow, 10).Value = Bscode

                            IBSpRow = IBSpRow + 1
                            SheetJ = Nothing
                        End If

                        ' The staying-list row index advances only for rows that passed every
                        ' filter. Skipped rows therefore leave no blank lines, and the unused rows
                        ' stay at the end.
                        JaeSpRow += 1

                    End If
                End If
NextRow:
                bar1.Value += 1
            Next


            ' Department mode sums by department once. Business mode runs the summary three times,
            ' once for each list label.
            If optJinchal.Checked Then
                SumJinryo(Code)
            ElseIf optSaup.Checked Then
                SumQuery("입원환자", Code)
                SumQuery("재원환자", Code)
                SumQuery("퇴원환자", Code)
            End If

            bar1.Visible = False
        End If

        Return True
    End Function


    ''' <summary>
    ''' Jongbl is passed by reference and changed only when a non-empty bh_jongbl is found. Callers
    ''' should preset it to a default.
    ''' </summary>
    Private Sub JongQuery(ByVal Chart As String, ByVal Ymd As String, ByRef Jongbl As String)
        Dim RsJong As DataTable
        Dim SQL As String = ""

        Try
            SQL = " SELECT bh_jongbl FROM bh "
            SQL = SQL + " WHERE bh_chart = '" + MySqlHelper.EscapeString(Chart & "") + "' "
            ' With a date given, the sort makes the first row the latest record on or before that
            ' day. An empty date returns the latest record overall.
            If Trim(Ymd) <> "" Then
                SQL = SQL + " AND bh_chymd <= '" + MySqlHelper.EscapeString(Ymd) + "' "
            End If
            SQL = SQL + " ORDER BY bh_chymd DESC "

            RsJong = My_SELECT(myCon, SQL, WSREC.DBDir)
        Catch ex As Exception
            ' When the query fails, the SQL is logged and Jongbl keeps whatever value the caller
            ' passed in.
            ErrLog2(SQL, False)
            Exit Sub
        End Try


        If RsJong.Rows.Count > 0 Then
            If String.IsNullOrEmpty(RsJong.Rows(0)("bh_jongbl")) = False Then
                Jongbl = RsJong.Rows(0)("bh_jongbl")
            End If
        End If

        RsJong.Dispose()
        RsJong = Nothing

    End Sub

End Class
