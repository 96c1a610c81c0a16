' Shows a dialog that creates or changes one reservation row in the yk table for a patient.
' YeyakSeek can fill a ModReserve.YkRecord from yk, and YkBaseSet loads a record into the
' controls: the doctor combo, the reason combo built from labbase 'T' rows, and the time list
' built from labbase 'U' rows. Job holds the yk_auto of the booking being changed. When it is
' empty, btnSave inserts a new row; otherwise it copies the old row into yklog and updates it.
' chgYk then reports the booking's yk_auto. The reason combo's composite value feeds Code, Gubun
' and SubCode, which TimeLoad, IsLabsubCode and btnSave read.
Option Explicit On
Imports pelnodexVarSetup.clsVarSetup
Imports MySql.Data.MySqlClient
Imports pelnodexModCommon
Imports pelnodexModCommon.modCommon
Imports DevComponents.DotNetBar

Public Class frmYeyakInsert

    ''' <summary>
    ''' The reason combo's value is "code,gubun,subcode", as built in ComboSet_Sayu. For example,
    ''' Split("K1,2,", ",") gives {"K1","2",""}, so Code is "K1". Gubun and SubCode take elements 1
    ''' and 2 through [get].
    ''' </summary>
    Private ReadOnly Property Code As String
        Get
            Return Split(Me.cmbSayuCode.SelectedValue, ",")(0)
        End Get
    End Property

    Private ReadOnly Property Gubun As String
        Get
            Return [get](Split(Me.cmbSayuCode.SelectedValue, ","), 1)
        End Get
    End Property

    Private ReadOnly Property SubCode As String
        Get
            Return [get](Split(Me.cmbSayuCode.SelectedValue, ","), 2)
        End Get
    End Property


    ''' <summary>
    ''' Comes from YkBaseSet or from the latest bh row found in btnChart_Click, and is written to
    ''' yk_yuhyung only when a new row is inserted.
    ''' </summary>
    Private Yuhyung As String
    ''' <summary>
    ''' Stays False until Load finishes, so the SelectedIndexChanged events raised while YkBaseSet
    ''' binds the reason combo do not reach TimeLoad or the checkup-only close.
    ''' </summary>
    Private FormLoadChk As Boolean

    ''' <summary>
    ''' Escapes a value for use inside a quoted SQL literal; Nothing is treated as an empty string,
    ''' so the result is never Nothing.
    ''' </summary>
    Private Shared Function SqlText(ByVal value As String) As String
        Return MySqlHelper.EscapeString(If(value, ""))
    End Function

    ''' <summary>
    ''' The yk_auto of the booking being edited; an empty or blank value means a new booking, and
    ''' this choice is made in YeyakSeek, YkBaseSet and btnSave alike.
    ''' </summary>
    Friend Job As String

    Friend ykUsrR As userRecord
    ''' <summary>
    ''' Set by btnSave to the yk_auto that was updated or inserted.
    ''' </summary>
    Friend chgYk As String
    Friend chkYKID As String
    Friend GoodocYk As Boolean
    Friend ykchgBool As Boolean
    ''' <summary>
    ''' Set just before Close when the selected reason is checkup-only, so whoever opened the form
    ''' can tell that close apart from a normal one.
    ''' </summary>
    Public _isClose As Boolean = False

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' Connects the form's font bar to txtSayu so the reason can be formatted as RTF.
        fontCtr.SetRichTextBox(txtSayu)
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub frmYeyakInsert_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Dispose()
    End Sub

    Private Sub frmYeyakInsert_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Reads txtChart as it stands when the form loads: the new-patient booking button is shown
        ' only when no chart number has been filled in.
        Me.btnChojinyk.Visible = (Me.txtChart.Text = "")
        FormLoadChk = True
    End Sub

    ''' <summary>
    ''' lbTs is created here and filled by ComboSet_Sayu through ByRef, so the Job branch below can
    ''' search the same rows the combo is bound to.
    ''' </summary>
    Friend Sub YkBaseSet(ByVal ykR As ModReserve.YkRecord)
        Dim lbTs As New DataTable("사유")

        Me.txtChart.Text = ykR.Chart
        Me.txtSuname.Text = ykR.Suname
        Me.txtJumin.Text = ykR.Jumin
        ' btnSave copies the old row into {DBDir}log.yklog when a booking is changed, so the table
        ' is made sure to exist before any save can run.
        If modCommon.TableExist(myCon, "", WSREC.DBDir & "log", "yklog", False) = False Then _
            modCommon.TableCreate(myCon, "", WSREC.DBDir & "log", "yklog")

        ComboSet_Jinchal(ykR.ReserveYmd, "")


        ' When a booking is being changed, the reason list is not narrowed to ykR.Gubun, so any
        ' reason can be picked. A new booking keeps the caller's gubun and subcode filter.
        If Trim(Me.Job) <> "" Then
            ComboSet_Sayu("", lbTs, "")
        Else


            ComboSet_Sayu(ykR.Gubun, lbTs, ykR.GubunSubcode)
        End If

        If Trim(ykR.Jinchal) <> "" Then GubunAuto(Me.cmbJinchal, ykR.Jinchal)

        If ykR.ReserveYmd = "" Then
            Me.dtiYmd.Value = Date.Now
        Else
            Me.dtiYmd.Text = modCommon.Dtrim(ykR.ReserveYmd)
        End If
        Me.Yuhyung = ykR.Yuhyung
        ' Plain text is set first and the RTF note second, so a non-empty RTF note decides what
        ' the box finally shows.
        txtSayu.Text = ykR.Sayu
        txtSayu.Rtf = ykR.RtfNote

        If Trim(Me.Job) <> "" Then
            Dim mySql As String
            Dim mRs As DataTable
            Dim disPlayRec As ModReserve.YkRecord
            disPlayRec = New ModReserve.YkRecord

            mySql = " SELECT yk_jinchal, yk_gubun, yk_sayucode, yk_yktime, yk_sayu, yk_rtf FROM yk "
            mySql = mySql + " WHERE yk_auto = '" & SqlText(Me.Job) & "' "
            mRs = My_SELECT(myCon, mySql, WSREC.DBDir)

            ' The stored RTF is preferred; the plain reason is used only when the row has no RTF.
            If mRs.Rows.Count > 0 Then
                With mRs.Rows(0)
                    ykR.RtfNote = .Item("yk_rtf") & ""
                    ykR.Sayu = Trim(.Item("yk_sayu") & "")
                    If ykR.RtfNote <> "" Then
                        Me.txtSayu.Rtf = ykR.RtfNote
                    Else
                        Me.txtSayu.Text = GetStr(ykR.Sayu, 0)
                    End If
                    disPlayRec.Jinchal = Trim(.Item("yk_jinchal") & "")
                    disPlayRec.Gubun = Trim(.Item("yk_gubun") & "")
                    disPlayRec.SayuCode = Trim(.Item("yk_sayucode") & "")
                    disPlayRec.ykTime = Trim(.Item("yk_yktime") & "")

                End With
            End If

            mRs.Dispose()
            mRs = Nothing
            ''지정된 진찰의선택
            If Trim(disPlayRec.Jinchal) <> "" Then GubunAuto(Me.cmbJinchal, disPlayRec.Jinchal)
            If Trim(disPlayRec.SayuCode) <> "" Then
                With lbTs
                    For ix As Integer = 0 To .Rows.Count - 1

                        ' The Job branch built the list with CodeSubcode "", so every value ends
                        ' with a bare comma and "SayuCode,Gubun," can match. The auto column
                        ' starts at 0 and steps by 1, so it equals the row's position and
                        ' therefore the combo index.
                        If .Rows(ix)("코드,구분,구분서브코드").ToString = disPlayRec.SayuCode & "," & disPlayRec.Gubun & "," Then
                            Me.cmbSayuCode.SelectedIndex = .Rows(ix)("auto")
                            Exit For
                        End If
                    Next
                End With
            End If
            ' The patient of an existing booking cannot be changed here; only date, time, doctor
            ' and reason stay editable.
            Me.btnChart.Enabled = False
            Me.txtChart.Enabled = False
            Me.txtSuname.Enabled = False
            Me.txtJumin.Enabled = False
        End If

        ' Uses the caller's ykR.ykTime; the yk_yktime read into disPlayRec above is not used for
        ' the time list.
        TimeLoad(ykR.ykTime)
    End Sub

    ''' <summary>
    ''' Fills ykR in place and returns True when a matching yk row exists. With Job set, the lookup
    ''' is by yk_auto. Otherwise it matches chart, doctor and date, skipping rows whose yk_dc is
    ''' '1'.
    ''' </summary>
    Friend Function YeyakSeek(ByRef ykR As ModReserve.YkRecord) As Boolean

        Dim mySql As String

        Dim mRs As DataTable

        If Trim(Me.Job) <> "" Then
            mySql = " SELECT * FROM yk "
            mySql = mySql + " WHERE yk_auto = '" & SqlText(Me.Job) & "' "
        Else
            mySql = " SELECT * FROM yk "
            mySql = mySql + " WHERE yk_chart = '" & SqlText(ykR.Chart) & "' "
            mySql = mySql + " AND yk_jinchal = '" & SqlText(ykR.Jinchal) & "' "
            mySql = mySql + " AND yk_ykymd = '" & SqlText(ykR.ReserveYmd) & "' "
            mySql += " AND yk_dc <> '1' "
        End If

        mRs = My_SELECT(myCon, mySql, WSREC.DBDir)

        ' When nothing is found, the record gets current-time defaults, check "0" and the
        ' logged-in user's ID, so the caller can treat it as a fresh booking.
        If mRs.Rows.Count = 0 Then
            ykR.ykTime = Format(DateTime.Now, "HHmmss") '예약시간
            ykR.DeleteYmd = Format(DateTime.Now, "yyyyMMdd") '도착일자
            ykR.dTime = Format(DateTime.Now, "HHmmss") '도착시간
            ykR.ykName = ""
            ykR.Sayu = ""
            ykR.Check = "0"
            ykR.UserName = ykUsrR.ID

            ykR.Etc1 = ""
            ykR.Etc2 = ""
            ykR.Etc3 = ""

            YeyakSeek = False
        Else
            With mRs.Rows(0)
                ykR.ykTime = Trim(.Item("yk_yktime") & "") '예약시간
                ykR.DeleteYmd = Trim(.Item("yk_dymd") & "") '도착일자
                ykR.dTime = Trim(.Item("yk_dtime") & "") '도착시간

                ykR.ykName = Trim(.Item("yk_ykname") & "")
                ykR.Sayu = Trim(.Item("yk_sayu") & "")
                ykR.Check = Trim(.Item("yk_check") & "")
                ykR.UserName = Trim(.Item("yk_username") & "")
                ykR.Etc1 = Trim(.Item("yk_etc1") & "")
                ykR.Etc2 = Trim(.Item("yk_etc2") & "")
                ykR.Etc3 = Trim(.Item("yk_etc3") & "")

                ' Adopting the found row's yk_auto makes a later btnSave update that row instead
                ' of inserting a new one; re-reservations keep Job as it was.
                If ykR.reReserve = False Then Me.Job = Trim(.Item("yk_auto") & "")

            End With


            YeyakSeek = True
        End If

        mRs.Dispose()
        mRs = Nothing

    End Function

    ''' <summary>
    ''' Lists every doctor active on Ymd: either no stop date and a start on or before Ymd, or a
    ''' stop date on or after Ymd. Dates are yyyyMMdd strings, so text comparison follows date
    ''' order. An empty Ymd means today.
    ''' </summary>
    Public Sub ComboSet_Jinchal(ByVal Ymd As String, Optional ByVal Jinchalcode As String = "")
        Dim mySql As String
        Dim mRs As DataTable
        Dim jinchal As String = ""
        Dim code As String = ""

        If Trim(Ymd) = "" Then Ymd = Format(Now, "yyyyMMdd")

        Me.cmbJinchal.Items.Clear()

        mySql = " SELECT doctor_code, doctor_myung FROM doctor "
        mySql = mySql + " WHERE (( doctor_jungji = '' AND doctor_ymd <= '" & SqlText(Ymd) & "' ) "
        mySql = mySql + " OR ( doctor_jungji <> '' AND doctor_ymd <= '" & SqlText(Ymd) & "' AND doctor_jungji >= '" & SqlText(Ymd) & "' )) "
        mySql += " ORDER BY doctor_code , doctor_ymd "

        mRs = My_SELECT(myCon, mySql, WSREC.DBDir)

        If mRs.Rows.Count > 0 Then
            For Each mDr As DataRow In mRs.Rows
                code = Trim(mDr("doctor_code") & "")
                ' Rows are ordered by doctor_code, so repeats of one code are adjacent. Comparing
                ' with the previous code keeps one entry per doctor, taken from its earliest
                ' doctor_ymd row. The text is "code name", and other methods read the code back
                ' with Strings.Left(…, 2).
                If Not jinchal = code Then
                    Me.cmbJinchal.Items.Add(code + " " + Trim(mDr("doctor_myung") & ""))
                    jinchal = Trim(code)
                    If Jinchalcode <> "" And Jinchalcode = code Then Me.cmbJinchal.Text = code + " " + Trim(mDr("doctor_myung") & "")
                End If
            Next
            ' A single doctor is preselected so the user need not pick the only choice.
            If Me.cmbJinchal.Items.Count = 1 Then Me.cmbJinchal.SelectedIndex = 0
        End If

        mRs.Dispose()
        mRs = Nothing

    End Sub

    ''' <summary>
    ''' Fills dTs with auto, the composite value and the display name, then binds it to cmbSayuCode.
    ''' dTs must not already have these columns, since Columns.Add would throw on a repeated name.
    ''' </summary>
    Private Sub ComboSet_Sayu(ByVal lbCode As String, ByRef dTs As DataTable, ByVal CodeSubcode As String)
        Dim mySql As String
        Dim mRs As DataTable

        Dim DC_Code As String
        Dim DC_Myung As String
        Dim DC_Gubun As String


        Dim dCol As New DataColumn()

        Me.cmbSayuCode.DataSource = Nothing

        dCol.DataType = GetType(Integer)
        dCol.AutoIncrement = True
        dCol.AutoIncrementSeed = 0
        dCol.AutoIncrementStep = 1
        dCol.ColumnName = "auto"
        dTs.Columns.Add(dCol)

        dTs.Columns.Add("코드,구분,구분서브코드", GetType(String))
        dTs.Columns.Add("명칭", GetType(String))
        Dim dRow As DataRow

        '2020 04 14 코로나관련 코드 추가
        'lbcode 1 에서는 제외되게

        Dim strLabsubcode(0) As String

        ' Enabled 'S' codes are gathered first; each one is then excluded as an lb_gubun from the
        ' reason list.
        mySql = " SELECT * FROM labbase WHERE lb_index = 'S' AND lb_enable = '1' "

        mRs = My_SELECT(myCon, mySql, WSREC.DBDir)

        Dim i As Integer
        If mRs.Rows.Count <> 0 Then
            ReDim Preserve strLabsubcode(mRs.Rows.Count - 1)

            For Each mDr As DataRow In mRs.Rows
                strLabsubcode(i) = mDr.Item("lb_code")
                i += 1
            Next
        End If


        mySql = Nothing
        mRs = Nothing

        mySql = " SELECT lb_code, lb_myung, lb_gubun, lb_subcode FROM labbase "
        mySql = mySql + " WHERE ucase(lb_index) ='T' "


        ' An empty lbCode or "0" means no gubun filter, so reasons from every gubun are listed.
        If Trim(lbCode) <> "" And Trim(lbCode) <> "0" Then
            mySql = mySql + " AND lb_gubun  = '" & SqlText(lbCode) & "' "
        End If
        ' With no 'S' rows, element 0 stays Nothing, and in VB Nothing equals "", so no exclusion
        ' clause is added.
        If strLabsubcode(0) <> "" Then
            For ix As Integer = 0 To strLabsubcode.Count - 1
                mySql = mySql & String.Format(" AND lb_gubun <> '{0}' ", SqlText(strLabsubcode(ix)))
            Next

        End If

        mySql = mySql + " AND lb_enable = '0' "
        mySql = mySql + " ORDER BY lb_gubun , lb_code  "

        mRs = My_SELECT(myCon, mySql, WSREC.DBDir)

        If mRs.Rows.Count > 0 Then
            For Each mDr As DataRow In mRs.Rows
                DC_Code = Trim(mDr("lb_code") & "")
                DC_Myung = Trim(mDr("lb_myung") & "")
                DC_Gubun = Trim(mDr("lb_gubun") & "")

                dRow = dTs.NewRow()

                ' Only CodeSubcode "1" puts a third part into the value, e.g. "K1,2,1"; otherwise
                ' it is "K1,2," and SubCode reads back empty.
                If CodeSubcode = "1" Then
                    dRow("코드,구분,구분서브코드") = DC_Code & "," & DC_Gubun & ",1"
                Else
                    dRow("코드,구분,구분서브코드") = DC_Code & "," & DC_Gubun & ","

                End If

                dRow("명칭") = DC_Myung

                dTs.Rows.Add(dRow)

            Next
        End If

        If dTs Is Nothing = False Then
            Me.cmbSayuCode.DataSource = dTs
            Me.cmbSayuCode.DisplayMember = "명칭"
            Me.cmbSayuCode.ValueMember = "코드,구분,구분서브코드"
            ' Index -1 leaves nothing selected, so the user must choose a reason. The single-item
            ' check below still preselects a lone reason.
            Me.cmbSayuCode.SelectedIndex = -1
        End If

        If Me.cmbSayuCode.Items.Count = 1 Then Me.cmbSayuCode.SelectedIndex = 0

        mRs.Dispose()
        mRs = Nothing

    End Sub

    ''' <summary>
    ''' Picks a patient through the search class loaded by DllReflection. The first 8 characters of
    ''' sResult are used as the chart number. A patient with no bh row gets a message, and the form
    ''' fields stay unchanged.
    ''' </summary>
    Private Sub btnChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChart.Click
        Dim clsPs As Object
        Dim mRs As DataTable
        Dim mySql As String
        Dim sResult As String = ""


        clsPs = DllReflection("cspSeek.dll", "clsSeek")
        Call clsPs.InjukSearch(WSREC, myCon, "수진자명", sResult)

        mySql = " SELECT bh_yuhyung FROM bh "
        mySql = mySql + " WHERE bh_chart = '" & SqlText(Strings.Left(sResult, 8)) & "' "
        mySql = mySql + " ORDER BY bh_chymd DESC "
        mySql = mySql + " LIMIT 1 "
        mRs = My_SELECT(myCon, mySql, WSREC.DBDir)

        If mRs.Rows.Count > 0 Then
            Me.Yuhyung = Trim(mRs.Rows(0).Item("bh_yuhyung") & "")
        Else
            Msg("자격을 확인하세요!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        mRs.Dispose()
        mRs = Nothing
        mySql = " SELECT wj_chart, wj_suname, wj_jinchal, wj_enctype, " & Decryptsql("wj_jumin", "wjjumin") & " FROM wj "
        mySql = mySql + " WHERE wj_chart = '" & SqlText(Strings.Left(sResult, 8)) & "' "

        mRs = My_SELECT(myCon, mySql, WSREC.DBDir)
        If mRs.Rows.Count > 0 Then
            With mRs.Rows(0)
                ' The doctor combo is rebuilt before txtChart is set, so txtChart_TextChanged runs
                ' afterwards. When pDoctorSeek's code is in the list, that selection replaces the
                ' wj_jinchal one.
                ComboSet_Jinchal(Format(Me.dtiYmd.Value, "yyyyMMdd"), Trim(.Item("wj_jinchal") & ""))
                Me.txtChart.Text = Trim(.Item("wj_chart") & "")
                Me.txtSuname.Text = Trim(.Item("wj_suname") & "")
                ' The decrypted resident number is turned into a number by myVal and formatted
                ' "000000-0000000", which restores the hyphen btnSave removes.
                Me.txtJumin.Text = Format(myVal(DecryptValue(Trim(.Item("wjjumin") & ""), Trim(.Item("wj_enctype") & ""))), "000000-0000000")
            End With
        End If

        mRs.Dispose()
        mRs = Nothing

        If Me.txtChart.Text <> "" Then
            Me.btnChojinyk.Visible = False
        Else
            Me.btnChojinyk.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Returns the yk_auto of the booking for this chart, date and time. When there is none, the
    ''' Integer 0 is converted to the String "0".
    ''' </summary>
    Public Function YkAutoSeek(ByVal Chart As String, ByVal Ymd As String, ByVal Time As String) As String
        Dim mySql As String
        Dim mRs As DataTable

        mySql = " SELECT * FROM yk "
        mySql = mySql + " WHERE yk_chart= '" & SqlText(Chart) & "' "
        mySql = mySql + " AND yk_ykymd = '" & SqlText(Ymd) & "' "
        mySql = mySql + " AND yk_yktime = '" & SqlText(Time) & "' "

        mRs = My_SELECT(myCon, mySql, WSREC.DBDir)

        If mRs.Rows.Count > 0 Then
            YkAutoSeek = Trim(mRs.Rows(0).Item("yk_auto") & "")
        Else
            YkAutoSeek = 0
        End If

        mRs.Dispose()
        mRs = Nothing
    End Function


    ''' <summary>
    ''' True when the selected Gubun has an 'S' labbase row with lb_enable '0' and lb_subcode '3'.
    ''' Because the query already requires subcode '3', any returned row gives True.
    ''' </summary>
    Private Function IsLabsubCode() As Boolean
        Dim mRs As DataTable
        Dim mySql As String
        mySql = String.Format(" 
 SELECT lb_subcode FROM labbase
 WHERE lb_index = 'S'
 AND lb_enable = '0'
 AND lb_code = '{0}'
 AND lb_subcode = '3' ", SqlText(Gubun))
        mRs = My_SELECT(myCon, mySql, WSREC.DBDir)
        If mRs.Rows.Count > 0 Then
            Return (Trim(mRs.Rows(0).Item("lb_subcode") & "") = "3")
        Else : Return False
        End If

    End Function


    Private Sub cmbSayuCode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSayuCode.SelectedIndexChanged
        If Me.FormLoadChk = False Then Exit Sub
        ' A value without a comma (Split gives a single element) means no reason is selected, so
        ' the time list is left alone.
        If UBound(Split(Me.cmbSayuCode.SelectedValue, ",")) < 1 Then Exit Sub '콤보박스의 선택값이 0일때 실행 X

        '검진 전용 사유코드 일경우 창종료
        If BaseListR.검진실.검진사용 AndAlso IsLabsubCode() Then
            _isClose = True
            Me.Close()
        End If

        ' Rebuilds the time list for the new reason and keeps the time currently typed, e.g.
        ' "09:30" becomes "0930".
        Dim ykTime = Replace(Me.cmbTime.Text, ":", "")

        TimeLoad(ykTime)


    End Sub




    ''' <summary>
    ''' Builds the time choices for the selected reason from labbase 'U' rows, keyed by lb_subcode.
    ''' For example, "0930" is keyed "0930" and shown as "09:30". With no rows, the given time alone
    ''' is offered. An empty time means the current HHmm.
    ''' </summary>
    Public Sub TimeLoad(ByVal time As String)


        Dim mRs As DataTable
        Dim mySql As String

        Dim ykTimeList As New Dictionary(Of String, String)
        Dim timeVal As String
        If time = "" Then time = Format(DateTime.Now, "HHmm")

        mySql = " SELECT lb_subcode FROM labbase "
        mySql += " WHERE UCASE(lb_index) ='U' "


        mySql = mySql & " AND lb_gubun = '" & SqlText(Gubun) & "' "

        mySql = mySql & " AND lb_code = '" & SqlText(Code) & "' "
        mySql += " ORDER BY lb_subcode "
        mRs = My_SELECT(myCon, mySql, WSREC.DBDir)
        If mRs.Rows.Count > 0 Then
            For Each row As DataRow In mRs.Rows
                ' Dictionary.Add throws on a repeated key, so the trimmed lb_subcode values for
                ' one gubun and code must be distinct.
                ykTimeList.Add(Trim(row("lb_subcode")), Strings.Left(Trim(row("lb_subcode")), 2) & ":" & Mid(row("lb_subcode"), 3, 2))
            Next
        Else
            ykTimeList.Add(time, Strings.Left(time, 2) & ":" & Mid(time, 3, 2))

        End If

        timeVal = Nothing

        ' "0000" adds and selects nothing extra. Any other time is normalised to HHmm through
        ' getDate and added if missing, so it can always be selected below.
        If time <> "0000" Then
            timeVal = getDate(time, Date.MinValue).ToString("HHmm")
            If ykTimeList.ContainsKey(timeVal) = False Then ykTimeList.Add(timeVal, Strings.Left(timeVal, 2) & ":" & Mid(timeVal, 3, 2))
        End If


        ' BindingSource over a Dictionary exposes KeyValuePair items, which is why Value is
        ' displayed and Key is the selected value.
        Me.cmbTime.DataSource = (New BindingSource(ykTimeList, Nothing))
        Me.cmbTime.DisplayMember = "Value"
        Me.cmbTime.ValueMember = "Key"

        If time <> "0000" Then
            Me.cmbTime.SelectedValue = timeVal
        End If

        mRs.Dispose()
        mRs = Nothing
    End Sub

    ''' <summary>
    ''' 예약: checks the time (CheckTime: empty or past refused, outside the reservation hours asked) and the
    ''' reason's time table, then writes the yk row: a new one, or with Job the booking being changed, whose
    ''' values before the change are kept in yklog. chgYk gets the booking's yk_auto.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSave.Click
        ' Jinchal is the first two characters of the doctor text "code name"; Code and Gubun come
        ' from the selected reason's composite value.
        Dim ykR As New ModReserve.YkRecord With {.Chart = Trim(Me.txtChart.Text), .Suname = Trim(Me.txtSuname.Text), .Jumin = Replace(Me.txtJumin.Text, "-", ""),
            .Jinchal = Strings.Left(Me.cmbJinchal.Text, 2), .ReserveYmd = Format(Me.dtiYmd.Value, "yyyyMMdd"), .SayuCode = Code, .Gubun = Gubun}
        If ykR.Chart = "" Then
            Msg("차트번호를 확인하세요!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If
        If Trim(ykR.Jinchal) = "" Then
            Msg("진료실을 확인하세요.!!!", MessageBoxButtons.OK, 1, "")
            Me.cmbJinchal.Focus()
            Exit Sub
        End If
        If Trim(ykR.SayuCode) = "" Then
            Msg("사유코드를 확인하세요.!!!", MessageBoxButtons.OK, 1, "")
            Me.cmbSayuCode.Focus()
            Exit Sub
        End If
        ' "9:30" and "0930" become "093000"; an empty time stays empty, so that CheckTime refuses it.
        ykR.ykTime = If(Trim(Me.cmbTime.Text) = "", "", Format(Val(Replace(Me.cmbTime.Text, ":", "")), "0000") & "00")
        If Not YeyakLib.CheckTime(ykR.ReserveYmd, ykR.ykTime) Then
            Me.cmbTime.Focus()
            Exit Sub
        End If
        If Not modWonmu.IsPossibleReservation(ykR.Gubun, ykR.SayuCode, ykR.ykTime) Then Exit Sub
        ' A checkup-only reason is not booked here: the form closes with _isClose, on which clsWonmu hands over to the host.
        If BaseListR.검진실.검진사용 AndAlso IsLabsubCode() Then
            _isClose = True
            Me.Close()
            Exit Sub
        End If
        ' The time shown is the first four digits; for example "093000" gives "0930", myVal makes
        ' it 930, and the format prints "09시 30분".
        If Msg(ykR.Suname & "님을 " & Format(myVal(ykR.ReserveYmd), "0000년 00월 00일") & " " & Format(myVal(Strings.Left(ykR.ykTime, 4)), "00시 00분") & "으로 예약하시겠습니까?", MessageBoxButtons.YesNo, 1, "") = DialogResult.No Then Exit Sub

        ' Parameter values are bound by name; auto is Val(Job), which is 0 for a new booking and
        ' is used only in the change branch.
        Dim values = New With {.auto = Val(Me.Job), .chart = ykR.Chart, .yuhyung = Me.Yuhyung & "", .ymd = ykR.ReserveYmd, .time = ykR.ykTime, .suname = ykR.Suname, .jumin = ykR.Jumin,
            .jinchal = ykR.Jinchal, .gubun = ykR.Gubun & "", .sayucode = ykR.SayuCode & "", .sayu = Me.txtSayu.Text.TrimEnd(), .rtf = Me.txtSayu.Rtf, .user = ykUsrR.ID & ""}
        If Trim(Me.Job) <> "" Then
            ' The old row must be copied before the UPDATE, or yklog would receive the changed
            ' values instead of the previous ones.
            DpExecute(myCon, $"REPLACE INTO {WSREC.DBDir}log.yklog SELECT * FROM {WSREC.DBDir}.yk WHERE yk_auto = @auto", values)
            DpExecute(myCon, "UPDATE yk SET yk_ykymd = @ymd, yk_yktime = @time, yk_jinchal = @jinchal, yk_gubun = @gubun, yk_sayucode = @sayucode, yk_sayu = @sayu, yk_rtf = @rtf WHERE yk_auto = @auto", values, WSREC.DBDir)
            Me.chgYk = Trim(Me.Job)
        Else
            ' yk_dymd and yk_dtime come from the database server's clock. LAST_INSERT_ID in the
            ' same command returns the new yk_auto.
            Me.chgYk = DpExecuteScalar(myCon, "INSERT INTO yk (yk_chojin, yk_gubun, yk_chart, yk_yuhyung, yk_ykymd, yk_yktime, yk_suname, yk_jumin, yk_dymd, yk_dtime, yk_jinchal, yk_sayucode, yk_sayu, yk_rtf, yk_check, yk_username)
                 VALUES ('0', @gubun, @chart, @yuhyung, @ymd, @time, @suname, @jumin, DATE_FORMAT(now(),'%Y%m%d'), DATE_FORMAT(now(),'%H%i%s'), @jinchal, @sayucode, @sayu, @rtf, '0', @user);
                 SELECT LAST_INSERT_ID()", values, WSREC.DBDir).ToString()
        End If
        ' The filter "AND yk_auto = n" points the log at the booking just written, whether it was
        ' inserted or updated.
        CsLog.Save(WSREC.DBDir, "yk", SaveLogKind.Insert, ykUsrR.ID, "AND yk_auto = " & Val(Me.chgYk))
        Msg("예약이 완료되었습니다.!!", MessageBoxButtons.OK, 1, "")
        Me.Close()
    End Sub

    ''' <summary>
    ''' 예약사유: the reason text with its RTF note in a larger box with the font bar; 확인 writes it back.
    ''' </summary>
    Private Sub lblSayu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lblSayu.Click
        Using dlg As New Form With {.Text = Me.lblSayu.Text, .Size = New Size(520, 380), .StartPosition = FormStartPosition.CenterParent, .MinimizeBox = False, .MaximizeBox = False}
            Dim box As New DevComponents.DotNetBar.Controls.RichTextBoxEx With {.Dock = DockStyle.Fill, .Rtf = Me.txtSayu.Rtf}
            Dim bar As New pelnodexControls.userFontController With {.Dock = DockStyle.Top, .Height = 26}
            bar.SetRichTextBox(box)
            ' WinForms docks the last-added controls first, so the bar (top) and the button
            ' (bottom) take their edges and the box added first fills what remains.
            dlg.Controls.AddRange(New Control() {box, bar, New Button With {.Text = "확인", .DialogResult = DialogResult.OK, .Dock = DockStyle.Bottom}})
            If dlg.ShowDialog(Me) = DialogResult.OK Then Me.txtSayu.Rtf = box.Rtf
        End Using
    End Sub

    Private Sub lblSayu_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles lblSayu.MouseEnter
        ' Hover colour; MouseLeave sets the resting colour again.
        Me.lblSayu.BackColor = Color.FromArgb(255, 192, 192)

    End Sub

    Private Sub lblSayu_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles lblSayu.MouseLeave
        Me.lblSayu.BackColor = Color.FromArgb(255, 220, 255)
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub btnChojinyk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChojinyk.Click
        Dim ykYmd = Format(dtiYmd.Value, "yyyyMMdd")
        ' SelectedValue is the HHmm key from TimeLoad's list, not the displayed "HH:mm" text.
        Dim ykTime As String = cmbTime.SelectedValue
        Dim wonmu = New clsWonmu()

        ' Booking a new patient is handed to clsWonmu with the logged-in user's doctor code, and
        ' this form closes.
        wonmu.YeyakInsertChoJin(WSREC, WKSREC, myCon, ykYmd, ykTime, ykUsrR.Jinchal, "", "", "", "", False)
        Me.Close()

    End Sub

    Private Sub cmbTime_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles cmbTime.KeyPress


        ' Accepts '-', the digits (codes 48–57 lie between '/' and ':'), backspace, and Ctrl+A,
        ' Ctrl+C and Ctrl+V. A typed ':' is refused.
        If Not (e.KeyChar = "-"c Or (e.KeyChar > "/"c And e.KeyChar < ":"c) Or e.KeyChar = Convert.ToChar(8) Or (e.KeyChar = ChrW(1) Or e.KeyChar = ChrW(3) Or e.KeyChar = ChrW(22))) Then
            e.Handled = True

        End If
    End Sub

    Private Sub dtiYmd_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtiYmd.TextChanged
        Dim ymd = Date.Now.ToString("yyyyMMdd")
        ' yyyyMMdd strings compare in date order, so today and later dates enable saving and a
        ' past date disables both buttons.
        If Me.dtiYmd.Value.ToString("yyyyMMdd") >= ymd Then
            btnSave.Enabled = True
            btnChojinyk.Enabled = True
        Else
            btnSave.Enabled = False
            btnChojinyk.Enabled = False
        End If

    End Sub

    ''' <summary>
    '''  사유 재저장
    ''' </summary> 
    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click

        Dim mySql As String
        ' Re-saves only the reason text and RTF of the active booking found by date, doctor, chart
        ' and time. The time is built as in btnSave, e.g. "9:30" becomes "093000".
        Dim ymd As String = Me.dtiYmd.Value.ToString("yyyyMMdd")
        Dim jinchal As String = Strings.Left(Me.cmbJinchal.Text, 2)
        Dim Chart = Me.txtChart.Text
        Dim time As String = Format(Val(Replace(Me.cmbTime.Text, ":", "")), "0000") + "00"
        Dim sayu = SqlStr(Me.txtSayu.Text, 0)
        Dim rtf = SqlStr(Me.txtSayu.Rtf, 0)
        Dim updateauto As Integer

        mySql = String.Format(" SELECT yk_auto FROM yk 
                         WHERE yk_ykymd = '{0}' 
                         And yk_jinchal = '{1}' 
                         And yk_chart = '{2}' 
                         AND yk_yktime = '{3}'
                         And yk_dc <> '1' ", SqlText(ymd), SqlText(jinchal), SqlText(Chart), SqlText(time))

        Dim mRsa As DataTable = My_SELECT(myCon, mySql, WSREC.DBDir)
        ' Any nonzero row count counts as True. Only the first matching booking is updated, and
        ' nothing is shown when none is found.
        If mRsa.Rows.Count Then
            updateauto = mRsa.Rows(0)("yk_auto")
            mySql = String.Format(" UPDATE yk SET yk_sayu = '{0}', yk_rtf = '{1}' WHERE yk_auto = {2} ", sayu, rtf, updateauto)
            My_EXECUTE(myCon, mySql, WSREC.DBDir)
            Msg("예약 사유가 변경되었습니다.", MessageBoxButtons.OK, 1, "")
        End If

    End Sub

    ''' <summary>
    ''' 주치의 자동 선택 (차트번호가 변경되면)
    ''' </summary> 
    Private Sub txtChart_TextChanged(sender As Object, e As EventArgs) Handles txtChart.TextChanged
        ' Runs on every change of txtChart, typed or set in code. It selects the first doctor
        ' whose two-character code equals pDoctorSeek's result and otherwise leaves the selection
        ' as it was.
        Dim mc = pDoctorSeek(Trim(Me.txtChart.Text))
        For i = 0 To Me.cmbJinchal.Items.Count - 1
            If mc = Strings.Left(Me.cmbJinchal.Items(i), 2) Then
                Me.cmbJinchal.SelectedItem = Me.cmbJinchal.Items(i)
                Exit For
            End If
        Next

    End Sub

End Class
