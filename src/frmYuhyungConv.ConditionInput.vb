' Lets the user choose a patient and two sets of conditions (before and after), then checks them
' and runs a type conversion between them. injukSeek and injukLoad fill the shared _beforeRecord
' and _afterRecord from the wj and bh tables, and injukSetting shows them on the form. The
' dropdown handlers rebuild each combo from the database each time it opens, keyed on the date
' picker and optHanbang. On cmdChange, yuhyungConvStructureSetting reads the controls back into
' both records before yuhyungExchange calls yuhyungConvStart.
Imports MySql.Data.MySqlClient

Imports pelnodexCalculateStructure
Imports pelnodexCalculateStructure.calculateStructure
Imports pelnodexModCommon

Partial Public Class frmYuhyungConv
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Copies the loaded records into the controls. Each combo gets "code name" text, so later code
    ''' can take the code back out with Left(text, 2). Both date pickers are set to the before
    ''' record's Ymd, so the range starts as a single day.
    ''' </summary>
    Private Sub injukSetting()

        txtChart.Text = _beforeRecord.Chart
        txtSuname.Text = _beforeRecord.Suname

        '변환전
        If Trim(_beforeRecord.Weibgu) = "1" Then
            optIb_B.Checked = True
        End If
        cmbSaup_B.Text = _beforeRecord.Saup & " 사업자"
        cmbJinchal_B.Text = _beforeRecord.Jinchal & " " & jinchalMyungSeek(_beforeRecord.Jinchal, Format(Date.Now, "yyyyMMdd"), "")
        cmbYuhyung_B.Text = _beforeRecord.Yuhyung & " " & CodeMyungSeek("유형", _beforeRecord.Yuhyung, False, "", False)

        '변환후
        If Trim(_afterRecord.Weibgu) = "1" Then
            optIb_A.Checked = True
        End If
        cmbSaup_A.Text = _afterRecord.Saup & " 사업자"
        cmbJinchal_A.Text = _afterRecord.Jinchal & " " & jinchalMyungSeek(_afterRecord.Jinchal, Format(Date.Now, "yyyyMMdd"), "")
        cmbYuhyung_A.Text = _afterRecord.Yuhyung & " " & CodeMyungSeek("유형", _afterRecord.Yuhyung, False, "", False)

        ' Format with "0000-00-00" turns the eight-digit yyyyMMdd number into a dashed string,
        ' which is then assigned to the picker's Value.
        dtpSymd.Value = Format(myVal(_beforeRecord.Ymd), "0000-00-00")
        dtpEymd.Value = Format(myVal(_beforeRecord.Ymd), "0000-00-00")

    End Sub
    ''' <summary>
    ''' Rebuilds the list of both sader-combos on every open, so a change to optHanbang made after
    ''' the last open is picked up.
    ''' </summary>
    Private Sub cmbSaup_B_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles cmbSaup_B.DropDown, cmbSaup_A.DropDown
        Dim tHanbang = False

        tHanbang = False
        If optHanbang.Checked = True Then tHanbang = True
        Select Case sender.Name
            Case cmbSaup_B.Name
                saupComboSet(cmbSaup_B, tHanbang, False)
            Case cmbSaup_A.Name
                saupComboSet(cmbSaup_A, tHanbang, False)
        End Select

    End Sub
    ''' <summary>
    ''' The before combo passes beforeTrue, so it gets an extra "00" entry at the top. The after
    ''' combo gets only the doctor rows.
    ''' </summary>
    Private Sub cmbJinchal_B_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles cmbJinchal_B.DropDown, cmbJinchal_A.DropDown
        Dim tYmd = ""
        Dim tHanbang = False

        tYmd = Format(dtpSymd.Value, "yyyyMMdd")
        tHanbang = False
        If optHanbang.Checked = True Then tHanbang = True
        Select Case sender.Name
            Case cmbJinchal_B.Name
                jinchalComboSet(cmbJinchal_B, tYmd, tHanbang, True)
            Case cmbJinchal_A.Name
                jinchalComboSet(cmbJinchal_A, tYmd, tHanbang)
        End Select

    End Sub
    ''' <summary>
    ''' Clears and refills cmbObj with the doctors whose dates cover Ymd, while keeping the text the
    ''' user had typed or selected. Returns False when no row matches; the list is then left empty
    ''' and Enabled is not touched.
    ''' </summary>
    Private Function jinchalComboSet(ByVal cmbObj As Object, ByVal Ymd As String,
                            Optional ByVal tHanbang As Boolean = False,
                            Optional ByVal beforeTrue As Boolean = False) As Boolean
        Dim myDt As DataTable = Nothing
        Dim SQL As String

        With cmbObj
            Dim tmpCols As String = .Text

            .Items.Clear()

            .Text = tmpCols
            SQL = " SELECT doctor_code, doctor_myung FROM doctor "
            ' A doctor with an empty doctor_jungji counts from doctor_ymd onward. Otherwise Ymd
            ' must fall between doctor_ymd and doctor_jungji. These are string comparisons, which
            ' order yyyyMMdd values correctly.
            SQL = SQL + " WHERE (( doctor_jungji = '' AND doctor_ymd <= '" & Ymd & "' ) "
            SQL = SQL + " OR ( doctor_jungji <> '' AND doctor_ymd <= '" & Ymd & "' AND doctor_jungji >= '" & Ymd & "' )) "
            ' doctor_kwamok is compared as a string against '80', so optHanbang splits the doctors
            ' into codes at or above '80' and codes below it.
            If tHanbang = True Then
                SQL = SQL + " AND doctor_kwamok >= '80'  "
            Else
                SQL = SQL + " AND doctor_kwamok < '80'  "
            End If
            SQL = SQL + " ORDER BY doctor_code ASC, doctor_ymd DESC "
            myDt = My_SELECT(myCon, SQL, WSREC.DBDir)
            If myDt.Rows.Count = 0 Then
                myDt.Dispose()
                myDt = Nothing
                jinchalComboSet = False
                Exit Function
            End If

            If beforeTrue = True Then
                .items.add("00 전체")
            End If
            For Each rowX As DataRow In myDt.Rows
                .items.add(Trim("" & rowX.Item("doctor_code")) & " " & Trim("" & rowX.Item("doctor_myung")))
            Next

            myDt.Dispose()
            myDt = Nothing

            ' One item is not a real choice, so the combo is disabled. Example: the before combo
            ' with one doctor holds "00" plus that doctor (2 items) and stays enabled, while the
            ' after combo with the same doctor holds 1 item and is disabled.
            If .Items.Count < 2 Then
                .enabled = False
            Else
                .enabled = True
            End If
        End With
        jinchalComboSet = True
    End Function
    Private Sub cmdInjuk_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles cmdInjuk.Click

        injukSeek()

    End Sub
    ''' <summary>
    ''' InjukSearch hands back chartPtno, which is read afterwards. Its first 8 characters are the
    ''' chart and characters 9–10 are the Yuhyung. An empty result leaves the form unchanged.
    ''' </summary>
    Private Sub injukSeek(Optional seekGubun As String = "수진자명")
        Dim chartPtno As String = ""
        Dim Ymd As String

        DllReflection("pelnodexSeek.dll", "clsSeek").InjukSearch(WSREC, myCon, seekGubun, chartPtno)

        If Trim(chartPtno) <> "" Then
            Ymd = Format(dtpSymd.Value, "yyyyMMdd")
            If injukLoad(Microsoft.VisualBasic.Left(chartPtno, 8), Mid(chartPtno, 9, 2), Ymd) = True Then
                injukSetting()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Joins wj to bh on chart for the given chart and Yuhyung, with the newest bh_chymd first.
    ''' Only row 0 supplies Jinchal and Suname. Returns False without touching the records when
    ''' nothing matches.
    ''' </summary>
    Private Function injukLoad(ByVal Chart As String, ByVal Yuhyung As String, ByVal Ymd As String) As Boolean
        Dim myDt As DataTable = Nothing
        Dim SQL As String

        SQL = " SELECT * FROM wj, bh "
        SQL = SQL & " WHERE wj_chart = bh_chart  "
        ' Chart and Yuhyung are passed through MySqlHelper.EscapeString before being placed
        ' between quotes.
        SQL = SQL & " AND wj_chart = '" & MySqlHelper.EscapeString(Chart & "") & "' "
        SQL = SQL & " AND bh_yuhyung = '" & MySqlHelper.EscapeString(Yuhyung & "") & "' "
        SQL = SQL & " ORDER BY bh_chymd DESC "

        myDt = My_SELECT(myCon, SQL, WSREC.DBDir)

        If myDt.Rows.Count = 0 Then
            myDt.Dispose()
            myDt = Nothing
            injukLoad = False
            Exit Function

        End If

        With _beforeRecord
            .DataGubun = "1"
            If optChungData.Checked = True Then .DataGubun = "2"
            .Chart = Chart
            .Yuhyung = Yuhyung
            .Jinchal = Trim(myDt.Rows(0).Item("wj_jinchal") & "")
            .Suname = Trim(myDt.Rows(0).Item("wj_suname") & "")
            .Ymd = Ymd
            .Hanbang = False
            If optHanbang.Checked = True Then .Hanbang = True
        End With
        ' The after record starts as a copy of the before record. This includes Saup and Weibgu,
        ' which this function does not set, so they keep whatever _beforeRecord already held.
        With _afterRecord
            .Saup = _beforeRecord.Saup
            .Weibgu = _beforeRecord.Weibgu
            .Chart = _beforeRecord.Chart
            .Yuhyung = _beforeRecord.Yuhyung
            .Jinchal = _beforeRecord.Jinchal
            .Suname = _beforeRecord.Suname
        End With

        myDt.Dispose()
        myDt = Nothing
        Return True
    End Function
    ''' <summary>
    ''' Both type combos list the types recorded for the before record's chart. A chart must
    ''' therefore be loaded first; with an empty chart the query usually returns nothing.
    ''' </summary>
    Private Sub cmbYuhyung_B_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles cmbYuhyung_A.DropDown, cmbYuhyung_B.DropDown
        Dim tYmd = ""

        tYmd = Format(dtpSymd.Value, "yyyyMMdd")
        Select Case sender.Name
            Case cmbYuhyung_B.Name
                yuhyungComboSet(cmbYuhyung_B, _beforeRecord.Chart, tYmd)
            Case cmbYuhyung_A.Name
                yuhyungComboSet(cmbYuhyung_A, _beforeRecord.Chart, tYmd)
        End Select

    End Sub
    ''' <summary>
    ''' Lists each distinct bh_yuhyung for the chart up to Ymd, in ascending order, labelled with
    ''' its CodeMyungSeek name. As in jinchalComboSet, the typed text survives the Clear and an
    ''' empty result returns False.
    ''' </summary>
    Private Function yuhyungComboSet(ByVal cmbObj As Object, ByVal Chart As String, ByVal Ymd As String) As Boolean
        Dim myDt As DataTable = Nothing
        Dim SQL As String
        Dim yuhyung As String

        With cmbObj
            Dim tmpCols As String = .Text

            .Items.Clear()

            .Text = tmpCols
            SQL = " SELECT DISTINCT bh_yuhyung FROM bh "
            SQL = SQL & " WHERE bh_chart = '" & MySqlHelper.EscapeString(Chart & "") & "' "
            SQL = SQL & " AND bh_chymd <= '" & Ymd & "'  "
            SQL = SQL & " ORDER BY bh_yuhyung ASC "

            myDt = My_SELECT(myCon, SQL, WSREC.DBDir)
            If myDt.Rows.Count = 0 Then
                myDt.Dispose()
                myDt = Nothing
                yuhyungComboSet = False
                Exit Function
            End If

            For Each rowX As DataRow In myDt.Rows
                yuhyung = Trim("" & rowX.Item("bh_yuhyung"))
                .Items.Add(yuhyung & " " & CodeMyungSeek("유형", yuhyung, False, "", False))
            Next

            myDt.Dispose()
            myDt = Nothing

        End With

        yuhyungComboSet = True

    End Function
    Private Sub buttonEnabled(ByVal nEnabled As Boolean)

        cmdChange.Enabled = nEnabled
        cmdRefund.Enabled = nEnabled
        cmdRefundList.Enabled = nEnabled

    End Sub
    ''' <summary>
    ''' The buttons are disabled while the conversion runs and re-enabled afterwards, whatever the
    ''' result, so a second click cannot start an overlapping run.
    ''' </summary>
    Private Sub cmdChange_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles cmdChange.Click

        buttonEnabled(False)

        yuhyungExchange()

        buttonEnabled(True)

    End Sub
    ''' <summary>
    ''' Reads the controls into both records and checks them in order: chart, date order, before
    ''' Saup/Yuhyung/Jinchal, then the same for after, then that something differs. The first
    ''' failure shows a message and returns False. Fields assigned before that point stay changed.
    ''' </summary>
    Private Function yuhyungConvStructureSetting() As Boolean

        With _beforeRecord
            .Chart = Trim(txtChart.Text)
            If Trim(.Chart) = "" Then
                Msg("변환할 환자를 선택하세요.!!", MessageBoxButtons.OK, 1, "")
                Return False
            End If
            .Suname = Trim(txtSuname.Text)
            .Symd = Format(dtpSymd.Value, "yyyyMMdd")
            .Eymd = Format(dtpEymd.Value, "yyyyMMdd")
            ' The yyyyMMdd strings compare correctly as text, so an earlier end date is rejected.
            If Trim(.Symd) > Trim(.Eymd) Then
                Msg("시작일자가 종료일자보다 큽니다.!!", MessageBoxButtons.OK, 1, "")
                Return False
            End If
            .DataGubun = "1"
            If optChungData.Checked = True Then .DataGubun = "2"

            '변환전
            .Saup = Microsoft.VisualBasic.Left(cmbSaup_B.Text, 2)
            If myVal(.Saup) < 1 Or myVal(.Saup) > 4 Then
                Msg("변환전 사업자를 확인하세요.!!", MessageBoxButtons.OK, 1, "")
                Return False
            End If
            .Weibgu = "1"
            If optWe_B.Checked = True Then .Weibgu = "2"
            .Yuhyung = Microsoft.VisualBasic.Left(cmbYuhyung_B.Text, 2)
            If myVal(.Yuhyung) < 4 Or myVal(.Yuhyung) > 9 Then
                Msg("변환전 유형을 확인하세요.!!", MessageBoxButtons.OK, 1, "")
                Return False
            End If
            .Jinchal = Microsoft.VisualBasic.Left(cmbJinchal_B.Text, 2)
            If myVal(.Jinchal) < 1 Then
                Msg("변환전 진료실을 확인하세요.!!", MessageBoxButtons.OK, 1, "")
                Return False
            End If
            .Kwamok = JinchalKwamokSeek(.Jinchal, .Symd, .Saup, .docMeonheo, .docKind)

            .Hanbang = False
            If optHanbang.Checked = True Then .Hanbang = True

            ' The history table name and database name depend on Hanbang and Saup. The after
            ' record reuses ddTable and Hanbang, so both sides work on the same table.
            .ddTable = HistoryTableNameSeek(.Chart, .Hanbang)
            .dbName = WSREC.JinryoDir & .Saup
            If .Hanbang = True Then .dbName = WSREC.MisDir & .Saup

        End With
        '변환후
        With _afterRecord
            .Chart = _beforeRecord.Chart
            .Suname = _beforeRecord.Suname
            .Symd = _beforeRecord.Symd
            .Eymd = _beforeRecord.Eymd
            .DataGubun = _beforeRecord.DataGubun
            .Saup = Microsoft.VisualBasic.Left(cmbSaup_A.Text, 2)
            If myVal(.Saup) < 1 Or myVal(.Saup) > 4 Then
                Msg("변환후 사업자를 확인하세요.!!", MessageBoxButtons.OK, 1, "")
                Return False
            End If
            .Weibgu = "1"
            If optWe_A.Checked = True Then .Weibgu = "2"
            .Yuhyung = Microsoft.VisualBasic.Left(cmbYuhyung_A.Text, 2)
            If myVal(.Yuhyung) < 4 Or myVal(.Yuhyung) > 9 Then
                Msg("변환후 유형을 확인하세요.!!", MessageBoxButtons.OK, 1, "")
                Return False
            End If

            .Jinchal = Microsoft.VisualBasic.Left(cmbJinchal_A.Text, 2)
            If myVal(.Jinchal) < 1 Then
                Msg("변환후 진료실을 확인하세요.!!", MessageBoxButtons.OK, 1, "")
                Return False
            End If
            .Kwamok = JinchalKwamokSeek(.Jinchal, .Symd, .Saup, .docMeonheo, .docKind)
            .Hanbang = _beforeRecord.Hanbang
            .ddTable = _beforeRecord.ddTable
            .dbName = WSREC.JinryoDir & .Saup
            If .Hanbang = True Then .dbName = WSREC.MisDir & .Saup

        End With
        ' Rejects a conversion where Saup, Weibgu, Yuhyung and Jinchal all match. The dates and
        ' DataGubun are not part of this check.
        If (Trim(_beforeRecord.Saup) = Trim(_afterRecord.Saup) And Trim(_beforeRecord.Weibgu) = Trim(_afterRecord.Weibgu) And
            Trim(_beforeRecord.Yuhyung) = Trim(_afterRecord.Yuhyung) And Trim(_beforeRecord.Jinchal) = Trim(_afterRecord.Jinchal)) Then
            Msg("변환전 조건과 변환후 조건이 같습니다.!!", MessageBoxButtons.OK, 1, "")
            Return False
        End If

        ' Weibgu is always "1" or "2" at this point. The pairs (before, after) map to 1/1→0,
        ' 1/2→1, 2/1→2 and 2/2→3, and the same index is stored in both records.
        If Trim(_beforeRecord.Weibgu) = "1" Then
            If Trim(_afterRecord.Weibgu) = "1" Then
                _beforeRecord.convIndex = 0
            Else
                _beforeRecord.convIndex = 1
            End If
        Else
            If Trim(_afterRecord.Weibgu) = "1" Then
                _beforeRecord.convIndex = 2
            Else
                _beforeRecord.convIndex = 3
            End If
        End If
        _afterRecord.convIndex = _beforeRecord.convIndex

        Return True

    End Function
    ''' <summary>
    ''' Public entry point that returns whether the conversion succeeded. With nonMessage True the
    ''' dialog is skipped but lblInfor still shows the result.
    ''' </summary>
    Public Function yuhyungExchange(Optional ByVal nonMessage As Boolean = False) As Boolean
        Dim excuteTrue As Boolean = False

        If yuhyungConvStructureSetting() = False Then
            Return False
        End If
        ' A YuhyungConvException leaves excuteTrue False, so it is reported as an ordinary
        ' failure. Other exception types are not caught here.
        Try
            excuteTrue = yuhyungConvStart()

        Catch ex As YuhyungConvException
            ' Handle exceptions thrown by error checking code.
        End Try

        If excuteTrue = False Then
            lblInfor.Text = "유형변환이 실패하였습니다.!!"
            lblInfo.Text = ""
            If nonMessage = False Then Msg("유형변환이 실패하였습니다.!!", MessageBoxButtons.OK, 1, "")
        Else
            lblInfor.Text = "유형변환이 완료되었습니다.!!"
            lblInfo.Text = ""
            If nonMessage = False Then Msg("유형변환이 완료되었습니다.!!", MessageBoxButtons.OK, 1, "")
        End If

        Return excuteTrue
    End Function
    ''' <summary>
    ''' Calls TableCreate for _beforeRecord.ddTable, with "history" or "hhistory" chosen by Hanbang.
    ''' It then calls it for the fixed list of other tables with an empty first name. ddTable must
    ''' already be set by yuhyungConvStructureSetting.
    ''' </summary>
    Private Sub baseTableCheck()
        Dim lddTable = "history"


        If _beforeRecord.Hanbang = True Then lddTable = "hhistory"
        TableCreate(myCon, lddTable, WSREC.DBDir, _beforeRecord.ddTable)

        TableCreate(myCon, "", WSREC.DBDir, {"xr", "eqwait", "barlist", "blwait", "bloodout", "firstchart",
                                            "cash", "card", "chunalist", "trustlist",
                                            "trusttreatment", "trustdisease", "trustmemo"})

    End Sub

End Class
