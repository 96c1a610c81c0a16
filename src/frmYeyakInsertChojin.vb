' A Windows Forms dialog that creates or edits one booking row in the MySQL table yk. Load fills
' the form from fields the caller sets before showing it, and YkBaseSet fills it from the yk row
' whose yk_auto equals Job. ComboSet_Jinchal, ComboSet_Sayu and TimeLoad build cmbJinchal,
' cmbSayuCode and cmbTime from the doctor and labbase tables. TimeLoad reads the cmbSayuCode
' selection, so it must run after ComboSet_Sayu, and a date change rebuilds it. btnSave_Click
' validates the input, checks capacity against live yk rows, cancels the old row when editing,
' writes with REPLACE INTO and logs the saved yk_auto through CsLog.
Imports pelnodexModCommon
Imports MySql.Data.MySqlClient

Public Class frmYeyakInsertChojin

#Region "폼변수"

    ''' <summary>
    ''' yk_auto of the booking being edited. When it is blank, YkBaseSet returns at once, no old row
    ''' is cancelled and the save writes NULL as yk_auto.
    ''' </summary>
    Friend Job As String
    ''' <summary>
    ''' hp, ykName, ymd, ykTime, Jinchal and SayuTxt are read only in Load to prefill the form, so
    ''' they must be set before the form is shown.
    ''' </summary>
    Friend hp As String
    Friend ykName As String
    Friend ymd As String
    Friend ykTime As String
    Friend Jinchal As String
    Friend SayuTxt As String
    ''' <summary>
    ''' Its ID is written as yk_dcuser when an edited booking is cancelled and as yk_username on the
    ''' saved row.
    ''' </summary>
    Friend ykUsrR As pelnodexVarSetup.clsVarSetup.userRecord
    ''' <summary>
    ''' Becomes True only at the end of Load; cmbSayuCode_SelectedIndexChanged returns early until
    ''' then, so selection events raised while the combos are bound are ignored.
    ''' </summary>
    Private loadChk As Boolean

#End Region
    Private Sub frmYeyakInsertChojin_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Builds the cmbJinchal list for the prefill date (today when ymd is blank) and preselects
        ' Jinchal. dt is a fresh table that ComboSet_Sayu gives columns to and binds.
        Call ComboSet_Jinchal(ymd, Jinchal)
        Dim dt As New DataTable("사유")
        Call ComboSet_Sayu(dt)

        txtykName.Focus()
        ' The date is assigned before cmbTime.Text because a date change raises
        ' dtpYmd_TextChanged, which rebuilds the time list. The Text assignment after it then
        ' shows the first four characters of ykTime.
        dtpYmd.Value = Dtrim(ymd)
        cmbTime.Text = Microsoft.VisualBasic.Left(ykTime, 4)
        If ykName <> "" Then txtykName.Text = ykName
        If SayuTxt <> "" Then txtykSayu.Text = SayuTxt
        txtHpNum.Text = hp

        loadChk = True
    End Sub
    ''' <summary>
    ''' Loads the booking yk_auto = Job into the form. It rebuilds the cmbJinchal and cmbSayuCode
    ''' lists, selects the stored values, locks the name and ID-number boxes, and finally rebuilds
    ''' the time list.
    ''' </summary>
    Friend Sub YkBaseSet()
        Dim dT As DataTable
        Dim sQry As String
        Dim dTs As New DataTable("사유")
        If Trim(Me.Job) = "" Then Exit Sub

        Dim YkR As YkRecord = New YkRecord

        sQry = " SELECT * FROM yk "
        sQry = sQry & " WHERE yk_auto = '" & EscapeText(Me.Job) & "' "
        dT = My_SELECT(myCon, sQry, WSREC.DBDir)

        If dT.Rows.Count > 0 Then
            With dT.Rows(0)
                YkR.Suname = Trim(.Item("yk_suname") & "")
                YkR.HpTel = Trim(.Item("yk_hptel") & "")
                YkR.Juso = Trim(.Item("yk_juso") & "")
                YkR.SebuJuso = Trim(.Item("yk_sebujuso") & "")
                YkR.Jumin = Trim(.Item("yk_jumin") & "")
                YkR.ReserveYmd = Trim(.Item("yk_ykymd") & "")
                YkR.Jinchal = Trim(.Item("yk_jinchal") & "")
                YkR.Gubun = Trim(.Item("yk_gubun") & "")
                YkR.SayuCode = Trim(.Item("yk_sayucode") & "")
                YkR.ykTime = Trim(.Item("yk_yktime") & "")
                txtykSayu.Text = GetStr(Trim(.Item("yk_sayu") & ""), 0)
            End With
        End If
        Me.txtykName.Text = YkR.Suname
        Me.txtHpNum.Text = YkR.HpTel
        ' The list is rebuilt for the booking's own date without a preselection; the stored code
        ' is selected afterwards through GubunAuto.
        Call ComboSet_Jinchal(YkR.ReserveYmd)
        Call ComboSet_Sayu(dTs)
        If Trim(YkR.Jinchal) <> "" Then
            GubunAuto(cmbJinchal, YkR.Jinchal)
        End If
        If YkR.ReserveYmd = "" Then
            Me.dtpYmd.Value = Now
        Else
            Me.dtpYmd.Text = Dtrim(YkR.ReserveYmd)
        End If
        If Trim(YkR.SayuCode) <> "" Then
            For ix As Integer = 0 To dTs.Rows.Count - 1
                ' Rows hold "code,gubun," with an empty third part, so sayu code 100 with gubun 1
                ' matches "100,1,".
                If dTs.Rows(ix).Item("코드,구분,구분서브코드").ToString = YkR.SayuCode & "," & YkR.Gubun & "," Then
                    ' The auto column starts at 0 and steps by 1, so its value equals the row's
                    ' position in the bound list and can be used directly as the SelectedIndex.
                    Me.cmbSayuCode.SelectedIndex = dTs.Rows(ix).Item("auto")
                    Exit For
                End If
            Next
        End If
        ' The stored number is split after six characters, e.g. "9001011234567" becomes "900101"
        ' and "1234567".
        txtJumin01.Text = Microsoft.VisualBasic.Left(YkR.Jumin, 6)
        txtJumin02.Text = Mid(YkR.Jumin, 7)
        Me.txtJuso.Text = YkR.Juso
        Me.txtSebuJuso.Text = YkR.SebuJuso

        ' These locks are left on for the rest of the dialog, so an edited booking keeps its name
        ' and ID number while the other fields stay editable.
        Me.txtykName.Enabled = False
        Me.txtJumin01.Enabled = False
        Me.txtJumin02.Enabled = False

        ' This call comes last because TimeLoad takes its slot list from the cmbSayuCode selection
        ' made just above; it replaces any list built when the date assignment raised TextChanged.
        TimeLoad(YkR.ykTime)
    End Sub
    ''' <summary>
    ''' Fills cmbJinchal with one "code name" entry per doctor code valid on Ymd, and selects
    ''' Jinchalcode when given or the only entry when there is just one.
    ''' </summary>
    Public Sub ComboSet_Jinchal(Ymd As String, Optional Jinchalcode As String = "")
        Dim dT As DataTable
        Dim sD, sCode, sQry As String
        sD = ""
        ' A blank date falls back to today as yyyyMMdd.
        If Trim(Ymd) = "" Then Ymd = Format(Now, "yyyyMMdd")
        cmbJinchal.Items.Clear()

        ' A doctor row counts when its start date is on or before Ymd and it either has no stop
        ' date or stops on or after Ymd. Because the dates are yyyyMMdd strings, string comparison
        ' follows date order.
        sQry = String.Format(" SELECT doctor_code, doctor_myung FROM doctor 
                 WHERE (( doctor_jungji = '' AND doctor_ymd <= '{0}' ) 
                 OR ( doctor_jungji <> '' AND doctor_ymd <= '{1}' AND doctor_jungji >= '{2}' ))
                 ORDER BY doctor_code , doctor_ymd ", EscapeText(Ymd), EscapeText(Ymd), EscapeText(Ymd))
        dT = My_SELECT(myCon, sQry, WSREC.DBDir)
        If dT.Rows.Count > 0 Then
            For Each dr As DataRow In dT.Rows
                sCode = Trim(dr.Item("doctor_code") & "")
                ' Rows arrive ordered by code and then start date, so sD skips the later rows for
                ' a code already added, and the name shown comes from the earliest qualifying row.
                If sD <> sCode Then
                    cmbJinchal.Items.Add(sCode & " " & Trim(dr.Item("doctor_myung") & ""))
                    sD = Trim(sCode)

                    If Jinchalcode <> "" And Jinchalcode = sCode Then
                        cmbJinchal.Text = sCode & " " & Trim(dr.Item("doctor_myung") & "")
                    End If

                End If
            Next

            If cmbJinchal.Items.Count = 1 Then
                cmbJinchal.SelectedIndex = 0
            End If

        End If

        dT.Dispose()
    End Sub
    ''' <summary>
    ''' Rebuilds dTs as the data source of cmbSayuCode. It takes the enabled 'T' rows of labbase,
    ''' leaving out any gubun listed as an enabled 'S' code. If none remain, it inserts one default
    ''' 'T' row and retries.
    ''' </summary>
    Private Sub ComboSet_Sayu(ByRef dTs As DataTable)
        Dim dT As DataTable
        Dim sQry As String
        Dim sCode, sMyung, sGubun As String

        Dim Column As DataColumn = New DataColumn()

        cmbSayuCode.DataSource = Nothing
        ' The auto column starts at 0 and steps by 1, numbering rows 0, 1, 2 in insertion order;
        ' YkBaseSet relies on this to map a row to a SelectedIndex.
        Column.DataType = GetType(Integer)
        Column.AutoIncrement = True
        Column.AutoIncrementSeed = 0
        Column.AutoIncrementStep = 1
        Column.ColumnName = "auto"

        dTs.Columns.Add(Column)
        dTs.Columns.Add("코드,구분,구분서브코드", GetType(String))
        dTs.Columns.Add("명칭", GetType(String))

' GoTo Reload jumps back here after the default row is inserted, so both queries run again.
Reload:
        Dim strCodeArray(0) As String
        Dim drs As DataRow
        Dim idx As Integer = 0

        sQry = " SELECT * FROM labbase WHERE lb_index = 'S' AND lb_enable = '1' "
        dT = My_SELECT(myCon, sQry, WSREC.DBDir)

        If dT.Rows.Count <> 0 Then
            ReDim Preserve strCodeArray(dT.Rows.Count - 1)

            For Each dr As DataRow In dT.Rows
                strCodeArray(idx) = dr.Item("lb_code")
                idx += 1
            Next

        End If

        sQry = Nothing
        dT = Nothing

        sQry = " SELECT lb_code, lb_myung, lb_gubun, lb_subcode FROM labbase 
                WHERE ucase(lb_index) ='T' "

        ' An unfilled String element compares equal to "" in Visual Basic, so when there are no
        ' 'S' rows no exclusion clauses are added.
        If strCodeArray(0) <> "" Then
            For i As Integer = 0 To strCodeArray.Count - 1
                ' Each enabled 'S' code removes a whole gubun group, e.g. an 'S' row with code 2
                ' hides every 'T' row whose lb_gubun is 2.
                sQry &= String.Format(" AND lb_gubun <> '{0}' ", EscapeText(strCodeArray(i)))
            Next
        End If

        sQry &= " AND lb_enable = '0'
              ORDER BY lb_gubun , lb_code "


        dT = My_SELECT(myCon, sQry, WSREC.DBDir)

        If dT.Rows.Count <> 0 Then
            For Each dr As DataRow In dT.Rows
                sCode = Trim(dr.Item("lb_code") & "")
                sMyung = Trim(dr.Item("lb_myung") & "")
                sGubun = Trim(dr.Item("lb_gubun") & "")

                drs = dTs.NewRow()
                ' The value is "code,gubun," with a trailing comma, e.g. "100,1,". Splitting it
                ' gives three parts, and btnSave_Click reads the empty third part as GubunSubcode.
                drs("코드,구분,구분서브코드") = sCode & "," & sGubun & ","
                drs("명칭") = sMyung
                dTs.Rows.Add(drs)

            Next
        Else
            ' Inserts the 'T' default code 100 in gubun 1 when no rows were found; REPLACE avoids
            ' a key clash if a row with the same key already exists.
            sQry = "replace into labbase (
                    lb_index, lb_gubun, lb_code, lb_subcode, lb_dup, lb_myung)
                    values
                    ('T', '1', '100', '0', 0, '진료')"
            My_EXECUTE(myCon, sQry, WSREC.DBDir)
            GoTo Reload
        End If

        If Not dTs Is Nothing Then
            cmbSayuCode.DataSource = dTs
            cmbSayuCode.DisplayMember = "명칭"
            cmbSayuCode.ValueMember = "코드,구분,구분서브코드"
            cmbSayuCode.SelectedIndex = 0
        End If

        If cmbSayuCode.Items.Count = 1 Then
            cmbSayuCode.SelectedIndex = 0
        End If

        dT.Dispose()
    End Sub
    ''' <summary>
    ''' Rebuilds cmbTime as a key/display dictionary of HHmm keys and "HH:mm" values. It takes the
    ''' 'U' slots for the selected sayu code and gubun, falls back to the given time when there are
    ''' none, adds the given time when it is not "0000", and then selects that time.
    ''' </summary>
    Public Sub TimeLoad(time As String)
        Dim dT As DataTable
        Dim sSayucode As String
        Dim sSayuCode1 As String
        Dim sQry As String
        sSayucode = ""
        sSayuCode1 = ""
        Dim dic As New Dictionary(Of String, String)

        ' SelectedValue is "code,gubun,", so part 0 is the sayu code and part 1 the gubun. Without
        ' a selection, both stay blank.
        If UBound(Split(cmbSayuCode.SelectedValue, ",")) > 0 Then
            sSayucode = Split(cmbSayuCode.SelectedValue, ",")(0)
            sSayuCode1 = Split(cmbSayuCode.SelectedValue, ",")(1)
        End If

        If time = "" Then time = Format(DateTime.Now, "HHmm")

        ' Each matching 'U' row's lb_subcode is a slot time, e.g. "0930" becomes key "0930" shown
        ' as "09:30".
        sQry = String.Format(" SELECT lb_subcode FROM labbase 
                 WHERE UCASE(lb_index) ='U' 
                 AND lb_gubun = '{0}' 
                 And lb_code = '{1}' 
                 ORDER BY lb_subcode ", EscapeText(sSayuCode1), EscapeText(sSayucode))

        dT = My_SELECT(myCon, sQry, WSREC.DBDir)

        If dT.Rows.Count <> 0 Then
            For Each dr As DataRow In dT.Rows
                dic.Add(Trim(dr("lb_subcode")), Microsoft.VisualBasic.Left(Trim(dr("lb_subcode")), 2) & ":" & Mid(dr("lb_subcode"), 3, 2))
            Next
        Else
            dic.Add(time, Microsoft.VisualBasic.Left(time, 2) & ":" & Mid(time, 3, 2))
        End If
        Dim sData As String = Nothing
        ' "0000" is treated as no time, so nothing is added or selected for it.
        If time <> "0000" Then
            sData = getDate(time, DateTime.MinValue).ToString("HHmm")
            If Not dic.ContainsKey(sData) Then
                dic.Add(sData, Microsoft.VisualBasic.Left(sData, 2) & ":" & Mid(sData, 3, 2))
            End If
        End If

        cmbTime.DataSource = New BindingSource(dic, Nothing)
        cmbTime.DisplayMember = "Value"
        cmbTime.ValueMember = "Key"

        If time <> "0000" Then
            cmbTime.SelectedValue = sData
        End If

        dT.Dispose()
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs the checks in order: required name and phone, Jinchal, CheckTime,
    ''' IsPossibleReservation, same-slot and same-hour capacity, user confirmation, and the per-type
    ''' duplicate rule. Only then does it cancel an edited booking, write the row and log it.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Dim YkR As YkRecord = New YkRecord
        Dim sQry As String
        Dim dT As DataTable
        Dim lbR As LabBaseRecord = New LabBaseRecord
        YkR.Suname = Trim(Me.txtykName.Text)
        ' Separators are stripped so the phone compares equal to the stored wj_hptel and yk_hptel
        ' values; a blank result fails the required-field check below.
        YkR.HpTel = HpNumReplace(Me.txtHpNum.Text)

        If (YkR.Suname = "" Or YkR.HpTel = "") Then
            Msg("예약자 이름 및 핸드폰번호는 필수 입력값입니다.", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        ' Keeps the first two characters of the "code name" item, e.g. "01 name" gives "01". With
        ' no selection the result is blank, and the Jinchal check below rejects it.
        YkR.Jinchal = Microsoft.VisualBasic.Left(Me.cmbJinchal.SelectedItem, 2)
        YkR.ReserveYmd = Format(dtpYmd.Value, "yyyyMMdd")
        ' The colon is removed and the number padded, with seconds appended, e.g. "9:30" becomes
        ' 930, then "0930", then "093000".
        YkR.ykTime = Format(Val(Replace(cmbTime.Text, ":", "")), "0000") & "00"

        ' "100,1," splits into "100", "1" and "", giving SayuCode, Gubun and an empty
        ' GubunSubcode.
        If UBound(Split(cmbSayuCode.SelectedValue, ",")) > 0 Then
            YkR.SayuCode = Split(cmbSayuCode.SelectedValue, ",")(0)
            YkR.Gubun = Split(cmbSayuCode.SelectedValue, ",")(1)
            YkR.GubunSubcode = Split(cmbSayuCode.SelectedValue, ",")(2)

        Else
            YkR.SayuCode = ""
            YkR.Gubun = ""
            YkR.GubunSubcode = ""
        End If
        YkR.Sayu = SqlStr(Trim(Me.txtykSayu.Text), 0)
        YkR.Juso = Me.txtJuso.Text
        YkR.SebuJuso = Me.txtSebuJuso.Text
        YkR.Jumin = Me.txtJumin01.Text & Me.txtJumin02.Text

        ' A wj row with exactly this name and phone supplies the chart number. Without one, Chart
        ' is not set here, and the booking is written as a first visit below.
        sQry = String.Format(" SELECT * FROM wj 
                 WHERE wj_suname = '{0}'
                 AND wj_hptel = '{1}' ", MySqlHelper.EscapeString(YkR.Suname), MySqlHelper.EscapeString(YkR.HpTel))
        dT = My_SELECT(myCon, sQry, WSREC.DBDir)

        If dT.Rows.Count <> 0 Then
            YkR.Chart = Trim(dT.Rows(0)("wj_chart") & "")
        End If

        dT = Nothing

        If Trim(YkR.Jinchal) = "" Then
            Msg("진료실을 확인하세요.!!!", MessageBoxButtons.OK, 1, "")
            cmbJinchal.Focus()
            Exit Sub
        End If

        ' A False result ends the save with focus on the time box.
        If Not YeyakLib.CheckTime(YkR.ReserveYmd, YkR.ykTime) Then
            cmbTime.Focus()
            Exit Sub
        End If

        Dim CanChk As Boolean
        Dim autoCur As Integer

        ' When this returns False, the method ends without a message or a save.
        CanChk = modWonmu.IsPossibleReservation(YkR.Gubun, YkR.SayuCode, YkR.ykTime)

        If CanChk Then
            ' A blank setting disables both capacity limits below.
            Dim cnt As String = modCommon.BaseListR.접수실.예약인원
            ' Counts active, unchecked bookings in the same Jinchal at exactly this time. yk_auto
            ' <> Job leaves out the booking being edited.
            sQry = String.Format(" SELECT * FROM yk WHERE yk_ykymd = '{0}' 
                 AND yk_ykTime = '{1}' 
                 AND yk_jinchal = '{2}' 
                 AND yk_dc <> '1' 
                 AND yk_check = '0' 
                 AND yk_auto <> '{3}' ", EscapeText(YkR.ReserveYmd), EscapeText(YkR.ykTime), EscapeText(YkR.Jinchal), EscapeText(Job))
            dT = My_SELECT(myCon, sQry, WSREC.DBDir)

            If dT.Rows.Count <> 0 Then
                If Msg("해당 시간대의 같은 진료실에 예약된 환자가 있습니다." & vbNewLine & "같은 시간으로 예약하시겠습니까?", MessageBoxButtons.YesNo, 1, "") = vbNo Then
                    dT = Nothing
                    Exit Sub
                Else
                    If cnt <> "" Then
                        ' With a limit of "3", three bookings in the slot already refuse a fourth,
                        ' and two allow it.
                        If Val(cnt) <= dT.Rows.Count Then
                            Msg("예약인원이 제한된 범위(시간당 최대 " & cnt & "명)를 넘었습니다. " &
                            vbNewLine & "예약이 불가능합니다. 다른 시간으로 예약해 주세요!!", MessageBoxButtons.OK, 1, "")
                            Exit Sub
                        End If
                    End If
                End If
            End If

            ' The second check counts the whole hour by the first two characters of the time, so
            ' "093000" counts every booking from 09:00 to 09:59 in the same Jinchal against the
            ' limit.
            sQry = String.Format(" SELECT * FROM yk WHERE yk_ykymd = '{0}' 
                 AND LEFT(yk_ykTime, 2) = '{1}' 
                 AND yk_jinchal = '{2}' 
                 AND yk_dc <> '1' 
                 AND yk_check = '0' 
                 AND yk_auto <> '{3}' ", EscapeText(YkR.ReserveYmd), EscapeText(Microsoft.VisualBasic.Left(YkR.ykTime, 2)), EscapeText(YkR.Jinchal), EscapeText(Job))
            dT = My_SELECT(myCon, sQry, WSREC.DBDir)

            If dT.Rows.Count <> 0 Then
                If cnt <> "" Then
                    If Val(cnt) <= dT.Rows.Count Then
                        Msg("예약인원이 제한된 범위(시간당 최대 " & cnt & "명)를 넘었습니다. " &
                        vbNewLine & "예약이 불가능합니다. 다른 시간으로 예약해 주세요!!", MessageBoxButtons.OK, 1, "")
                        Exit Sub
                    End If
                End If
            End If


            dT = Nothing
            ' The time is shown from its first four digits, e.g. "093000" gives 930, formatted as
            ' "09시 30분".
            If Msg(YkR.Suname & "님을 " & Format(myVal(YkR.ReserveYmd), "0000년 00월 00일") &
               " " & Format(myVal(Microsoft.VisualBasic.Left(YkR.ykTime, 4)), "00시 00분") & "으로 예약하시겠습니까?", MessageBoxButtons.YesNo, 1, "") <> vbNo Then

                ' Defaults to "0" so that a sayu code with no 'T' row skips the duplicate check
                ' below.
                lbR.Etc1 = "0"

                sQry = String.Format(" SELECT lb_myung, lb_etc1 FROM labbase 
                 WHERE lb_code = '{0}' 
                 AND UCASE(lb_index) = 'T' 
                 And lb_gubun = '{1}' ", EscapeText(YkR.SayuCode), EscapeText(YkR.Gubun))
                dT = My_SELECT(myCon, sQry, WSREC.DBDir)

                If dT.Rows.Count > 0 Then
                    lbR.Etc1 = Trim(dT.Rows(0)("lb_etc1") & "")
                    lbR.Myung = Trim(dT.Rows(0)("lb_myung") & "")
                End If
                dT.Dispose()
                dT = Nothing

                ' When lb_etc1 is "1", this sayu type may have only one active booking per date
                ' and time across all Jinchal rooms.
                If lbR.Etc1 = "1" Then
                    sQry = String.Format(" SELECT * FROM yk
                     WHERE yk_ykymd = '{0}' 
                     AND yk_yktime = '{1}' 
                     And yk_gubun = '{2}' 
                     AND yk_sayucode = '{3}' 
                     And yk_dc <> '1' 
                     AND yk_auto <> '{4}' ", EscapeText(YkR.ReserveYmd), EscapeText(YkR.ykTime), EscapeText(YkR.Gubun), EscapeText(YkR.SayuCode), EscapeText(Job))
                    dT = My_SELECT(myCon, sQry, WSREC.DBDir)
                    If dT.Rows.Count > 0 Then
                        Msg(lbR.Myung & "는(은) 중복 스케줄이 불가 합니다. 확인하세요!", MessageBoxButtons.OK, 1, "")
                        Exit Sub
                    End If

                    dT.Dispose()
                    dT = Nothing
                End If

                If Trim(Me.Job) <> "" Then
                    ' When editing, the old booking is marked cancelled only after the capacity
                    ' and duplicate checks, which leave it out by yk_auto.
                    sQry = String.Format(" UPDATE yk SET 
                     yk_dcuser = '{0}', 
                     yk_dc =  '1', 
                     yk_dcdate =DATE_FORMAT(now(),'%Y%m%d%H%i%s'), 
                     yk_dccert='' 
                     WHERE yk_auto = '{1}' ", EscapeText(ykUsrR.ID), EscapeText(Job))
                    My_EXECUTE(myCon, sQry, WSREC.DBDir)
                End If

                ' Column order here must match the value order built below, with yk_chojin as the
                ' second column.
                sQry = " REPLACE INTO yk (
                     yk_auto, yk_chojin, yk_gubun, yk_chart, yk_yuhyung, yk_hptel, yk_juso, yk_sebujuso, yk_ykymd, yk_yktime, yk_suname,
                     yk_jumin, yk_dymd, yk_dtime, yk_jinchal,  yk_ykname, yk_sayucode, yk_sayu, yk_check, yk_username, yk_sayugubun )
                     VALUES ("
                If Job <> "" Then
                    sQry &= String.Format("'{0}', ", EscapeText(Job))
                Else
                    sQry &= " NULL, "
                End If
                ' yk_chojin gets '0' when a wj chart was found and '1' otherwise.
                If YkR.Chart <> "" Then
                    sQry &= "'0',"
                Else
                    sQry &= "'1',"
                End If


                sQry &= String.Format(" '{0}', '{1}', '', '{2}', '{3}', '{4}','{5}', '{6}', '{7}', '{8}', 
                     DATE_FORMAT(now(),'%Y%m%d'), DATE_FORMAT(now(),'%H%i%s'),
                     '{9}', '{10}', '{11}', '{12}', '0', '{13}', '{14}' )",
                 EscapeText(YkR.Gubun), EscapeText(YkR.Chart), MySqlHelper.EscapeString(YkR.HpTel), MySqlHelper.EscapeString(YkR.Juso), MySqlHelper.EscapeString(YkR.SebuJuso), EscapeText(YkR.ReserveYmd), EscapeText(YkR.ykTime),
                 MySqlHelper.EscapeString(YkR.Suname), MySqlHelper.EscapeString(YkR.Jumin), EscapeText(YkR.Jinchal), EscapeText(YkR.ykName), EscapeText(YkR.SayuCode), YkR.Sayu, EscapeText(ykUsrR.ID), EscapeText(YkR.SayuGubun))

                My_EXECUTE(myCon, sQry, WSREC.DBDir)

                ' autoCur is assigned only here: an edit keeps Job, and a new booking is looked up
                ' from the row just saved.
                If Trim(Job) <> "" Then
                    autoCur = CInt(Val(Job))
                ElseIf YkR.Chart <> "" Then
                    ' YkAutoSeek returns a String, which is converted to Integer here; a missing
                    ' row gives 0.
                    autoCur = YkAutoSeek(YkR.Chart, YkR.ReserveYmd, YkR.ykTime)
                Else
                    ' A booking with no chart is found as the highest yk_auto among chartless rows
                    ' with the same name, phone, date and time.
                    dT = My_SELECT(myCon, String.Format(" SELECT MAX(yk_auto) AS yk_auto FROM yk 
                     WHERE yk_chart = '' AND yk_suname = '{0}' AND yk_hptel = '{1}' 
                     AND yk_ykymd = '{2}' AND yk_yktime = '{3}' ", MySqlHelper.EscapeString(YkR.Suname), MySqlHelper.EscapeString(YkR.HpTel), EscapeText(YkR.ReserveYmd), EscapeText(YkR.ykTime)), WSREC.DBDir)
                    If dT.Rows.Count > 0 Then autoCur = CInt(Val(dT.Rows(0)("yk_auto") & ""))
                    dT.Dispose()
                    dT = Nothing
                End If

                ' The saved row is identified to the log by a condition string, e.g. "AND yk_auto
                ' = 57".
                CsLog.Save(WSREC.DBDir, "yk", SaveLogKind.Insert, ykUsrR.ID, String.Format("AND yk_auto = {0}", autoCur))

                Call Msg("예약이 완료되었습니다.!!", MessageBoxButtons.OK, 1, "")
                ' Close ends the dialog; under Mono a Dispose here leaves a dialog shown under this one hanging.
                Me.Close()

            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns the yk_auto of the first yk row matching chart, date and time, whether or not that
    ''' row is cancelled; "0" when there is none.
    ''' </summary>
    Public Function YkAutoSeek(Chart As String, Ymd As String, Time As String) As String
        Dim dT As DataTable
        Dim sQry As String
        sQry = " SELECT * FROM yk "
        sQry = sQry & " WHERE yk_chart= '" & EscapeText(Chart) & "' "
        sQry = sQry & " AND yk_ykymd = '" & EscapeText(Ymd) & "' "
        sQry = sQry & " AND yk_yktime = '" & EscapeText(Time) & "' "
        dT = My_SELECT(myCon, sQry, WSREC.DBDir)
        If dT.Rows.Count > 0 Then
            YkAutoSeek = Trim(dT.Rows(0).Item("yk_auto") & "")
        Else
            YkAutoSeek = 0

        End If

        dT.Dispose()
        dT = Nothing
    End Function

    ''' <summary>
    ''' Convert.ToString turns Nothing into an empty string, and the result is escaped for use
    ''' inside a quoted SQL literal.
    ''' </summary>
    Private Shared Function EscapeText(value As Object) As String
        Return MySqlHelper.EscapeString(Convert.ToString(value))
    End Function

    ''' <summary>
    ''' Strips "-", "/", space, ".", "\" and "_" in that order and returns as soon as the text is
    ''' numeric, e.g. "010/1234/5678" returns "01012345678" after the second step. Leading zeros are
    ''' kept because the result stays a string.
    ''' </summary>
    Public Function HpNumReplace(hptel As String) As String

        Dim res As String = Replace(hptel, "-", "")
        If IsNumeric(res) Then
            Return res
        End If

        res = Replace(res, "/", "")

        If IsNumeric(res) Then
            Return res
        End If

        res = Replace(res, " ", "")

        If IsNumeric(res) Then
            Return res
        End If

        res = Replace(res, ".", "")

        If IsNumeric(res) Then
            Return res
        End If

        res = Replace(res, "\", "")

        If IsNumeric(res) Then
            Return res
        End If

        res = Replace(res, "_", "")

        If IsNumeric(res) Then
            Return res
        End If

        ' When no step yields a number, the input is returned with all six characters removed;
        ' letters are left as they are.
        Return res

    End Function

    Private Sub cmbSayuCode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbSayuCode.SelectedIndexChanged
        If loadChk = False Then Return


    End Sub

    ''' <summary>
    ''' Enter, Tab and Down move focus forward, and Up moves it back, across the text boxes.
    ''' </summary>
    Private Sub txtykName_KeyDown(sender As Object, e As KeyEventArgs) Handles txtykName.KeyDown, txtSebuJuso.KeyDown, txtJumin02.KeyDown, txtJumin01.KeyDown, txtJuso.KeyDown, txtHpNum.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter, Keys.Tab, Keys.Down
                SendKeys.Send("{TAB}")
            Case Keys.Up
                SendKeys.Send("+{TAB}")
        End Select
    End Sub

    ''' <summary>
    ''' Only "-", the digits 0 to 9 (the characters between "/" and ":"), Backspace, Ctrl+A, Ctrl+C
    ''' and Ctrl+V pass. Even ":" is blocked, so times are typed as digits, e.g. "930", which the
    ''' save code pads to "093000".
    ''' </summary>
    Private Sub cmbTime_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbTime.KeyPress
        If ((e.KeyChar = "-"c) Or ((e.KeyChar > "/"c) And (e.KeyChar < ":"c)) Or (e.KeyChar = Convert.ToChar(8))) _
               Or ((e.KeyChar = ChrW(1)) Or (e.KeyChar = ChrW(3)) Or (e.KeyChar = ChrW(22))) Then
        Else
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' A new date rebuilds the slot list while keeping the shown time, passed as HHmm without its
    ''' colon.
    ''' </summary>
    Private Sub dtpYmd_TextChanged(sender As Object, e As EventArgs) Handles dtpYmd.TextChanged
        Dim sTime As String = Replace(cmbTime.Text, ":", "")
        TimeLoad(sTime)
    End Sub

End Class
