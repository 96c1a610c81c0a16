Imports pelnodexCalculateStructure.clsCalculateStructure
Imports pelnodexModels.Cs2002
Imports pelnodexModCommon
Imports DevComponents.DotNetBar

Partial Public Class AdmissionForm
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Returns the ich row for the chart and admission date with the latest ch_startymd, limited to
    ''' rows whose ch_jabo sorts below '1' as text. jsdCheck reads the result through ?., so it
    ''' allows for no row being found.
    ''' </summary>
    Private Function ichCheck(oitR As itRecord) As Ich
        Dim Query As String

        Query = "
      SELECT * FROM ich 
      WHERE ch_chart = @Chart
      AND ch_ibymd = @Ibymd
      AND ch_jabo < '1'
      ORDER BY ch_startymd DESC 
      LIMIT 1 "
        ' The anonymous object's property names match the @Chart and @Ibymd placeholders in the
        ' query.
        Dim ichData = modCommon.DpQueryFirst(Of Ich)(modCommon.myCon, Query, New With {.Chart = oitR.Chart, .Ibymd = oitR.Ibymd}, "cs2002")

        Return ichData
    End Function

    ''' <summary>
    ''' Acts only when the trimmed gubun is "2". It then makes sure a gubun '2' jsd row exists for
    ''' the chart on the discharge date. When none exists, it inserts one built from the it record
    ''' and the latest ich data. An existing row is left as it is.
    ''' </summary>
    Private Sub jsdCheck(oitR As itRecord, itGubun As String)
        If Trim(itGubun) = "2" Then
            Dim Query As String = "
      SELECT * FROM jsd 
      WHERE jsd_chart = @Chart
      AND jsd_ymd = @Teymd
      AND jsd_gubun = '2'
      LIMIT 1 "
            ' The lookup is keyed by chart and Teymd, so the row belongs to the discharge date,
            ' not the admission date.
            Dim jsdData = modCommon.DpQueryFirst(Of Jsd)(modCommon.myCon, Query, New With {.Chart = oitR.Chart, .Teymd = oitR.Teymd}, "cs2002")

            If jsdData Is Nothing Then
                ' If ichData is Nothing, the ?. reads below give Nothing and Trim turns that into
                ' "". Kwamok falls back to "" through If.
                Dim ichData = ichCheck(oitR)
                ' Time holds the current hour and minute as HHmm, so 14:05 becomes "1405". Jumin
                ' and the three Etc fields are stored empty.
                jsdData = New Jsd With {
                    .Saup = oitR.Saup,
                    .Ymd = oitR.Teymd,
                    .Gubun = "2",
                    .Chk = "0",
                    .Time = Format(Date.Now, "HHmm"),
                    .Chart = oitR.Chart,
                    .Yuhyung = Trim(ichData?.Yuhyung),
                    .Jongbl = Trim(ichData?.Etc2),
                    .Jinchal = oitR.Jinchal,
                    .Suname = oitR.Suname,
                    .Jumin = "",
                    .Sex = oitR.Sex,
                    .Nai = oitR.Age,
                    .Etc1 = "",
                    .Etc2 = "",
                    .Etc3 = "",
                    .Kwamok = If(ichData?.Kwamok, "")
                }

                ' REPLACE INTO overwrites a row that collides on a primary or unique key instead
                ' of failing.
                Query = "
      REPLACE INTO jsd
      ( jsd_saup, jsd_ymd, jsd_gubun, jsd_chk, jsd_time, jsd_chart, jsd_yuhyung, jsd_jongbl, jsd_jinchal, jsd_suname, jsd_jumin, jsd_sex, jsd_nai, jsd_etc1, 
      jsd_etc2, jsd_etc3, jsd_kwamok ) 
      VALUES ( 
      @Saup, @Ymd, @Gubun, @Chk, @Time, @Chart, @Yuhyung, @Jongbl, @Jinchal, @Suname, @Jumin, @Sex, @Nai, @Etc1, @Etc2, @Etc3, @Kwamok ) "
                ' The named parameters bind to the Jsd properties of the same names.
                modCommon.DpExecuteScalar(Of Jsd)(modCommon.myCon, Query, jsdData, "cs2002")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Does nothing when GetIncompleteAutos returns no entries. Otherwise the user must confirm. No
    ''' leaves the entries untouched, and Yes passes them all to UpdateTewon with the discharge
    ''' date, the padded time and the current user's ID.
    ''' </summary>
    Private Sub StayoverListEnd(chart As String, ibymd As String, itTeymd As String, itTetime As String)
        Dim Ids = StayoverListRepository.GetIncompleteAutos(chart, ibymd)
        If Ids.Count > 0 Then
            If modCommon.Msg("미완료된 외출/외박 리스트가 존재합니다. 퇴원처리 하시겠습니까?", MessageBoxButtons.YesNo, 1, "") = DialogResult.No Then Exit Sub

            ' A non-empty time is padded with zeros to six characters, so "1405" becomes "140500".
            ' An empty time is passed on empty.
            If itTetime <> "" Then
                itTetime = itTetime.PadRight(6, "0"c)
            End If

            StayoverListRepository.UpdateTewon(Ids, itTeymd, itTetime, CurrentUser.ID)
        End If
    End Sub

    ''' <summary>
    ''' Reads the stored state of this admission so that callers can tell which events are new. It
    ''' returns the it row's admission date, discharge date and gubun, and the start date of an ich
    ''' row with ch_etc4 '3' that starts on nDate. All four outputs are cleared first, so they stay
    ''' empty when a query fails or finds no row.
    ''' </summary>
    Private Sub itSeek(Chart As String, Ibymd As String, nDate As String, ByRef oIbymd As String, ByRef oTeymd As String, ByRef oGubun As String, ByRef oSDate As String)
        Dim itDt As DataTable = Nothing
        Dim Query As String = ""

        oIbymd = ""
        oTeymd = ""
        oGubun = ""
        oSDate = ""
        Try
            Query = " SELECT * FROM it "
            Query += " WHERE it_chart = '" & Chart & "' "
            Query += " AND it_ibymd = '" & Ibymd & "' "

            itDt = modCommon.My_SELECT(myCon, Query, WSREC.DBDir)

        Catch ex As Exception
            modCommon.ErrLog2(Query, True)
            Exit Sub
        End Try

        ' With no it row, the ich query is skipped and oSDate stays empty.
        If itDt.Rows.Count = 0 Then
            itDt.Dispose()
            itDt = Nothing
            Exit Sub
        Else
            oIbymd = Trim(itDt.Rows(0)("it_ibymd") & "")
            oTeymd = Trim(itDt.Rows(0)("it_teymd") & "")
            oGubun = Trim(itDt.Rows(0)("it_gubun") & "")
            itDt.Dispose()
            itDt = Nothing
        End If

        Try
            Query = " SELECT * FROM ich "
            Query += " WHERE ch_chart = '" & Chart & "' "
            Query += " AND ch_ibymd = '" & Ibymd & "' "
            Query += " AND ch_etc4 = '3' "
            Query += " AND ch_startymd = '" & nDate & "' "
            itDt = modCommon.My_SELECT(myCon, Query, WSREC.DBDir)

        Catch ex As Exception
            modCommon.ErrLog2(Query, True)
            Exit Sub
        End Try

        If itDt.Rows.Count = 0 Then
            itDt.Dispose()
            itDt = Nothing
            Exit Sub
        Else
            oSDate = Trim(itDt.Rows(0)("ch_startymd") & "")
            itDt.Dispose()
            itDt = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Shows the dialog modally, centred on this form, and disposes it after it closes. The current
    ''' user is handed over through sepUsr.
    ''' </summary>
    Private Sub itSeparation()
        Dim c = New frmChSeparation With {.sepUsr = CurrentUser}
        c.StartPosition = FormStartPosition.CenterParent
        c.ShowDialog()
        c.Dispose()
    End Sub

    ''' <summary>
    ''' Refills cmbJin with one "code name" item per doctor active on Ymd. A doctor is active when
    ''' doctor_ymd is on or before Ymd and doctor_jungji is either empty or on or after Ymd. Dates
    ''' are yyyyMMdd strings, so text order matches date order.
    ''' </summary>
    Private Sub JinchalAdd(Ymd As String)
        Dim Query As String = ""
        Dim jinDt As DataTable = Nothing
        Dim oldJin As String = ""
        Dim jinCode As String
        Dim jinMyung As String

        ' The combo is cleared before the query runs, so a failed query leaves it empty.
        cmbJin.Items.Clear()
        Try
            Query = " SELECT doctor_code, doctor_myung FROM doctor "
            Query += " WHERE (( doctor_jungji = '' AND doctor_ymd <= '" & Ymd & "' ) "
            Query += " OR ( doctor_jungji <> '' AND doctor_ymd <= '" & Ymd & "' AND doctor_jungji >= '" & Ymd & "' ))"
            ' Sorting by code and then by doctor_ymd descending keeps each code's rows together
            ' with the newest first, which the loop below relies on.
            Query += " ORDER BY doctor_code ASC, doctor_ymd DESC "
            jinDt = modCommon.My_SELECT(myCon, Query, WSREC.DBDir)

        Catch ex As Exception
            modCommon.ErrLog2(Query, True)
            Exit Sub
        End Try

        If jinDt.Rows.Count > 0 Then
            For Each jinDr As DataRow In jinDt.Rows
                jinCode = Trim(jinDr("doctor_code") & "")
                jinMyung = Trim(jinDr("doctor_myung") & "")

                ' Only the first row of each code is added, which is its newest name. This works
                ' only because equal codes are adjacent.
                If Trim(oldJin) <> Trim(jinCode) Then
                    cmbJin.Items.Add(jinCode & " " & jinMyung)
                    oldJin = Trim(jinCode)
                End If
            Next
        End If

        jinDt.Dispose()
        jinDt = Nothing
        ' The first doctor is selected only when the combo text is blank, so an existing choice is
        ' kept.
        If Trim(cmbJin.Text) = "" AndAlso cmbJin.Items.Count > 0 Then cmbJin.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Shows rIT.Jinchal and the doctor's name in cmbJin. Without an admission date it takes the
    ''' newest row starting by today. With one, it uses JinchalAdd's active-on-date rule. If no row
    ''' matches, it retries with any row starting by today, and leaves cmbJin unchanged if that also
    ''' fails.
    ''' </summary>
    Private Sub JinchalQuery()
        Dim Query As String = ""
        Dim jinDt As DataTable = Nothing
        Dim jinDt2 As DataTable = Nothing
        Try
            Query = " SELECT doctor_myung FROM doctor "
            Query += " WHERE doctor_code = '" & rIT.Jinchal & "' "
            If Trim(rIT.Ibymd) = "" Then
                Query += " AND doctor_ymd <= '" & Format(Date.Now, "yyyyMMdd") & "' "
            Else
                Query += " AND (( doctor_jungji = '' AND doctor_ymd <= '" & rIT.Ibymd & "' ) "
                Query += " OR ( doctor_jungji <> '' AND doctor_ymd <= '" & rIT.Ibymd & "' AND doctor_jungji >= '" & rIT.Ibymd & "' ))"
            End If
            Query += " ORDER BY doctor_ymd DESC "
            jinDt = modCommon.My_SELECT(myCon, Query, WSREC.DBDir)

        Catch ex As Exception
            modCommon.ErrLog2(Query, True)
            Exit Sub
        End Try

        If jinDt.Rows.Count > 0 Then
            ' Three spaces separate code and name here, but JinchalAdd uses one. KwamokChk reads
            ' only the first two characters, so it gets the code either way.
            cmbJin.Text = rIT.Jinchal & "   " & Trim(jinDt.Rows(0)("doctor_myung") & "")

        Else
            Try
                Query = " SELECT doctor_myung FROM doctor "
                Query += " WHERE doctor_code = '" & rIT.Jinchal & "' "
                Query += " AND doctor_ymd <= '" & Format(Date.Now, "yyyyMMdd") & "' "
                jinDt2 = modCommon.My_SELECT(myCon, Query, WSREC.DBDir)

            Catch ex As Exception
                modCommon.ErrLog2(Query, True)
                Exit Sub
            End Try

            If jinDt2.Rows.Count > 0 Then
                cmbJin.Text = rIT.Jinchal & "   " & Trim(jinDt2.Rows(0)("doctor_myung") & "")
            End If
            jinDt2 = Nothing
        End If
        jinDt.Dispose()
        jinDt = Nothing
    End Sub

    ''' <summary>
    ''' Exits when IbIngChk("") returns True. Otherwise it sets WjItLabel to "wj" and fills row 0's
    ''' 과목 cell from the doctor code in the first two characters of cmbJin.Text. KwamokQuery finds
    ''' the department code and KwamokData its name. A blank code or "00" leaves the cell unchanged.
    ''' </summary>
    Private Sub KwamokChk()
        Dim jin As String = ""
        Dim Kwa As String = ""
        Dim Myung As String = ""

        Dim newCb As New FarPoint.Win.Spread.CellType.ComboBoxCellType
        jin = Strings.Left(cmbJin.Text, 2)

        With sprChung.ActiveSheet
            If IbIngChk("") Then
                Exit Sub
            End If

            WjItLabel.Text = "wj"
            jin = Strings.Left(cmbJin.Text, 2)

            If jin.Trim <> "" And jin <> "00" Then
                KwamokQuery(jin, Kwa)
                ' The cell gets Kwa, a space and Myung, whatever the lookups left in them. If both
                ' stay empty, the cell holds a single space.
                KwamokData(Kwa, Myung)
                .Cells(0, .Columns("과목").Index).Value = Kwa & " " & Myung
            End If
        End With

    End Sub

    ''' <summary>
    ''' Matches the department code against the last two characters of kt_code. Only codes starting
    ''' with "16" and not ending in "00" count. Myung keeps its incoming value when the query fails
    ''' or finds no row.
    ''' </summary>
    Sub KwamokData(Kwamok As String, ByRef Myung As String)
        Dim Query As String = ""
        Dim kt2Dt As DataTable = Nothing

        Try
            Query = " SELECT RIGHT(kt_code,2) , kt_myung FROM kt "
            Query += " WHERE RIGHT(kt_code,2)= '" & Kwamok & "' "
            Query += " AND LEFT(kt_code, 2) = '16' AND RIGHT(kt_code, 2) <> '00' "
            kt2Dt = modCommon.My_SELECT(myCon, Query, WSREC.DBDir)

        Catch ex As Exception
            modCommon.ErrLog2(Query, True)
            Exit Sub
        End Try

        If kt2Dt.Rows.Count > 0 Then
            Myung = Trim(kt2Dt.Rows(0)("kt_myung") & "")
        End If
        kt2Dt.Dispose()
        kt2Dt = Nothing

    End Sub

    ''' <summary>
    ''' Uses the IbDateInput date with dashes removed. It takes the department from the newest
    ''' doctor row active on that date. Kwamok keeps its incoming value when the query fails or no
    ''' row matches.
    ''' </summary>
    Sub KwamokQuery(Jinchal As String, ByRef Kwamok As String)
        Dim Query As String = ""
        Dim KwamokDt As DataTable = Nothing
        Dim sIbymd As String

        sIbymd = Trim(Replace(IbDateInput.Text, "-", ""))
        Try
            Query = " SELECT doctor_kwamok FROM doctor "
            Query += " WHERE doctor_code = '" & Jinchal & "'  "
            Query += " AND (( doctor_jungji = '' AND doctor_ymd <= '" & sIbymd & "' ) "
            Query += " OR ( doctor_jungji <> '' AND doctor_ymd <= '" & sIbymd & "' AND doctor_jungji >= '" & sIbymd & "' ))"
            Query += " ORDER BY doctor_ymd DESC "
            KwamokDt = modCommon.My_SELECT(myCon, Query, WSREC.DBDir)

        Catch ex As Exception
            modCommon.ErrLog2(Query, True)
            Exit Sub
        End Try

        If KwamokDt.Rows.Count > 0 Then
            Kwamok = Trim(KwamokDt.Rows(0)("doctor_kwamok") & "")
        End If

        KwamokDt.Dispose()
        KwamokDt = Nothing

    End Sub

    ''' <summary>
    ''' Gives the row's 정액 cell a combo whose items depend on cmbIndex, the row's 유형, 진료시작 and 사업
    ''' values, and setup flags. The branches are tried in order and the first match wins. If none
    ''' applies, or a guard exits, the cell type stays unchanged.
    ''' </summary>
    Private Sub LtcDRGComboAdd(Row As Integer)
        Dim indexKind As String
        Dim itYuhyung As String
        Dim itIbymd As String
        Dim itSaup As String
        Dim newCb As New FarPoint.Win.Spread.CellType.ComboBoxCellType


        indexKind = Strings.Left(cmbIndex.Text, 1)
        With sprChung.ActiveSheet
            itYuhyung = Strings.Left(.Cells(Row, .Columns("유형").Index).Value, 2)
            itIbymd = Trim(.Cells(Row, .Columns("진료시작").Index).Value)
            itSaup = Strings.Left(Trim(.Cells(Row, .Columns("사업").Index).Value), 2)
            ' The row needs a 유형 and a start date. The first two characters of 사업 must also be a
            ' number of at least 1.
            If Trim(itYuhyung) = "" Or Trim(itIbymd) = "" Then Exit Sub
            If (Not IsNumeric(itSaup) Or Val(itSaup) < 1) Then Exit Sub

            ' An index of 4 with 유형 "04" from the threshold date on gets the 행위별/DRG choice and
            ' skips the setup-driven branches.
            If Trim(indexKind) = "4" And Trim(itYuhyung) = "04" And Trim(itIbymd) >= "20120701" Then
                newCb.Editable = True
                newCb.Items = New String() {"0 행위별", "1 DRG"}
                newCb.ListWidth = 100
                .Cells(Row, .Columns("정액").Index).CellType = newCb
            ElseIf UCase(WSREC.Setup104) = "Y" And Trim(itIbymd) > Trim(WSREC.Setup106) Then
                If LtcDrgCheckBox.Checked = True Then
                    If Not (Trim(itYuhyung) = "04" Or Trim(itYuhyung) = "05" Or Trim(itYuhyung) = "07" Or Trim(itYuhyung) = "08") Then
                        Exit Sub
                    End If
                Else
                    Exit Sub
                End If

                ' Before the cut-off date, 유형 05, 07 and 08 get nothing. Only 04 can reach the
                ' four-item list.
                If (Trim(itYuhyung) = "05" Or Trim(itYuhyung) = "07" Or Trim(itYuhyung) = "08") And Trim(itIbymd) < "20080101" Then
                    Exit Sub
                End If

                If Trim(itIbymd) < "20080101" Then
                    newCb.Editable = True
                    newCb.Items = New String() {"0 제외기간", "1 정액기간", "2 욕창군기간", "3 특정기간"}
                    newCb.ListWidth = 100
                    .Cells(Row, .Columns("정액").Index).CellType = newCb
                Else
                    newCb.Editable = True
                    newCb.Items = New String() {"0 제외기간", "1 정액기간", "3 특정기간"}
                    ' 완화의료 is added only when Setup238 is also "Y" and the start date is on or
                    ' after the later threshold.
                    If UCase(WSREC.Setup238) = "Y" And Trim(itIbymd) >= "20160901" Then
                        newCb.Items = New String() {"0 제외기간", "1 정액기간", "3 특정기간", "9 완화의료"}
                    End If
                    newCb.ListWidth = 100
                    .Cells(Row, .Columns("정액").Index).CellType = newCb
                End If
            ElseIf (UCase(WSREC.Setup238) = "Y") And Trim(itIbymd) > Trim(WSREC.Setup239) And Trim(itIbymd) >= "20110901" Then
                If LtcDrgCheckBox.Checked = True Then
                    If Not (Trim(itYuhyung) = "04" Or Trim(itYuhyung) = "05") Then
                        Exit Sub
                    End If
                Else
                    Exit Sub
                End If

                newCb.Editable = True
                newCb.Items = New String() {"0 일반병동", "1 암질환"}
                ' Earlier start dates get the third item, 2 암이외질환.
                If Trim(itIbymd) < "20150715" Then
                    newCb.Items = New String() {"0 일반병동", "1 암질환", "2 암이외질환"}
                End If
                newCb.ListWidth = 100
                .Cells(Row, .Columns("정액").Index).CellType = newCb
            End If
        End With

    End Sub

    ''' <summary>
    ''' Builds one message with a line for each event that itSeek's outputs show to be new. These
    ''' are an admission on nDate with no stored admission, a discharge on nDate with no stored
    ''' discharge, and a 특정기간 start with none stored. With Setup174 equal to 1, the message goes to
    ''' all computers. Otherwise only the discharge line can be built, and it goes to jiwon "21".
    ''' Nothing is sent when no line applies.
    ''' </summary>
    Private Sub messageSending(Chart As String, Suname As String, Ibymd As String, Gubun As String, Teymd As String, nDate As String, sDate As String, oIbymd As String, oTeymd As String, oGubun As String, oSDate As String)
        Dim DrMsg As Boolean = (Val(WSREC.Setup174) = 1)
        Dim Msg As String = ""
        Dim now As String

        If DrMsg And Trim(nDate) = Trim(Ibymd) And Trim(oIbymd) = "" Then
            ' The yyyyMMdd value is formatted by digit position into year, month and day parts.
            Msg = Suname + "(" + Chart + ")님을 " + Format(myVal(Ibymd), "0000년 00월 00일") + "로 입원등록하셨습니다.!!"
        End If

        If Trim(nDate) = Trim(Teymd) And Trim(oTeymd) = "" Then
            If Trim(Msg) = "" Then
                Msg = Suname + "(" + Chart + ")님을 " + Format(myVal(Teymd), "0000년 00월 00일") + "로 퇴원등록하셨습니다.!!"
            Else
                Msg = Msg + vbCrLf + Suname + "(" + Chart + ")님을 " + Format(myVal(Teymd), "0000년 00월 00일") + "로 퇴원등록하셨습니다.!!"
            End If
        End If

        If DrMsg And Trim(sDate) <> "" And Trim(oSDate) = "" Then
            If Trim(Msg) = "" Then
                Msg = Suname + "(" + Chart + ")님을 " + Format(myVal(sDate), "0000년 00월 00일") + "로 특정기간(폐렴,패혈증)으로 등록하셨습니다.!!"
            Else
                Msg = Msg + vbCrLf + Suname + "(" + Chart + ")님을 " + Format(myVal(sDate), "0000년 00월 00일") + "로 특정기간(폐렴,패혈증)으로 등록하셨습니다.!!"
            End If
        End If

        If Trim(Msg) <> "" Then
            ' The message is stamped with today's date as yyyyMMdd.
            now = Format(Date.Now, "yyyyMMdd")
            Dim m = New MeMessageManager(now, Msg)
            If (DrMsg) Then
                m.AddAllComputers()
            Else
                m.AddComputerNamesOfJiwon("21")
            End If

            m.SendMessage()
        End If

    End Sub

    ''' <summary>
    ''' Writes _billingRecord's codes into row 0, each joined with its looked-up name. The 급여제한 box
    ''' is only ever set to True here, never cleared.
    ''' </summary>
    Private Sub newDisplay()
        With sprChung.ActiveSheet
            .Cells(0, .Columns("유형").Index).Value = _billingRecord.Yuhyung & " " + YuhyungNameSeek(_billingRecord.Yuhyung)
            .Cells(0, .Columns("진료시작").Index).Value = _billingRecord.Ibymd
            .Cells(0, .Columns("과목").Index).Value = _billingRecord.Kwamok & " " + IbKwamokNameSeek(_billingRecord.Kwamok)
            .Cells(0, .Columns("사업").Index).Value = _billingRecord.Saup
            .Cells(0, .Columns("종별").Index).Value = _billingRecord.Jongbl & " " + JongblNameSeek(_billingRecord.Jongbl)
            If Trim(_billingRecord.Yuhyung) = "04" And Trim(_billingRecord.Ibymd) >= "20140701" Then
                If patientRestrictSeek(_billingRecord.Ibymd, _billingRecord.Jumin, _billingRecord.Yuhyung, _billingRecord.Suname, False) = True Then
                    .Cells(0, .Columns("급여제한").Index).Value = True
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Proposes a start date for row sRow. With no visible row above it, the admission date from
    ''' _billingRecord is used. Otherwise it returns the day after that row's 진료마감, so an end on a
    ''' month's last day gives the first of the next month. If 진료마감 is not a valid date, it returns
    ''' the previous row's own start date instead.
    ''' </summary>
    Private Function newStartSeek(sRow As Integer) As String
        Dim TeDate As String = ""
        Dim myRow As Integer
        Dim newDate As String = ""
        Dim preDateExist As Boolean = False
        Dim preDate As String = ""

        With sprChung.ActiveSheet
            ' Scans upward and stops at the nearest visible row, so hidden rows are skipped.
            For myRow = sRow - 1 To 0 Step -1
                If .Rows(myRow).Visible = True Then
                    preDateExist = True
                    preDate = Trim(.Cells(myRow, .Columns("진료시작").Index).Value)
                    TeDate = Trim(.Cells(myRow, .Columns("진료마감").Index).Value)
                    Exit For
                End If
            Next
        End With

        If preDateExist = False Then
            newDate = _billingRecord.Ibymd
        Else
            If IsDate(Format(myVal(TeDate), "0000-00-00")) = False Then
                newStartSeek = preDate
                Exit Function
            Else
                newDate = Format(DateAdd("d", 1, Format(myVal(TeDate), "0000-00-00")), "yyyyMMdd")
            End If
        End If

        newStartSeek = newDate
    End Function


End Class
