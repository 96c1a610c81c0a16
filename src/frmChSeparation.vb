Imports pelnodexModels
Imports pelnodexModCommon

Public Class frmChSeparation
    ''' <summary>
    ''' Its ID is written as the inserting or discarding user into every ich, ichlog, js and dd row
    ''' this form writes, so it has to be filled before any action button is used.
    ''' </summary>
    Public sepUsr As pelnodexVarSetup.clsVarSetup.userRecord

    ''' <summary>
    ''' Disposes the form as soon as it has closed, so a closed instance cannot be shown again.
    ''' </summary>
    Private Sub FrmChSeparation_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        Call Dispose()
    End Sub

    Private Sub FrmChSeparation_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Centres the form on the working area of the first entry in Screen.AllScreens; the Double
        ' produced by "/" is rounded when it is assigned to Top and Left.
        Me.Top = (Screen.AllScreens(0).WorkingArea.Height - Me.Height) / 2
        Me.Left = (Screen.AllScreens(0).WorkingArea.Width - Me.Width) / 2

        ' Defaults the period to the current year and month, and the day to whatever NalsuGaesan2
        ' returns for them, padded to two digits.
        txtYear.Text = Format(Date.Now, "yyyy")
        txtMonth.Text = Format(Date.Now, "MM")
        Dim nalsu As String = NalsuGaesan2(txtYear.Text, txtMonth.Text)
        txtDay.Text = Format(myVal(nalsu), "00")

        ' Every entry starts with a two-digit code; the actions take Left(Text, 2) of the
        ' selection as the ch_yuhyung filter, and "00" means no filter.
        With cmbYuhyung.Items
            .add("00  전  체 ")
            .add("04  보  험")
            .add("05  의료급여")
            .add("06  일  반")
            .add("07  자  보")
            .add("08  산  재")
            .add("09  보험100")
        End With

        ' Index 0 makes "00" the default, so actions cover all ch_yuhyung values until the user
        ' picks another entry.
        cmbYuhyung.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Splits ich rows with ch_yuhyung '04' at a cut-off date DcDay that is derived from each
    ''' admission's start date, but only for admissions whose cut-off falls in the month of ymd.
    ''' chkLimit selects one of two rule sets. When it is checked, rows with ch_gubun &gt;= '1' that
    ''' span DcDay are cut. When it is unchecked, rows with ch_gubun below '1' that are open or end
    ''' before DcDay are closed or bridged. Every new ich row gets a matching ichlog entry.
    ''' </summary>
    Private Sub LimitSeparation()
        Dim itTbl As DataTable = Nothing
        Dim itSql As String = ""
        Dim ichTbl As DataTable = Nothing
        Dim ichSql As String = ""
        Dim ymd As String, itChart As String, itIbymd As String
        Dim upSql As String = "", Symd As String
        Dim newSymd As String, newEymd As String
        Dim IbDay As Integer, DcDay As String, nalsu As String
        ' Late-bound object from pelnodexCalculate.dll; only its ichReadFromRs is called, to turn
        ' each ich DataRow into an ichRecord.
        Dim myObject As Object = DllReflection("pelnodexCalculate.dll", "clsCalculate")
        Dim ichR As pelnodexCalculateStructure.clsCalculateStructure.ichRecord
        Dim newchR As pelnodexCalculateStructure.clsCalculateStructure.ichRecord
        Dim Upresult As Boolean = False

        '여기는 무조건 급여만...
        ymd = Format(myVal(TxtYear.Text), "0000") _
        & Format(myVal(TxtMonth.Text), "00") _
        & Format(myVal(TxtDay.Text), "00")

        ' ymd is built as yyyyMMdd from the three text boxes; reformatting it as 0000-00-00 lets
        ' IsDate reject impossible dates such as 20240230 before any database work starts.
        If IsDate(Format(myVal(ymd), "0000-00-00")) = False Then
            Msg("해당년월을 확인하세요.!!!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        ' Only the year and month of ymd appear in the prompt; answering No leaves the database
        ' untouched.
        If Msg(Format(myVal(Strings.Left(ymd, 6)), "0000년 00월") & " 상한제분리 작업을 시작하시겠습니까?", MessageBoxButtons.YesNo, 1, "") = DialogResult.No Then
            Exit Sub
        End If

        Try
            ' DISTINCT collapses the join with ich to one row per chart and admission date that
            ' has at least one '04' ich row, so each admission is processed once.
            itSql = " SELECT DISTINCT it_chart, it_ibymd FROM it, ich "
            itSql &= " WHERE it_chart = ch_chart "
            itSql &= " AND it_ibymd = ch_ibymd "
            ' Checked selects admissions with it_gubun other than '2' that began on or before ymd,
            ' plus admissions with it_gubun '2' whose it_ibymd to it_teymd range covers ymd.
            ' Unchecked selects every admission with it_gubun other than '2', whatever its date.
            If chkLimit.Checked = True Then
                itSql &= " AND ( ( it_gubun <> '2' AND it_ibymd <= '" & ymd & "' ) OR ( it_gubun = '2' AND it_ibymd <= '" & ymd & "' AND it_teymd >= '" & ymd & "' )) "
            Else
                itSql &= " AND it_gubun <> '2' "
            End If
            itSql &= " AND ch_yuhyung = '04' "
            itSql &= " ORDER BY it_chart ASC, it_ibymd ASC "
            ' A failing query is logged with its SQL through ErrLog2 and ends the whole run.
            itTbl = My_SELECT(myCon, itSql, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(itSql, True)
            Exit Sub
        End Try

        If itTbl.Rows.Count > 0 Then
            ' The bar counts admissions, and the guard inside the loop keeps Value from passing
            ' Maximum.
            Bar.Maximum = itTbl.Rows.Count
            Bar.Value = 0

            For Each itr As DataRow In itTbl.Rows
                ' DoEvents lets the form repaint and handle other UI events while the loop runs.
                Application.DoEvents()
                If Bar.Maximum > Bar.Value Then
                    Bar.Value += 1
                End If

                itChart = Trim(itr("it_chart") & "")
                itIbymd = Trim(itr("it_ibymd") & "")

                ' Plain string comparison works because the dates are fixed-width yyyyMMdd;
                ' admissions before 20040701 are counted from 20040701.
                If Trim(itIbymd) < "20040701" Then
                    Symd = "20040701"
                Else
                    Symd = itIbymd
                End If

                ' newSymd keeps the fixed start for the six-month steps while Symd moves forward
                ' one period at a time; nalsu holds the start's day of month for the end-date
                ' adjustment.
                newSymd = Symd
                nalsu = Mid(newSymd, 7, 2)

                IbDay = 0
                ' Walks consecutive periods from the start until one ends in ymd's month, and that
                ' period end becomes DcDay. Example: start 20080315 and ymd 20080930 give a first
                ' period end of 20080915, less one day = 20080914; its month 200809 matches, so
                ' DcDay = 20080914.
                Do While True
                    IbDay += 1
                    ' From 20090101 on, periods are calendar years: a start of 20090101 ends
                    ' 20091231, and the next period starts 20100101.
                    If Trim(Symd) >= "20090101" Then
                        newEymd = Strings.Left(Symd, 4) & "1231"
                    Else
                        ' Before 2009 the end is newSymd plus IbDay*6 months, always measured from
                        ' the original start, so month-end clamping by DateAdd does not build up.
                        ' For example, start 20080315 with IbDay 2 gives 20090315.
                        newEymd = Format(DateAdd("m", IbDay * 6, Format(myVal(newSymd), "0000-00-00")), "yyyyMMdd")

                        Dim mEymd As String = Mid(newEymd, 7, 2)
                        ' When the six-month date has the same day number as the start, one day is
                        ' taken off, so the period ends the day before, e.g. 20080915 becomes
                        ' 20080914. When DateAdd clamped into a shorter month, e.g. 20080831 plus
                        ' six months = 20090228, the day numbers differ and nothing is subtracted.
                        If Trim(nalsu) = Trim(mEymd) Then
                            newEymd = Format(DateAdd("d", -1, Format(myVal(newEymd), "0000-00-00")), "yyyyMMdd")
                        End If
                    End If

                    ' Only yyyyMM is compared. A match fixes DcDay, a later period end skips the
                    ' admission, and an earlier one moves on to the next period. Example: start
                    ' 20080315 and ymd 20081231 give a period end of 20080914 (earlier), then
                    ' 20090314 (later), so the admission is skipped.
                    If Strings.Left(ymd, 6) = Strings.Left(newEymd, 6) Then
                        DcDay = Trim(newEymd)
                        Exit Do
                    ElseIf (Strings.Left(ymd, 6) < Strings.Left(newEymd, 6)) Then
                        Continue For
                    End If

                    ' The next period begins the day after the one just ended; DateAdd carries
                    ' month and year ends.
                    Symd = Format(DateAdd("d", 1, Format(myVal(newEymd), "0000-00-00")), "yyyyMMdd")
                Loop

                Try
                    ' The checked mode filters on DcDay and the unchecked mode on ymd; ORDER BY
                    ' ch_kwamok then newest start first sets the order in which an admission's
                    ' rows are handled.
                    ichSql = " SELECT * FROM ich "
                    ichSql &= " WHERE ch_chart = '" & itChart & "' "
                    ichSql &= " AND ch_ibymd =  '" & itIbymd & "' "

                    If chkLimit.Checked = True Then
                        ichSql &= " AND ch_gubun >= '1' "
                        ichSql &= " AND ch_startymd <= '" & DcDay & "' "
                        ichSql &= " AND ch_endymd > '" & DcDay & "' "
                    Else
                        ichSql &= " AND ch_gubun < '1' "
                        ichSql &= " AND ch_startymd <= '" & ymd & "' "
                    End If
                    ichSql &= " AND ch_yuhyung = '04' "
                    ichSql &= " ORDER BY ch_kwamok ASC, ch_startymd DESC "
                    ' A failing lookup ends the run, but rows already changed for earlier
                    ' admissions stay changed.
                    ichTbl = My_SELECT(myCon, ichSql, WSREC.DBDir)
                Catch ex As Exception
                    ErrLog2(ichSql, True)
                    Exit Sub
                End Try

                If ichTbl.Rows.Count > 0 Then
                    For Each ichRow As DataRow In ichTbl.Rows
                        ' Every branch below copies this record and alters only the fields it
                        ' names, so all other columns of a new row come from the source row.
                        ichR = myObject.ichReadFromRs(ichRow)

                        ' In checked mode the source row is closed at DcDay with ch_gubun and
                        ' ch_sang '1', and a copy starting the day after DcDay is inserted. The
                        ' copy keeps the source's Endymd and Gubun, so together the two rows cover
                        ' the original range.
                        If chkLimit.Checked = True Then
                            ' Upresult only decides which closing message is shown.
                            Upresult = True
                            Try
                                '기존거...Up
                                upSql = " UPDATE ich SET "
                                upSql &= " ch_endymd = '" & DcDay & "', "
                                upSql &= " ch_gubun = '1', "
                                upSql &= " ch_sang = '1' "
                                upSql &= " WHERE ch_auto = " & ichR.Auto & " "
                                My_EXECUTE(myCon, upSql, WSREC.DBDir)
                            Catch ex As Exception
                                ErrLog2(upSql, True)
                                Exit Sub
                            End Try

                            ' DcDay plus one day as yyyyMMdd, e.g. 20080914 becomes 20080915.
                            newSymd = Format(DateAdd("d", 1, Format(myVal(DcDay), "0000-00-00")), "yyyyMMdd")
                            newchR = ichR

                            ' Auto 0 is never sent, because iChSave writes NULL into ch_auto and
                            ' the database assigns the key; Etc1, bonKumak and simChk are cleared
                            ' on the new piece.
                            newchR.Auto = 0
                            newchR.Startymd = newSymd
                            newchR.Etc1 = 0
                            newchR.bonKumak = 0
                            newchR.simChk = 0

                            Try
                                ' iChSave follows WSREC.DBEtc to choose the insert statement.
                                iChSave(WSREC.DBEtc, newchR)
                            Catch ex As Exception
                                ErrLog2(upSql, True)
                                Exit Sub
                            End Try

                            ' The key is generated by the insert, so ichAutoSeek looks it up by
                            ' itAuto, chart and admission date; the ichlog entry then carries the
                            ' new row's ch_auto.
                            newchR.Auto = ichAutoSeek(newchR.itAuto, newchR.Chart, newchR.Ibymd)

                            Try
                                ichLogSave(WSREC.DBEtc, newchR)
                            Catch ex As Exception
                                ErrLog2(upSql, True)
                                Exit Sub
                            End Try

                            ' Moves on to the next row so that the unchecked-mode cases never
                            ' apply in checked mode.
                            Continue For
                        End If

                        newSymd = ""
                        ' First unchecked case: an open row (empty Endymd) that began by DcDay is
                        ' closed at DcDay and continued by a new open row from the next day.
                        ' Example: start 20080315 with DcDay 20080914 gives 20080315-20080914 and
                        ' 20080915-open.
                        If Trim(ichR.Startymd) <= Trim(DcDay) And Trim(ichR.Endymd) = "" Then
                            Upresult = True

                            'Update
                            Try
                                '기존거...Up
                                upSql = " UPDATE ich SET "
                                upSql &= " ch_endymd = '" & DcDay & "', "
                                upSql &= " ch_gubun = '1', "
                                upSql &= " ch_sang = '1' "
                                upSql &= " WHERE ch_auto = " & ichR.Auto & " "
                                My_EXECUTE(myCon, upSql, WSREC.DBDir)
                            Catch ex As Exception
                                ErrLog2(upSql, True)
                                Exit Sub
                            End Try

                            newSymd = Format(DateAdd("d", 1, Format(myVal(DcDay), "0000-00-00")), "yyyyMMdd")
                            newchR = ichR

                            newchR.Auto = 0
                            newchR.Startymd = newSymd
                            ' Unlike the checked mode, the continuation is open-ended with Gubun
                            ' 0.
                            newchR.Endymd = ""
                            newchR.Gubun = 0

                            newchR.Etc1 = 0
                            newchR.bonKumak = 0
                            newchR.simChk = 0

                            Try
                                iChSave(WSREC.DBEtc, newchR)
                            Catch ex As Exception
                                ErrLog2(upSql, True)
                                Exit Sub
                            End Try

                            newchR.Auto = ichAutoSeek(newchR.itAuto, newchR.Chart, newchR.Ibymd)

                            Try
                                ichLogSave(WSREC.DBEtc, newchR)
                            Catch ex As Exception
                                ErrLog2(upSql, True)
                                Exit Sub
                            End Try

                            ' A row that has been closed and continued is not tested against the
                            ' second case.
                            Continue For
                        End If

                        ' Second unchecked case: a row that started by ymd and already ended
                        ' before DcDay stays as it is. Two rows are added after it: a bridging row
                        ' from the day after its end to DcDay with Gubun 1, and an open row from
                        ' the day after DcDay. Example: end 20080731 with DcDay 20080914 gives
                        ' 20080801-20080914 and 20080915-open.
                        If Trim(ichR.Startymd) <= Trim(ymd) And Trim(ichR.Endymd) < Trim(DcDay) And Trim(ichR.Endymd) <> "" Then
                            Upresult = True

                            ' Symd is reused here as the bridging row's start.
                            Symd = Format(DateAdd("d", 1, Format(myVal(ichR.Endymd), "0000-00-00")), "yyyyMMdd")
                            newchR = ichR

                            newchR.Auto = 0
                            newchR.Startymd = Symd
                            newchR.Endymd = DcDay
                            newchR.Gubun = 1
                            newchR.Etc1 = 0
                            newchR.bonKumak = 0
                            newchR.simChk = 0

                            Try
                                iChSave(WSREC.DBEtc, newchR)
                            Catch ex As Exception
                                ErrLog2(upSql, True)
                                Exit Sub
                            End Try

                            ' Each insert gets its own key lookup and log entry, so ichlog
                            ' receives one entry per new row.
                            newchR.Auto = ichAutoSeek(newchR.itAuto, newchR.Chart, newchR.Ibymd)
                            Try
                                ichLogSave(WSREC.DBEtc, newchR)
                            Catch ex As Exception
                                ErrLog2(upSql, True)
                                Exit Sub
                            End Try

                            newSymd = Format(DateAdd("d", 1, Format(myVal(DcDay), "0000-00-00")), "yyyyMMdd")
                            ' The second copy is taken again from the unchanged ichR, so it does
                            ' not inherit the bridging row's dates or Gubun.
                            newchR = ichR

                            newchR.Auto = 0
                            newchR.Startymd = newSymd
                            newchR.Endymd = ""
                            newchR.Gubun = 0
                            newchR.Etc1 = 0
                            newchR.bonKumak = 0
                            newchR.simChk = 0

                            Try
                                iChSave(WSREC.DBEtc, newchR)
                            Catch ex As Exception
                                ErrLog2(upSql, True)
                                Exit Sub
                            End Try

                            newchR.Auto = ichAutoSeek(newchR.itAuto, newchR.Chart, newchR.Ibymd)
                            Try
                                ichLogSave(WSREC.DBEtc, newchR)
                            Catch ex As Exception
                                ErrLog2(upSql, True)
                                Exit Sub
                            End Try
                        End If
                    Next
                End If

                ' Rows that match no case are left as they are.
                ichTbl = Nothing
            Next
        End If

        itTbl.Dispose()
        itTbl = Nothing
        myObject = Nothing

        ' Upresult is True when at least one row matched a case.
        If Upresult = True Then
            Msg(Format(myVal(Strings.Left(ymd, 6)), "0000년 00월") & " 상한제분리작업이 완료되었습니다.!!!", MessageBoxButtons.OK, 1, "")
        Else
            Msg(Format(myVal(Strings.Left(ymd, 6)), "0000년 00월") & " 상한제분리 적용 환자가 없습니다.!!!", MessageBoxButtons.OK, 1, "")
        End If
    End Sub

    ''' <summary>
    ''' Writes an ichRecord as a new ich row in the SQL form chosen by WSREC.DBEtc. "3" sends
    ''' REPLACE INTO. "4" sends INSERT with an ON DUPLICATE KEY UPDATE tail that DuplicateStringSeek
    ''' returns for ich. Any other value leaves InSql empty, and that empty string is still passed
    ''' to My_EXECUTE.
    ''' </summary>
    Private Sub iChSave(DBType As String, tChR As pelnodexCalculateStructure.clsCalculateStructure.ichRecord)
        Dim InSql As String = ""
        Dim DupeStr As String = ""

        Select Case WSREC.DBEtc
            Case "3"
                InSql = " REPLACE INTO ich "
                InSql &= " ( ch_auto, ch_itauto, ch_chart, ch_ibymd, ch_saup, ch_yuhyung, ch_startymd, ch_endymd, ch_jabo, ch_kwamok, ch_gubun, ch_toyakilsu, ch_tetime, "
                InSql &= " ch_simchk, ch_etc1, ch_etc2, ch_sang, ch_bonkumak, ch_etc3, ch_etc4, ch_etc5, ch_etc6, ch_etc7, ch_etc8, ch_etc9, ch_etc10, ch_dc, ch_indate, "
                InSql &= " ch_update, ch_dcdate, ch_inuser, ch_upuser, ch_dcuser, ch_insign, ch_upsign, ch_dcsign, ch_incert, ch_upcert, ch_dccert, ch_etc11, ch_etc12, "
                InSql &= " ch_etc13, ch_etc14, ch_etc15 ) "
                InSql &= " VALUES ( "
                ' ch_auto is NULL so the database generates the key. Numeric fields (itAuto,
                ' ToyakIlsu, bonKumak) are written unquoted and the rest quoted.
                InSql &= " NULL, " & tChR.itAuto & ", '" & tChR.Chart & "', '" & tChR.Ibymd & "', '" & tChR.Saup & "', '" & tChR.Yuhyung & "', '" & tChR.Startymd & "', '" & tChR.Endymd & "', "
                InSql &= " '" & tChR.Jabo & "', '" & tChR.Kwamok & "', '" & tChR.Gubun & "', " & tChR.ToyakIlsu & ", '" & tChR.TeTime & "', '" & tChR.simChk & "', '" & tChR.Etc1 & "', '" & tChR.Etc2 & "', "
                InSql &= " '" & tChR.Sang & "', " & tChR.bonKumak & ", '" & tChR.Etc3 & "', '" & tChR.Etc4 & "', '" & tChR.Etc5 & "', '" & tChR.Etc6 & "', '" & tChR.Etc7 & "', '" & tChR.Etc8 & "', "
                ' ch_dc is '0', ch_indate is now() as yyyyMMddHHmmss, and ch_inuser is sepUsr.ID;
                ' the update, discard, signature and certificate columns start empty or NULL.
                InSql &= " '" & tChR.Etc9 & "', '" & tChR.Etc10 & "', '0', DATE_FORMAT(now(),'%Y%m%d%H%i%s'), '', '', '" & sepUsr.ID & "', '', '', NULL, NULL, NULL, '', '', '', "
                InSql &= " '" & tChR.Etc11 & "', '" & tChR.Etc12 & "', '" & tChR.Etc13 & "', '" & tChR.Etc14 & "', '" & tChR.Etc15 & "') "
            Case "4"
                ' DupeStr is the text that ends the statement after ON DUPLICATE KEY UPDATE.
                DupeStr = DuplicateStringSeek(myCon, WSREC.DBDir, "ich")

                InSql = " INSERT INTO ich "
                InSql &= " ( ch_auto, ch_itauto, ch_chart, ch_ibymd, ch_saup, ch_yuhyung, ch_startymd, ch_endymd, ch_jabo, ch_kwamok, ch_gubun, ch_toyakilsu, ch_tetime, "
                InSql &= " ch_simchk, ch_etc1, ch_etc2, ch_sang, ch_bonkumak, ch_etc3, ch_etc4, ch_etc5, ch_etc6, ch_etc7, ch_etc8, ch_etc9, ch_etc10, ch_dc, ch_indate, "
                InSql &= " ch_update, ch_dcdate, ch_inuser, ch_upuser, ch_dcuser, ch_insign, ch_upsign, ch_dcsign, ch_incert, ch_upcert, ch_dccert, ch_etc11, ch_etc12, "
                InSql &= " ch_etc13, ch_etc14, ch_etc15 ) "
                InSql &= " VALUES ( "
                InSql &= " NULL, " & tChR.itAuto & ", '" & tChR.Chart & "', '" & tChR.Ibymd & "', '" & tChR.Saup & "', '" & tChR.Yuhyung & "', '" & tChR.Startymd & "', '" & tChR.Endymd & "', "
                InSql &= " '" & tChR.Jabo & "', '" & tChR.Kwamok & "', '" & tChR.Gubun & "', " & tChR.ToyakIlsu & ", '" & tChR.TeTime & "', '" & tChR.simChk & "', '" & tChR.Etc1 & "', '" & tChR.Etc2 & "', "
                InSql &= " '" & tChR.Sang & "', " & tChR.bonKumak & ", '" & tChR.Etc3 & "', '" & tChR.Etc4 & "', '" & tChR.Etc5 & "', '" & tChR.Etc6 & "', '" & tChR.Etc7 & "', '" & tChR.Etc8 & "', "
                InSql &= " '" & tChR.Etc9 & "', '" & tChR.Etc10 & "', '0', DATE_FORMAT(now(),'%Y%m%d%H%i%s'), '', '', '" & sepUsr.ID & "', '', '', NULL, NULL, NULL, '', '', '', "
                InSql &= " '" & tChR.Etc11 & "', '" & tChR.Etc12 & "', '" & tChR.Etc13 & "', '" & tChR.Etc14 & "', '" & tChR.Etc15 & "') "
                InSql &= " ON DUPLICATE KEY UPDATE "
                InSql &= DupeStr
        End Select

        My_EXECUTE(myCon, InSql, WSREC.DBDir)
    End Sub

    ''' <summary>
    ''' Appends a history copy of an ichRecord to ichlog, using the same "3"/"4" switch as iChSave
    ''' but taking it from DBType. The record's Auto is stored as ch_auto, so callers pass the real
    ''' key of the ich row, which ichAutoSeek finds after an insert. ch_etc10 always receives the
    ''' fixed text 상한제분리 and ch_etc15 the value of COMNAME; the record's own Etc10 and Etc15 are not
    ''' written.
    ''' </summary>
    Private Sub ichLogSave(DBType As Integer, tChR As pelnodexCalculateStructure.clsCalculateStructure.ichRecord)
        Dim InSql As String = ""
        Dim DupeStr As String = ""

        Select Case DBType
            Case "3"
                InSql = " REPLACE INTO ichlog "
                InSql &= " ( ch_logauto, ch_date, ch_auto, ch_itauto, ch_chart, ch_ibymd, ch_saup, ch_yuhyung, ch_startymd, ch_endymd, ch_jabo, ch_kwamok, ch_gubun, "
                InSql &= " ch_toyakilsu, ch_tetime, ch_simchk, ch_etc1, ch_etc2, ch_sang, ch_bonkumak, ch_etc3, ch_etc4, ch_etc5, ch_etc6, ch_etc7, ch_etc8, ch_etc9, ch_etc10, "
                InSql &= " ch_dc, ch_indate, ch_update, ch_dcdate, ch_inuser, ch_upuser, ch_dcuser, ch_insign, ch_upsign, ch_dcsign, ch_incert, ch_upcert, ch_dccert, ch_etc11, "
                InSql &= " ch_etc12, ch_etc13, ch_etc14, ch_etc15 ) "
                InSql &= " VALUES ( "
                ' ch_logauto NULL gets a generated key; ch_date and ch_indate both take the
                ' current time as yyyyMMddHHmmss.
                InSql &= " NULL, DATE_FORMAT(now(),'%Y%m%d%H%i%s'), " & tChR.Auto & ", " & tChR.itAuto & ", '" & tChR.Chart & "', '" & tChR.Ibymd & "', '" & tChR.Saup & "', '" & tChR.Yuhyung & "', "
                InSql &= " '" & tChR.Startymd & "', '" & tChR.Endymd & "', '" & tChR.Jabo & "', '" & tChR.Kwamok & "', '" & tChR.Gubun & "', " & tChR.ToyakIlsu & ", '" & tChR.TeTime & "', '" & tChR.simChk & "', "
                InSql &= " '" & tChR.Etc1 & "', '" & tChR.Etc2 & "', '" & tChR.Sang & "', " & tChR.bonKumak & ", '" & tChR.Etc3 & "', '" & tChR.Etc4 & "', '" & tChR.Etc5 & "', '" & tChR.Etc6 & "', "
                InSql &= " '" & tChR.Etc7 & "', '" & tChR.Etc8 & "', '" & tChR.Etc9 & "', '상한제분리', '0', DATE_FORMAT(now(),'%Y%m%d%H%i%s'), '', '', '" & sepUsr.ID & "', '', '', NULL, NULL, NULL, '', '', '', "
                InSql &= " '" & tChR.Etc11 & "', '" & tChR.Etc12 & "', '" & tChR.Etc13 & "', '" & tChR.Etc14 & "', '" & COMNAME & "') "
            Case "4"
                ' This fetches the ichlog assignment list, which is separate from the one for ich.
                DupeStr = DuplicateStringSeek(myCon, WSREC.DBDir, "ichlog")

                InSql = " INSERT INTO ichlog "
                InSql &= " ( ch_logauto, ch_date, ch_auto, ch_itauto, ch_chart, ch_ibymd, ch_saup, ch_yuhyung, ch_startymd, ch_endymd, ch_jabo, ch_kwamok, ch_gubun, "
                InSql &= " ch_toyakilsu, ch_tetime, ch_simchk, ch_etc1, ch_etc2, ch_sang, ch_bonkumak, ch_etc3, ch_etc4, ch_etc5, ch_etc6, ch_etc7, ch_etc8, ch_etc9, ch_etc10, "
                InSql &= " ch_dc, ch_indate, ch_update, ch_dcdate, ch_inuser, ch_upuser, ch_dcuser, ch_insign, ch_upsign, ch_dcsign, ch_incert, ch_upcert, ch_dccert, ch_etc11, "
                InSql &= " ch_etc12, ch_etc13, ch_etc14, ch_etc15 ) "
                InSql &= " VALUES ( "
                InSql &= " NULL, DATE_FORMAT(now(),'%Y%m%d%H%i%s'), " & tChR.Auto & ", " & tChR.itAuto & ", '" & tChR.Chart & "', '" & tChR.Ibymd & "', '" & tChR.Saup & "', '" & tChR.Yuhyung & "', "
                InSql &= " '" & tChR.Startymd & "', '" & tChR.Endymd & "', '" & tChR.Jabo & "', '" & tChR.Kwamok & "', '" & tChR.Gubun & "', " & tChR.ToyakIlsu & ", '" & tChR.TeTime & "', '" & tChR.simChk & "', "
                InSql &= " '" & tChR.Etc1 & "', '" & tChR.Etc2 & "', '" & tChR.Sang & "', " & tChR.bonKumak & ", '" & tChR.Etc3 & "', '" & tChR.Etc4 & "', '" & tChR.Etc5 & "', '" & tChR.Etc6 & "', "
                InSql &= " '" & tChR.Etc7 & "', '" & tChR.Etc8 & "', '" & tChR.Etc9 & "', '상한제분리', '0', DATE_FORMAT(now(),'%Y%m%d%H%i%s'), '', '', '" & sepUsr.ID & "', '', '', NULL, NULL, NULL, '', '', '', "
                InSql &= " '" & tChR.Etc11 & "', '" & tChR.Etc12 & "', '" & tChR.Etc13 & "', '" & tChR.Etc14 & "', '" & COMNAME & "') "
                InSql &= " ON DUPLICATE KEY UPDATE "
                InSql &= DupeStr
        End Select

        My_EXECUTE(myCon, InSql, WSREC.DBDir)
    End Sub

    ''' <summary>
    ''' Splits every ich row that is open on ymd. The row is closed at ymd, and a new open row
    ''' starting the next day is inserted through ichRepository. When chkSkRepeat is ticked,
    ''' diagnoses from the closed period are also copied onto the new start date by skRepeatInsert.
    ''' The ch_yuhyung filter applies unless it is "00".
    ''' </summary>
    Private Sub Separation()
        Dim itTbl As DataTable = Nothing
        Dim itSql As String = ""
        Dim ichTbl As DataTable = Nothing
        Dim ichSql As String = ""
        Dim itChart As String, itIbymd As String, itJinchal As String
        Dim upSql As String = ""
        Dim ichR As pelnodexCalculateStructure.clsCalculateStructure.ichRecord
        Dim myObject As Object = DllReflection("pelnodexCalculate.dll", "clsCalculate")
        Dim yuhyung As String, UpResult As Boolean = False, ymd As String

        yuhyung = Strings.Left(cmbYuhyung.Text, 2)

        ' An empty selection counts as "00", meaning no ch_yuhyung filter.
        If Trim(yuhyung) = "" Then yuhyung = "00"

        ymd = Format(myVal(TxtYear.Text), "0000") _
        & Format(myVal(TxtMonth.Text), "00") _
        & Format(myVal(TxtDay.Text), "00")

        If IsDate(Format(myVal(ymd), "0000-00-00")) = False Then
            Msg("해당년월을 확인하세요.!!!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        ' The box is read once before the loop, so toggling it while DoEvents runs does not change
        ' the current run.
        Dim chkRepeat As Boolean = False

        If Me.chkSkRepeat.Checked = True Then
            chkRepeat = True
        End If

        If Msg(Format(myVal(Strings.Left(ymd, 6)), "0000년 00월") & " 분리 작업을 시작하시겠습니까?", MessageBoxButtons.YesNo, 1, "") = DialogResult.No Then
            Exit Sub
        End If

        Try
            ' Takes admissions with it_gubun other than '2' and it_np other than '4'; it_jinchal
            ' is passed on to skRepeatInsert.
            itSql = " SELECT it_chart, it_ibymd, it_jinchal, it_saup FROM it "
            itSql &= vbLf & " WHERE it_gubun <> '2' "
            itSql &= vbLf & " AND it_np <> '4' "
            itSql &= vbLf & " ORDER BY it_chart ASC "
            itTbl = My_SELECT(myCon, itSql, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(itSql, True)
            Exit Sub
        End Try

        If itTbl.Rows.Count > 0 Then
            Bar.Maximum = itTbl.Rows.Count
            Bar.Value = 0

            For Each itr As DataRow In itTbl.Rows
                Application.DoEvents()
                If Bar.Maximum > Bar.Value Then
                    Bar.Value += 1
                End If

                itChart = Trim(itr("it_chart") & "")
                itIbymd = Trim(itr("it_ibymd") & "")
                itJinchal = Trim(itr("it_jinchal") & "")

                Try
                    ' Only rows that started on or before ymd and whose ch_gubun is not '2' are
                    ' candidates; the newest start comes first.
                    ichSql = " SELECT * FROM ich "
                    ichSql &= " WHERE ch_chart = '" & itChart & "' "
                    ichSql &= " AND ch_ibymd =  '" & itIbymd & "' "
                    ichSql &= " AND ch_startymd <= '" & ymd & "' "
                    ichSql &= " AND ch_gubun <> '2'  "

                    If Trim(yuhyung) <> "00" Then
                        ichSql &= " AND ch_yuhyung = '" & yuhyung & "' "
                    End If
                    ichSql &= " ORDER BY ch_startymd DESC "
                    ichTbl = My_SELECT(myCon, ichSql, WSREC.DBDir)
                Catch ex As Exception
                    ErrLog2(ichSql, True)
                    Exit Sub
                End Try

                If ichTbl.Rows.Count > 0 Then
                    For Each ichRow As DataRow In ichTbl.Rows
                        ' The loop reuses the late-bound converter created at the top of the
                        ' method.
                        ichR = myObject.ichReadFromRs(ichRow)

                        ' Jabo values outside "1" to "5" become "0" in the in-memory record before
                        ' it is copied, so the new row stores "0" and the diagnosis-copy check
                        ' sees "0".
                        Select Case Trim(ichR.Jabo)
                            Case "1", "2", "3", "4", "5"
                                'None
                            Case Else
                                ichR.Jabo = "0"
                        End Select

                        Dim newSymd As String = ""

                        ' Rows that already have an end date are skipped. Example: ymd 20240131
                        ' and a row starting 20231215 with an empty end give 20231215-20240131
                        ' with Gubun 1, plus a new open row from 20240201 with Gubun 0.
                        If Trim(ichR.Startymd) <= Trim(ymd) And Trim(ichR.Endymd) = "" Then
                            UpResult = True
                            Try
                                upSql = " UPDATE ich SET "
                                upSql &= " ch_endymd = '" & ymd & "', "
                                upSql &= " ch_gubun = '1' "
                                upSql &= " WHERE ch_auto = " & ichR.Auto & " "
                                ' The closing UPDATE runs on its own, before and outside the
                                ' Transaction used for the insert.
                                My_EXECUTE(myCon, upSql, WSREC.DBDir)
                            Catch ex As Exception
                                ErrLog2(upSql, True)
                                Exit Sub
                            End Try

                            ' The day after ymd, e.g. 20240131 becomes 20240201, even when the day
                            ' box holds an earlier day.
                            newSymd = Format(DateAdd("d", 1, Format(myVal(ymd), "0000-00-00")), "yyyyMMdd")

                            Dim newchR As pelnodexCalculateStructure.clsCalculateStructure.ichRecord = ichR
                            newchR.Auto = 0
                            newchR.Startymd = newSymd
                            newchR.Endymd = ""
                            newchR.Gubun = "0"

                            newchR.Etc1 = 0
                            newchR.bonKumak = 0
                            newchR.simChk = 0

                            ' Transaction receives myCon and a lambda that inserts the
                            ' continuation row.
                            Transaction(myCon, Sub() '작업 수행
                                                   separateInsert(newchR, newSymd)
                                               End Sub)
                            ' Only Jabo "0", "1" or "4" rows get their diagnoses copied. A Kwamok
                            ' of "80" or above (string comparison) makes skRepeatInsert use the
                            ' MisDir database and the hjinryo template.
                            If chkRepeat = True Then
                                Select Case Trim(newchR.Jabo)
                                    Case "0", "1", "4"
                                        skRepeatInsert(newchR, ichR.Startymd, ymd, itJinchal, (If(newchR.Kwamok >= "80", True, False)))
                                End Select
                            End If
                        End If
                    Next
                End If

                ichTbl = Nothing
            Next
        End If

        itTbl.Dispose()
        itTbl = Nothing
        myObject = Nothing

        If UpResult = True Then
            Call Msg(Format(myVal(Strings.Left(ymd, 6)), "0000년 00월") & " 분리작업이 완료되었습니다.!!!", MessageBoxButtons.OK, 1, "")
        Else
            Call Msg(Format(myVal(Strings.Left(ymd, 6)), "0000년 00월") & " 분리 적용 환자가 없습니다.!!!", MessageBoxButtons.OK, 1, "")
        End If
    End Sub

    ''' <summary>
    ''' Passes the prepared record and the current user ID to ichRepository.ichInsertTable; the
    ''' caller sets every field of the new row.
    ''' </summary>
    Private Sub separateInsert(tchR As pelnodexCalculateStructure.clsCalculateStructure.ichRecord, Nextymd As String)

        ichRepository.ichInsertTable(tchR, sepUsr.ID)

    End Sub

    ''' <summary>
    ''' Copies diagnosis rows (js rows with js_weibgu '1') for one chart and ch_yuhyung from the
    ''' period Symd to Eymd onto the new segment's start date chR.Startymd. Month by month it reads
    ''' that month's js table in the saup's database and gathers the rows into jsArray from index 1.
    ''' Then, in one Transaction, it deletes what is already stored for the new start date (js rows
    ''' and 'C' rows of the history table) and inserts the gathered rows into both.
    ''' </summary>
    Private Sub skRepeatInsert(chR As pelnodexCalculateStructure.clsCalculateStructure.ichRecord, Symd As String, Eymd As String, Jinchal As String, Optional oHanbang As Boolean = False)
        Dim jsTbl As DataTable = Nothing
        Dim jsQuery As String = Nothing
        Dim jsR As pelnodexCalculateStructure.clsCalculateStructure.jsRecord = Nothing
        Dim jsArray As pelnodexCalculateStructure.clsCalculateStructure.jsRecord() = Nothing
        Dim newSymd As String = ""
        Dim yy As Integer, mm As Integer, srch As String, strch As String, ichbyDate As String = ""
        Dim jsTable As String, dirDB As String, hSql As String

        ' Index 0 stays empty, so UBound >= 1 later means at least one row was gathered.
        ReDim Preserve jsArray(0)
        Dim jdrow As Long = 0
        newSymd = Symd
        Dim jrAuto As Long = 0
        ' The month walk compares yyyyMM strings. Example: Symd 20231215 and Eymd 20240131 read
        ' 20231215 up to 202312 plus NalsuGaesan2(2023,12), then 20240101 to 20240131; the next
        ' month, 202402, ends the loop.
        Do While Strings.Left(newSymd, 6) <= Strings.Left(Eymd, 6)
            yy = CInt(Strings.Left(newSymd, 4))
            mm = CInt(Mid(newSymd, 5, 2))

            ' The first month starts at Symd, the last month stops at Eymd, and a single-month
            ' range uses both; months in between run from day 01 to the NalsuGaesan2 day.
            If Strings.Left(newSymd, 6) = Strings.Left(Symd, 6) Then
                srch = Symd
                If Strings.Left(newSymd, 6) = Strings.Left(Eymd, 6) Then
                    strch = Eymd
                Else

                    strch = Strings.Left(newSymd, 6) & NalsuGaesan2(yy, mm)
                End If
            ElseIf Strings.Left(newSymd, 6) = Strings.Left(Eymd, 6) Then
                srch = Strings.Left(newSymd, 6) & "01"
                strch = Eymd
            Else
                srch = Strings.Left(newSymd, 6) & "01"
                strch = Strings.Left(newSymd, 6) & NalsuGaesan2(yy, mm)
            End If

            ' One table per month, e.g. js202312; dirDB adds chR.Saup to the directory prefix, so
            ' each saup has its own database.
            jsTable = "js" & Strings.Left(newSymd, 6)
            Dim msDB As String
            If oHanbang Then
                dirDB = WSREC.MisDir & chR.Saup
                hSql = "hjinryo"
            Else
                dirDB = WSREC.JinryoDir & chR.Saup
                hSql = "jinryo"
            End If

            TableCreate(myCon, hSql, dirDB, jsTable)

            Try
                msDB = " SELECT * FROM " & jsTable & " "
                msDB &= " WHERE js_saup = '" & chR.Saup & "' "
                msDB &= " AND js_weibgu = '1' "
                msDB &= " AND js_chart = '" & chR.Chart & "' "
                msDB &= " AND js_yuhyung = '" & chR.Yuhyung & "' "
                msDB &= " AND js_ymd >= '" & srch & "' "
                msDB &= " AND js_ymd <= '" & strch & "' "
                msDB &= " ORDER BY js_symd ASC, js_etc1 ASC, js_dup ASC "
                ' The SELECT runs against dirDB, the same database TableCreate has just been
                ' given.
                jsTbl = My_SELECT(myCon, msDB, dirDB)

                ' An empty month skips the copy loop and goes straight to the month step.
                If jsTbl.Rows.Count < 1 Then
                    jsTbl.Dispose()
                    jsTbl = Nothing
                    GoTo nextMonth
                End If

                For Each jsr1 As DataRow In jsTbl.Rows
                    ' ichbyDate is set only from the first row found in the whole walk, with dots
                    ' removed, and is kept for later months.
                    If Trim(ichbyDate) = "" Then
                        ichbyDate = Replace(Trim(jsr1("js_jinchal") & ""), ".", "")
                    End If

                    'js_saup,js_weibu,js_chart,js_yuhyung,js_jinchal,js_dd,js_ymd,js_dup,js_skcode,js_kwamok,js_symd,js_sanghae,js_result,js_part,js_etc1,js_etc2,js_etc3,js_etc4,js_etc5
                    jdrow += 1
                    jsR.Saup = chR.Saup
                    jsR.Weibgu = "1"
                    jsR.Chart = chR.Chart
                    jsR.Yuhyung = chR.Yuhyung

                    jsR.Jinchal = Jinchal
                    ' Jabo above "0" (string comparison) replaces the admission's it_jinchal with
                    ' ichbyDate.
                    If Trim(chR.Jabo) > "0" Then
                        jsR.Jinchal = ichbyDate
                    End If

                    ' Every copied row is redated to the new segment start, so Ymd, Dd and Symd
                    ' all come from chR.Startymd and not from the source row.
                    jsR.Ymd = chR.Startymd
                    jsR.Dd = Mid(jsR.Ymd, 7, 2)
                    jsR.Dup = jdrow
                    ' Dots are stripped from the code, the same way as from js_jinchal.
                    jsR.skCode = Replace(Trim(jsr1("js_skcode") & ""), ".", "")
                    jsR.Kwamok = Trim(jsr1("js_kwamok") & "")
                    jsR.Symd = jsR.Ymd

                    jsR.Sanghae = Trim(jsr1("js_sanghae") & "")
                    jsR.SpecialCode = Trim(jsr1("js_specialcode") & "")
                    jsR.Result = Trim(jsr1("js_result") & "")
                    jsR.Part = Trim(jsr1("js_part") & "")

                    jsR.Etc1 = Trim(jsr1("js_etc1") & "")
                    jsR.Etc2 = Trim(jsr1("js_etc2") & "")
                    jsR.Etc3 = Trim(jsr1("js_etc3") & "")

                    '2018-11-09 자보,산재를 위한 추가 항목
                    jsR.docKind = Trim(jsr1("js_dockind") & "")
                    jsR.docMeonheo = Trim(jsr1("js_docmeonheo") & "")

                    jsR.Etc4 = Trim(jsr1("js_etc4") & "")

                    If Trim(jsR.Etc4) = "" Then
                        ' Empty names are filled in: Etc4 through skMyungSeek for the code and
                        ' date, then Etc5 through SkData.ConvertKorEngMyung from Etc4. Etc4
                        ' therefore has to be set first.
                        jsR.Etc4 = skMyungSeek(jsR.skCode, jsR.Symd, "")
                    End If
                    jsR.Etc5 = Trim(jsr1("js_etc5") & "")

                    If Trim(jsR.Etc5) = "" Then
                        jsR.Etc5 = SkData.ConvertKorEngMyung(New ConvertKorEngMyungDto With {
                                .Code = jsR.skCode,
                                .Ymd = jsR.Ymd,
                                .Myung = jsR.Etc4,
                                .Hanbang = oHanbang
                        })
                    End If

                    jsR.Etc6 = Trim(jsr1("js_etc6") & "")

                    jsR.Etc7 = Trim(jsr1("js_etc7") & "")
                    jsR.Etc8 = Trim(jsr1("js_etc8") & "")
                    jsR.Etc9 = Trim(jsr1("js_etc9") & "")
                    jsR.Etc10 = Trim(jsr1("js_etc10") & "")

                    jrAuto += 1

                    ' ReDim Preserve grows the array by one slot per row.
                    ReDim Preserve jsArray(jrAuto)
                    jsArray(jrAuto) = jsR
                Next
                jsTbl.Dispose()
                jsTbl = Nothing


            Catch ex As Exception
                ' A failing read is logged with its SQL and abandons the whole copy; nothing has
                ' been deleted or written by then.
                Dim leEx As Exception
                leEx = New Exception("에러내용 : " & ex.Message & vbCrLf & "쿼리 : " & msDB)
                Ref.PelnodexLogs.LoggingErrorAsync(leEx)
                Exit Sub
            End Try
nextMonth:
            ' Moves to the first of the next month, wrapping 12 to 1 with the year plus one, e.g.
            ' 202312 becomes 20240101.
            mm += 1
            If mm > 12 Then
                yy += 1
                mm = 1
            End If

            newSymd = Format(yy, "0000") & Format(mm, "00") & "01"
        Loop

        ' Nothing is deleted or written when no diagnosis rows were found.
        If UBound(jsArray) >= 1 Then
            Dim ddDup As Integer = 0

            ' The history table name comes from HistoryTableNameSeek for the chart and the
            ' oHanbang flag; the target js table is the month of the new start date.
            Dim ddTbl As String = HistoryTableNameSeek(chR.Chart, oHanbang)
            jsTable = "js" & Strings.Left(chR.Startymd, 6)

            If oHanbang Then
                dirDB = WSREC.MisDir & chR.Saup
                hSql = "hjinryo"
            Else
                dirDB = WSREC.JinryoDir & chR.Saup
                hSql = "jinryo"
            End If

            TableCreate(myCon, hSql, dirDB, jsTable)

            Try
            ' jsTableInsert and ddTableInsert rethrow their errors, so a failure leaves the
            ' Transaction lambda and reaches the outer Catch, which logs it together with the last
            ' query text.
            Transaction(myCon, Sub()
            ' The filter uses saup, weibgu, chart, yuhyung and the target date, so a rerun
            ' replaces the copied rows instead of adding them twice; jsArray(1) stands for all
            ' entries because they share these keys.
            jsQuery = " DELETE FROM " & jsTable & " "
            jsQuery &= " WHERE js_saup = '" & jsArray(1).Saup & "' "
            jsQuery &= " AND js_weibgu = '" & jsArray(1).Weibgu & "' "
            jsQuery &= " AND js_chart = '" & jsArray(1).Chart & "' "
            jsQuery &= " AND js_yuhyung= '" & jsArray(1).Yuhyung & "' "
            jsQuery &= " AND js_ymd = '" & jsArray(1).Ymd & "' "
            My_EXECUTE(myCon, jsQuery, dirDB)

            ' Only dd rows with dd_gubun 'C', the kind ddTableInsert writes, are removed.
            jsQuery = " DELETE FROM " & ddTbl & " "
            jsQuery &= " WHERE dd_saup = '" & jsArray(1).Saup & "' "
            jsQuery &= " AND dd_weibgu = '" & jsArray(1).Weibgu & "' "
            jsQuery &= " AND dd_chart = '" & jsArray(1).Chart & "' "
            jsQuery &= " AND dd_yuhyung= '" & jsArray(1).Yuhyung & "' "
            jsQuery &= " AND dd_ymd = '" & jsArray(1).Ymd & "' "
            jsQuery &= " AND dd_gubun = 'C' "
            ' The history table lives in WSREC.DBDir, not in the saup database dirDB.
            My_EXECUTE(myCon, jsQuery, WSREC.DBDir)

            ' historyMaxDupSeek supplies the starting dd_dup, and the new rows are numbered from
            ' there.
            ddDup = historyMaxDupSeek(ddTbl, jsArray(1).Saup, jsArray(1).Weibgu, jsArray(1).Chart, jsArray(1).Yuhyung, jsArray(1).Jinchal, jsArray(1).Ymd)

            skRepeatTableInsert(jsArray, jsTable, dirDB, ddTbl, ddDup)
                               End Sub)
            Catch ex As Exception
                Dim leEx As Exception
                leEx = New Exception("에러내용 : " & ex.Message & vbCrLf & "쿼리 : " & jsQuery)
                Ref.PelnodexLogs.LoggingErrorAsync(leEx)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Inserts entries 1 to UBound into the js and dd tables. ddDup goes up by one before each dd
    ''' insert, so a starting value of 5 gives rows 6, 7, 8; the parameter is ByVal, so the caller's
    ''' value does not change.
    ''' </summary>
    Private Sub skRepeatTableInsert(jsR() As pelnodexCalculateStructure.clsCalculateStructure.jsRecord, jsTbl As String, dbName As String, ddTbl As String, ddDup As Integer)
        Dim jcd As Integer
        ' A failing insert throws, which stops the remaining entries.
        For jcd = 1 To UBound(jsR)
            Call jsTableInsert(jsR(jcd), jsTbl, dbName)
            ddDup += 1
            Call ddTableInsert(jsR(jcd), ddTbl, ddDup)
        Next
    End Sub

    ''' <summary>
    ''' Writes one js row with REPLACE INTO, so a row with the same key is overwritten. js_ymd and
    ''' js_symd both receive Symd, js_ibymd is empty, and js_username is the current user. Errors
    ''' are logged with the SQL and rethrown.
    ''' </summary>
    Private Sub jsTableInsert(ojsR As pelnodexCalculateStructure.clsCalculateStructure.jsRecord, jsTbl As String, dbName As String)
        Dim jsQuery As String = ""

        Try
            'js_saup,js_weibu,js_chart,js_yuhyung,js_jinchal,js_dd,js_ymd,js_symd,js_sanghae,js_result,js_username,js_etc1,js_etc2,js_etc3,js_etc4,js_etc5,js_indate

            jsQuery = " REPLACE INTO " & jsTbl & " "
            jsQuery &= " ( js_jrauto, js_saup, js_weibgu, js_chart, js_yuhyung, js_jinchal, js_dd, js_ymd, js_ibymd, js_dup, js_skcode, js_kwamok, js_symd, js_sanghae, js_specialcode, js_result, js_username, "
            jsQuery &= " js_part, js_etc1, js_etc2, js_etc3, js_dockind, js_docmeonheo, js_etc4, js_etc5, js_indate, js_etc8, js_etc9, js_etc10 ) "
            jsQuery &= " VALUES ("
            jsQuery &= " " & ojsR.jrAuto & ", '" & ojsR.Saup & "', '" & ojsR.Weibgu & "', '" & ojsR.Chart & "', '" & ojsR.Yuhyung & "', '" & ojsR.Jinchal & "', '"
            jsQuery &= ojsR.Dd & "', '" & ojsR.Symd & "', '', " & ojsR.Dup & ", '" & ojsR.skCode & "', "
            jsQuery &= " '" & ojsR.Kwamok & "', '" & ojsR.Symd & "', '" & ojsR.Sanghae & "', '" & ojsR.SpecialCode & "', '" & ojsR.Result & "', '" & sepUsr.ID & "', '"
            jsQuery &= ojsR.Part & "', '" & ojsR.Etc1 & "', '" & ojsR.Etc2 & "', '" & ojsR.Etc3 & "', "
            jsQuery &= " '" & ojsR.docKind & "', '" & ojsR.docMeonheo & "', '" & ojsR.Etc4 & "', '" & ojsR.Etc5 & "', DATE_FORMAT(now(),'%Y%m%d%H%i%s'), '" & ojsR.Etc8 & "', '" & ojsR.Etc9 & "', '" & ojsR.Etc10 & "' ) "


            ' The statement runs against the saup database passed as dbName.
            My_EXECUTE(myCon, jsQuery, dbName)
        Catch ex As Exception
            Dim leEx As Exception
            leEx = New Exception("에러내용 : " & ex.Message & vbCrLf & "쿼리 : " & jsQuery)
            Ref.PelnodexLogs.LoggingErrorAsync(leEx)
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Writes one history row with dd_gubun 'C' and dd_chojae '1' on WSREC.DBDir, numbered by
    ''' ddDup. dd_ilto gets the yyyyMM part of Symd and dd_haesu its day, so 20240201 gives 202402
    ''' and 01. Errors are logged with the SQL and rethrown.
    ''' </summary>
    Private Sub ddTableInsert(ojsR As pelnodexCalculateStructure.clsCalculateStructure.jsRecord, ddTbl As String, ddDup As Integer)
        Dim ddQuery As String = ""

        Try
            'dd_saup,dd_weibu,dd_chart,dd_yuhyung,dd_jinchal,dd_ymd,dd_symd,dd_gubun,dd_code,dd_myung,dd_ilto,dd_haesu,dd_chongto,dd_yongbup,dd_gupyeo,dd_yewe,dd_gyobu,dd_username,dd_etc1
            ddQuery = " REPLACE INTO " & ddTbl & " "
            ddQuery &= " ( dd_saup, dd_weibgu, dd_chart, dd_yuhyung, dd_jinchal, dd_ymd, dd_ibymd, dd_dup, dd_chojae, dd_gubun, dd_code, dd_myung, dd_ilto, dd_haesu, dd_chongto, dd_yongbup, dd_gupyeo, "
            ddQuery &= " dd_yewe, dd_gyobu, dd_username, dd_etc1 ) "
            ddQuery &= " VALUES ( "
            ddQuery &= " '" & ojsR.Saup & "', '" & ojsR.Weibgu & "', '" & ojsR.Chart & "', '" & ojsR.Yuhyung & "', '" & ojsR.Jinchal & "', '" & ojsR.Symd & "', '', " & ddDup & ", '1', 'C', "
            ddQuery &= " '" & ojsR.skCode & "', '" & ojsR.Etc4 & "', '" & Strings.Left(ojsR.Symd, 6) & "', '" & Mid(ojsR.Symd, 7, 2) & "', '" & ojsR.Kwamok & "', '" & ojsR.Result & "', '" & ojsR.Sanghae & "', "
            ddQuery &= " '" & ojsR.SpecialCode & "', '" & ojsR.Part & "', '" & sepUsr.ID & "', '' ) "

            My_EXECUTE(myCon, ddQuery, WSREC.DBDir)
        Catch ex As Exception
            Dim leEx As Exception
            leEx = New Exception("에러내용 : " & ex.Message & vbCrLf & "쿼리 : " & ddQuery)
            Ref.PelnodexLogs.LoggingErrorAsync(leEx)
            Throw
        End Try

    End Sub
    ''' <summary>
    ''' Copies diagnoses without splitting any ich row. For each admission it takes the rows that
    ''' start in ymd's month, ordered by Jabo. The first row of each new normalised Jabo value
    ''' drives one skRepeatInsert over its start to ymd, with the copies dated the day after ymd.
    ''' </summary>
    Private Sub skRepeatStart()
        Dim itTbl As DataTable = Nothing
        Dim itSql As String = ""
        Dim ichTbl As DataTable = Nothing
        Dim ichSql As String = ""
        Dim itChart As String, itIbymd As String, itJinchal As String
        Dim ichR As pelnodexCalculateStructure.clsCalculateStructure.ichRecord, newchR As pelnodexCalculateStructure.clsCalculateStructure.ichRecord
        Dim myObject As Object = DllReflection("pelnodexCalculate.dll", "clsCalculate")

        Dim yuhyung As String, ymd As String, bfjabo As String = ""

        yuhyung = Strings.Left(cmbYuhyung.Text, 2)

        If Trim(yuhyung) = "" Then
            yuhyung = "00"
        End If

        ymd = Format(myVal(txtYear.Text), "0000") _
        & Format(myVal(txtMonth.Text), "00") _
        & Format(myVal(txtDay.Text), "00")

        If IsDate(Format(Val(ymd), "0000-00-00")) = False Then
            MsgBox("해당년월을 확인하세요.!!!!", vbInformation, "샘 플 시 스 템 (주)")
            Exit Sub
        End If

        ' Answering No stops before any query runs.
        If MsgBox(Format(Val(Strings.Left(ymd, 6)), "0000년 00월") & " 상병반복 작업을 시작하시겠습니까?", vbYesNo, "샘 플 시 스 템 (주)") = vbNo Then Exit Sub

        itSql = " SELECT it_chart, it_ibymd, it_jinchal, it_saup FROM it "
        itSql &= vbLf & " WHERE it_gubun <> '2' "
        itSql &= vbLf & " AND it_np <> '4' "
        itSql &= vbLf & " ORDER BY it_chart ASC "
        ' Same admission filter as Separation.
        itTbl = My_SELECT(myCon, itSql, WSREC.DBDir)

        ' With no admissions, a message is shown and nothing else runs.
        If itTbl.Rows.Count < 1 Then
            itTbl.Dispose()
            itTbl = Nothing
            MsgBox("상병반복할 입퇴원자료가 없습니다.!!", vbInformation, "샘 플 시 스 템 (주)")
            Exit Sub
        End If

        Bar.Maximum = itTbl.Rows.Count
        Bar.Value = 0

        For Each itr As DataRow In itTbl.Rows
            Application.DoEvents()
            If Bar.Maximum > Bar.Value Then
                Bar.Value += 1
            End If

            itChart = Trim(itr("it_chart") & "")
            itIbymd = Trim(itr("it_ibymd") & "")
            itJinchal = Trim(itr("it_jinchal") & "")

            ' bfjabo is reset for each admission so its first row always triggers a copy.
            bfjabo = ""
            ichSql = " SELECT * FROM ich "
            ichSql &= vbLf & " WHERE ch_chart = '" & itChart & "' "
            ichSql &= vbLf & " AND ch_ibymd =  '" & itIbymd & "' "
            ' LEFT(ch_startymd, 6) keeps only rows that begin in ymd's month, e.g. 202401.
            ichSql &= vbLf & " AND LEFT(ch_startymd, 6) = '" & Strings.Left(ymd, 6) & "' "
            ichSql &= vbLf & " AND ch_gubun <> '2'  "
            If Trim(yuhyung) <> "00" Then
                ichSql &= vbLf & " AND ch_yuhyung = '" & yuhyung & "' "
            End If
            ' Sorting by ch_jabo groups rows with the same stored Jabo, and within a group the
            ' earliest start comes first; that earliest row is the one the change test picks.
            ichSql &= vbLf & " ORDER BY ch_jabo ASC, ch_startymd ASC "
            ichTbl = My_SELECT(myCon, ichSql, WSREC.DBDir)

            If ichTbl.Rows.Count < 1 Then
                ichTbl.Dispose()
                ichTbl = Nothing
                Continue For
            End If

            For Each ichRow As DataRow In ichTbl.Rows
                ichR = myObject.ichReadFromRs(ichRow)
                Select Case Trim(ichR.Jabo)
                    Case "1", "2", "3", "4", "5"
                        'None
                    Case Else
                        ichR.Jabo = "0"
                End Select

                ' Only a change of the normalised Jabo triggers a copy. Example: rows with Jabo
                ' "0", "0", "2" trigger on the first "0" and on "2", and "2" is then excluded by
                ' the Jabo filter.
                If Trim(bfjabo) <> Trim(ichR.Jabo) Then
                    bfjabo = Trim(ichR.Jabo)
                    ' The copy date is the day after ymd, e.g. 20240131 gives 20240201.
                    Dim newSymd As String = Format(DateAdd("d", 1, Format(myVal(ymd), "0000-00-00")), "yyyyMMdd")

                    newchR = ichR
                    newchR.Auto = 0
                    newchR.Startymd = newSymd
                    newchR.Endymd = ""
                    newchR.Gubun = "0"

                    newchR.Etc1 = 0
                    newchR.bonKumak = 0
                    newchR.simChk = 0

                    Select Case Trim(newchR.Jabo)
                        Case "0", "1", "4"
                            ' IIf returns an Object, which is converted to the Boolean parameter.
                            skRepeatInsert(newchR, ichR.Startymd, ymd, itJinchal, IIf(newchR.Kwamok >= "80", True, False))
                    End Select
                End If
            Next

            ichTbl.Dispose()
            ichTbl = Nothing
        Next

        itTbl.Dispose()
        itTbl = Nothing
        myObject = Nothing

        MsgBox(Format(Val(Strings.Left(ymd, 6)), "0000년 00월") & " 상병반복 작업이 완료되었습니다.!!!", vbInformation, "샘 플 시 스 템 (주)")
    End Sub

    ''' <summary>
    ''' Undoes separations that ended on ymd. Each ich row with that end date and Gubun '1' is
    ''' reopened with Gubun '0' and an empty end, and the reopened state is logged. The ch_yuhyung
    ''' filter applies unless it is "00". Continuation rows inserted after the ended row are not
    ''' touched.
    ''' </summary>
    Private Sub SeparationCancel()
        Dim ichTbl As DataTable = Nothing
        Dim ichSql As String = ""
        Dim upSql As String = ""
        Dim ymd As String, yuhyung As String
        Dim ichR As pelnodexCalculateStructure.clsCalculateStructure.ichRecord
        Dim myObject As Object = DllReflection("pelnodexCalculate.dll", "clsCalculate")

        yuhyung = Strings.Left(cmbYuhyung.Text, 2)

        If Trim(yuhyung) = "" Then yuhyung = "00"

        ymd = Format(myVal(TxtYear.Text), "0000") _
        & Format(myVal(TxtMonth.Text), "00") _
        & Format(myVal(TxtDay.Text), "00")

        If IsDate(Format(myVal(ymd), "0000-00-00")) = False Then
            Msg("해당년월을 확인하세요.!!!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        If Msg(Format(myVal(Strings.Left(ymd, 6)), "0000년 00월") & "의 분리된 자료를 취소하시겠습니까?", MessageBoxButtons.YesNo, 2, "") = DialogResult.No Then
            Exit Sub
        End If

        Try
            ichSql = " SELECT * FROM ich "
            ' This matches the full date exactly, so the day box must hold the same day that was
            ' used when separating.
            ichSql &= " WHERE ch_endymd = '" & ymd & "' "
            ichSql &= " AND ch_gubun = '1' "

            If Trim(yuhyung) <> "00" Then
                ichSql &= " AND ch_yuhyung = '" & yuhyung & "' "
            End If
            ichTbl = My_SELECT(myCon, ichSql, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(ichSql, True)
            Exit Sub
        End Try

        ' When nothing matches, the user is told and nothing is written.
        If ichTbl.Rows.Count = 0 Then
            ichTbl.Dispose()
            ichTbl = Nothing
            Msg("분리취소할 자료가 없습니다.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        Bar.Maximum = ichTbl.Rows.Count
        Bar.Value = 0

        For Each ichRow As DataRow In ichTbl.Rows
            Application.DoEvents()
            If Bar.Maximum > Bar.Value Then
                Bar.Value += 1
            End If

            ' Converted after the progress step, using the converter created at the top of the
            ' method.
            ichR = myObject.ichReadFromRs(ichRow)

            Try
                upSql = " UPDATE ich SET "
                upSql &= " ch_gubun = '0', "
                upSql &= " ch_endymd = '' "
                upSql &= " WHERE ch_auto = " & ichR.Auto & " "
                My_EXECUTE(myCon, upSql, WSREC.DBDir)
            Catch ex As Exception
                ErrLog2(upSql, True)
                Exit Sub
            End Try

            ' The in-memory record is changed to match the UPDATE before logging, so the ichlog
            ' entry shows the reopened state.
            ichR.Gubun = "0"
            ichR.Endymd = ""

            Try
                ichLogSave(WSREC.DBEtc, ichR)
            Catch ex As Exception
                ErrLog2(upSql, True)
                Exit Sub
            End Try
        Next

        ichTbl.Dispose()
        ichTbl = Nothing
        myObject = Nothing

        Msg("완료되었습니다.!!", MessageBoxButtons.OK, 1, "")
    End Sub

    ''' <summary>
    ''' Deletes ich rows that start in ymd's month with Gubun '0' or '1', except rows that start on
    ''' their own admission date. Before each DELETE, the matching ichlog entries are marked with
    ''' ch_dc '1', the discard time, the user and COMNAME. The ended rows these pieces continued are
    ''' not reopened.
    ''' </summary>
    Private Sub SeparationDelete1()
        Dim ichTbl As DataTable = Nothing
        Dim ichSql As String = ""
        Dim upSql As String = ""
        Dim ymd As String, yuhyung As String
        Dim ichR As pelnodexCalculateStructure.clsCalculateStructure.ichRecord
        Dim myObject As Object = DllReflection("pelnodexCalculate.dll", "clsCalculate")

        yuhyung = Strings.Left(cmbYuhyung.Text, 2)

        If Trim(yuhyung) = "" Then yuhyung = "00"

        ymd = Format(myVal(TxtYear.Text), "0000") _
        & Format(myVal(TxtMonth.Text), "00") _
        & Format(myVal(TxtDay.Text), "00")

        If IsDate(Format(myVal(ymd), "0000-00-00")) = False Then
            Msg("해당년월을 확인하세요.!!!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        If Msg(Format(myVal(Strings.Left(ymd, 6)), "0000년 00월") & "의 분리된 자료를 삭제하시겠습니까?", MessageBoxButtons.YesNo, 2, "") = DialogResult.No Then
            Exit Sub
        End If

        Try
            ichSql = " SELECT * FROM ich "
            ' Matches on the month only, so the day box does not matter here.
            ichSql &= " WHERE LEFT(ch_startymd, 6) = '" & Strings.Left(ymd, 6) & "' "
            ichSql &= " AND ( ch_gubun = '0' OR ch_gubun = '1' ) "

            If Trim(yuhyung) <> "00" Then
                ichSql &= " AND ch_yuhyung = '" & yuhyung & "' "
            End If
            ichTbl = My_SELECT(myCon, ichSql, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(ichSql, True)
            Exit Sub
        End Try

        If ichTbl.Rows.Count = 0 Then
            ichTbl.Dispose()
            ichTbl = Nothing
            Msg("분리취소할 자료가 없습니다.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        Bar.Maximum = ichTbl.Rows.Count
        Bar.Value = 0

        For Each ichRow As DataRow In ichTbl.Rows
            Application.DoEvents()
            If Bar.Maximum > Bar.Value Then
                Bar.Value += 1
            End If

            ichR = myObject.ichReadFromRs(ichRow)

            ' Rows starting on their own admission date are kept.
            If Trim(ichR.Ibymd) = Trim(ichR.Startymd) Then
                Continue For
            End If

            Try
                ' The history is marked before the delete, using the itAuto, chart, admission date
                ' and ch_auto of the row about to go.
                upSql = " UPDATE ichlog SET "
                upSql &= " ch_etc10 = '분리삭제', "
                upSql &= " ch_etc15 = '" & COMNAME & "', "
                upSql &= " ch_dc = '1', "
                upSql &= " ch_dcdate = DATE_FORMAT(now(),'%Y%m%d%H%i%s'), "
                upSql &= " ch_dcuser = '" & sepUsr.ID & "' "
                upSql &= " WHERE ch_itauto = " & ichR.itAuto & " "
                upSql &= " AND ch_chart = '" & ichR.Chart & "' "
                upSql &= " AND ch_ibymd = '" & ichR.Ibymd & "' "
                upSql &= " AND ch_auto = " & ichR.Auto & " "
                My_EXECUTE(myCon, upSql, WSREC.DBDir)
            Catch ex As Exception
                ErrLog2(upSql, True)
                Exit Sub
            End Try

            Try
                upSql = " DELETE FROM ich "
                ' If this delete fails after the ichlog update has run, the history is already
                ' marked and the run stops.
                upSql &= " WHERE ch_auto = " & ichR.Auto & " "
                My_EXECUTE(myCon, upSql, WSREC.DBDir)
            Catch ex As Exception
                ErrLog2(upSql, True)
                Exit Sub
            End Try
        Next

        ichTbl.Dispose()
        ichTbl = Nothing
        myObject = Nothing

        Msg("완료되었습니다.!!", MessageBoxButtons.OK, 1, "")
    End Sub

    ''' <summary>
    ''' Reverses separations made on exactly ymd. For each ich row that ended on ymd with Gubun '1',
    ''' it looks for a continuation starting the next day with the same chart, admission date, saup,
    ''' ch_yuhyung and ch_kwamok and Gubun '0'. If one is found, the ended row is reopened and
    ''' logged, the continuation's ichlog entries are marked discarded, and the continuation is
    ''' deleted. Rows without a continuation stay ended.
    ''' </summary>
    Private Sub SeparationDelete2()
        Dim ichTbl As DataTable = Nothing
        Dim ichaTbl As DataTable = Nothing
        Dim ichSql As String = ""
        Dim ichaSql As String = ""
        Dim xichR As New pelnodexCalculateStructure.clsCalculateStructure.ichRecord
        Dim yichR As New pelnodexCalculateStructure.clsCalculateStructure.ichRecord
        Dim ymd As String, nextymd As String, yuhyung As String
        Dim upSql As String = ""
        Dim myObject As Object = DllReflection("pelnodexCalculate.dll", "clsCalculate")

        ymd = Format(myVal(TxtYear.Text), "0000") _
        & Format(myVal(TxtMonth.Text), "00") _
        & Format(myVal(TxtDay.Text), "00")

        If IsDate(Format(myVal(ymd), "0000-00-00")) = False Then
            Msg("해당년월을 확인하세요.!!!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        If Msg(Format(myVal(ymd), "0000-00-00") & " 일자로 분리된 자료를 삭제하시겠습니까?", MessageBoxButtons.YesNo, 2, "") = DialogResult.No Then
            Exit Sub
        End If

        ' The continuation start, e.g. 20240131 gives 20240201.
        nextymd = Format(DateAdd("d", 1, Format(myVal(ymd), "0000-00-00")), "yyyyMMdd")

        yuhyung = Strings.Left(cmbYuhyung.Text, 2)

        If Trim(yuhyung) = "" Then yuhyung = "00"

        Try
            ichSql = " SELECT  * FROM ich "
            ichSql &= " WHERE ch_endymd = '" & ymd & "' "
            ichSql &= " AND ch_gubun = '1' "
            ' The empty test is repeated although an empty selection has already become "00".
            If Trim(yuhyung) <> "" And Trim(yuhyung) <> "00" Then
                ichSql &= " AND ch_yuhyung = '" & yuhyung & "' "
            End If
            ichSql &= " ORDER BY ch_chart ASC "
            ichTbl = My_SELECT(myCon, ichSql, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(ichSql, True)
            Exit Sub
        End Try

        If ichTbl.Rows.Count = 0 Then
            ichTbl.Dispose()
            ichTbl = Nothing
            Msg("해당 일자로 분리된 자료가 없습니다.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        Bar.Maximum = ichTbl.Rows.Count
        Bar.Value = 0

        For Each ichr As DataRow In ichTbl.Rows
            Application.DoEvents()
            If Bar.Maximum > Bar.Value Then
                Bar.Value += 1
            End If

            ' Each ended row is converted and then paired with its continuation.
            xichR = myObject.ichReadFromRs(ichr)
            Try
                ichaSql = " SELECT * FROM ich "
                ichaSql &= " WHERE ch_chart = '" & xichR.Chart & "' "
                ichaSql &= " AND ch_ibymd = '" & xichR.Ibymd & "' "
                ichaSql &= " AND ch_saup = '" & xichR.Saup & "' "
                ichaSql &= " AND ch_yuhyung = '" & xichR.Yuhyung & "' "
                ' The exact next-day start pairs the ended row only with a piece that
                ' Separation-style splitting would have created.
                ichaSql &= " AND ch_startymd = '" & nextymd & "' "
                ichaSql &= " AND ch_kwamok = '" & xichR.Kwamok & "' "
                ichaSql &= " AND ch_gubun = '0' "
                ichaTbl = My_SELECT(myCon, ichaSql, WSREC.DBDir)
            Catch ex As Exception
                ErrLog2(ichaSql, True)
                Exit Sub
            End Try

            ' Without a continuation the ended row is left unchanged.
            If ichaTbl.Rows.Count = 0 Then
                ichaTbl = Nothing
                Continue For
            End If

            For Each ichar As DataRow In ichaTbl.Rows
                ' If several rows match, yichR holds the last one read, and only that one is
                ' marked and deleted.
                yichR = myObject.ichReadFromRs(ichar)
            Next

            ichaTbl = Nothing

            ' The ended row is reopened before its continuation is removed, and the reopened state
            ' is what gets logged.
            xichR.Gubun = "0"
            xichR.Endymd = ""

            Try
                upSql = " UPDATE ich SET "
                upSql &= " ch_gubun = '" & xichR.Gubun & "', "
                upSql &= " ch_endymd = '" & xichR.Endymd & "' "
                upSql &= " WHERE ch_auto = " & xichR.Auto & " "
                My_EXECUTE(myCon, upSql, WSREC.DBDir)
            Catch ex As Exception
                ErrLog2(upSql, True)
                Exit Sub
            End Try

            Try
                ichLogSave(WSREC.DBEtc, xichR)
            Catch ex As Exception
                ErrLog2(upSql, True)
                Exit Sub
            End Try

            Try
                upSql = " UPDATE ichlog SET "
                upSql &= " ch_etc10 = '마지막+시작일삭제', "
                upSql &= " ch_etc15 = '" & COMNAME & "', "
                upSql &= " ch_dc = '1', "
                upSql &= " ch_dcdate = DATE_FORMAT(now(),'%Y%m%d%H%i%s'), "
                upSql &= " ch_dcuser = '" & sepUsr.ID & "' "
                ' The continuation's keys select its ichlog entries, which are marked with a fixed
                ' discard text, COMNAME, time and user.
                upSql &= " WHERE ch_itauto = " & yichR.itAuto & " "
                upSql &= " AND ch_chart = '" & yichR.Chart & "' "
                upSql &= " AND ch_ibymd = '" & yichR.Ibymd & "' "
                upSql &= " AND ch_auto = " & yichR.Auto & " "
                My_EXECUTE(myCon, upSql, WSREC.DBDir)
            Catch ex As Exception
                ErrLog2(upSql, True)
                Exit Sub
            End Try

            Try
                ' The continuation row itself is removed last.
                upSql = " DELETE FROM ich "
                upSql &= " WHERE ch_auto = " & yichR.Auto & " "
                My_EXECUTE(myCon, upSql, WSREC.DBDir)
            Catch ex As Exception
                ErrLog2(upSql, True)
                Exit Sub
            End Try
        Next

        ichTbl.Dispose()
        ichTbl = Nothing
        myObject = Nothing

        Msg("분리작업을 성공하였습니다.!!!", MessageBoxButtons.OK, 1, "")
    End Sub

    ''' <summary>
    ''' cmdDelete runs the exact-date undo SeparationDelete2, while cmdSepDelete runs the month-wide
    ''' SeparationDelete1.
    ''' </summary>
    Private Sub cmdDelete_Click(sender As Object, e As EventArgs) Handles cmdDelete.Click

        SeparationDelete2()

    End Sub

    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' cmdSangSep runs LimitSeparation; the plain split is on cmdSepStart.
    ''' </summary>
    Private Sub cmdSangSep_Click(sender As Object, e As EventArgs) Handles cmdSangSep.Click

        Call LimitSeparation()

    End Sub

    Private Sub cmdSepCancel_Click(sender As Object, e As EventArgs) Handles cmdSepCancel.Click

        Call SeparationCancel()

    End Sub

    Private Sub cmdSepDelete_Click(sender As Object, e As EventArgs) Handles cmdSepDelete.Click

        Call SeparationDelete1()

    End Sub

    Private Sub cmdSepStart_Click(sender As Object, e As EventArgs) Handles cmdSepStart.Click

        Call Separation()

    End Sub

    Private Sub cmdSkRepeat_Click(sender As Object, e As EventArgs) Handles cmdSkRepeat.Click

        Call skRepeatStart()
    End Sub

    ''' <summary>
    ''' Handles both GotFocus and Enter so the whole text is selected however the box gets focus,
    ''' and typing replaces it.
    ''' </summary>
    Private Sub txtDay_GotFocus(sender As Object, e As EventArgs) Handles txtDay.GotFocus, txtDay.Enter

        txtDay.SelectionStart = 0
        txtDay.SelectionLength = Len(txtDay.Text)

    End Sub

    Private Sub txtDay_KeyDown(sender As Object, e As KeyEventArgs) Handles txtDay.KeyDown

        ' Enter moves focus to cmdSangSep without running the action.
        If e.KeyCode = Keys.Return Then
            Call cmdSangSep.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Pads month and day and refuses a "00" day by returning focus. It then compares the day with
    ''' the NalsuGaesan2 value; Cancel on the prompt puts that value in the box, and OK moves focus
    ''' to cmdSepStart.
    ''' </summary>
    Private Sub txtDay_Leave(sender As Object, e As EventArgs) Handles txtDay.Leave

        txtMonth.Text = Format(myVal(txtMonth.Text), "00")
        txtDay.Text = Format(myVal(txtDay.Text), "00")
        Dim iDay As String
        If txtDay.Text = "00" Or txtDay.Text = "" Then
            Msg("일자를 확인하세요.!!!", MessageBoxButtons.OK, 1, "")
            txtDay.Focus()
            Exit Sub
        End If

        If txtYear.Text <> "" And txtMonth.Text <> "" Then
            ' Computed only when year and month are both filled in; the result is padded so it
            ' compares with the two-digit day text.
            iDay = NalsuGaesan2(txtYear.Text, txtMonth.Text)
            iDay = Format(myVal(iDay), "00")
            If iDay <> txtDay.Text Then
                If Msg(txtDay.Text & "일은 " & txtYear.Text & "년 " & txtMonth.Text & "월의  마지막일자가 아닙니다. " & vbCrLf & "계속하시겠습니까?", MessageBoxButtons.OKCancel, 1, "") = DialogResult.Cancel Then
                    txtDay.Text = iDay
                    txtDay.Focus()
                    Exit Sub
                Else
                    cmdSepStart.Focus()
                End If
            End If
        End If

    End Sub

    Private Sub txtMonth_GotFocus(sender As Object, e As EventArgs) Handles txtMonth.GotFocus, txtMonth.Enter

        txtMonth.SelectionStart = 0
        txtMonth.SelectionLength = Len(txtMonth.Text)

    End Sub

    Private Sub txtMonth_KeyDown(sender As Object, e As KeyEventArgs) Handles txtMonth.KeyDown
        Dim nalsu As String = ""
        Dim yymm As String, dd As String
        ' Enter pads the month and fills the day box with NalsuGaesan2's value for the year and
        ' month, then moves to the day box. Nothing changes if either box is empty or the result
        ' is empty.
        If e.KeyCode = Keys.Return Then
            txtMonth.Text = Format(myVal(txtMonth.Text), "00")
            ' yymm receives the year text and dd the month text.
            yymm = txtYear.Text
            dd = txtMonth.Text
            If yymm <> "" And dd <> "" Then
                nalsu = NalsuGaesan2(yymm, dd)
            End If

            If nalsu <> "" Then
                txtDay.Text = nalsu
                txtDay.Focus()
            End If
        End If

    End Sub

    Private Sub txtMonth_Leave(sender As Object, e As EventArgs) Handles txtMonth.Leave

        ' Leaving the month box pads both month and day, so a day typed as 5 becomes 05.
        txtMonth.Text = Format(myVal(txtMonth.Text), "00")
        txtDay.Text = Format(myVal(txtDay.Text), "00")

    End Sub

    Private Sub txtYear_GotFocus(sender As Object, e As EventArgs) Handles txtYear.GotFocus, txtYear.Enter

        txtYear.SelectionStart = 0
        txtYear.SelectionLength = Len(txtYear.Text)

    End Sub

    Private Sub txtYear_KeyDown(sender As Object, e As KeyEventArgs) Handles txtYear.KeyDown

        If e.KeyCode = Keys.Return Then
            txtMonth.Focus()
        End If

    End Sub

    Private Sub txtYear_Leave(sender As Object, e As EventArgs) Handles txtYear.Leave

        ' An empty or zero year is refused by returning focus; otherwise the year is padded to
        ' four digits.
        If txtYear.Text = "" Or Val(txtYear.Text) = 0 Then
            Msg("연도를 확인하세요.!!!", MessageBoxButtons.OK, 1, "")
            txtYear.Focus()
            Exit Sub
        End If

        txtYear.Text = Format(myVal(txtYear.Text), "0000")

    End Sub
End Class
