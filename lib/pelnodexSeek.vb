' pelnodexSeek: the search dialogs through which a screen picks a patient, a stay, an order code or
' a disease code. Each lists the rows of its table that fit the text typed (Enter lists again; Enter
' on a row, a double click or 선택 picks it; Esc or 취소 picks none) and hands the choice back ByRef,
' "" when none was picked. The screens load clsSeek at run time through DllReflection.
Imports Dapper
Imports MySql.Data.MySqlClient
Imports pelnodexModCommon.modCommon
Imports pelnodexVarSetup.clsVarSetup

Namespace pelnodexSeek

    Public Class clsSeek

        ''' <summary>
        ''' Picks a patient (wj) by name (seekGubun "수진자명", the default) or by chart number ("차트",
        ''' "차트번호"), starting from seekText; result is the chart (8 places) followed by the
        ''' insurance type of the patient's latest entry (bh, 2 places).
        ''' </summary>
        Public Sub InjukSearch(wsrec As SuRec, con As MySqlConnection, seekGubun As String, ByRef result As String, Optional seekText As String = "")
            InjukSearch2(wsrec, con, seekGubun, result, seekText)
        End Sub

        ''' <summary>InjukSearch with the dialog shown at location (a Point) when given.</summary>
        Public Sub InjukSearch2(wsrec As SuRec, con As MySqlConnection, seekGubun As String, ByRef result As String, Optional seekText As String = "", Optional location As Object = Nothing)
            Dim chosen = SeekDialog.Pick("수진자 검색", {"수진자명", "차트번호"}, If(Trim(seekGubun).StartsWith("차트"), "차트번호", "수진자명"), seekText,
                                         {"차트번호", "수진자명", "주민번호", "유형", "휴대전화"}, location,
                                         Function(field, text)
                                             Dim rows = Query(con, wsrec.DBDir,
                                                 "SELECT wj_chart, wj_suname, " & Decryptsql("wj_jumin", "wjjumin") & ", " &
                                                 "IFNULL((SELECT bh_yuhyung FROM bh WHERE bh_chart = wj_chart ORDER BY bh_chymd DESC, bh_yuhyung ASC LIMIT 1), '') AS yuhyung, wj_hptel, wj_enctype FROM wj " &
                                                 If(field = "차트번호", "WHERE wj_chart LIKE CONCAT('%', @text, '%') ", "WHERE wj_suname LIKE CONCAT(@text, '%') ") &
                                                 "ORDER BY wj_suname, wj_chart LIMIT 500", New With {text})
                                             ' The jumin is shown as far as the digit of sex (123456-1).
                                             rows.Columns("wjjumin").ReadOnly = False
                                             For Each row As DataRow In rows.Rows
                                                 Dim jumin = DecryptValue(row("wjjumin") & "", row("wj_enctype") & "")
                                                 row("wjjumin") = If(jumin.Length >= 7, jumin.Substring(0, 6) & "-" & jumin.Substring(6, 1), jumin)
                                             Next
                                             Return rows
                                         End Function)
            result = If(chosen Is Nothing, "", Trim(chosen("wj_chart") & "").PadRight(8) & Trim(chosen("yuhyung") & "").PadRight(2))
        End Sub

        ''' <summary>
        ''' Picks a stay (it): gubun "2" among those discharged, otherwise among those in hospital, by
        ''' name or chart number; result is the chart (8 places), the 진료실 (2 places) and the
        ''' admission date (yyyyMMdd). True when one was picked.
        ''' </summary>
        Public Function IbSearch(wsrec As SuRec, wksrec() As KwaSuRec, con As MySqlConnection, gubun As String, seekGubun As String, ByRef result As String, Optional seekText As String = "") As Boolean
            Dim chosen = SeekDialog.Pick(If(Trim(gubun) = "2", "퇴원환자 검색", "입원환자 검색"), {"수진자명", "차트번호"}, If(Trim(seekGubun).StartsWith("차트"), "차트번호", "수진자명"), seekText,
                                         {"차트번호", "수진자명", "입원일자", "퇴원일자", "병실", "진료실"}, Nothing,
                                         Function(field, text) Query(con, wsrec.DBDir,
                                             "SELECT it_chart, it_suname, it_ibymd, it_teymd, it_bscode, it_jinchal FROM it " &
                                             If(Trim(gubun) = "2", "WHERE it_gubun = '2' ", "WHERE it_gubun <> '2' ") &
                                             If(field = "차트번호", "AND it_chart LIKE CONCAT('%', @text, '%') ", "AND it_suname LIKE CONCAT(@text, '%') ") &
                                             "ORDER BY it_ibymd DESC, it_suname LIMIT 500", New With {text}))
            result = If(chosen Is Nothing, "", Trim(chosen("it_chart") & "").PadRight(8) & Trim(chosen("it_jinchal") & "").PadRight(2) & Trim(chosen("it_ibymd") & ""))
            Return chosen IsNot Nothing
        End Function

        ''' <summary>
        ''' Picks an order code in use today (ys with its name from jk; gubun "H": hys, hjk): seekGubun
        ''' "항목코드" or "항코드" lists only the codes whose 항목 code starts with seekValue, other
        ''' seekGubun start the search by name from seekValue. result is the code.
        ''' </summary>
        Public Sub YsSearch(wsrec As SuRec, con As MySqlConnection, seekGubun As String, seekValue As String, ByRef result As String, Optional gubun As String = "")
            Dim codeTable = If(Trim(gubun) = "H", "hys", "ys"), priceTable = If(Trim(gubun) = "H", "hjk", "jk")
            Dim byHeading = Trim(seekGubun) = "항목코드" OrElse Trim(seekGubun) = "항코드"
            Dim heading = If(byHeading, Trim(seekValue & ""), "")
            Dim today = Format(Now, "yyyyMMdd")
            Dim chosen = SeekDialog.Pick("수가 검색", {"명칭", "코드"}, "명칭", If(byHeading, "", seekValue),
                                         {"코드", "명칭", "항목", "약구"}, Nothing,
                                         Function(field, text) Query(con, wsrec.DBDir,
                                             "SELECT ys_code, IFNULL((SELECT jk_kormyung FROM " & priceTable & " WHERE jk_code = ys_code AND jk_ymd <= @today ORDER BY jk_ymd DESC LIMIT 1), '') AS kormyung, ys_hmcode, ys_yakgu " &
                                             "FROM " & codeTable & " WHERE ys_hmcode LIKE CONCAT(@heading, '%') AND (ys_jungji = '' OR ys_jungji > @today) " &
                                             If(field = "코드", "HAVING ys_code LIKE CONCAT(@text, '%') ", "HAVING kormyung LIKE CONCAT('%', @text, '%') ") &
                                             "ORDER BY ys_code LIMIT 500", New With {text, heading, today}))
            result = If(chosen Is Nothing, "", Trim(chosen("ys_code") & ""))
        End Sub

        ''' <summary>
        ''' Picks a disease code in force on ymd (sk; gubun "H": hsk) by name (seekGubun "명칭") or by
        ''' code; code and name take the one picked ("" when none).
        ''' </summary>
        Public Sub skSearch(wsrec As SuRec, con As MySqlConnection, gubun As String, ByRef code As String, ByRef name As String, seekGubun As String, ymd As String)
            Dim table = If(Trim(gubun) = "H", "hsk", "sk")
            Dim chosen = SeekDialog.Pick("상병 검색", {"명칭", "코드"}, If(Trim(seekGubun) = "코드", "코드", "명칭"), "",
                                         {"코드", "명칭", "영문명칭"}, Nothing,
                                         Function(field, text) Query(con, wsrec.DBDir,
                                             "SELECT sk_code, sk_kormyung, sk_engmyung FROM " & table & " s " &
                                             "WHERE sk_ymd = (SELECT MAX(t.sk_ymd) FROM " & table & " t WHERE t.sk_code = s.sk_code AND t.sk_ymd <= @ymd) " &
                                             If(field = "코드", "AND sk_code LIKE CONCAT(@text, '%') ", "AND (sk_kormyung LIKE CONCAT('%', @text, '%') OR sk_engmyung LIKE CONCAT('%', @text, '%')) ") &
                                             "ORDER BY sk_code LIMIT 500", New With {text, ymd}))
            code = If(chosen Is Nothing, "", Trim(chosen("sk_code") & ""))
            name = If(chosen Is Nothing, "", Trim(chosen("sk_kormyung") & ""))
        End Sub

        ''' <summary>The rows of sql with the members of param as @ parameters, run on con in database db.</summary>
        Private Shared Function Query(con As MySqlConnection, db As String, sql As String, param As Object) As DataTable
            If con.State <> ConnectionState.Open Then con.Open()
            If Not String.IsNullOrEmpty(db) AndAlso Not String.Equals(con.Database, db, StringComparison.OrdinalIgnoreCase) Then con.ChangeDatabase(db)
            Dim rows As New DataTable
            Using reader = con.ExecuteReader(sql, param)
                rows.Load(reader)
            End Using
            Return rows
        End Function

    End Class

    ''' <summary>
    ''' The dialog of the searches: the field searched, the text, and the rows that the loader gives
    ''' for them (the first columns shown under the headers); Chosen is the row picked.
    ''' </summary>
    Friend Class SeekDialog
        Inherits Form

        Friend ReadOnly FieldCombo As New ComboBox With {.Name = "FieldCombo", .DropDownStyle = ComboBoxStyle.DropDownList, .Width = 100}
        Friend ReadOnly SeekText As New TextBox With {.Name = "SeekText", .Width = 220}
        Friend ReadOnly ResultList As New ListView With {.Name = "ResultList", .View = View.Details, .FullRowSelect = True, .MultiSelect = False, .HideSelection = False, .Dock = DockStyle.Fill}
        Friend Chosen As DataRow
        Private ReadOnly loader As Func(Of String, String, DataTable)

        Friend Sub New(title As String, fields() As String, field As String, text As String, headers() As String, loader As Func(Of String, String, DataTable))
            Me.Text = title : Me.loader = loader
            Size = New Size(680, 480) : StartPosition = FormStartPosition.CenterParent : KeyPreview = True
            FieldCombo.Items.AddRange(fields)
            FieldCombo.SelectedIndex = Math.Max(0, Array.IndexOf(fields, field))
            SeekText.Text = Trim(text & "")
            For Each header In headers
                ResultList.Columns.Add(header, 120)
            Next
            Dim pickButton As New Button With {.Name = "PickButton", .Text = "선택", .DialogResult = DialogResult.OK}
            Dim cancelButton As New Button With {.Name = "CancelButton", .Text = "취소", .DialogResult = DialogResult.Cancel}
            Dim top As New FlowLayoutPanel With {.Dock = DockStyle.Top, .Height = 32}
            top.Controls.AddRange({FieldCombo, SeekText, pickButton, cancelButton})
            Controls.Add(ResultList)
            Controls.Add(top)
            Me.CancelButton = cancelButton
            AddHandler ResultList.DoubleClick, Sub() If ResultList.SelectedItems.Count > 0 Then DialogResult = DialogResult.OK
            AddHandler FieldCombo.SelectedIndexChanged, Sub() If Visible Then ListLoad()
            AddHandler Shown, Sub() ListLoad()
        End Sub

        ''' <summary>Lists the rows that fit the field and text, the first one selected.</summary>
        Friend Sub ListLoad()
            Dim rows = loader(CStr(FieldCombo.SelectedItem), Trim(SeekText.Text))
            ResultList.BeginUpdate()
            ResultList.Items.Clear()
            For Each row As DataRow In rows.Rows
                Dim cells = Enumerable.Range(0, ResultList.Columns.Count).Select(Function(i) Trim(row(i) & "")).ToArray()
                ResultList.Items.Add(New ListViewItem(cells) With {.Tag = row})
            Next
            If ResultList.Items.Count > 0 Then ResultList.Items(0).Selected = True
            ResultList.EndUpdate()
        End Sub

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            ' Enter in the text lists again; Enter elsewhere picks the selected row.
            If e.KeyCode = Keys.Enter Then
                e.Handled = True : e.SuppressKeyPress = True
                If ActiveControl Is SeekText Then ListLoad() : ResultList.Focus() Else DialogResult = DialogResult.OK
            End If
            MyBase.OnKeyDown(e)
        End Sub

        Protected Overrides Sub OnFormClosing(e As FormClosingEventArgs)
            Chosen = If(DialogResult = DialogResult.OK AndAlso ResultList.SelectedItems.Count > 0, CType(ResultList.SelectedItems(0).Tag, DataRow), Nothing)
            MyBase.OnFormClosing(e)
        End Sub

        ''' <summary>Shows the dialog (at location, a Point, when given) and returns the row picked; Nothing when none.</summary>
        Friend Shared Function Pick(title As String, fields() As String, field As String, text As String, headers() As String, location As Object, loader As Func(Of String, String, DataTable)) As DataRow
            Using dialog As New SeekDialog(title, fields, field, text, headers, loader)
                If location IsNot Nothing Then dialog.StartPosition = FormStartPosition.Manual : dialog.Location = CType(location, Point)
                dialog.ShowDialog()
                Return dialog.Chosen
            End Using
        End Function

    End Class

End Namespace
