' Connects an IJdView to repository data. The constructor registers this controller with the view.
' OnFormLoaded sets the title, fills the combo from DoctorRepository for the view's Ymd, and
' stores a login-log id in the user record. formClosed writes the matching log-out only when that
' id is positive.
Imports pelnodexModels
Imports pelnodexVarSetup.clsVarSetup
Imports pelnodexModCommon.modCommon
Imports pelnodexModCommon
Imports FarPoint.Win.Spread

Public Class JdWaitController
    Private ReadOnly _view As IJdView
    Private _mUsrR As userRecord

    Public Sub New(View As IJdView, mUsrR As userRecord)
        _view = View
        _mUsrR = mUsrR
        _view.SetController(Me)
    End Sub

    Public Sub AddJinchalComboItems()
        Dim Jinchals As Dictionary(Of String, String) = DoctorRepository.GetDoctorMyungDict(_view.Ymd)
        _view.AddJinchalComboItems(Jinchals)
    End Sub

    Public Sub DisplayWaitPatients(sv As SheetView, Jinchal As String)
        Dim JdJd As List(Of pelnodexModCommon.JdModel) = JdRepository.Display(_view.Ymd, Jinchal)
        ' A Nothing result leaves the spread as it was.
        If JdJd Is Nothing Then Exit Sub
        _view.DisplayToSpreadByJdos(sv, JdJd)
    End Sub

    Public Sub OnFormLoaded()
        Call Me.Initialize()
        Call AddJinchalComboItems()
        _mUsrR.plogAuto = LoginLogInsert(_mUsrR, "진료대기자현황")
    End Sub

    Public Sub Initialize()
        _view.Title = String.Format("진료대기현황[{0}]", _mUsrR.ID)
    End Sub

    Public Sub formClosed()
        If (_mUsrR.plogAuto > 0) Then
            LoginLogInsert_Out(CInt(_mUsrR.plogAuto))
        End If
    End Sub
End Class
