' pelnodexKicho: the base-data screens that the front desk opens: registering a room that the room
' table (bs) does not hold yet. The screens load clsKicho at run time through DllReflection.
Imports Dapper
Imports MySql.Data.MySqlClient
Imports pelnodexModCommon.modCommon
Imports pelnodexVarSetup.clsVarSetup

Namespace pelnodexKicho

    Public Class clsKicho

        ''' <summary>
        ''' Registers room sil of ward dong: the user enters its beds, the day from which it is in
        ''' use, its class, the sex it takes and a note; 저장 writes the bs row (in use until
        ''' 99991231, entered by usrR), 취소 writes nothing. bed and bsCode are the caller's bed
        ''' choice, which is made afterwards on the ward screen.
        ''' </summary>
        Public Sub ByungLoad(con As MySqlConnection, wsrec As SuRec, dong As String, sil As String, bed As Integer, usrR As userRecord, ByRef bsCode As String, appPath As String)
            Using form As New RoomForm(dong, sil)
                If form.ShowDialog() <> DialogResult.OK Then Exit Sub
                If con.State <> ConnectionState.Open Then con.Open()
                If Not String.Equals(con.Database, wsrec.DBDir, StringComparison.OrdinalIgnoreCase) Then con.ChangeDatabase(wsrec.DBDir)
                con.Execute("INSERT INTO bs (bs_code, bs_dong, bs_sil, bs_bed, bs_symd, bs_eymd, bs_gubun, bs_sex, bs_chamgo, bs_username) " &
                            "VALUES (@code, @dong, @sil, @beds, @symd, '99991231', @gubun, @sex, @chamgo, @user)",
                            New With {.code = dong & sil, dong, sil, .beds = CStr(form.BedCount.Value), .symd = Format(form.StartDate.Value, "yyyyMMdd"),
                                      .gubun = Strings.Left(form.RoomClass.Text, 1), .sex = Trim(Strings.Left(form.RoomSex.Text, 1)), .chamgo = form.Chamgo.Text, .user = If(usrR.ID, "")})
            End Using
        End Sub

    End Class

    ''' <summary>The entry of a new room: beds, first day in use, class, sex and note.</summary>
    Friend Class RoomForm
        Inherits Form

        Friend ReadOnly BedCount As New NumericUpDown With {.Name = "BedCount", .Minimum = 1, .Maximum = 99, .Value = 1}
        Friend ReadOnly StartDate As New DateTimePicker With {.Name = "StartDate", .Format = DateTimePickerFormat.Short}
        Friend ReadOnly RoomClass As New ComboBox With {.Name = "RoomClass", .DropDownStyle = ComboBoxStyle.DropDownList}
        Friend ReadOnly RoomSex As New ComboBox With {.Name = "RoomSex", .DropDownStyle = ComboBoxStyle.DropDownList}
        Friend ReadOnly Chamgo As New TextBox With {.Name = "Chamgo", .Width = 220}

        Friend Sub New(dong As String, sil As String)
            Text = "병실 등록 (" & dong & "병동 " & sil & "호)"
            StartPosition = FormStartPosition.CenterParent : FormBorderStyle = FormBorderStyle.FixedDialog : AutoSize = True
            RoomClass.Items.AddRange({"0 일반병실", "1 1인실", "2 2인실", "3 3인실", "4 4인실", "5 5인이상", "6 특실", "7 응급실"})
            RoomClass.SelectedIndex = 0
            RoomSex.Items.AddRange({"  남녀", "M 남", "F 여"})
            RoomSex.SelectedIndex = 0
            Dim saveButton As New Button With {.Name = "SaveButton", .Text = "저장", .DialogResult = DialogResult.OK}
            Dim cancelButton As New Button With {.Name = "CancelButton", .Text = "취소", .DialogResult = DialogResult.Cancel}
            Dim grid As New TableLayoutPanel With {.ColumnCount = 2, .AutoSize = True, .Dock = DockStyle.Fill, .Padding = New Padding(8)}
            For Each entry In {New KeyValuePair(Of String, Control)("병상수", BedCount), New KeyValuePair(Of String, Control)("적용일자", StartDate),
                               New KeyValuePair(Of String, Control)("병실구분", RoomClass), New KeyValuePair(Of String, Control)("성별", RoomSex),
                               New KeyValuePair(Of String, Control)("참고", Chamgo)}
                grid.Controls.Add(New Label With {.Text = entry.Key, .AutoSize = True, .Anchor = AnchorStyles.Left})
                grid.Controls.Add(entry.Value)
            Next
            grid.Controls.Add(saveButton)
            grid.Controls.Add(cancelButton)
            Controls.Add(grid)
            AcceptButton = saveButton : Me.CancelButton = cancelButton
        End Sub

    End Class

End Namespace
