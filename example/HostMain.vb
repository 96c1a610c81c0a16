Imports pelnodexModCommon.modCommon
Imports pelnodexRefInterface
Imports pelnodexRefInterface.Interfaces
Imports pelnodexVarSetup.clsVarSetup
Imports welvaVik

' The start: does the host program's part and no more. It reads the connection and the WSREC values from
' App.config, opens myCon, reads the user by ID, hands in its main window as Ref.ChsMain, and shows one
' button for each public entry of clsWonmu. `welvaVikHost.exe ENTRY [VALUES…] [--user ID]` opens that entry at once.
Public Class HostMain
    Inherits Form
    Implements IChsMain

    Private ReadOnly wonmu As New clsWonmu
    Private ReadOnly user As userRecord
    ''' <summary>
    ''' Keys match without regard to case, so `itload` on the command line opens "ItLoad". A second
    ''' Add under the same name would throw while the window is being built.
    ''' </summary>
    Private ReadOnly entries As New Dictionary(Of String, Action(Of String()))(StringComparer.OrdinalIgnoreCase)

    Public Sub New(user As userRecord)
        Me.user = user
        Text = "welvaVik host - " & user.ID
        ' Reads value i, or "" when fewer values were given. Buttons pass no values, so every
        ' argument is "" and the defaults below apply. For example, Open("ItLoad", {"123"}) passes
        ' "123" and "".
        Dim a = Function(values As String(), i As Integer) If(values.Length > i, values(i), "")
        ' Fixed once, when the window is built. Every default date below uses this value, not the
        ' clock at the moment an entry is opened.
        Dim today = Format(Now, "yyyyMMdd")
        ' The lambdas read myCon, WSREC and WKSREC when they run, so Main has to set them before
        ' any entry is opened.
        entries.Add("Byungsil", Sub(v) wonmu.Byungsil(myCon, WSREC, user))
        entries.Add("ItLoad", Sub(v) wonmu.ItLoad(myCon, WSREC, WKSREC, a(v, 0), user, a(v, 1)))
        entries.Add("ItTeList", Sub(v) wonmu.ItTeList(myCon, WSREC, user))
        entries.Add("RenraTia", Sub(v) wonmu.RenraTia(myCon, WSREC, user))
        entries.Add("TeMyung", Sub(v) wonmu.TeMyung(myCon, WSREC, user))
        entries.Add("SnApp", Sub(v) wonmu.SnApp(myCon, WSREC, user))
        entries.Add("JinapLoad", Sub(v) wonmu.JinapLoad(myCon, WSREC, WKSREC, user, a(v, 0)))
        entries.Add("PaySubmitLoad", Sub(v) wonmu.PaySubmitLoad(myCon, WSREC, WKSREC, user))
        entries.Add("NameBandSend", Sub(v)
                                        ' grade and status start empty. The message box shows
                                        ' whatever they hold after NameBandSend returns.
                                        Dim grade = "", status = ""
                                        wonmu.NameBandSend(a(v, 0), grade, status)
                                        Show("NameBandSend", grade, status)
                                    End Sub)
        ' The third value is the date. With only two values given, it becomes today.
        entries.Add("YeyakInsert", Sub(v) wonmu.YeyakInsert(WSREC, WKSREC, myCon, a(v, 0), a(v, 1), If(a(v, 2) = "", today, a(v, 2)), a(v, 3), a(v, 4), a(v, 5), tUser:=user))
        entries.Add("YeyakInsertChoJin", Sub(v) wonmu.YeyakInsertChoJin(WSREC, WKSREC, myCon, If(a(v, 0) = "", today, a(v, 0)), a(v, 1), a(v, 2)))
        ' Missing times default to a day of 09:00 to 18:00.
        entries.Add("ReverselistLoad", Sub(v) wonmu.ReverselistLoad(True, If(a(v, 0) = "", today, a(v, 0)), a(v, 1), a(v, 2), If(a(v, 3) = "", "09:00", a(v, 3)), If(a(v, 4) = "", "18:00", a(v, 4))))
        entries.Add("ReserveLoad", Sub(v) wonmu.ReserveLoad(WSREC, WKSREC, myCon, user, a(v, 0), a(v, 1), a(v, 2), a(v, 3), a(v, 4), If(a(v, 5) = "", today, a(v, 5))))
        entries.Add("yuhyungConvLoad", Sub(v) wonmu.yuhyungConvLoad(user, a(v, 0), a(v, 1), a(v, 2), a(v, 3), a(v, 4), a(v, 5), a(v, 6), If(a(v, 7) = "", today, a(v, 7))))
        entries.Add("jinchalExchange", Sub(v) Show("jinchalExchange", wonmu.jinchalExchange(a(v, 0), a(v, 1), a(v, 2), a(v, 3), a(v, 4), a(v, 5), a(v, 6), a(v, 7), a(v, 8), a(v, 9), tUsrR:=user)))
        entries.Add("ibwonExchange", Sub(v) Show("ibwonExchange", wonmu.ibwonExchange(a(v, 0), a(v, 1), a(v, 2), a(v, 3), a(v, 4), a(v, 5), a(v, 6), a(v, 7), tUsrR:=user)))
        entries.Add("codeConvLoad", Sub(v) wonmu.codeConvLoad(user))
        entries.Add("YkSearch", Sub(v) wonmu.YkSearch(myCon, WSREC, WKSREC, user, If(a(v, 0) = "", today, a(v, 0)), a(v, 1), BasePath))
        entries.Add("ChungItShow", Sub(v) wonmu.ChungItShow(user))
        entries.Add("LimitList", Sub(v) wonmu.LimitList(a(v, 0), a(v, 1), a(v, 2), a(v, 3), a(v, 4)))
        entries.Add("PatientGroup", Sub(v) wonmu.PatientGroup(user, a(v, 0), a(v, 1)))
        ' A missing first value gives True, because "" <> "0". Val keeps leading digits: "12abc"
        ' gives 12, and "" gives 0.
        entries.Add("BshHistory", Sub(v) wonmu.BshHistory(user, a(v, 0) <> "0", CInt(Val(a(v, 1)))))
        entries.Add("JagukSeek", Sub(v) wonmu.JagukSeek())
        entries.Add("BsOpRate", Sub(v) wonmu.BsOpRate())
        entries.Add("mycolor", Sub(v) wonmu.mycolor())
        entries.Add("ShowJdWaitList", Sub(v) wonmu.ShowJdWaitList(user))
        entries.Add("chartExchange", Sub(v) wonmu.chartExchange(user, a(v, 0), a(v, 1)))
        entries.Add("balNumApp", Sub(v) wonmu.balNumApp(myCon, WSREC, WKSREC, user))
        entries.Add("bsLoad", Sub(v)
                                  Dim code = ""
                                  ' code starts empty and is shown after the call. A missing third
                                  ' value passes 0.
                                  wonmu.bsLoad(a(v, 0), a(v, 1), CInt(Val(a(v, 2))), True, code, user, "", today)
                                  Show("bsLoad", code)
                              End Sub)
        entries.Add("BsStateLoad", Sub(v)
                                       Dim code = ""
                                       wonmu.BsStateLoad(myCon, WSREC, a(v, 0), a(v, 1), CInt(Val(a(v, 2))), True, code, user, "", today)
                                       Show("BsStateLoad", code)
                                   End Sub)
        entries.Add("ByungInjukLoad", Sub(v)
                                          Dim code = ""
                                          wonmu.ByungInjukLoad(myCon, WSREC, a(v, 0), a(v, 1), CInt(Val(a(v, 2))), code, user, "", today)
                                          Show("ByungInjukLoad", code)
                                      End Sub)
        Dim panel As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .AutoScroll = True}
        For Each entry In entries.Keys
            Dim button As New Button With {.Text = entry, .Width = 150}
            ' Each loop pass has its own entry, so each button opens its own name, always with no
            ' values.
            AddHandler button.Click, Sub() Open(entry, {})
            panel.Controls.Add(button)
        Next
        Controls.Add(panel)
        Size = New Size(660, 420)
    End Sub

    ''' <summary>Opens an entry with the values the host would pass.</summary>
    Public Sub Open(name As String, values As String())
        ' The message lists every known entry so that a mistyped command-line name can be
        ' corrected.
        If Not entries.ContainsKey(name) Then Throw New ArgumentException("No entry " & name & "; entries: " & String.Join(", ", entries.Keys))
        entries(name)(values)
    End Sub

    ''' <summary>
    ''' Joins the handed-back values with ", " into one message, titled with the window caption.
    ''' </summary>
    Private Sub Show(entry As String, ParamArray handedBack() As Object)
        MessageBox.Show(entry & " handed back: " & String.Join(", ", handedBack), Text)
    End Sub

    Public Sub CallLoadReservation() Implements IChsMain.CallLoadReservation
        ' The host's own reservation list would reload here; this host has none.
    End Sub

    Public ReadOnly Property ExamYkRepository As IExamYkRepository = New NoExamReservations Implements IChsMain.ExamYkRepository

    ''' <summary>The host's store of check-up reservations: this host keeps none.</summary>
    Private Class NoExamReservations
        Implements IExamYkRepository
        ''' <summary>
        ''' Answers False for any id and date, so callers always see no existing check-up
        ''' reservation.
        ''' </summary>
        Public Function IsExist(ykAuto As Long, ymd As String) As Boolean Implements IExamYkRepository.IsExist
            Return False
        End Function
        ''' <summary>
        ''' Does nothing, since nothing is stored.
        ''' </summary>
        Public Sub Delete(ykAuto As Long, ymd As String) Implements IExamYkRepository.Delete
        End Sub
    End Class

    ''' <summary>
    ''' Windows Forms needs a single-threaded apartment on the UI thread.
    ''' </summary>
    <STAThread>
    Public Shared Sub Main(args As String())
        Dim settings = ConfigurationManager.AppSettings
        ' The flag must match "--user" exactly, including case.
        Dim userAt = Array.IndexOf(args, "--user")
        ' When the flag is missing or is the last argument, the ID comes from the UserID setting.
        Dim userId = If(userAt >= 0 AndAlso userAt + 1 < args.Length, args(userAt + 1), settings("UserID"))
        ' Drops the flag and its value so that args(0) is the entry name. For example,
        ' {"ItLoad","--user","u7","123"} gives the user "u7" and args {"ItLoad","123"}.
        If userAt >= 0 Then args = args.Where(Function(x, i) i <> userAt AndAlso i <> userAt + 1).ToArray()
        ' The connection must be open before ReadUser and before any entry runs, since both use
        ' myCon.
        myCon = New MySqlConnection(ConfigurationManager.ConnectionStrings("welva").ConnectionString)
        myCon.Open()
        myCon.ChangeDatabase(settings("DBDir"))
        ' The site's settings by the field's name: WSREC's (DBDir, PassYn, Setup104 …), business 01's (SaupNo …) and BaseListR's groups (접수실.예약인원 …).
        Dim site As ValueType = New SuRec, business As ValueType = New KwaSuRec
        For Each key As String In settings.Keys
            For Each record As ValueType In {site, business}
                ' Each key is tried on both records. A name that is a field of both sets both, and
                ' a name that is a field of neither is skipped.
                Dim field = record.GetType().GetField(key)
                ' Convert.ChangeType throws when the text does not fit the field's type, which
                ' stops start-up.
                If field IsNot Nothing Then field.SetValue(record, Convert.ChangeType(settings(key), field.FieldType))
            Next
            Dim names = key.Split("."c)
            ' Only keys with exactly one dot are read as group.field of BaseListR. An unknown
            ' group or field leaves a null, and the key is skipped.
            Dim group = If(names.Length = 2, BaseListR.GetType().GetField(names(0))?.GetValue(BaseListR), Nothing)
            Dim groupField = group?.GetType().GetField(names(1))
            If groupField IsNot Nothing Then groupField.SetValue(group, Convert.ChangeType(settings(key), groupField.FieldType))
        Next
        WSREC = CType(site, SuRec)
        ' Builds 100 records (0 to 99). Only business 1 gets the settings; the rest keep their
        ' defaults.
        WKSREC = New KwaSuRec(99) {}
        WKSREC(1) = CType(business, KwaSuRec)
        Application.EnableVisualStyles()
        ' ReadUser runs against the connection opened above.
        Dim main As New HostMain(ReadUser(userId))
        ' Set before Application.Run, so entries opened on Shown already find the main window.
        Ref.ChsMain = main
        ' The entry opens on Shown, once the window is visible. An unknown name throws from Open.
        If args.Length > 0 Then AddHandler main.Shown, Sub() main.Open(args(0), args.Skip(1).ToArray())
        Application.Run(main)
    End Sub

    ''' <summary>The user of the given ID from the staff table (member), with the user's rights for this program (welvaVik) from authnew.</summary>
    Public Shared Function ReadUser(id As String) As userRecord
        Dim user As New userRecord With {.ID = id}
        Using command As New MySqlCommand("SELECT user_name, user_bu FROM member WHERE user_id = @id", myCon)
            command.Parameters.AddWithValue("@id", id)
            Using reader = command.ExecuteReader()
                ' With no matching row, only ID is set, and Name and Bu keep their defaults.
                If reader.Read() Then
                    ' `& ""` turns a DBNull into "".
                    user.Name = reader("user_name") & ""
                    user.Bu = reader("user_bu") & ""
                End If
            End Using
        End Using
        authReadFromID(user, "welvaVik", True)
        Return user
    End Function
End Class
