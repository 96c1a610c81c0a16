' Opens the ward, admission, reservation, payment, code-conversion and related windows for callers
' that pass in a user record and some patient or date values. Most methods build one form, copy
' the caller's values onto it, run its setup call and show it either modelessly or as a modal
' dialog. Several first return early when FormActing reports true for the form's name, and some
' check the program permission through authReadFromID before building anything. Modal methods hand
' results back through ByRef parameters that are read only after the dialog closes. The exchange
' functions run frmYuhyungConv's conversion without ever showing the form.
Imports pelnodexModels
Imports pelnodexModels.MainModels
Imports pelnodexModels.MainModels.DataModels
Imports MySql.Data.MySqlClient
Imports pelnodexVarSetup.clsVarSetup
Imports pelnodexCalculateStructure.CalculateScripts
Imports pelnodexCalculateStructure.CalculateScripts.Parts
Imports pelnodexModCommon.modCommon
Imports welvaVik.modWonmu
Imports pelnodexRefInterface
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Rendering
Imports ConvenientLib

''' <summary>
''' Holds no fields; every method builds its own form instance, so one call shares no state with the
''' next.
''' </summary>
Public Class clsWonmu

    Public Sub balNumApp(tCon As MySqlConnection, wSurec As SuRec, wKSurec() As KwaSuRec, Optional usrR As userRecord = Nothing, Optional tappPath As String = "")
        ' The guard comes before the form is built, so a true result from FormActing creates no
        ' second FrmBalNumApp.
        If FormActing("FrmBalNumApp") Then
            Exit Sub
        End If
        Dim openF As New FrmBalNumApp With {
            .bnaUsrR = usrR,
            .StartPosition = FormStartPosition.CenterParent
        }
        openF.Show()
    End Sub

    Public Sub bsLoad(Dong As String, Sil As String, Bed As Integer, Optional ByVal Chk As Boolean = False, Optional ByRef bsCode As String = "", Optional ByVal tUsrR As userRecord = Nothing, Optional tappPath As String = "", Optional nYmd As String = "")
        If FormActing("FrmBsState") Then
            Exit Sub
        End If

        Dim openF As New FrmBsState

        openF.firstSetting(Chk, nYmd)
        openF.StartPosition = FormStartPosition.CenterParent
        openF.ShowDialog()

        ' RECODE is read only after ShowDialog returns, so bsCode carries whatever the state form
        ' left there on close. When FormActing returns early, bsCode keeps the caller's value.
        bsCode = modWonmu.RECODE
    End Sub


    ''' <summary>
    ''' 병실관리 클릭시 실행 프로그램
    ''' </summary>
    ''' <param name="tCon"></param>
    ''' <param name="wSurec"></param>
    ''' <param name="Dong"></param>
    ''' <param name="Sil"></param>
    ''' <param name="Bed"></param>
    ''' <param name="bsCode"></param>
    ''' <param name="usrR"></param>
    ''' <param name="tappPath"></param>
    Public Sub BsStateLoad(tCon As MySqlConnection, wSurec As SuRec, Dong As String, Sil As String, Bed As Integer, Optional ByVal Chk As Boolean = False, Optional ByRef bsCode As String = "", Optional ByVal usrR As userRecord = Nothing, Optional tappPath As String = "", Optional nYmd As String = "", Optional JupsusilOpen As Boolean = False)
        If FormActing("FrmBsState") Then
            Exit Sub
        End If

        Dim openF As New FrmBsState
        ' JupsusilOpen is assigned before firstSetting, so the setup call runs with the flag
        ' already in place.
        openF.JupsusilOpen = JupsusilOpen
        openF.firstSetting(Chk, nYmd)
        openF.StartPosition = FormStartPosition.CenterParent
        openF.ShowDialog()

        ' Same hand-back as bsLoad: the code comes from modWonmu.RECODE after the modal form
        ' closes.
        bsCode = modWonmu.RECODE

    End Sub

    Public Sub ByungInjukLoad(tCon As MySqlConnection, wSurec As SuRec, Dong As String, Sil As String, Bed As Integer, Optional ByRef bsCode As String = "", Optional ByVal usrR As userRecord = Nothing, Optional tappPath As String = "", Optional nYmd As String = "")

        If FormActing("FrmBsIbPats") Then Exit Sub

        Dim openF As New FrmBsIbPats

        ' The ward, room, bed and date are loaded into the list before ShowDialog, so the dialog
        ' opens already filled.
        openF.IbByungsilList(Dong, Sil, Bed, nYmd)

        openF.StartPosition = FormStartPosition.CenterParent
        openF.ShowDialog()

        bsCode = modWonmu.RECODE
    End Sub

    Public Sub Byungsil(tCon As MySqlConnection, wSurec As SuRec, Optional tusrR As userRecord = Nothing, Optional tappPath As String = "")
        Dim tPro As String = "병실현황판"
        ' The permission check runs before the duplicate-window check, so a user without rights is
        ' turned away even when the board is already open.
        If Not authReadFromID(tusrR, tPro, True) Then Exit Sub '병실현황판 권한 체크

        If FormActing("FrmByungsil") Then Exit Sub
        Dim openF As New FrmByungsil
        openF.CurrentUser = tusrR
        ' When FirstSetting fails the form is disposed without ever being shown.
        If openF.FirstSetting(tPro) = False Then
            openF.Dispose()
            Exit Sub
        Else
            openF.Show()
            ' Clearing the local does not close the shown form; it only drops this method's
            ' reference to it.
            openF = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Returns True when authnew has at least one row for this program name and user in which any
    ''' of the five flag columns equals '1'. Nothing for either argument becomes an empty string
    ''' before escaping, and the query runs on myCon with WSREC.DBDir rather than on a passed
    ''' connection.
    ''' </summary>
    Private Function AuthBool(ProMyung As String, ID As String) As Boolean

        Return My_SELECT(myCon,
            String.Format(" SELECT 1 FROM authnew 
            WHERE auth_promyung = '{0}' 
            AND auth_user = '{1}' AND (auth_auth = '1' OR auth_select = '1'  OR  auth_delete = '1' OR auth_insert = '1' OR auth_update = '1') ", MySqlHelper.EscapeString(If(ProMyung, "")), MySqlHelper.EscapeString(If(ID, ""))), WSREC.DBDir).Rows.Count <> 0

    End Function

    ''' <summary>
    ''' Returns Nothing when the permission gate rejects the user; otherwise returns the
    ''' AdmissionForm. In modal mode that return happens only after the dialog has closed.
    ''' </summary>
    Public Function ItLoad(tCon As MySqlConnection, wSurec As SuRec, wKwaSrec() As KwaSuRec, Chart As String, Optional usrR As userRecord = Nothing, Optional Ibymd As String = "", Optional tappPath As String = "", Optional tWxmlstr As String = "", Optional tKxmlStr As String = "", Optional vModal As Boolean = False, Optional ibwonJupsu As Boolean = False) As AdmissionForm
        ItLoad = Nothing

        Dim tPro As String = "입퇴원등록"

        Dim openF As New AdmissionForm

        Dim tFlag As Boolean = authReadFromID(usrR, tPro, True)

        ' The result of authReadFromID only matters when the program-permission switch in
        ' BaseListR is on; with the switch off, any user reaches the form.
        If BaseListR.공통항목.프로그램권한체크 = True Then
            If tFlag = False Then
                Msg("해당 아이디는 " & tPro & "에 대한 권한이 없습니다.", MessageBoxButtons.OK, 1, "")
                Exit Function
            End If
        End If

        With openF
            .txtChart.Text = Chart
            .sIbYmd = Ibymd


            .CurrentUser = usrR

            ' Modal path: the chart is loaded before ShowDialog and ibwonJupsu is passed through.
            ' A blank chart, or Nothing, which Trim turns into "", skips the load.
            If vModal = True Then
                If Trim(Chart) <> "" Then
                    .ibwonLoad(Chart, Ibymd, ibwonJupsu)

                End If
                .StartPosition = FormStartPosition.Manual
                .SetDesktopLocation(0, 0)
                .ShowDialog()
            Else
                ' Modeless path: the form is shown first and then loaded, always with False in
                ' place of ibwonJupsu, and is afterwards moved to the top-left corner.
                .Show()
                If Trim(Chart) <> "" Then
                    .ibwonLoad(Chart, Ibymd, False)

                End If
                .StartPosition = FormStartPosition.Manual
                .SetDesktopLocation(0, 0)
            End If

        End With

        Return openF
    End Function

    Public Sub ItTeList(tCon As MySqlConnection, wSurec As SuRec, Optional usrR As userRecord = Nothing, Optional tappPath As String = "")
        If FormActing("FrmItTeList") Then Exit Sub
        Dim openF As New FrmItTeList With {
            ._userRecord = usrR,
            .StartPosition = FormStartPosition.Manual
        }
        openF.SetDesktopLocation(0, 0)
        openF.Show()
    End Sub

    ''' <summary>
    ''' This is the inpatient variant of FrmRenraTia. Tabs 1 and 2 are shown, and tabs 3 to 5 are
    ''' left as the form sets them. With no FormActing call, each call opens a new window.
    ''' </summary>
    Public Sub RenraTia(tCon As MySqlConnection, wSurec As SuRec, Optional usrR As userRecord = Nothing, Optional tappPath As String = "")
        Dim openF As New FrmRenraTia
        With openF
            .Text = "재원환자명부"
            .LabelX11.Text = "재원환자수 : "
            .DischargedCheck.Checked = False
            .chkBlack.Visible = True
            .AdmissionDateCheck.Visible = True
            .chkEr.Visible = True
            .chkJabo.Visible = True
            .chkNotDuplicate.Visible = True
            .TabList.Tabs(1).Visible = True
            .TabList.Tabs(2).Visible = True
            .ResidentUser = usrR
        End With
        openF.SetDesktopLocation(0, 0)
        openF.Show()

    End Sub


    Public Sub JinapLoad(tCon As MySqlConnection, wSurec As SuRec, wKSurec() As KwaSuRec, Optional tusrR As userRecord = Nothing, Optional rCode As String = "")
        Dim rChart As String = "", rSuname As String = ""
        Dim openF As New frmPayList

        openF.jusrR = tusrR
        ' A non-empty rCode supplies the chart number as its first eight characters; Left returns
        ' the whole string when it is shorter, so "1234" stays "1234".
        If rCode <> "" Then
            openF.txtChart.Text = Microsoft.VisualBasic.Left(rCode, 8)
            openF.WjSuname(Microsoft.VisualBasic.Left(rCode, 8), rChart, rSuname)
            openF.Show()
            If rCode = "" Then
                openF.FormClear()
            End If
        Else
            openF.Show()
        End If
        openF = Nothing
    End Sub

    Public Sub PaySubmitLoad(tCon As MySqlConnection, wSurec As SuRec, wKSurec() As KwaSuRec, Optional usrR As userRecord = Nothing, Optional tappPath As String = "")
        Dim openF As New frmPaySubmit
        openF.pusrR = usrR

        openF.Show()

    End Sub

    Public Sub NameBandSend(Chart As String, Optional ByRef esGrade As String = "", Optional ByRef patStatus As String = "")
        ' The guard comes before esGrade and patStatus are cleared, so an early return leaves the
        ' caller's values untouched.
        If FormActing("FrmPatStatus") Then Exit Sub
        ' Both outputs are reset first, so a cancelled dialog hands back empty strings and not
        ' stale values.
        esGrade = ""
        patStatus = ""
        Dim openF As New FrmPatStatus
        openF.Chart = Chart
        openF.esGrade = ""
        openF.patStatus = ""
        openF.okClicked = False

        openF.FirstSetting()

        openF.StartPosition = FormStartPosition.CenterParent
        openF.ShowDialog()

        ' Values are copied back only when the form recorded an OK click.
        If openF.okClicked = True Then
            esGrade = openF.esGrade
            patStatus = openF.patStatus
        End If

        openF = Nothing

    End Sub

    ''' <summary>
    ''' This shares FrmRenraTia with RenraTia as the discharged list: DischargedCheck is set, and
    ''' the admission-only filters and tabs 1 to 5 are hidden. TabList needs at least six tabs or
    ''' Tabs(5) throws.
    ''' </summary>
    Public Sub TeMyung(tCon As MySqlConnection, wSurec As SuRec, Optional usrR As userRecord = Nothing, Optional tappPath As String = "")
        Dim openF As New FrmRenraTia
        With openF

            .Text = "퇴원환자명부"

            .LabelX11.Text = "퇴원환자수 : "
            .DischargedCheck.Checked = True
            .chkBlack.Visible = False
            .AdmissionDateCheck.Visible = False
            .chkEr.Visible = False
            .chkJabo.Visible = False
            .chkNotDuplicate.Visible = False
            .TabList.Tabs(1).Visible = False
            .TabList.Tabs(2).Visible = False
            .TabList.Tabs(3).Visible = False
            .TabList.Tabs(4).Visible = False
            .TabList.Tabs(5).Visible = False
            .DischargeUser = usrR

        End With

        openF.StartPosition = FormStartPosition.CenterParent
        openF.SetDesktopLocation(0, 0)
        openF.Show()
    End Sub

    Public Sub SnApp(tCon As MySqlConnection, wSurec As SuRec, Optional usrR As userRecord = Nothing, Optional tappPath As String = "")
        If FormActing("FrmSn") Then Exit Sub
        ComNameSeek()
        Dim openF As New PaymentForm With {
            ._currentUser = usrR,
            .StartPosition = FormStartPosition.CenterParent
        }
        openF.SetDesktopLocation(0, 0)
        openF.Show()
    End Sub

    ''' <summary>
    ''' Builds a YkRecord from the arguments, optionally lets the form look up the existing
    ''' reservation, and shows the insert form as a modal dialog. The changed-reservation value
    ''' comes back through chgYK.
    ''' </summary>
    Public Sub YeyakInsert(tSrec As SuRec, tKSrec() As KwaSuRec, tCon As MySqlConnection, Chart As String, tYuhyung As String, Ymd As String, Suname As String, Jumin As String, Jinchal As String, Optional Gubun As String = "", Optional ByVal Time As String = "", Optional tUser As userRecord = Nothing, Optional Weibgu As String = "", Optional JobGubun As String = "", Optional tappPath As String = "", Optional ykchgGoodoc As String = "", Optional ByRef chgYK As String = "", Optional GoodocYk As Boolean = False, Optional SayuText As String = "", Optional sayuRtf As String = "", Optional YkListOpen As Boolean = False, Optional chkykBool As Boolean = False, Optional reReserve As Boolean = False)
        Dim openF As New frmYeyakInsert
        Dim YR As YkRecord
        YR = New YkRecord

        With openF '2020.05.13 예약 변경 시 환자의 정보를 받아온다
            YR = New YkRecord
            YR.Chart = Chart
            YR.Gubun = Gubun
            ' The subcode lookup runs only for a non-blank Gubun; a blank one stores an empty
            ' subcode.
            YR.GubunSubcode = IIf(Trim(Gubun) = "", "", YkCaptuerSeek(YR.Gubun))
            YR.Yuhyung = tYuhyung
            YR.ReserveYmd = Ymd
            YR.ykTime = Time
            YR.Suname = Suname
            YR.Jumin = Jumin
            YR.Jinchal = Jinchal
            YR.SayuCode = Gubun
            YR.Weibgu = Weibgu
            YR.Sayu = SayuText
            YR.RtfNote = sayuRtf
            YR.reReserve = reReserve

            .ykUsrR = tUser
            .Job = JobGubun

            ' The existing reservation is looked up only when the reception setting is "1" and a
            ' chart is given.
            If BaseListR.접수실.예약구분 = "1" Then
                If Trim(YR.Chart) <> "" Then
                    .YeyakSeek(YR)
                End If
            End If
            .chkYKID = ykchgGoodoc
            .GoodocYk = GoodocYk
            ' A non-empty Time is written again after YeyakSeek, so the caller's time wins over
            ' anything set during the lookup before YkBaseSet receives the record.
            If Time <> "" Then
                YR.ykTime = Time
            End If


            '2023.07.05 예약 시간 체크 후 예약일자와 시간이 현재시간과 같거나 이후 일 때만 예약 변경 가능.
            Dim now As String = DateTime.Now.ToString("yyyyMMddHHmm")
            ' The two strings are compared character by character as text. For example, ReserveYmd
            ' "20240301" plus ykTime "0930" gives "202403010930"; with now at "202403010915" it
            ' sorts after, so Save stays enabled. The comparison only tracks time order when the
            ' date has eight digits and the time four. When YkListOpen is False, btnSave keeps
            ' whatever state the form gave it.
            If YkListOpen = True Then
                If YR.ReserveYmd + YR.ykTime >= now Then
                    openF.btnSave.Enabled = True
                Else
                    openF.btnSave.Enabled = False
                End If
            End If

            .YkBaseSet(YR)
            If chkykBool Then .ykchgBool = True
            .StartPosition = FormStartPosition.CenterParent
            .ShowDialog()

            ' The main window reloads its reservations only when the form set _isClose.
            If openF._isClose Then
                Ref.ChsMain.CallLoadReservation()
            End If

            ' chgYK is read after ShowDialog returns, so it holds the form's final value.
            chgYK = .chgYk
        End With

    End Sub

    ''' <summary>
    ''' 초진환자 예약
    ''' </summary>
    ''' <param name="tSrec"></param>
    ''' <param name="tKSrec"></param>
    ''' <param name="tCon"></param>
    ''' <param name="Ymd"></param>
    ''' <param name="ykTime"></param>
    ''' <param name="Jinchal"></param>
    ''' <param name="ykName"></param>
    ''' <param name="hp"></param>
    ''' <param name="Job"></param>
    ''' <param name="ykSayu"></param>
    ''' <param name="ykChg"></param>
    Public Sub YeyakInsertChoJin(tSrec As SuRec, tKSrec() As KwaSuRec, tCon As MySqlConnection, Ymd As String, Optional ykTime As String = "", Optional Jinchal As String = "", Optional ykName As String = "", Optional hp As String = "", Optional Job As String = "", Optional ykSayu As String = "", Optional ykChg As Boolean = False)
        Dim openF As New frmYeyakInsertChojin

        openF.Job = Job
        openF.ymd = Ymd
        openF.ykName = ykName
        openF.hp = hp
        openF.ykTime = ykTime
        openF.Jinchal = Jinchal
        openF.SayuTxt = ykSayu

        If ykChg = True Then
            ' YkBaseSet is called only after every field above has been assigned, and only when
            ' ykChg is True.
            openF.YkBaseSet()
        End If

        openF.StartPosition = FormStartPosition.CenterParent
        openF.BringToFront()
        openF.TopMost = True
        openF.ShowDialog()

        openF = Nothing
    End Sub

    Public Sub ReverselistLoad(Optional ShowBunryu As Boolean = True, Optional Ymd As String = "", Optional lbCode As String = "", Optional lbmyung As String = "", Optional sTime As String = "", Optional eTime As String = "", Optional EndoYk As Boolean = True)
        Dim openF As New FrmReserveList

        'ReserveController : 출력 컨트롤러
        ' A blank time takes the reservation hours set for the clinic.
        Dim allStart, allEnd As Date
        ' AllTimeSeek runs if either bound is blank, and each blank bound then takes its own
        ' default. For example, sTime "09:00" with a blank eTime keeps 09:00 from CDate and takes
        ' allEnd for the end. A non-blank value that CDate cannot parse throws an
        ' InvalidCastException.
        If Trim(sTime) = "" Or Trim(eTime) = "" Then AllTimeSeek(allStart, allEnd)
        openF.ReserveController.SetVariables(New YkRecord, New userRecord, Ymd, lbCode, "", lbmyung, ShowBunryu, "", If(Trim(sTime) = "", allStart, CDate(sTime)), If(Trim(eTime) = "", allEnd, CDate(eTime)), EndoYk)
        openF.ReserveController.ListLoad(lbCode)
        openF.StartPosition = FormStartPosition.CenterParent
        openF.ShowDialog()

    End Sub

    Public Sub ReserveLoad(wSurec As SuRec, wkSurec() As KwaSuRec, tCon As MySqlConnection, Optional tUsrR As userRecord = Nothing, Optional tChart As String = "", Optional tSuname As String = "", Optional tYuhyung As String = "", Optional tJumin As String = "", Optional tJinchal As String = "", Optional tYmd As String = "", Optional pJINRYO As String = "", Optional tappPath As String = "", Optional tLoadingHwnd As Integer = 0)

        Dim openF As New frmReserveJinchal

        ' The search matches by Form.Name, so an open frmReserveJinchal is restored from minimized or
        ' maximized to Normal and raised instead of a second one being shown.
        For Each frm As Form In Application.OpenForms
            If frm.Name = "frmReserveJinchal" Then
                frm.WindowState = FormWindowState.Normal
                ' Setting TopMost to True and then back to False raises the window above others
                ' without leaving it pinned on top.
                frm.TopMost = True
                frm.TopMost = False
                Exit Sub
            End If
        Next

        openF.LoadingHwnd = tLoadingHwnd
        openF.ykUsrR = tUsrR
        openF.pJinchal = pJINRYO

        With openF
            .ykRR.Chart = tChart
            .ykRR.Yuhyung = tYuhyung
            .ykRR.ReserveYmd = tYmd
            .ykRR.Suname = tSuname
            .ykRR.Jumin = tJumin
            .ykRR.Jinchal = tJinchal
        End With
        openF.StartPosition = FormStartPosition.CenterParent
        openF.Show()

    End Sub


    Public Function yuhyungConvLoad(Optional tUsrR As userRecord = Nothing, Optional dataGubun As String = "", Optional Saup As String = "", Optional Weibgu As String = "", Optional Chart As String = "", Optional Yuhyung As String = "", Optional Jinchal As String = "", Optional Suname As String = "", Optional Ymd As String = "", Optional tHanbang As Boolean = False) As Boolean
        Dim tPro As String = "유형변환"
        ' The only False result is a failed permission check; every later path returns True,
        ' whether or not the dialog was shown.
        If Not authReadFromID(tUsrR, tPro, True) Then
            Return False
        End If

        ' Any value other than "2", including blank, becomes "1", so only those two values reach
        ' firstSetting.
        If Trim(dataGubun) <> "2" Then
            dataGubun = "1"
        End If
        Dim openF As New frmYuhyungConv

        openF.yusrR = tUsrR

        ' The four trailing empty strings leave the original-value slots that the exchange
        ' functions fill unset, so this call only opens the dialog.
        If openF.firstSetting(dataGubun, Saup, Weibgu, Chart, Yuhyung, Jinchal, Suname, Ymd, tHanbang, "", "", "", "") Then
            openF.ShowDialog()
        End If
        openF = Nothing
        Return True
    End Function

    Public Function jinchalExchange(Optional oSaup As String = "", Optional oJinchal As String = "", Optional Saup As String = "", Optional Weibgu As String = "", Optional Chart As String = "", Optional Yuhyung As String = "", Optional Jinchal As String = "", Optional Suname As String = "", Optional Symd As String = "", Optional Eymd As String = "", Optional tHanbang As Boolean = False, Optional tUsrR As userRecord = Nothing) As Boolean
        ComNameSeek()
        Dim dataGubun As String = "1"
        Dim result As Boolean = False
        Dim openF As New frmYuhyungConv

        openF.yusrR = tUsrR
        ' Runs the conversion without a dialog. The result is False when setup fails, or otherwise
        ' whatever yuhyungExchange returns. oSaup, oJinchal and Eymd fill the original-value
        ' slots.
        result = openF.firstSetting(dataGubun, Saup, Weibgu, Chart, Yuhyung, Jinchal, Suname, Symd, tHanbang, oSaup, oJinchal, Eymd, "")
        If result Then
            result = openF.yuhyungExchange(True)
        End If
        openF = Nothing
        Return result
    End Function

    Public Function ibwonExchange(Optional oWeibgu As String = "", Optional Saup As String = "", Optional Weibgu As String = "", Optional Chart As String = "", Optional Yuhyung As String = "", Optional Jinchal As String = "", Optional Suname As String = "", Optional Ymd As String = "", Optional tHanbang As Boolean = False, Optional tUsrR As userRecord = Nothing) As Boolean
        ComNameSeek()
        Dim dataGubun As String = "1"
        Dim result As Boolean = False
        Dim openF As New frmYuhyungConv
        openF.yusrR = tUsrR
        ' Unlike jinchalExchange, the original business and doctor slots receive the new Saup and
        ' Jinchal, the end date receives Ymd, and only oWeibgu differs from the new values.
        result = openF.firstSetting(dataGubun, Saup, Weibgu, Chart, Yuhyung, Jinchal, Suname, Ymd, tHanbang, Saup, Jinchal, Ymd, oWeibgu)
        If result Then
            result = openF.yuhyungExchange(True)
        End If
        openF = Nothing
        Return result
    End Function

    Public Function codeConvLoad(Optional tUsrR As userRecord = Nothing, Optional dataGubun As String = "1", Optional Weibgu As String = "1", Optional tHanbang As Boolean = False) As Boolean
        ' Both codes are normalised the same way: anything but "2" becomes "1". The function
        ' returns True even when firstSetting fails and no form is shown.
        If Trim(dataGubun) <> "2" Then
            dataGubun = "1"
        End If
        If Trim(Weibgu) <> "2" Then
            Weibgu = "1"
        End If
        Dim openF As New frmCodeConv

        openF.cusrR = tUsrR
        If openF.firstSetting(dataGubun, Weibgu, tHanbang) Then
            openF.Show()
        End If
        openF = Nothing
        Return True
    End Function

    Public Sub YkSearch(tCon As MySqlConnection, Wsurec As SuRec, wKSurec() As KwaSuRec, tUsrR As userRecord, Ymd As String, Jinchal As String, bPath As String)
        Dim openF As New frmReserveJinchal

        openF.ykUsrR = tUsrR
        AllTimeSeek(openF.sTime, openF.eTime)
        openF.pnlJogun.Visible = True
        openF.btnSearch.Visible = True
        ' A blank date defaults to today as yyyyMMdd, and the same day sets both the start and end
        ' pickers.
        If Trim(Ymd) = "" Then
            Ymd = Format(Now, "yyyyMMdd")
        End If

        openF.JinYmd = Ymd
        openF.dtpSymd.Value = CDate(Dtrim(Ymd))
        openF.dtpEymd.Value = CDate(Dtrim(Ymd))
        ' A blank or Nothing Jinchal is stored as "", so pJinchal is never Nothing.
        If Trim(Jinchal) <> "" Then
            openF.pJinchal = Jinchal
        Else
            openF.pJinchal = ""
        End If

        openF.Show()
        openF = Nothing
    End Sub

    Public Sub ChungItShow(ByVal tUsrR As userRecord)
        Dim openF As New frmChungit
        openF.CurrentUser = tUsrR
        openF.Show()
    End Sub


    Public Sub LimitList(Chart As String, Ibymd As String, Startymd As String, Endymd As String, Suname As String)
        If FormActing("frmLimitList") Then Exit Sub
        Dim openF As New frmLimitList
        ' The list is shown only when LimitLoad succeeds; otherwise the form is never displayed.
        If openF.LimitLoad(Chart, Ibymd, Startymd, Endymd, Suname) Then
            openF.Show()
        End If
        openF = Nothing
    End Sub


    Public Sub PatientGroup(tUsrR As userRecord, Optional gbGubun As String = "", Optional gbGubunName As String = "")
        If FormActing("frmPatientGroup", True) Then Exit Sub

        Dim openF As New frmPatientGroup
        openF.pUsrR = tUsrR
        openF.gbGubun = gbGubun
        openF.gbGubunName = gbGubunName
        openF.firstSetting()
        openF.Show()
    End Sub

    Public Sub BshHistory(ByVal tUsrR As userRecord, BsDisp As Boolean, Optional dispKind As Integer = 0)
        If FormActing("frmBsHistory", True) Then Exit Sub
        ' CType does not check that the integer names a defined DispKind member, so any integer
        ' passes through to the constructor as is.
        Dim kind As frmBsHistory.DispKind = CType(dispKind, frmBsHistory.DispKind)

        Dim openF As New frmBsHistory(kind) With {
            .StartPosition = FormStartPosition.Manual
        }
        openF.SetDesktopLocation(0, 0)

        openF.bsNameUse = BsDisp

        openF.Show()

    End Sub

    Public Sub JagukSeek()
        If FormActing("frmJagukSeek", True) Then Exit Sub

        Dim openF As New frmJagukSeek With {
            .StartPosition = FormStartPosition.Manual
        }
        openF.SetDesktopLocation(0, 0)
        openF.Show()
    End Sub

    Public Sub BsOpRate()
        Dim openF As New frmBsRmain
        openF.firstsetting()
        openF.Show()
    End Sub

    Public Sub mycolor()
        'fresh color defination

        Dim colorCustom As New Rendering.Office2007ButtonItemColorTable
        ' Defines one button colour scheme, named MyColors1, with Default, MouseOver and Pressed
        ' states.
        colorCustom.Name = "MyColors1"
        colorCustom.Default = New Rendering.Office2007ButtonItemStateColorTable
        ' Start and End are equal in every gradient, so each state paints a single solid colour.
        colorCustom.Default.TopBackground.Start = Color.FromArgb(228, 241, 253)
        colorCustom.Default.TopBackground.End = Color.FromArgb(228, 241, 253)
        colorCustom.Default.BottomBackground.Start = Color.FromArgb(228, 241, 253)
        colorCustom.Default.BottomBackground.End = Color.FromArgb(228, 241, 253)
        colorCustom.Default.Text = Color.DarkBlue
        colorCustom.MouseOver = New Rendering.Office2007ButtonItemStateColorTable
        colorCustom.MouseOver.TopBackground.Start = Color.FromArgb(84, 156, 216)
        colorCustom.MouseOver.TopBackground.End = Color.FromArgb(84, 156, 216)
        colorCustom.MouseOver.BottomBackground.Start = Color.FromArgb(84, 156, 216)
        colorCustom.MouseOver.BottomBackground.End = Color.FromArgb(84, 156, 216)
        colorCustom.MouseOver.BottomBackgroundHighlight.Start = Color.FromArgb(84, 156, 216)
        colorCustom.MouseOver.BottomBackgroundHighlight.End = Color.FromArgb(84, 156, 216)
        colorCustom.MouseOver.Text = Color.White
        colorCustom.Pressed = New Rendering.Office2007ButtonItemStateColorTable
        colorCustom.Pressed.TopBackground.Start = Color.FromArgb(145, 173, 197)
        colorCustom.Pressed.TopBackground.End = Color.FromArgb(145, 173, 197)
        colorCustom.Pressed.BottomBackground.Start = Color.FromArgb(145, 173, 197)
        colorCustom.Pressed.BottomBackground.End = Color.FromArgb(145, 173, 197)
        colorCustom.Pressed.BottomBackgroundHighlight.Start = Color.FromArgb(145, 173, 197)
        colorCustom.Pressed.BottomBackgroundHighlight.End = Color.FromArgb(145, 173, 197)
        colorCustom.Pressed.Text = Color.White
        'add the new color scheme to the renderer color tables
        If TypeOf Rendering.GlobalManager.Renderer Is Rendering.Office2007Renderer Then
            Dim renderer As Rendering.Office2007Renderer = CType(Rendering.GlobalManager.Renderer, Rendering.Office2007Renderer)
            ' The scheme is added only when the global renderer is an Office2007Renderer and its
            ' table holds exactly 8 entries. After the first add the count is 9, so repeat calls
            ' do not add duplicates.
            If renderer.ColorTable.ButtonItemColors.Count = 8 Then renderer.ColorTable.ButtonItemColors.Add(colorCustom)
        End If
    End Sub

    Public Sub ShowJdWaitList(mUsrR As userRecord)
        Dim view As New frmJdWaitlist()
        ' The controller is built with the view before Show, so anything it sets up on the view is
        ' in place when the form first appears.
        Dim jdController As New JdWaitController(view, mUsrR)
        view.Show()
    End Sub

    Public Sub chartExchange(tUsrR As userRecord, Optional sChart As String = "", Optional sSaup As String = "")
        Dim openF As New frmChartExchange

        openF.musrR = tUsrR
        ' The dialog opens only when firstSetting returns True for the given chart and business
        ' code.
        If openF.firstSetting(sChart, sSaup) Then
            openF.ShowDialog()
        End If
        openF = Nothing

    End Sub
End Class

''' <summary>
''' Exception type for the type-conversion code; both constructors only pass through to Exception,
''' the second with a message.
''' </summary>
Public Class YuhyungConvException
    Inherits Exception
#Region "Constructors"
    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(message As String)
        MyBase.New(message)
    End Sub
#End Region
End Class
