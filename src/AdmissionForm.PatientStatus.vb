Imports pelnodexModCommon.modCommon
Imports pelnodexVarSetup.clsVarSetup
Imports pelnodexCalculateStructure.clsCalculateStructure
Imports DevExpress.XtraEditors.Controls
Imports FarPoint.Win.Spread
Imports MySql.Data.MySqlClient

Partial Public Class AdmissionForm
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Looks up and updates the records around an admission: 병명 gongsang codes, the open pstatus
    ''' row, 진찰 codes, doctor saup codes, 공동시설 names, and unfinished odr orders at discharge. Every
    ''' query is built as text with values passed through EscapeSqlText and runs on myCon with
    ''' WSREC.DBDir through My_SELECT or My_EXECUTE. A failed query is logged with ErrLog2 and the
    ''' method falls back to a fixed default, such as "0", "01", "" or False. patientStatusSave
    ''' depends on patientStatusRead, which clears the record with psRecordClear and fills it
    ''' through psRecordReadFromRs. reIbwonSeek and SisulAdd write their results into sprChung,
    ''' either directly or through hisSpreadInsert.
    ''' </summary>
    Private Shared Function EscapeSqlText(ByVal value As String) As String
        Return MySqlHelper.EscapeString(If(value, ""))
    End Function

    ''' <summary>
    ''' Returns ndis_gongsang from the nmsgdis row whose period covers Ymd. It returns "0" for an
    ''' index it does not handle, when no row matches, and when the query fails, so a caller cannot
    ''' tell these cases apart.
    ''' </summary>
    Public Function nMsgDisSeek(ByVal nInx As String, ByVal Jumin As String, ByVal Ymd As String, Optional ByVal Suname As String = "") As String
        '병명(nmsgdis)
        Dim MyTable As DataTable = Nothing
        Dim sql As String = ""
        Dim babyChul As String

        ' Only "1", "3" or G pass. G is compared after UCase but without Trim, so "g" passes and "
        ' G" returns "0".
        If Trim(nInx) <> "1" And Trim(nInx) <> "3" And UCase(nInx) <> "G" Then
            nMsgDisSeek = "0"
            Exit Function
        End If

        ' When babyCheck returns "1", the match is narrowed by ndis_suname as well. Rows that
        ' share one 주민 value are then told apart by name.
        babyChul = babyCheck(Jumin)

        Try
            sql = " SELECT ndis_gongsang FROM nmsgdis "
            sql += " WHERE ndis_index = '" & nInx & "' "
            ' The 주민 value goes in as whatever Encryptsql builds, not as a quoted literal, so it
            ' is matched against the stored form of the column.
            sql += " AND ndis_jumin = " & Encryptsql(Jumin) & " "
            If Trim(babyChul) = "1" Then
                sql += " AND ndis_suname = '" & EscapeSqlText(Suname) & "' "
            End If
            ' The period is half-open: it includes its start day and excludes ndis_eymd itself. A
            ' row ending on Ymd therefore no longer counts.
            sql += " AND ndis_symd <= '" & EscapeSqlText(Ymd) & "' "
            sql += " AND ndis_eymd > '" & EscapeSqlText(Ymd) & "' "
            ' Only row 0 is read, so the period that started most recently wins.
            sql += " ORDER BY ndis_symd DESC "
            MyTable = My_SELECT(myCon, sql, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(sql, True)
            Return "0"
        End Try

        If MyTable.Rows.Count = 0 Then
            nMsgDisSeek = "0"
        Else
            nMsgDisSeek = Trim(MyTable.Rows(0)("ndis_gongsang") & "")
        End If
        MyTable.Dispose()
        MyTable = Nothing
    End Function
    ''' <summary>
    ''' Returns True only when the 진찰 code resolves to kwamok "03" through JinchalKwamokSeek. The
    ''' code comes from the latest bsh row of this admission dated on or before Startymd. A failed
    ''' query returns False without calling JinchalKwamokSeek.
    ''' </summary>
    Private Function npConsultCheck(ByVal Chart As String, ByVal Ibymd As String, ByVal Startymd As String) As Boolean
        Dim myTable As DataTable = Nothing
        Dim sql As String = ""
        Dim jinchal As String
        Dim mesg As String

        Try
            sql = " SELECT * FROM bsh "
            sql += " WHERE bsh_chart = '" & EscapeSqlText(Chart) & "' "
            sql += " AND bsh_ibymd = '" & EscapeSqlText(Ibymd) & "' "
            sql += " AND bsh_ymd <= '" & EscapeSqlText(Startymd) & "' "
            sql += " ORDER BY bsh_ymd DESC "
            myTable = My_SELECT(myCon, sql, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(sql, True)
            Return False
        End Try

        If myTable.Rows.Count = 0 Then
            ' With no bsh row, the first two characters of cmbJin stand in for the stored 진찰 code.
            jinchal = Strings.Left(cmbJin.Text, 2)
        Else
            jinchal = Trim(myTable.Rows(0)("bsh_jinchal") & "")
        End If
        myTable.Dispose()
        myTable = Nothing

        ' Saup is passed blank here, unlike injukSeek_It, which passes .Saup.
        mesg = JinchalKwamokSeek(jinchal, Startymd, "", "", "")

        npConsultCheck = False
        If Trim(mesg) = "03" Then npConsultCheck = True
    End Function
    ''' <summary>
    ''' psR is cleared before the query, so it holds empty values with Auto 0 whenever the method
    ''' returns False. Only the open row counts: index '0000', with status and dc both other than
    ''' '1'. If several match, the one with the newest ps_sdate wins.
    ''' </summary>
    Private Function patientStatusRead(ByVal Chart As String, ByRef psR As patientStatusRecord) As Boolean
        Dim myTable As DataTable = Nothing
        Dim sql As String = ""

        psRecordClear(psR)

        Try
            sql = " SELECT * FROM pstatus "
            sql += " WHERE ps_index = '0000' "
            sql += " AND ps_chart = '" & EscapeSqlText(Chart) & "' "
            sql += " AND ps_status <> '1' " '//입원중만
            sql += " AND ps_dc <> '1' "
            sql += " ORDER BY ps_sdate DESC "
            myTable = My_SELECT(myCon, sql, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(sql, True)
            Return False
        End Try

        If myTable.Rows.Count = 0 Then
            myTable.Dispose()
            myTable = Nothing
            Return False
        End If

        ' psR is replaced by a fresh record built from row 0.
        psR = psRecordReadFromRs(myTable.Rows(0))
        myTable.Dispose()
        myTable = Nothing
        Return True
    End Function
    ''' <summary>
    ''' Only two of the four combinations write anything. Ing "1" with no open row and nowStatus
    ''' False inserts a new open row. Any other Ing with an open row and nowStatus True closes that
    ''' row. For example, Ing "1" with nowStatus True changes nothing.
    ''' </summary>
    Private Sub patientStatusSave(ByVal itR As itRecord, Optional ByVal nowStatus As Boolean = False)
        Dim psR As New patientStatusRecord
        Dim sql As String = ""
        Dim pFind As Boolean


        pFind = patientStatusRead(itR.Chart, psR)

        Select Case Trim(itR.Ing)
            Case "1"
                If pFind = False And nowStatus = False Then
                    Try
                        ' ps_auto is passed as NULL so the table assigns the key; REPLACE INTO
                        ' then acts as a plain insert. ps_sdate uses the client clock as yyyyMMdd,
                        ' while ps_indate uses the server clock as yyyyMMddHHmmss.
                        sql = " REPLACE INTO pstatus "
                        sql += ControlChars.Lf & " ( ps_auto, ps_index, ps_chart, ps_status, ps_sdate, ps_edate, ps_dc, ps_indate, ps_update, ps_dcdate, ps_inuser, ps_upuser, ps_dcuser, ps_insign, "
                        sql += ControlChars.Lf & " ps_upsign, ps_dcsign, ps_incert, ps_upcert, ps_dccert, ps_etc1, ps_etc2, ps_etc3 ) "
                        sql += ControlChars.Lf & " VALUES ( "
                        sql += ControlChars.Lf & " NULL, '" & "0000" & "', '" & EscapeSqlText(itR.Chart) & "', '0', '" & Format(Date.Now(), "yyyyMMdd") & "', '', '" & "0" & "', DATE_FORMAT(now(),'%Y%m%d%H%i%s'), '', '', '" & EscapeSqlText(CurrentUser.ID) & "', "
                        sql += ControlChars.Lf & " '', '', NULL, NULL, NULL, '', '', '', '', '', '' ) "
                        My_EXECUTE(myCon, sql, WSREC.DBDir)
                    Catch ex As Exception
                        ErrLog2(sql, True)
                        Exit Sub
                    End Try
                End If
            Case Else
                If pFind = True And nowStatus = True Then
                    Try
                        sql = " UPDATE pstatus SET "
                        sql += ControlChars.Lf & " ps_status = '" & "1" & "', "
                        sql += ControlChars.Lf & " ps_edate = '" & Format(Date.Now(), "yyyyMMdd") & "' , "
                        sql += ControlChars.Lf & " ps_update = DATE_FORMAT(now(),'%Y%m%d%H%i%s') , "
                        sql += ControlChars.Lf & " ps_upuser = '" & EscapeSqlText(CurrentUser.ID) & "' "
                        ' This branch runs only when pFind is True, so psR.Auto is the key of the
                        ' open row just read.
                        sql += ControlChars.Lf & " WHERE ps_auto = " & psR.Auto & " "
                        My_EXECUTE(myCon, sql, WSREC.DBDir)
                    Catch ex As Exception
                        ErrLog2(sql, True)
                        Exit Sub
                    End Try

                End If
        End Select
    End Sub
    ''' <summary>
    ''' Sends the entered dates to FrmItPrevKumak and copies its prevKumak into txtPrevKumak.
    ''' Nothing runs when no chart is loaded.
    ''' </summary>
    Private Sub prevKumakShow()
        Dim prevKumak As Double = 0
        Dim pKumakForm As New FrmItPrevKumak
        Dim ibRec As itRecord

        If Trim(_billingRecord.Chart) = "" Then Exit Sub

        ibRec = _billingRecord
        With ibRec
            .Fymd = Replace(dtpYmd.Text, "-", "")
            ' The dashes are removed, the text is turned into a number and formatted as
            ' dddd-dd-dd, and then IsDate checks it. Eight digits that are not a calendar day
            ' therefore fail.
            If IsDate(Format(myVal(.Fymd), "0000-00-00")) = False Then
                Msg("최초입원일자 입력이 잘못었습니다.!!!", MessageBoxButtons.OK, 1, "")
                dtpYmd.Focus()
                Exit Sub
            End If
            .Ibymd = Replace(IbDateInput.Text, "-", "")
            If IsDate(Format(myVal(.Ibymd), "0000-00-00")) = False Then
                Msg("입원일자가 입력이 잘 못되었습니다.!!!", MessageBoxButtons.OK, 1, "")
                IbDateInput.Focus()
                Exit Sub
            End If
            ' Both values are yyyyMMdd strings, so comparing them as text gives date order.
            If Trim(.Fymd) > Trim(.Ibymd) Then
                Msg("최초입원일자가 입원일자보다 큽니다.!!!", MessageBoxButtons.OK, 1, "")
                IbDateInput.Focus()
                Exit Sub
            End If
            ' An already open FrmItPrevKumak is closed first, so only the new modal one remains.
            If FormActing("FrmItPrevKumak") Then
                Dim openPrevKumak As Form = Application.OpenForms("FrmItPrevKumak")
                If openPrevKumak IsNot Nothing Then openPrevKumak.Close()
            End If
            With pKumakForm
                .prevKumak = 0
                If .firstSetting(ibRec.Chart, ibRec.Ibymd, ibRec.Suname) = True Then
                    .StartPosition = FormStartPosition.CenterParent
                    .ShowDialog()
                    prevKumak = .prevKumak
                    ' A result of 0 leaves txtPrevKumak as it was rather than writing 0.
                    If prevKumak <> 0 Then
                        txtPrevKumak.Text = prevKumak
                    End If
                End If
            End With
            pKumakForm.Dispose()
            pKumakForm = Nothing
        End With
    End Sub
    ''' <summary>
    ''' Finds odr rows of this admission that are not dc and end after Teymd. With none it returns
    ''' silently; otherwise it asks before closing them.
    ''' </summary>
    Private Sub prnEnd(ByVal Chart As String, ByVal Ibymd As String, ByVal Teymd As String)
        Dim myTable As DataTable = Nothing
        Dim sql As String = ""


        Try
            sql = " SELECT * FROM odr "
            sql += " WHERE or_chart = '" & EscapeSqlText(Chart) & "' " '차트번호
            sql += " AND or_ibymd = '" & EscapeSqlText(Ibymd) & "' " '입원일자
            sql += " AND or_ymd >= '" & EscapeSqlText(Ibymd) & "' "
            sql += " AND or_eymd > '" & EscapeSqlText(Teymd) & "' "
            sql += " AND or_dc <> '1' "
            myTable = My_SELECT(myCon, sql, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(sql, True)
            Exit Sub
        End Try

        If myTable.Rows.Count = 0 Then
            myTable.Dispose()
            myTable = Nothing
            Exit Sub
        End If

        myTable.Dispose()
        myTable = Nothing

        ' Answering No leaves every matching order unchanged.
        If Msg("완료되지 않은 PRN오더나 인슐린처방이 존재합니다.!!" & ControlChars.CrLf & ControlChars.CrLf & "PRN오더나 인슐린처방을 완료하시겠습니까?", MessageBoxButtons.YesNo, 2, "") = DialogResult.No Then Exit Sub

        Try
            ' The WHERE clause repeats the SELECT filter, so the rows counted above are the ones
            ' updated. Once or_eymd is set to Teymd they no longer match or_eymd > Teymd, so a
            ' second call finds nothing. or_etc1 records the user ID followed by fixed text.
            sql = " UPDATE odr SET "
            sql += ControlChars.Lf & " or_ibymd = '" & EscapeSqlText(Ibymd) & "', "
            sql += ControlChars.Lf & " or_eymd = '" & EscapeSqlText(Teymd) & "', "
            sql += ControlChars.Lf & " or_update = DATE_FORMAT(now(),'%Y%m%d%H%i%s'), "
            sql += ControlChars.Lf & " or_upuser = '" & EscapeSqlText(CurrentUser.ID) & "', "
            sql += ControlChars.Lf & " or_etc1 = '" & EscapeSqlText(CurrentUser.ID) & "가 퇴원' "
            sql += ControlChars.Lf & " WHERE or_chart = '" & EscapeSqlText(Chart) & "' "
            sql += ControlChars.Lf & " AND or_ibymd = '" & EscapeSqlText(Ibymd) & "' "
            sql += ControlChars.Lf & " AND or_ymd >= '" & EscapeSqlText(Ibymd) & "' "
            sql += ControlChars.Lf & " AND or_eymd > '" & EscapeSqlText(Teymd) & "' "
            sql += ControlChars.Lf & " AND or_dc <> '1' "
            My_EXECUTE(myCon, sql, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(sql, True)
            Exit Sub
        End Try


    End Sub
    ''' <summary>
    ''' Resets every field to 0 or blank, so fields the caller does not set still hold defined
    ''' values.
    ''' </summary>
    Private Sub psRecordClear(ByRef psR As patientStatusRecord)
        psR.Auto = 0
        psR.Index = ""
        psR.Chart = ""
        psR.Status = ""
        psR.sDate = ""
        psR.eDate = ""
        psR.Dc = ""
        psR.inDate = ""
        psR.upDate = ""
        psR.dcDate = ""
        psR.inUser = ""
        psR.upUser = ""
        psR.dcUser = ""
        psR.inSign = ""
        psR.upSign = ""
        psR.dcSign = ""
        psR.inCert = ""
        psR.upCert = ""
        psR.dcCert = ""
        psR.Etc1 = ""
        psR.Etc2 = ""
        psR.Etc3 = ""

    End Sub
    Private Function psRecordReadFromRs(ByVal dR As DataRow) As patientStatusRecord
        Dim psR As New patientStatusRecord

        psRecordClear(psR)

        ' ps_auto is assigned as it comes from the row. Every other field is taken as trimmed
        ' text.
        psR.Auto = dR("ps_auto")
        psR.Index = Trim(dR("ps_index") & "")
        psR.Chart = Trim(dR("ps_chart") & "")
        psR.Status = Trim(dR("ps_status") & "")
        psR.sDate = Trim(dR("ps_sdate") & "")
        psR.eDate = Trim(dR("ps_edate") & "")
        psR.Dc = Trim(dR("ps_dc") & "")
        psR.inDate = Trim(dR("ps_indate") & "")
        psR.upDate = Trim(dR("ps_update") & "")
        psR.dcDate = Trim(dR("ps_dcdate") & "")
        psR.inUser = Trim(dR("ps_inuser") & "")
        psR.upUser = Trim(dR("ps_upuser") & "")
        psR.dcUser = Trim(dR("ps_dcuser") & "")
        ' The three sign fields are always left blank and are never read from the row.
        psR.inSign = ""
        psR.upSign = ""
        psR.dcSign = ""
        psR.inCert = Trim(dR("ps_incert") & "")
        psR.upCert = Trim(dR("ps_upcert") & "")
        psR.dcCert = Trim(dR("ps_dccert") & "")
        psR.Etc1 = Trim(dR("ps_etc1") & "")
        psR.Etc2 = Trim(dR("ps_etc2") & "")
        psR.Etc3 = Trim(dR("ps_etc3") & "")

        Return psR
    End Function
    ''' <summary>
    ''' Finds the start of the current stretch of this admission and passes it to hisSpreadInsert
    ''' together with Row and the other values. It reads ich rows with ch_jabo below '1' that start
    ''' before Symd, newest first. With no rows, the admission date is used as the start and the
    ''' method returns False. A failed query inserts nothing, returns False, and logs with False
    ''' instead of True.
    ''' </summary>
    Private Function reIbwonSeek(ByRef Row As Integer, ByVal Chart As String, ByVal Fymd As String, ByVal Ibymd As String, ByVal Teymd As String, ByVal bsCode As String, ByVal Jinchal As String _
                , ByVal Chojae As String, ByVal Symd As String) As Boolean
        Dim myTable As DataTable = Nothing
        Dim sql As String = ""
        Dim isymd As String

        Try
            sql = " SELECT * FROM ich "
            sql += " WHERE ch_chart = '" & EscapeSqlText(Chart) & "' "
            sql += " AND ch_ibymd = '" & EscapeSqlText(Ibymd) & "' "
            sql += " AND ch_jabo < '1' "
            sql += " AND ch_startymd < '" & EscapeSqlText(Symd) & "' "
            sql += " ORDER BY ch_startymd DESC "
            myTable = My_SELECT(myCon, sql, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(sql, False)
            Return False
        End Try

        If myTable.Rows.Count = 0 Then
            myTable.Dispose()
            myTable = Nothing
            hisSpreadInsert(Row, Fymd, Ibymd, Teymd, Jinchal, bsCode, Chojae, Ibymd)
            Return False
        End If

        isymd = Symd
        ' Walks back from the newest row and stops at the first ch_gubun "2". For example, with
        ' rows C, B, A in descending order and B as gubun "2", isymd ends as C. If the newest row
        ' is itself gubun "2", isymd stays Symd.
        For Each oRow As DataRow In myTable.Rows
            If Trim(Trim(oRow("ch_gubun") & "")) = "2" Then Exit For
            isymd = Trim(oRow("ch_startymd") & "")
        Next

        myTable.Dispose()
        myTable = Nothing

        ' A blank ch_startymd falls back to the admission date.
        If Trim(isymd) = "" Then isymd = Trim(Ibymd)

        hisSpreadInsert(Row, Fymd, isymd, Teymd, Jinchal, bsCode, Chojae, Ibymd)

        Return True
    End Function
    ''' <summary>
    ''' Removes the saved ich row behind a sprChung row, using its chAuto value. A blank,
    ''' non-numeric or zero chAuto does nothing. The spreadsheet row itself is not touched here.
    ''' </summary>
    Private Sub rowDeleted(ByVal Row As Integer)
        Dim sql As String = ""
        Dim viAuto As Double
        Dim osv As SheetView = sprChung.ActiveSheet

        viAuto = 0
        If IsNumeric(osv.GetText(Row, osv.Columns("chAuto").Index)) = True Then viAuto = osv.GetText(Row, osv.Columns("chAuto").Index)
        osv = Nothing
        If viAuto = 0 Then Exit Sub

        ' The ichlog row is marked dc with a time stamp and the user first. If that update fails,
        ' the ich delete is skipped, so an ich row is never removed without its ichlog mark.
        Try
            '''''' '' ichlog
            sql = " UPDATE ichlog SET "
            sql += ControlChars.Lf & " ch_dc = '1', "
            sql += ControlChars.Lf & " ch_dcdate = DATE_FORMAT(now(),'%Y%m%d%H%i%s'), "
            sql += ControlChars.Lf & " ch_dcuser = '" & EscapeSqlText(CurrentUser.ID) & "' "
            sql += ControlChars.Lf & " WHERE ch_auto = " & viAuto & " "
            My_EXECUTE(myCon, sql, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(sql, True)
            Exit Sub
        End Try

        Try
            '''''' '' ich
            sql = " DELETE FROM ich "
            sql += ControlChars.Lf & " WHERE ch_auto = " & viAuto & " "
            My_EXECUTE(myCon, sql, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(sql, True)
            Exit Sub
        End Try

    End Sub
    ''' <summary>
    ''' Returns the doctor_saup of the doctor row in force on Ymd, or "01" when no row matches or
    ''' the query fails.
    ''' </summary>
    Private Function SaupSeek(ByVal Jinchal As String, ByVal Ymd As String) As String
        Dim myTable As DataTable = Nothing
        Dim sql As String = ""

        Try
            sql = " SELECT doctor_saup FROM doctor "
            sql += " WHERE doctor_code = '" & EscapeSqlText(Jinchal) & "' "
            ' A row is in force if it has no jungji and started by Ymd, or if Ymd falls between
            ' doctor_ymd and doctor_jungji, both days included. If several qualify, the newest
            ' doctor_ymd wins.
            sql += " AND (( doctor_jungji = '' AND doctor_ymd <= '" & EscapeSqlText(Ymd) & "' ) "
            sql += " OR ( doctor_jungji <> '' AND doctor_ymd <= '" & EscapeSqlText(Ymd) & "' AND doctor_jungji >= '" & EscapeSqlText(Ymd) & "' ))"
            sql += " ORDER BY doctor_ymd DESC "
            myTable = My_SELECT(myCon, sql, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(sql, True)
            Return "01"
        End Try

        If myTable.Rows.Count = 0 Then
            SaupSeek = "01"
        Else
            SaupSeek = Trim(myTable.Rows(0)("doctor_saup") & "")
        End If
        myTable.Dispose()
        myTable = Nothing
    End Function
    ''' <summary>
    ''' Rebuilds a comma setting so that "O" becomes the second field, then saves it through
    ''' clientSetupSave under "0002" and "125". Text without a comma is returned unchanged and not
    ''' saved.
    ''' </summary>
    Private Function setupReSave(ByVal setupStr As String) As String
        Dim setupDatas() As String
        Dim setupStr2 As String
        Dim doClientSave As Boolean

        If InStr(setupStr, ",") = 0 Then
            setupReSave = setupStr
            Exit Function
        End If

        doClientSave = True
        setupDatas = Split(setupStr, ",")
        If UBound(setupDatas) < 1 Then
            setupStr2 = setupDatas(0) & ",O,2,"   '2번수가 0일때.. 그리고 3번째값이 숫자가아닐때...
        ElseIf UBound(setupDatas) < 2 Then
            setupStr2 = setupDatas(0) & ",O," & setupDatas(1) & ","
        ElseIf UBound(setupDatas) < 3 Then
            setupStr2 = setupDatas(0) & ",O," & setupDatas(1) & "," & setupDatas(2)   '2번수가 0일때.. 그리고 3번째값이 숫자가아닐때...
        Else
            setupStr2 = setupStr
            doClientSave = False
        End If

        If doClientSave = True Then
            Call clientSetupSave("0002", "125", setupStr2)
        End If
        setupReSave = setupStr2

    End Function
    ''' <summary>
    ''' Loads dp rows with gubun '05' as "code name" items and puts one shared combo cell type on
    ''' the 공동시설요양기관 cell of every current sprChung row. Rows added later do not get it. With no dp
    ''' rows, the cells keep their current type.
    ''' </summary>
    Private Sub SisulAdd()
        Dim MyTable As DataTable = Nothing
        Dim sql As String = ""
        Dim ComboBoxItems() As String
        Dim myCell As New CellType.ComboBoxCellType
        Dim Cnt As Integer

        Try
            sql = " SELECT dp_code, dp_myung FROM dp"
            sql += " WHERE dp_gubun = '05' "
            ' The comparison is on text, so code "00" itself is left out of the list.
            sql += " AND dp_code > '00' "
            sql += " ORDER BY dp_code ASC "

            MyTable = My_SELECT(myCon, sql, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(sql, True)
            Exit Sub
        End Try

        If MyTable.Rows.Count = 0 Then
            MyTable.Dispose()
            MyTable = Nothing
            Exit Sub
        End If

        ComboBoxItems = Nothing
        ReDim Preserve ComboBoxItems(0)

        Cnt = 0
        For Each dr As DataRow In MyTable.Rows
            ' The array grows by one slot per row, so its length equals the number of rows read.
            ReDim Preserve ComboBoxItems(Cnt)
            ComboBoxItems(Cnt) = Trim(dr("dp_code") & "") & " " & Trim(dr("dp_myung") & "")
            Cnt += 1
        Next

        MyTable.Dispose()
        MyTable = Nothing

        myCell.Editable = True
        myCell.Items = ComboBoxItems


        With sprChung.ActiveSheet
            For Cnt = 0 To .RowCount - 1
                .Cells(Cnt, .Columns("공동시설요양기관").Index).CellType = myCell
            Next Cnt
        End With

    End Sub
    ''' <summary>
    ''' Returns the dp_myung for a code in gubun '05'. It returns blank when the code is not found
    ''' or the query fails, and the first row when there are several.
    ''' </summary>
    Private Function SisulName(ByVal dpCode As String) As String
        Dim sql As String = ""
        Dim myTable As DataTable = Nothing

        Try
            sql = " SELECT dp_myung FROM dp "
            sql += " WHERE dp_gubun = '05' "
            sql += " AND dp_code = '" & EscapeSqlText(dpCode) & "' "
            myTable = My_SELECT(myCon, sql, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(sql, True)
            Return ""
        End Try

        If myTable.Rows.Count = 0 Then
            SisulName = ""
        Else
            SisulName = Trim(myTable.Rows(0)("dp_myung") & "")
        End If
        myTable.Dispose()
        myTable = Nothing
    End Function

End Class
