' Loads an inpatient's payments into a grid, fills dates and code lists for rows of the claim
' grid, and opens or closes the patient's record in the pstatus table. sunapList walks the yearly
' payment tables from the admission year to the current year and hands each one to sunapListLoad,
' which appends rows to sprSunap and adds to a total passed ByRef. patientStatusSave reads the
' newest open pstatus record through patientStatusRead, then inserts a new record or closes the
' open one. psRecordClear and psRecordReadFromRs fill that record. reIbwonSeek passes a derived
' start date to hisSpreadInsert, while newStartSeek and vCodeComboAdd work on rows of sprChung.
Option Strict Off
Option Explicit On

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win

Imports pelnodexCalculateStructure
Imports pelnodexModCommon
Imports MySql.Data.MySqlClient

Partial Public Class frmChungit
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    '''  재원기간 중 입원기간의 입원상태 history update
    ''' </summary>
    ''' <param name="Row"></param>
    ''' <param name="Chart"></param>
    ''' <param name="Fymd"></param>
    ''' <param name="Ibymd"></param>
    ''' <param name="Teymd"></param>
    ''' <param name="bsCode"></param>
    ''' <param name="Jinchal"></param>
    ''' <param name="Chojae"></param>
    ''' <param name="Symd"></param>
    ''' <returns></returns>
    Private Function reIbwonSeek(ByRef Row As Integer, Chart As String, Fymd As String, Ibymd As String,
                                Teymd As String, bsCode As String, Jinchal As String, Chojae As String, Symd As String) As Boolean
        ' Reads earlier ich rows for this chart and admission, newest first, and gives
        ' hisSpreadInsert the earliest start in the unbroken run before Symd. The run stops at the
        ' first row whose ch_gubun is "2". Returns True only when earlier rows exist; on a query
        ' error it returns False and writes no row.
        Dim rs2 As DataTable = Nothing
        Dim SQL As String = ""
        Dim NewSymd As String

        Try
            SQL = " SELECT * FROM ich "
            SQL = SQL + " WHERE ch_chart = '" & MySqlHelper.EscapeString(Chart & "") & "' "
            SQL = SQL + " AND ch_ibymd = '" & MySqlHelper.EscapeString(Ibymd & "") & "' "
            SQL = SQL + " AND ch_jabo < '1' "
            SQL = SQL + " AND ch_startymd < '" & MySqlHelper.EscapeString(Symd & "") & "' "
            SQL = SQL + " ORDER BY ch_startymd DESC "
            rs2 = modCommon.My_SELECT(modCommon.myCon, SQL, modCommon.WSREC.DBDir)
        Catch ex As Exception
            modCommon.ErrLog2(SQL, False)
            Return False
        End Try

        ' With no earlier rows, the history row starts at the admission date and False is
        ' returned.
        If rs2.Rows.Count = 0 Then
            rs2.Dispose()
            rs2 = Nothing
            hisSpreadInsert(Row, Fymd, Ibymd, Teymd, Jinchal, bsCode, Chojae, Ibymd)
            Return False
        End If

        NewSymd = Symd

        ' Example: earlier rows 20240310 (gubun 1), 20240301 (gubun 1) and 20240220 (gubun 2) give
        ' 20240301. If the newest row is already gubun 2, the start stays Symd.
        For Each dr As DataRow In rs2.Rows
            If Trim(Trim(dr("ch_gubun") & "")) = "2" Then
                Exit For
            End If
            NewSymd = Trim(dr("ch_startymd") & "")
        Next

        rs2.Dispose()
        rs2 = Nothing

        ' A blank ch_startymd in the run would give an empty start, so the admission date is used
        ' instead.
        If Trim(NewSymd) = "" Then
            NewSymd = Trim(Ibymd)
        End If

        hisSpreadInsert(Row, Fymd, NewSymd, Teymd, Jinchal, bsCode, Chojae, Ibymd)

        Return True

    End Function

    ''' <summary>
    ''' Rebuilds the payment grid from scratch, searching every yearly table for payments that
    ''' overlap admission date to today. With no chart loaded it returns before clearing, so the
    ''' grid keeps its old rows.
    ''' </summary>
    Public Sub sunapList()
        If Trim(CurrentInpatient.Chart) = "" Then Return

        Dim Sy As String
        Dim ThisY As String
        Dim TbS As String
        Dim SnTotal As Double
        Dim FromYmd As String
        Dim ToYmd As String

        With sprSunap.ActiveSheet
            If .RowCount > 0 Then
                .RemoveRows(0, .RowCount)
            End If
        End With


        Sy = Format(Now, "yyyyMMdd")

        ' yyyyMMdd strings compare as text in date order, so an admission after today leaves the
        ' grid empty and txtSunap untouched.
        If Trim(Sy) < Trim(CurrentInpatient.Ibymd) Then
            Exit Sub
        End If
        txtSunap.Text = 0


        SnTotal = 0
        ThisY = Left(CurrentInpatient.Ibymd, 4)
        ' Years are compared as four-digit strings and stepped with Format "0000". Example:
        ' admission 20231215 and today 20250105 visit sn2023, sn2024 and sn2025.
        Do While Trim(ThisY) <= Left(Sy, 4)
            If Trim(ThisY) = Left(CurrentInpatient.Ibymd, 4) Then
                With CurrentInpatient
                    If Trim(ThisY) <> Left(Sy, 4) Then
                        ToYmd = ThisY & "1231"
                    End If
                End With
            ElseIf Trim(ThisY) = Left(Sy, 4) Then
                FromYmd = ThisY & "0101"
                ToYmd = Trim(Sy)
            Else
                FromYmd = ThisY & "0101"
                ToYmd = ThisY & "1201"
            End If
            ' Payments live in one table per year, named sn plus the year; years without a table
            ' are skipped.
            TbS = "sn" & ThisY

            If modCommon.TableExist(modCommon.myCon, "sunap", modCommon.WSREC.DBDir, TbS, False) = True Then
                ' Each table is queried with the full admission-to-today range. SnTotal is ByRef,
                ' so the sum keeps growing across tables and txtSunap shows the total so far.
                sunapListLoad(CurrentInpatient.Chart, CurrentInpatient.Ibymd, CurrentInpatient.Ibymd, Sy, TbS, SnTotal)
                txtSunap.Text = Format(Val(SnTotal), "#,##0")
            End If
            ThisY = Format(Val(ThisY) + 1, "0000")
        Loop

    End Sub

    ''' <summary>
    ''' Appends each snTbl row for the chart with sn_weibgu '1' whose sn_fymd to sn_lymd span
    ''' overlaps Symd to Eymd, in sn_ymd then sn_sunapgu order, and adds its amount to snTotal. On a
    ''' query error or no rows, the grid and snTotal stay as they were.
    ''' </summary>
    Private Sub sunapListLoad(ByVal Chart As String, ByVal Ibymd As String, ByVal Symd As String,
                               ByVal Eymd As String, ByVal snTbl As String, ByRef snTotal As Double)
        Dim rs1 As DataTable = Nothing
        Dim SQL As String = ""

        Dim i As Integer
        Dim Yuhyung As String
        Dim sJin As String
        Dim sGb As String
        Dim SCard As String

        Dim sC As Double
        Dim sQ As Double
        Dim sB As Double
        Dim sT As Double



        Dim snYmd As String
        Dim sDoc As String = ""

        Try
            SQL = " SELECT * FROM " & snTbl & ""
            SQL = SQL + " WHERE sn_weibgu = '1' "
            SQL = SQL + " AND sn_chart = '" & MySqlHelper.EscapeString(Chart & "") & "' "
            ' Together these two conditions select overlapping periods: a payment from 20231201 to
            ' 20231231 matches Symd 20231215 even though it starts earlier.
            SQL = SQL + " AND sn_fymd <= '" & MySqlHelper.EscapeString(Eymd & "") & "' "
            SQL = SQL + " AND sn_lymd >= '" & MySqlHelper.EscapeString(Symd & "") & "' "
            SQL = SQL + " ORDER BY sn_ymd ASC, sn_sunapgu ASC "
            rs1 = modCommon.My_SELECT(modCommon.myCon, SQL, modCommon.WSREC.DBDir)
        Catch ex As Exception
            modCommon.ErrLog("welvaVik", "FrmIb.sunapListLoad()", SQL, True)
            Exit Sub
        End Try

        If rs1.Rows.Count = 0 Then
            rs1.Dispose()
            rs1 = Nothing
            Exit Sub
        End If

        With sprSunap.ActiveSheet
            ' Rows continue after the last row that holds data, so rows from successive yearly
            ' tables stack instead of overwriting.
            i = .GetLastNonEmptyRow(NonEmptyItemFlag.Data)

            For Each dr As DataRow In rs1.Rows
                i = i + 1

                Dim Auto As Double = dr("sn_auto")

                snYmd = Trim(dr("sn_ymd") & "")
                Yuhyung = Trim(dr("sn_yuhyung") & "")
                sJin = Trim(dr("sn_jinchal") & "")
                ' sDoc is declared outside the loop and passed to JinchalCheck3 for each row. Its
                ' value goes to column 16 and drives the highlight below.
                modCommon.JinchalCheck3(sJin, snYmd, "", sDoc, "0")
                sGb = Trim(dr("sn_sunapgu") & "")
                SCard = Trim(dr("sn_magamgu") & "")
                sC = dr("sn_cash")
                sQ = dr("sn_card")
                sB = Trim(dr("sn_cashyongkumak") & "")

                ' Row total is cash plus card plus sn_cashyongkumak. Example: 10,000 + 20,000 +
                ' 5,000 gives 35,000.
                sT = sC + sQ + sB

                .RowCount = i + 1
                .Cells(i, 0).Value = snYmd
                .Cells(i, 1).Value = Trim(Yuhyung) & " " & modCommon.CodeMyungSeek("유형", Yuhyung, False, "", False)
                .Cells(i, 2).Value = Trim(sGb) & " " & modCommon.CodeMyungSeek("수납구분", sGb, False, "", False)
                .Cells(i, 3).Value = Format(Val(sC), "#,##0")
                .Cells(i, 4).Value = Format(Val(sB), "#,##0")
                .Cells(i, 5).Value = Format(Val(sQ), "#,##0")
                .Cells(i, 6).Value = Format(Val(sT), "#,##0")
                .Cells(i, 7).Value = Trim(SCard) & " " & modCommon.CodeMyungSeek("마감구분", SCard, False, "", False)
                .Cells(i, 8).Value = Trim(dr("sn_username") & "")
                .Cells(i, 9).Value = Trim(dr("sn_number") & "")
                .Cells(i, 10).Value = Trim(dr("sn_cashyonggubun") & "")
                .Cells(i, 11).Value = Trim(dr("sn_sinbunnum") & "")
                .Cells(i, 12).Value = Trim(dr("sn_cashyongnum") & "")
                .Cells(i, 15).Value = Auto
                .Cells(i, 16).Value = sDoc

                ' Payment kind "5" is subtracted and every other kind is added, so that 35,000 row
                ' lowers snTotal by 35,000 when sn_sunapgu is 5.
                Select Case Trim(sGb)
                    Case "5"
                        snTotal = snTotal - sT
                    Case Else
                        snTotal = snTotal + sT
                End Select
                ' This is a text comparison, so "80" to "99" are highlighted, and so is a single
                ' "9".
                If Trim(sDoc) >= "80" Then
                    .Cells(i, 0, i, .ColumnCount - 1).BackColor = Color.FromArgb(222, 250, 184)
                End If

            Next
        End With

        rs1.Dispose()
        rs1 = Nothing

    End Sub

    ''' <summary>
    ''' Finds the nearest visible row above sRow, stopping at row 1 so row 0 is never read, and
    ''' returns the day after its column 2 date. With no visible row it returns the admission date;
    ''' with an invalid date it returns an empty string.
    ''' </summary>
    Private Function newStartSeek(ByVal sRow As Integer) As String
        Dim i As Integer
        Dim Tymd As String = ""
        Dim sTeymd As String
        Dim ThisFind As Boolean = False

        With sprChung.ActiveSheet
            For i = sRow - 1 To 1 Step -1
                If .Rows(i).Visible = True Then
                    ThisFind = True
                    Tymd = Trim(.Cells(i, 2).Value)
                    Exit For
                End If
            Next
        End With

        If ThisFind = True Then
            ' Val and Format "0000-00-00" insert dashes. Non-numeric text gives 0, which becomes
            ' "0000-00-00", and IsDate rejects it.
            If IsDate(Format(Val(Tymd), "0000-00-00")) = False Then
                Return ""
            End If

            ' Example: 20240315 becomes 2024-03-15, plus one day is 20240316; DateAdd rolls month
            ' and year ends over.
            sTeymd = Format(DateAdd("d", 1, Format(Val(Tymd), "0000-00-00")), "yyyyMMdd")
        Else
            sTeymd = CurrentInpatient.Ibymd
        End If

        Return sTeymd

    End Function

    ''' <summary>
    ''' 환자상태 save
    ''' </summary>
    ''' <param name="itR"></param>
    ''' <param name="nowStatus"></param>
    Private Sub patientStatusSave(itR As pelnodexCalculateStructure.clsCalculateStructure.itRecord, Optional nowStatus As Boolean = False)
        ' A first visit (Ing "1") with no open record and nowStatus False inserts a record. Any
        ' other Ing value with an open record and nowStatus True closes that record. Every other
        ' combination changes nothing, and errors are only logged.
        Dim SQL As String
        Dim OK As Boolean
        Dim psR As New patientStatusRecord()

        Dim status As String

        SQL = ""

        '1.읽고
        '2.values chk
        '3.save
        OK = patientStatusRead(itR.Chart, psR)

        status = Trim(itR.Ing)


        Select Case status
            Case "1" '첫내원인 경우
                If OK = False And nowStatus = False Then
                    '입력
                    Try
                        ' ps_auto and the sign columns go in as NULL. Status '0' is a value
                        ' patientStatusRead will find, and ps_sdate is today.
                        SQL = " REPLACE INTO pstatus "
                        SQL = SQL & " ( ps_auto, ps_index, ps_chart, ps_status, ps_sdate, ps_edate, ps_dc, ps_indate, ps_update, ps_dcdate, ps_inuser, ps_upuser, ps_dcuser, ps_insign, "
                        SQL = SQL & " ps_upsign, ps_dcsign, ps_incert, ps_upcert, ps_dccert, ps_etc1, ps_etc2, ps_etc3 ) "
                        SQL = SQL & " VALUES ( "
                        SQL = SQL & " NULL, '0000', '" & MySqlHelper.EscapeString(itR.Chart & "") & "', '0', " &
                            "'" & Format(Now, "yyyyMMdd") & "', '', '0', " &
                            "DATE_FORMAT(now(),'%Y%m%d%H%i%s'), '', '', " &
                            "'" & MySqlHelper.EscapeString(CurrentUser.ID & "") & "', "
                        SQL = SQL & " '', '', NULL, NULL, NULL, '', '', '', '', '', '' ) "

                        modCommon.My_EXECUTE(modCommon.myCon, SQL, modCommon.WSREC.DBDir)
                    Catch ex As Exception
                        modCommon.ErrLog2(SQL, True)
                    End Try
                End If
            Case Else
                If OK = True And nowStatus = True Then
                    '수정
                    Try
                        SQL = " UPDATE pstatus SET "
                        ' Status '1' with today's end date closes the record. patientStatusRead
                        ' then skips it, so a later first visit can insert a fresh one.
                        SQL = SQL & " ps_status = '1', "
                        SQL = SQL & " ps_edate = '" & Format(Now, "yyyyMMdd") & "' , "
                        SQL = SQL & " ps_update = DATE_FORMAT(now(),'%Y%m%d%H%i%s') , "
                        SQL = SQL & " ps_upuser = '" & MySqlHelper.EscapeString(CurrentUser.ID & "") & "' "
                        ' psR.Auto is the number from the read above, so it goes in unquoted.
                        SQL = SQL & " WHERE ps_auto = " & psR.Auto & " "

                        modCommon.My_EXECUTE(modCommon.myCon, SQL, modCommon.WSREC.DBDir)
                    Catch ex As Exception
                        modCommon.ErrLog2(SQL, True)
                    End Try
                End If
        End Select

    End Sub

    ''' <summary>
    ''' 환자상태 read input Chart : 차트번호 psR
    ''' </summary>
    ''' <param name="Chart"></param>
    ''' <param name="psR"></param>
    ''' <returns></returns>
    Private Function patientStatusRead(Chart As String, ByRef psR As patientStatusRecord) As Boolean
        ' Returns the newest open record for a chart: ps_index '0000', with ps_status and ps_dc
        ' both not '1', ordered by ps_sdate descending. psR is cleared first, so on False the
        ' caller holds an empty record with Auto 0.
        Dim rs_ps As DataTable = Nothing
        Dim SQL As String = ""

        psRecordClear(psR)

        Try
            SQL = " SELECT * FROM pstatus "
            SQL = SQL & " WHERE ps_index = '0000' "
            SQL = SQL & " AND ps_chart = '" & MySqlHelper.EscapeString(Chart & "") & "' "
            SQL = SQL & " AND ps_status <> '1' "
            SQL = SQL & " AND ps_dc <> '1' "
            SQL = SQL & " ORDER BY ps_sdate DESC "
            rs_ps = modCommon.My_SELECT(modCommon.myCon, SQL, modCommon.WSREC.DBDir)
        Catch ex As Exception
            modCommon.ErrLog2(SQL, True)
            Return False
        End Try

        If rs_ps.Rows.Count = 0 Then
            rs_ps.Dispose()
            rs_ps = Nothing
            Return False
        End If

        psR = psRecordReadFromRs(rs_ps.Rows(0))
        rs_ps.Dispose()
        rs_ps = Nothing

        Return True

    End Function

    ''' <summary>
    ''' Text columns are trimmed, and NULLs become empty strings through &amp; "". The sign fields
    ''' are set empty, not read from the row.
    ''' </summary>
    Private Function psRecordReadFromRs(dR As DataRow) As patientStatusRecord
        Dim myR As New patientStatusRecord()

        psRecordClear(myR)

        myR.Auto = dR("ps_auto")
        myR.Index = Trim(dR("ps_index") & "")
        myR.Chart = Trim(dR("ps_chart") & "")
        myR.Status = Trim(dR("ps_status") & "")
        myR.sDate = Trim(dR("ps_sdate") & "")
        myR.eDate = Trim(dR("ps_edate") & "")
        myR.Dc = Trim(dR("ps_dc") & "")
        myR.inDate = Trim(dR("ps_indate") & "")
        myR.upDate = Trim(dR("ps_update") & "")
        myR.dcDate = Trim(dR("ps_dcdate") & "")
        myR.inUser = Trim(dR("ps_inuser") & "")
        myR.upUser = Trim(dR("ps_upuser") & "")
        myR.dcUser = Trim(dR("ps_dcuser") & "")
        myR.inSign = ""
        myR.upSign = ""
        myR.dcSign = ""
        myR.inCert = Trim(dR("ps_incert") & "")
        myR.upCert = Trim(dR("ps_upcert") & "")
        myR.dcCert = Trim(dR("ps_dccert") & "")
        myR.Etc1 = Trim(dR("ps_etc1") & "")
        myR.Etc2 = Trim(dR("ps_etc2") & "")
        myR.Etc3 = Trim(dR("ps_etc3") & "")

        Return myR

    End Function

    ''' <summary>
    ''' Auto becomes 0 and every text field becomes empty, so a failed read leaves nothing from an
    ''' earlier record.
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

    ''' <summary>
    ''' Builds the 특정기호 drop-down for a sprChung row from the first two characters of 유형 and the
    ''' 진료시작 date. Date-gated entries appear only when that yyyyMMdd text is at or after the gate. A
    ''' blank type leaves the cell as it was.
    ''' </summary>
    Private Sub vCodeComboAdd(Row As Integer)
        Dim v1 As ComboBoxCellType
        Dim List As List(Of String)
        Dim ComboItemArr() As String
        Dim TssGubun As String
        Dim SaupGubun As String
        Dim YuhoungGubun As String
        Dim sjinGubun As String

        v1 = New ComboBoxCellType()
        List = New List(Of String)

        With sprChung.ActiveSheet
            YuhoungGubun = Left(.Cells(Row, .Columns("유형").Index).Value, 2)
            sjinGubun = Trim(.Cells(Row, .Columns("진료시작").Index).Value)
            TssGubun = Left(.Cells(Row, .Columns("과목").Index).Value, 2)
            SaupGubun = Left(.Cells(Row, .Columns("사업").Index).Value, 2)

            If Trim(YuhoungGubun) = "" Then
                Return
            End If

            ' The blank first item lets the user clear the code.
            List.Add(" ")

            ' Example: type 05 starting 20180101 gets the blank item plus F013, F017, F021, Z000,
            ' Z001, Z003 and Z004. Types other than 04 and 05 get only the Z codes.
            Select Case Trim(YuhoungGubun)
                Case "04"
                    List.Add("F008 입원명령결핵환자")
                    If Trim(sjinGubun) >= "20160701" Then
                        List.Add("F013 제왕절개 분만에 대한 입원진료 본인부담률 5% 대상자")
                        List.Add("F014 16일이상 장기입원이 불가피한 경우")
                    End If
                    If Trim(sjinGubun) >= "20171001" Then
                        List.Add("F017 장기등 기증자의 장기등 적출에 대한 요양급여비용")
                        List.Add("F021 난임진료에 대한 요양급여비용")
                    End If
                Case "05"
                    If Trim(sjinGubun) >= "20160701" Then
                        List.Add("F013 제왕절개 분만에 대한 입원진료 본인부담률 5% 대상자")
                    End If
                    If Trim(sjinGubun) >= "20171001" Then
                        List.Add("F017 장기등 기증자의 장기등 적출에 대한 요양급여비용")
                        List.Add("F021 난임진료에 대한 요양급여비용")
                    End If
                    If Trim(sjinGubun) >= "20190101" Then
                        List.Add("F023 연장승인(선택의료기관) 미신청자(불승인자)")
                    End If
            End Select

            If Trim(sjinGubun) >= "20171101" Then
                List.Add("Z000 임플란트(65세이상)")
                List.Add("Z001 틀니수리(65세이상)")
            End If

            If Trim(sjinGubun) >= "20200324" Then
                List.Add("Z002 코로나19본인부담지원대상")
            End If

            List.Add("Z003 타상병(희귀난치성질환-공상H)")
            List.Add("Z004 보훈감면적용안함")

            If Trim(sjinGubun) >= "20211005" Then
                List.Add("Z005 코로나19재택치료전용생활치료센터")
            End If

            If Trim(sjinGubun) >= "20211126" Then
                List.Add("Z007 코로나19취합검사(본인부담지원대상)")
            End If
            ' Z008 depends on the Setup238 setting (Y in any case), not on the date.
            If UCase(modCommon.WSREC.Setup238) = "Y" Then
                List.Add("Z008 코로나19 타상병(호스피스 입원시)")
            End If

            If Trim(sjinGubun) >= "20200324" Then
                List.Add("Z009 코로나19 본인부담지원대상(식대포함)")
            End If

            ' Editable lets the user type a code that is not in the list.
            v1.Editable = True
            ComboItemArr = List.ToArray
            v1.Items = ComboItemArr

            If v1.Items IsNot Nothing Then
                v1.ListWidth = 350
                v1.MaxDrop = 20
                .Cells(Row, .Columns("특정기호").Index).CellType = v1
            End If

        End With
    End Sub
End Class
