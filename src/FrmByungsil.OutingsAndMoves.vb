Imports FarPoint.Win.Spread
Imports pelnodexModCommon.modCommon

Partial Public Class FrmByungsil
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>A going-out (stayoverlist row) as the list shows it.</summary>
    Private Class StayoverRow
        Public Property auto As Long
        Public Property gubun As String = ""
        Public Property symd As String = ""
        Public Property stime As String = ""
        Public Property eymd As String = ""
        Public Property etime As String = ""
        Public Property rymd As String = ""
        Public Property rtime As String = ""
        Public Property check As String = ""
        Public Property sayu As String = ""
    End Class

    ''' <summary>
    ''' A plain modal dialog: each caption with its field on a line, then 저장 and 취소. 저장 runs save,
    ''' which shows its own message and returns False to keep the dialog open.
    ''' </summary>
    Private Function AskDialog(title As String, fields As (Caption As String, Field As Control)(), save As Func(Of Boolean)) As Boolean
        ' Each field takes a 30-pixel line, with 56 pixels below for the buttons, so three fields
        ' give a client height of 146.
        Using dlg As New Form With {.Text = title, .FormBorderStyle = FormBorderStyle.FixedDialog, .StartPosition = FormStartPosition.CenterParent,
                                    .MinimizeBox = False, .MaximizeBox = False, .ClientSize = New Size(380, fields.Length * 30 + 56)}
            For i = 0 To fields.Length - 1
                dlg.Controls.Add(New Label With {.Text = fields(i).Caption, .Location = New Point(12, 15 + i * 30), .AutoSize = True})
                ' Fields start at x 110 so the captions at x 12 fit to their left, and each field
                ' sits 3 pixels above its caption's line.
                fields(i).Field.SetBounds(110, 12 + i * 30, 258, 22)
                dlg.Controls.Add(fields(i).Field)
            Next
            ' The buttons sit 20 pixels below the last field's line, at y 110 for three fields.
            Dim btnSave As New Button With {.Name = "btnSave", .Text = "저장", .Location = New Point(212, fields.Length * 30 + 20), .Size = New Size(75, 26)}
            Dim btnCancel As New Button With {.Name = "btnCancel", .Text = "취소", .DialogResult = DialogResult.Cancel, .Location = New Point(293, fields.Length * 30 + 20), .Size = New Size(75, 26)}
            ' The save button has no DialogResult, so the dialog closes only when save returns
            ' True and sets OK. On False it stays open with the user's input intact.
            AddHandler btnSave.Click, Sub() If save() Then dlg.DialogResult = DialogResult.OK
            dlg.Controls.AddRange({btnSave, btnCancel})
            ' Esc and the cancel button both close the dialog with Cancel, so the function returns
            ' False.
            dlg.CancelButton = btnCancel
            ' The field controls are added to dlg, so they are disposed with it when the Using
            ' block ends.
            Return dlg.ShowDialog(Me) = DialogResult.OK
        End Using
    End Function

    ''' <summary>
    ''' 병실변경하기 and 진료실변경하기: moves the patient of the chosen row to another bed (one that no
    ''' current stay holds) and/or doctor from a day on. The move is a bed-history (bsh) row that keeps
    ''' the bed and doctor left behind (frombscode, fromjinchal, which the transfer lists read); a row of
    ''' the same day is changed in place, since the board takes the newest row by day. The admission
    ''' (it) then carries the bed and doctor of the newest row, as the admission form does.
    ''' </summary>
    Private Sub exChange()
        Dim ib As ibwonRecord = GetIbwonRecordByRow()
        ' An empty chart means the chosen row has no patient, and nothing is changed.
        If Trim(ib.Chart) = "" Then Exit Sub

        Dim cboBed As New ComboBox With {.Name = "cboBed", .DropDownStyle = ComboBoxStyle.DropDownList}
        ' The beds of the rooms in use today less those of today's stays (as the board reads them:
        ' the latest bsh row, else it_bscode), whatever the board's filters show.
        Dim q = New With {.Ymd = Format(Now, "yyyyMMdd")}
        ' These are the current beds of every stay not discharged before today, read the way the
        ' board reads them. The patient's own bed is among them.
        Dim taken = DpQuery(Of String)(myCon, "SELECT IFNULL((SELECT bsh_bscode FROM bsh WHERE bsh_chart = it_chart AND bsh_ibymd = it_ibymd AND bsh_ymd <= @Ymd ORDER BY bsh_ymd DESC LIMIT 1), it_bscode)
                                               FROM it WHERE (it_gubun <> '2' OR (it_gubun = '2' AND it_teymd > @Ymd))", q, WSREC.DBDir)
        For Each room In DpQuery(Of pelnodexModCommon.BsModel)(myCon, "SELECT bs_dong, bs_sil, bs_bed FROM bs WHERE bs_symd <= @Ymd AND bs_eymd >= @Ymd ORDER BY bs_dong ASC, bs_sil ASC", q, WSREC.DBDir)
            ' Val turns a zero or non-numeric bed count into no iterations, so such a room offers
            ' no beds.
            For i = 1 To Val(room.bed)
                ' This is built the same way as the board's bed codes: ward 1, room 203, bed 2
                ' gives "001020302".
                Dim code As String = Format(myVal(room.dong), "000") & Format(myVal(room.sil), "0000") & Format(i, "00")
                ' The patient's own bed is kept even though it is taken, so it can be preselected
                ' and a doctor-only change still works.
                If code = ib.bsCode OrElse Not taken.Contains(code) Then
                    ' The item text starts with the 11-character form "001-0203-02", which the
                    ' save step reads back.
                    cboBed.Items.Add(Format(myVal(code), "000-0000-00") & " " & bsBaseNameSeek("0", room.dong) & "-" & Format(myVal(room.sil), "0000") & "-" & Format(i, "00"))
                    If code = ib.bsCode Then cboBed.SelectedIndex = cboBed.Items.Count - 1
                End If
            Next
        Next

        FormLoadchk = False
        jinchalComboSet()
        FormLoadchk = True
        Dim cboDoctor As New ComboBox With {.Name = "cboDoctor", .DropDownStyle = ComboBoxStyle.DropDownList}
        ' Item 0 of cmbJinchal is skipped, so cboDoctor index i-1 matches cmbJinchal index i. If
        ' no code matches, no doctor is preselected.
        For i = 1 To cmbJinchal.Items.Count - 1
            cboDoctor.Items.Add(cmbJinchal.Items(i))
            If Strings.Left(cmbJinchal.Items(i), 2) = ib.Jinchal Then cboDoctor.SelectedIndex = i - 1
        Next
        Dim dtpYmd As New DateTimePicker With {.Name = "dtpYmd", .Format = DateTimePickerFormat.Custom, .CustomFormat = "yyyy-MM-dd", .Value = Today}

        Dim changed = AskDialog($"병실/진료실 변경 - {ib.Suname}({ib.Chart})", {("변경일자", dtpYmd), ("병실", cboBed), ("진료실", cboDoctor)},
            Function()
                Dim ymd As String = Format(dtpYmd.Value, "yyyyMMdd")
                ' The first 11 characters without dashes give the bed code back, so "001-0203-02
                ' …" becomes "001020302". The doctor code is the first two characters of the
                ' chosen item.
                Dim p = New With {ib.Chart, ib.Ibymd, .Ymd = ymd, .BsCode = Replace(Strings.Left(cboBed.Text, 11), "-", ""), .Jinchal = Strings.Left(cboDoctor.Text, 2),
                                  .FromBsCode = ib.bsCode, .FromJinchal = ib.Jinchal, .Time = Format(Now, "HHmm"), .User = CurrentUser.ID}
                ' yyyyMMdd strings compare in date order, so any day from the admission day to
                ' today is allowed.
                If ymd < ib.Ibymd OrElse ymd > Format(Today, "yyyyMMdd") Then
                    Msg("변경일자는 입원일자부터 오늘까지 입력하세요.", MessageBoxButtons.OK, 1, "")
                    Return False
                ElseIf p.BsCode = ib.bsCode AndAlso p.Jinchal = ib.Jinchal Then
                    Msg("변경된 병실/진료실이 없습니다.", MessageBoxButtons.OK, 1, "")
                    Return False
                End If
                Transaction(myCon, Sub()
                                       ' The update goes first. Zero affected rows means no bsh
                                       ' row exists for that day, and only then is a new row
                                       ' inserted.
                                       If DpExecute(myCon, "UPDATE bsh SET bsh_bscode = @BsCode, bsh_jinchal = @Jinchal, bsh_update = DATE_FORMAT(now(), '%Y%m%d%H%i%s'), bsh_upuser = @User
                                                            WHERE bsh_chart = @Chart AND bsh_ibymd = @Ibymd AND bsh_ymd = @Ymd", p, WSREC.DBDir) = 0 Then
                                           ' The new row takes it_auto from the admission row. Its
                                           ' from columns take the bed and doctor the chosen row
                                           ' showed.
                                           DpExecute(myCon, "INSERT INTO bsh (bsh_itauto, bsh_chart, bsh_ibymd, bsh_ymd, bsh_bscode, bsh_jinchal, bsh_frombscode, bsh_fromjinchal, bsh_time, bsh_dc, bsh_indate, bsh_inuser)
                                                             SELECT it_auto, @Chart, @Ibymd, @Ymd, @BsCode, @Jinchal, @FromBsCode, @FromJinchal, @Time, '0', DATE_FORMAT(now(), '%Y%m%d%H%i%s'), @User
                                                             FROM it WHERE it_chart = @Chart AND it_ibymd = @Ibymd LIMIT 1", p, WSREC.DBDir)
                                       End If
                                       ' The admission takes the bed and doctor of the newest bsh
                                       ' row by bsh_ymd. When the change date is in the past and a
                                       ' later row exists, that later row wins.
                                       DpExecute(myCon, "UPDATE it, (SELECT bsh_bscode, bsh_jinchal FROM bsh WHERE bsh_chart = @Chart AND bsh_ibymd = @Ibymd ORDER BY bsh_ymd DESC LIMIT 1) last
                                                         SET it_bscode = last.bsh_bscode, it_jinchal = last.bsh_jinchal WHERE it_chart = @Chart AND it_ibymd = @Ibymd", p, WSREC.DBDir)
                                   End Sub)
                Return True
            End Function)
        ' The board is reloaded only after a save, so cancelling leaves it as it was.
        If changed Then listLoad()
    End Sub

    ''' <summary>
    ''' Registers a going-out (외출, gubun 1) or overnight stay (외박, gubun 2) of the patient of the chosen
    ''' row, open (check '0') until the list records the return. One may be open at a time; it may not
    ''' start before the admission nor end before it starts.
    ''' </summary>
    Private Sub 외출외박등록_Click(sender As Object, e As EventArgs) Handles 외출외박등록.Click
        Dim ib As ibwonRecord = GetIbwonRecordByRow()
        If Trim(ib.Chart) = "" Then Exit Sub
        ' A new going-out is refused while any earlier one for this admission is still open.
        If StayoverListRepository.GetIncompleteAutos(ib.Chart, ib.Ibymd).Count > 0 Then
            Msg(ib.Suname & "님은 미완료된 외출/외박이 있습니다." & vbCrLf & "외출/외박 리스트에서 복귀처리 하세요.", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        Dim cboGubun As New ComboBox With {.Name = "cboGubun", .DropDownStyle = ComboBoxStyle.DropDownList}
        ' The first character of the chosen text, "1" or "2", is what is stored as sol_gubun.
        cboGubun.Items.AddRange({"1 외출", "2 외박"})
        cboGubun.SelectedIndex = 0
        Dim dtpOut As New DateTimePicker With {.Name = "dtpOut", .Format = DateTimePickerFormat.Custom, .CustomFormat = "yyyy-MM-dd HH:mm", .Value = Now}
        Dim dtpBack As New DateTimePicker With {.Name = "dtpBack", .Format = DateTimePickerFormat.Custom, .CustomFormat = "yyyy-MM-dd HH:mm", .Value = Now}
        Dim txtSayu As New TextBox With {.Name = "txtSayu"}

        AskDialog($"외출/외박 등록 - {ib.Suname}({ib.Chart})", {("구분", cboGubun), ("외출일시", dtpOut), ("복귀예정일시", dtpBack), ("사유", txtSayu)},
            Function()
                ' Only the day is compared here, so a going-out may start at any time on the
                ' admission day.
                If Format(dtpOut.Value, "yyyyMMdd") < ib.Ibymd Then
                    Msg("외출일자가 입원일자보다 빠릅니다.", MessageBoxButtons.OK, 1, "")
                    Return False
                ElseIf dtpBack.Value < dtpOut.Value Then
                    Msg("복귀예정일시가 외출일시보다 빠릅니다.", MessageBoxButtons.OK, 1, "")
                    Return False
                End If
                ' The row starts open, with sol_check '0', and not cancelled, with sol_dc '0'. The
                ' return date and time stay blank until 복귀 is recorded in the list.
                DpExecute(myCon, "INSERT INTO stayoverlist (sol_chart, sol_ibymd, sol_gubun, sol_symd, sol_stime, sol_eymd, sol_etime, sol_sayu, sol_check, sol_dc, sol_rymd, sol_rtime, sol_indate, sol_inuser, sol_update, sol_upuser)
                                  VALUES (@Chart, @Ibymd, @Gubun, @Symd, @Stime, @Eymd, @Etime, @Sayu, '0', '0', '', '', DATE_FORMAT(now(), '%Y%m%d%H%i%s'), @User, '', '')",
                          New With {ib.Chart, ib.Ibymd, .Gubun = Strings.Left(cboGubun.Text, 1), .Symd = Format(dtpOut.Value, "yyyyMMdd"), .Stime = Format(dtpOut.Value, "HHmmss"),
                                    .Eymd = Format(dtpBack.Value, "yyyyMMdd"), .Etime = Format(dtpBack.Value, "HHmmss"), .Sayu = txtSayu.Text, .User = CurrentUser.ID}, WSREC.DBDir)
                Return True
            End Function)
    End Sub

    ''' <summary>
    ''' Lists the going-outs of the chosen row's admission (cancelled ones, dc '1', left out); 복귀
    ''' records the return of the chosen open one now.
    ''' </summary>
    Private Sub 외출외박리스트_Click(sender As Object, e As EventArgs) Handles 외출외박리스트.Click
        Dim ib As ibwonRecord = GetIbwonRecordByRow()
        If Trim(ib.Chart) = "" Then Exit Sub

        ' The sixth column, the reason, is 200 pixels wide and the others 110.
        Dim sheet As New SheetView With {.ColumnCount = 6}
        Dim labels = {"구분", "외출일시", "복귀예정일시", "복귀일시", "상태", "사유"}
        For c = 0 To labels.Length - 1
            sheet.Columns(c).Label = labels(c)
            sheet.Columns(c).Width = If(c = 5, 200, 110)
        Next
        ' The sheet is re-read and rebuilt on each call, so after a return the status and return
        ' time refresh in place.
        Dim fill = Sub()
                       Dim list = DpQuery(Of StayoverRow)(myCon, "SELECT sol_auto, sol_gubun, sol_symd, sol_stime, sol_eymd, sol_etime, sol_rymd, sol_rtime, sol_check, sol_sayu FROM stayoverlist
                                                                  WHERE sol_chart = @Chart AND sol_ibymd = @Ibymd AND sol_dc <> '1' ORDER BY sol_symd, sol_stime", New With {ib.Chart, ib.Ibymd}, WSREC.DBDir)
                       ' A blank date gives a blank cell. Otherwise the date is shown as
                       ' 0000-00-00 and the time's first four digits as 00:00, so 143000 shows as
                       ' 14:30.
                       Dim stamp = Function(ymd As String, time As String) If(Trim(ymd) = "", "", Format(myVal(ymd), "0000-00-00") & " " & Format(myVal(Strings.Left(time, 4)), "00:00"))
                       sheet.RowCount = list.Count
                       For r = 0 To list.Count - 1
                           ' The Tag keeps the whole row so the 복귀 handler can read its auto and
                           ' check.
                           sheet.Cells(r, 0).Tag = list(r)
                           sheet.Cells(r, 0).Value = If(list(r).gubun = "2", "외박", "외출")
                           sheet.Cells(r, 1).Value = stamp(list(r).symd, list(r).stime)
                           sheet.Cells(r, 2).Value = stamp(list(r).eymd, list(r).etime)
                           sheet.Cells(r, 3).Value = stamp(list(r).rymd, list(r).rtime)
                           ' Any check value other than "0" is shown as 완료.
                           sheet.Cells(r, 4).Value = If(list(r).check = "0", "미완료", "완료")
                           sheet.Cells(r, 5).Value = list(r).sayu
                       Next
                   End Sub
        fill()

        Using dlg As New Form With {.Text = $"외출/외박 리스트 - {ib.Suname}({ib.Chart})", .StartPosition = FormStartPosition.CenterParent, .ClientSize = New Size(780, 320)}
            Dim spread As New FpSpread With {.Name = "sprStayover", .Dock = DockStyle.Fill}
            spread.Sheets.Add(sheet)
            Dim btnBack As New Button With {.Name = "btnBack", .Text = "복귀", .Dock = DockStyle.Bottom, .Height = 30}
            AddHandler btnBack.Click, Sub()
                                          ' The index is checked against RowCount, so an empty
                                          ' list yields Nothing instead of reading a missing row.
                                          Dim row = If(sheet.ActiveRowIndex < sheet.RowCount, TryCast(sheet.Cells(sheet.ActiveRowIndex, 0).Tag, StayoverRow), Nothing)
                                          ' Only an open going-out can be returned. Choosing a
                                          ' completed one, or none, shows the message instead.
                                          If row Is Nothing OrElse row.check <> "0" Then
                                              Msg("복귀할 미완료 외출/외박을 선택하세요.", MessageBoxButtons.OK, 1, "")
                                              Exit Sub
                                          End If
                                          ' The return is recorded for this one auto with today's
                                          ' date and the current user, and the sheet is then
                                          ' rebuilt.
                                          StayoverListRepository.UpdateTewon({row.auto}, Format(Now, "yyyyMMdd"), "", CurrentUser.ID)
                                          fill()
                                      End Sub
            dlg.Controls.AddRange({spread, btnBack})
            ' The dialog is modal and its result is not used. Returns recorded here do not reload
            ' the board.
            dlg.ShowDialog(Me)
        End Using
    End Sub

End Class
