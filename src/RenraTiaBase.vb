''' <summary>
''' Holds the search window, filter values and display flags shared by subclass queries, plus lookup
''' helpers created on first use. The constructor copies the filters and reads the form's
''' checkboxes; subclasses read the protected fields and use FindBsh and FindDoctor when building
''' and filtering results. GetSKData resolves a stay's main sk code and name through ItRead and
''' JsRead, which a subclass may already have loaded.
''' </summary>
Public MustInherit Class RenraTiaBase

    Private ReadOnly frmMain As FrmRenraTia
    ''' <summary>
    ''' symd..eymd and stime..etime bound the search window; ItQueryClass compares them with row
    ''' values as strings.
    ''' </summary>
    Protected symd As String
    Protected stime As String
    Protected eymd As String
    Protected etime As String
    ''' <summary>
    ''' In ItQueryClass, "00" in s_saup, s_yuhyung or s_jinchal, and an empty s_gongsang, s_bohun or
    ''' s_sex, means no filter.
    ''' </summary>
    Protected s_saup As String
    Protected s_yuhyung As String
    Protected s_jinchal As String
    Protected s_gongsang As String
    Protected s_bohun As String
    Protected s_sex As String
    Protected wardList As List(Of String)
    ''' <summary>
    ''' Public so callers can change them after construction; resultDisp is the only flag the
    ''' constructor leaves False.
    ''' </summary>
    Public blackDisp As Boolean
    Public jusoDisp As Boolean
    Public ibYuhyungDisp As Boolean
    Public skDisp As Boolean
    Public juminDisp As Boolean
    Public sameDayIbwonDIsp As Boolean
    Public erDisp As Boolean
    Public jaboDisp As Boolean
    Public resultDisp As Boolean
    Public yuhyungChange As Boolean

    Public Sub GetSKData(ByRef skCode As String, ByRef skMyung As String, ByVal saup As String, ByVal chart As String,
            ByVal yuhyung As String, ByVal eymd As String, ByVal teymd As String)

        Dim jsFindYmd As pelnodexModCommon.IchData.ItRead.YmdStruct
        ' The period comes from the discharge date when teymd is given, otherwise from eymd.
        If teymd <> "" Then
            jsFindYmd = ItRead.GetYmdFromTable(chart, teymd)
        Else
            jsFindYmd = ItRead.GetYmd(chart, eymd)
        End If

        ' saup must be numeric, since it indexes WKSREC to read kSetup11.
        JsRead.SetVariables(saup, "1", pelnodexModCommon.modCommon.WKSREC(CInt(saup)).kSetup11 = "Y")
        Dim jsRc As pelnodexCalculateStructure.clsCalculateStructure.jsRecord = JsRead.GetMainSkRecord(chart, yuhyung, jsFindYmd.startYmd, jsFindYmd.endYmd)
        skCode = jsRc.skCode
        skMyung = jsRc.Etc4
        ' The name comes from the record's Etc4, falling back to skMyungSeek at the record's date
        ' only when a code exists without a name.
        If skCode <> "" AndAlso skMyung = "" Then
            skMyung = skMyungSeek(skCode, jsRc.Ymd, "")
        End If

    End Sub

    ''' <summary>
    ''' Each helper below is created on first access and reused for the life of the instance, so
    ''' data loaded into one, for example by SetSkToList, stays available to later calls such as
    ''' GetSKData.
    ''' </summary>
    Private _findIch As pelnodexModCommon.IchData.Find

    Public ReadOnly Property FindIch As pelnodexModCommon.IchData.Find
        Get
            If _findIch Is Nothing Then
                _findIch = New pelnodexModCommon.IchData.Find
            End If
            Return _findIch
        End Get

    End Property

    Private _itRead As pelnodexModCommon.IchData.ItRead

    Public ReadOnly Property ItRead As pelnodexModCommon.IchData.ItRead
        Get
            If _itRead Is Nothing Then
                _itRead = New pelnodexModCommon.IchData.ItRead
            End If
            Return _itRead
        End Get

    End Property

    Private _jsRead As pelnodexModCommon.JsData.JsRead

    Public ReadOnly Property JsRead As pelnodexModCommon.JsData.JsRead
        Get
            If _jsRead Is Nothing Then
                _jsRead = New pelnodexModCommon.JsData.JsRead
            End If
            Return _jsRead
        End Get

    End Property

    Private _findIbwonIlsu As IbwonIlsuClass
    Public ReadOnly Property FindIbwonIlsu As IbwonIlsuClass
        Get
            If _findIbwonIlsu Is Nothing Then
                _findIbwonIlsu = New IbwonIlsuClass
            End If
            Return _findIbwonIlsu
        End Get

    End Property

    ''' <summary>
    ''' Protected for subclasses; ItQueryClass loads and clears both on each GetList call.
    ''' </summary>
    Private _findBsh As pelnodexModCommon.BshData.Find

    Protected ReadOnly Property FindBsh As pelnodexModCommon.BshData.Find
        Get
            If _findBsh Is Nothing Then
                _findBsh = New pelnodexModCommon.BshData.Find
            End If
            Return _findBsh
        End Get

    End Property

    Private _findDoctor As pelnodexModCommon.DoctorData.Find

    Protected ReadOnly Property FindDoctor As pelnodexModCommon.DoctorData.Find
        Get
            If _findDoctor Is Nothing Then
                _findDoctor = New pelnodexModCommon.DoctorData.Find
            End If
            Return _findDoctor
        End Get

    End Property


    ''' <summary>
    ''' wardList keeps the caller's list object, so later changes to that list reach the ward
    ''' filter.
    ''' </summary>
    Sub New(frmMain As FrmRenraTia, symd As String, stime As String,
            eymd As String, etime As String, s_saup As String, s_yuhyung As String,
            s_jinchal As String, s_gongsang As String, s_bohun As String, s_sex As String, wardList As List(Of String))
        Me.frmMain = frmMain
        Me.symd = symd
        Me.stime = stime
        Me.eymd = eymd
        Me.etime = etime
        Me.s_saup = s_saup
        Me.s_yuhyung = s_yuhyung
        Me.s_jinchal = s_jinchal
        Me.s_gongsang = s_gongsang
        Me.s_bohun = s_bohun
        Me.s_sex = s_sex
        Me.wardList = wardList

        ' Flags are read once here; later checkbox changes do not reach an existing instance.
        blackDisp = frmMain.chkBlack.Checked
        jusoDisp = frmMain.chkJuso.Checked
        ibYuhyungDisp = frmMain.chkIbYuhyung.Checked
        skDisp = frmMain.chkSkCode.Checked
        juminDisp = frmMain.chkJumin.Checked
        sameDayIbwonDIsp = frmMain.AdmissionDateCheck.Checked
        erDisp = frmMain.chkEr.Checked
        jaboDisp = frmMain.chkJabo.Checked

        yuhyungChange = frmMain.chkYuhyungChange.Checked
    End Sub

End Class
