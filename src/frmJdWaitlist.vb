' Shows four waiting-patient grids side by side, each tied to its own arrival-time combo, and
' leaves fetching to a JdWaitController. It also exposes IJdView members for that controller to
' use. SetController must run before the form loads, because Load calls the controller and then
' starts the timer. Changing a combo retitles its label and reloads its grid, using the
' two-character code at the front of the combo text. Each timer tick reloads all four grids.
Imports pelnodexModCommon
Imports pelnodexModComSpread
Imports DevExpressLib.ComboBoxEditL.Extensions
Imports FarPoint.Win.Spread

Public Class frmJdWaitlist
    Implements IJdView

    Private _cont As JdWaitController
    ''' <summary>
    ''' Each grid is the sheet named Sheet1 of its spread, looked up again on every access.
    ''' </summary>
    Private ReadOnly Property Sv1 As FarPoint.Win.Spread.SheetView
        Get
            Return PatientSpread1.Sheets("Sheet1")
        End Get
    End Property
    Private ReadOnly Property Sv2 As FarPoint.Win.Spread.SheetView
        Get
            Return PatientSpread2.Sheets("Sheet1")
        End Get
    End Property
    Private ReadOnly Property Sv3 As FarPoint.Win.Spread.SheetView
        Get
            Return PatientSpread3.Sheets("Sheet1")
        End Get
    End Property
    Private ReadOnly Property Sv4 As FarPoint.Win.Spread.SheetView
        Get
            Return PatientSpread4.Sheets("Sheet1")
        End Get
    End Property

    ''' <summary>
    ''' Today's date as eight digits, year then month then day, recomputed on each read.
    ''' </summary>
    Private ReadOnly Property Ymd As String Implements IJdView.Ymd
        Get
            Return Format(Date.Now, "yyyyMMdd")
        End Get
    End Property

    Public WriteOnly Property Title As String Implements IJdView.Title
        Set(value As String)
            Text = value
        End Set
    End Property

    ''' <summary>
    ''' Gives each combo a different default entry, the first to fourth items in order, so the four
    ''' grids start on four different codes.
    ''' </summary>
    Private Sub SelectedComboIndex()
        If ArrivalTimeCombo1.Properties.Items.Count > 0 Then ArrivalTimeCombo1.SelectedIndex = 0
        If ArrivalTimeCombo2.Properties.Items.Count > 0 Then ArrivalTimeCombo2.SelectedIndex = 1
        If ArrivalTimeCombo3.Properties.Items.Count > 0 Then ArrivalTimeCombo3.SelectedIndex = 2
        If ArrivalTimeCombo4.Properties.Items.Count > 0 Then ArrivalTimeCombo4.SelectedIndex = 3
    End Sub
    ''' <summary>
    ''' Reloads all four grids from the current combo selections; runs on every timer tick.
    ''' </summary>
    Private Sub DisplayToSpreadAll()
        _cont.DisplayWaitPatients(Sv1, Jinchal(ArrivalTimeCombo1.Text))
        _cont.DisplayWaitPatients(Sv2, Jinchal(ArrivalTimeCombo2.Text))
        _cont.DisplayWaitPatients(Sv3, Jinchal(ArrivalTimeCombo3.Text))
        _cont.DisplayWaitPatients(Sv4, Jinchal(ArrivalTimeCombo4.Text))
    End Sub

    ''' <summary>
    ''' Combo text is built as key, space, value, so the first two characters are the key when keys
    ''' are two characters long.
    ''' </summary>
    Private Function Jinchal(value As String) As String
        Return Strings.Left(value, 2)
    End Function

    ''' <summary>
    ''' Skips the key and the space, e.g. "01 Name" gives "Name".
    ''' </summary>
    Private Function JinMyung(value As String) As String
        Return Mid(value, 4)
    End Function

    ''' <summary>
    ''' The first character decides the width. "102" gives "102세", while "045" drops the leading
    ''' zero and gives "45세". An empty or non-numeric first character is read as zero.
    ''' </summary>
    Private Function Age(nai As String) As String
        If Val(Strings.Left(nai, 1)) > 0 Then
            Return Strings.Left(nai, 3) & "세"
        Else
            Return Mid(nai, 2, 2) & "세"
        End If
    End Function

    Public Sub SetController(controller As JdWaitController) Implements IJdView.SetController
        _cont = controller
    End Sub

    Public Function DisplayToLableText(value As String) As Object Implements IJdView.DisplayToLableText
        ' Val drops leading zeros, so "01 Name" gives "【 1  Name 】" with two spaces between code
        ' and name.
        Return String.Format("【 {0}{1}{2} 】", Val(Jinchal(value)), Space(2), JinMyung(value))
    End Function

    Public Sub AddJinchalComboItems(dict As Dictionary(Of String, String)) Implements IJdView.AddJinchalComboItems
        ' Every combo receives the same items in dictionary order; defaults are picked only after
        ' all items are added.
        For Each kp In dict
            Dim txt = String.Format("{0} {1}", kp.Key, kp.Value)
            ArrivalTimeCombo1.AddItem(kp.Key, txt)
            ArrivalTimeCombo2.AddItem(kp.Key, txt)
            ArrivalTimeCombo3.AddItem(kp.Key, txt)
            ArrivalTimeCombo4.AddItem(kp.Key, txt)
        Next
        SelectedComboIndex()
    End Sub

    Private Sub DisplayToSpreadByJdos(sv As SheetView, jdes As List(Of JdModel)) Implements IJdView.DisplayToSpreadByJdos
        Dim row = 0, boFlg As String
        If IsNothing(sv) Then Exit Sub

        ' Setting zero first clears rows left from the previous load before sizing to the new
        ' list; an empty list leaves an empty grid.
        sv.RowCount = 0
        sv.RowCount = jdes.Count
        If jdes.Count = 0 Then Exit Sub

        For Each rec In jdes
            boFlg = rec.boryu
            ' The whole record is kept in the first cell's Tag so a row can be traced back to its
            ' model.
            sv.Cells(row, 0).Tag = rec
            If boFlg = "1" Then
                CellX(sv, row, "보").Value = 1
            Else
                CellX(sv, row, "보").Value = 0
            End If
            CellX(sv, row, "차트번호").Value = rec.chart
            CellX(sv, row, "유형").Value = rec.yuhyung
            CellX(sv, row, "수진자명").Value = rec.suname
            CellX(sv, row, "나이").Value = Age(rec.nai)
            ' The first four characters of the time become a number, then hh:mm, e.g. "0930" gives
            ' 930 and then "09:30".
            CellX(sv, row, "시간").Value = Format(Val(Strings.Left(rec.time, 4)), "00:00")
            CellX(sv, row, "내원사유").Value = rec.sayu
            row += 1
        Next
    End Sub
    Private Sub frmJdWaitlist_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The controller must already be set; it is called before the timer starts, so the timer's
        ' refreshes only begin after it has run.
        _cont.OnFormLoaded()
        Timer1.Start()
    End Sub

    Private Sub cmbJin1_EditValueChanged(sender As Object, e As EventArgs) Handles ArrivalTimeCombo1.EditValueChanged
        ' Retitles the label and reloads only this combo's grid; the other three handlers do the
        ' same for their own pair.
        ComboTitleLabel1.Text = DisplayToLableText(ArrivalTimeCombo1.Text)
        _cont.DisplayWaitPatients(Sv1, Jinchal(ArrivalTimeCombo1.Text))
    End Sub
    Private Sub cmbJin2_EditValueChanged(sender As Object, e As EventArgs) Handles ArrivalTimeCombo2.EditValueChanged
        ComboTitleLabel2.Text = DisplayToLableText(ArrivalTimeCombo2.Text)
        _cont.DisplayWaitPatients(Sv2, Jinchal(ArrivalTimeCombo2.Text))
    End Sub
    Private Sub cmbJin3_EditValueChanged(sender As Object, e As EventArgs) Handles ArrivalTimeCombo3.EditValueChanged
        ComboTitleLabel3.Text = DisplayToLableText(ArrivalTimeCombo3.Text)
        _cont.DisplayWaitPatients(Sv3, Jinchal(ArrivalTimeCombo3.Text))
    End Sub
    Private Sub cmbJin4_EditValueChanged(sender As Object, e As EventArgs) Handles ArrivalTimeCombo4.EditValueChanged
        ComboTitleLabel4.Text = DisplayToLableText(ArrivalTimeCombo4.Text)
        _cont.DisplayWaitPatients(Sv4, Jinchal(ArrivalTimeCombo4.Text))
    End Sub
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        DisplayToSpreadAll()
    End Sub

    Private Sub btnExit_Click_1(sender As Object, e As EventArgs) Handles btnExit.Click
        Close()
    End Sub

    Private Sub frmJdWaitlist_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' The controller is notified before the form disposes itself.
        _cont.formClosed()
        Dispose()
    End Sub
End Class
