' Lets the user view and edit two values for one chart: a letter grade and a free-text status.
' Each value is kept in the sjc table under index "2" or "3" together with the chart. The caller
' sets Chart, calls FirstSetting to load the stored values into the controls, and then shows the
' form. The confirm button writes both rows, fills esGrade and patStatus, sets okClicked and
' closes the form. Closing disposes the form, so callers read the public fields after it closes.
Imports pelnodexModCommon.CommonConst
Imports pelnodexModCommon
Imports pelnodexModels
Imports MySql.Data.MySqlClient


Public Class FrmPatStatus

    Public Chart As String
    Public esGrade As String
    Public patStatus As String
    ''' <summary>
    ''' Stays False when the form is closed through the exit button or the window, so the caller can
    ''' tell whether a save took place.
    ''' </summary>
    Public okClicked As Boolean


    Private Sub FrmPatStatus_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Public Sub New()

        ' 이 호출은 디자이너에 필요합니다.
        InitializeComponent()

        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하세요.
        ComboSet()

    End Sub


    Private Sub ComboSet()

        ' The first item's value is blank so a chart can have no grade. Each other item's text
        ' starts with its grade letter, which nameBandAdd depends on.
        cmbEsGrade.Items.Clear()
        csCombo.ItemsAdd(cmbEsGrade, "해당없음", "")
        csCombo.ItemsAdd(cmbEsGrade, "A 중환자,독립보행 어려운 환자, 소아", "A")
        csCombo.ItemsAdd(cmbEsGrade, "B 약간의 도움으로 보행이 가능한 환자", "B")
        csCombo.ItemsAdd(cmbEsGrade, "C 독립보행이 가능한 환자", "C")
        csCombo.ItemsAdd(cmbEsGrade, "D 노약자,어린이,보호자,방문객", "D")
    End Sub

    Public Sub FirstSetting()
        ' Chart must be set before this call, because both lookups use it as part of their key.
        csCombo.SelectedValue(cmbEsGrade) = SjcSeek("2", Chart)

        txtPatStatus.Text = SjcSeek("3", Chart)
    End Sub


    Private Sub nameBandAdd()

        ' Takes the first character of the displayed text, so "B 약간의..." gives "B". The "해당없음"
        ' item starts with a non-letter, so it reaches the Else branch and an empty grade is
        ' stored.
        esGrade = Strings.Left(cmbEsGrade.Text, 1)

        Select Case esGrade
            Case "A", "B", "C", "D"

            Case Else
                esGrade = ""
        End Select
        patStatus = pelnodexModCommon.modCommon.GetStr(Trim(txtPatStatus.Text), 0)

        ' Both writes run before okClicked is set, so if either one throws, the form stays open
        ' and okClicked stays False.
        sjcInsert("2", Chart, esGrade)
        sjcInsert("3", Chart, patStatus)

        okClicked = True
        Me.Close()

    End Sub

    Private Sub sjcInsert(sjcIndex As String, sChart As String, sjcValue As String)

        Dim onDuplicateString As String = modCommon.DuplicateStringSeek(
                    modCommon.myCon,
                    modCommon.WSREC.DBDir,
                    "sjc")
        ' Inserts a new row for a new index and chart pair; for an existing pair, the clause from
        ' DuplicateStringSeek decides what is updated. Each value is escaped, and Nothing becomes
        ' an empty string.
        Dim mySql As String = String.Format(
                vbCrLf & "INSERT INTO sjc " & vbCrLf &
                "( sjc_index, sjc_chart, sjc_jc, sjc_rtf, sjc_etc1, sjc_etc2, sjc_etc3 " & vbCrLf &
                ") VALUES ( " & vbCrLf &
                "'{0}', '{1}', '{2}', '', '', '', '' " & vbCrLf &
                ") ON DUPLICATE KEY UPDATE " & vbCrLf &
                "{3}",
                MySqlHelper.EscapeString(If(sjcIndex, "")),
                MySqlHelper.EscapeString(If(sChart, "")),
                MySqlHelper.EscapeString(If(sjcValue, "")),
                onDuplicateString
            )


        modCommon.My_EXECUTE(modCommon.myCon, mySql, modCommon.WSREC.DBDir)

    End Sub

    Private Function SjcSeek(sjcIndex As String, sChart As String) As String

        ' The filter is passed as extra conditions that begin with AND, and only the jc field of
        ' the returned model is used.
        Return SjcData.GetModel(
            "sjc_jc",
            $"AND sjc_index = '{MySqlHelper.EscapeString(If(sjcIndex, ""))}' AND sjc_chart = '{MySqlHelper.EscapeString(If(sChart, ""))}'",
            False).jc

    End Function


    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    Private Sub cmdWhakin_Click(sender As Object, e As EventArgs) Handles cmdWhakin.Click

        nameBandAdd()
    End Sub
End Class
