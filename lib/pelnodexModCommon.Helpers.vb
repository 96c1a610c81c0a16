' pelnodexModCommon: combo items that carry values and the combos filled from the code tables,
' text splitting, the sums that the payment screens share, the audit log of changed rows, a pick
' list dialog, a spread drop-down builder and messages to the other computers.
Imports MySql.Data.MySqlClient

Namespace pelnodexModCommon

    ''' <summary>An item of a combo: the text shown and the values kept behind it.</summary>
    Public Class ComboValueItem
        Public Property Text As String
        Public Property Values As Object()

        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

    Public Module csCombo
        ''' <summary>Adds an item showing text and keeping values (one value or an array of them).</summary>
        Public Sub ItemsAdd(combo As ComboBox, text As String, values As Object)
            Dim kept As Object() = If(TypeOf values Is Array AndAlso Not TypeOf values Is String, CType(values, IEnumerable).Cast(Of Object).ToArray(), {values})
            combo.Items.Add(New ComboValueItem With {.Text = text, .Values = kept})
        End Sub

        ''' <summary>Value number index of the selected item ("" when none); set, it selects the first item holding that value.</summary>
        Public Property SelectedValue(combo As ComboBox, Optional index As Integer = 0) As Object
            Get
                Dim item = TryCast(combo.SelectedItem, ComboValueItem)
                If item Is Nothing OrElse index >= item.Values.Length Then Return ""
                Return item.Values(index)
            End Get
            Set(value As Object)
                For Each item In combo.Items.OfType(Of ComboValueItem)()
                    If index < item.Values.Length AndAlso String.Equals(item.Values(index) & "", value & "") Then
                        combo.SelectedItem = item
                        Return
                    End If
                Next
            End Set
        End Property

        ''' <summary>
        ''' Fills combo with the 진료실 (doctor rooms) in force on ymd as "code name", each once under
        ''' its latest name; with addAll "99 전체" (no room filter) comes first and is chosen.
        ''' </summary>
        Public Sub ComboJinchalSet(ymd As String, combo As ComboBox, Optional addAll As Boolean = False)
            Dim rooms = SeekRows("SELECT doctor_code, doctor_myung FROM doctor WHERE doctor_ymd <= @p0 AND (doctor_jungji = '' OR doctor_jungji >= @p0) ORDER BY doctor_code, doctor_ymd DESC", WSREC.DBDir, ymd)
            combo.Items.Clear()
            If addAll Then combo.Items.Add("99 전체")
            For Each room In rooms.Rows.Cast(Of DataRow).GroupBy(Function(r) Trim(r("doctor_code") & ""))
                combo.Items.Add(room.Key & " " & Trim(room.First()("doctor_myung") & ""))
            Next
            If addAll Then combo.SelectedIndex = 0
        End Sub

        ''' <summary>Chooses the first item whose text begins with value (compared over length characters); none found, the choice stays.</summary>
        Public Sub ComboValueSearch(combo As ComboBox, value As String, length As Integer)
            For i = 0 To combo.Items.Count - 1
                If Strings.Left(combo.GetItemText(combo.Items(i)), length) = Trim(value & "") Then combo.SelectedIndex = i : Return
            Next
        End Sub

        ''' <summary>The combo shows the Value of each pair and stands for its Key (SelectedValue).</summary>
        Private Sub BindPairs(combo As ComboBox, pairs As List(Of KeyValuePair(Of String, String)))
            combo.DataSource = Nothing
            combo.Items.Clear()
            combo.DisplayMember = "Value"
            combo.ValueMember = "Key"
            combo.DataSource = pairs
        End Sub

        Private Function Pair(key As String, text As String) As KeyValuePair(Of String, String)
            Return New KeyValuePair(Of String, String)(key, text)
        End Function

        Private Function Stations() As DataTable
            Return SeekRows("SELECT bsb_station, bsb_stationname FROM bsbase WHERE bsb_index = '1' ORDER BY bsb_station", WSREC.DBDir)
        End Function

        ''' <summary>
        ''' Fills combo with the nursing stations (bsbase index 1) by name, each standing for its code
        ''' (SelectedValue); with addAll "전체", standing for "00", comes first.
        ''' </summary>
        Public Sub ComboBsbase(combo As ComboBox, Optional addAll As Boolean = False)
            Dim pairs As New List(Of KeyValuePair(Of String, String))
            If addAll Then pairs.Add(Pair("00", "전체"))
            For Each r As DataRow In Stations().Rows
                pairs.Add(Pair(Trim(r("bsb_station") & ""), Trim(r("bsb_stationname") & "")))
            Next
            BindPairs(combo, pairs)
        End Sub

        ''' <summary>
        ''' Fills combo with the wards (bsbase index 2) of station (of every station when it is "" or
        ''' "00") by name, after "전체" standing for "00". A ward stands for its code quoted as an
        ''' item of an SQL IN list ('101'), which is how the callers use it.
        ''' </summary>
        Public Sub ComboBsbase_sub(combo As ComboBox, station As Object)
            Dim pairs As New List(Of KeyValuePair(Of String, String)) From {Pair("00", "전체")}
            Dim wards = SeekRows("SELECT bsb_ward, MAX(bsb_wardname) AS wardname FROM bsbase WHERE bsb_index = '2' AND (@p0 IN ('', '00') OR bsb_station = @p0) GROUP BY bsb_ward ORDER BY bsb_ward", WSREC.DBDir, Trim(station & ""))
            For Each r As DataRow In wards.Rows
                Dim ward = Trim(r("bsb_ward") & ""), name = Trim(r("wardname") & "")
                pairs.Add(Pair("'" & MySqlHelper.EscapeString(ward) & "'", If(name = "", ward, name)))
            Next
            BindPairs(combo, pairs)
        End Sub

        ''' <summary>Fills combo with the nursing stations (bsbase index 1) as "code name"; with addAll "00 전체" comes first.</summary>
        Public Sub ComboSet_Ward(combo As ComboBox, Optional addAll As Boolean = False)
            combo.Items.Clear()
            If addAll Then combo.Items.Add("00 전체")
            For Each r As DataRow In Stations().Rows
                combo.Items.Add(Trim(r("bsb_station") & "") & " " & Trim(r("bsb_stationname") & ""))
            Next
        End Sub

        ''' <summary>Fills combo with the 보훈 (veterans') classes that a patient row keeps in wj_etc8, as "code name".</summary>
        Public Sub BohunComboSet(combo As ComboBox)
            combo.Items.Clear()
            combo.Items.AddRange(New Object() {"0 해당없음", "1 (60%)감면대상자", "9 (90%)참전유공자", "S 상이자-7급"})
        End Sub
    End Module

    Public Class CsString
        ''' <summary>Part number index of text split at separator ("" past the last part).</summary>
        Public Shared Function GetStringSplitIndex(text As String, index As Integer, separator As String) As String
            Dim parts = Split(text & "", separator)
            Return If(index >= 0 AndAlso index < parts.Length, parts(index), "")
        End Function
    End Class

    Public Module clsCalcModule
        ''' <summary>Takes the bank deposits out of the cash taken; receipted cash cannot stay above what cash is left.</summary>
        Public Sub cashAcctSplit(tongjang As Double, ByRef cash As Double, ByRef cashYong As Double)
            cash -= tongjang
            If cashYong > cash Then cashYong = Math.Max(cash, 0)
        End Sub

        ''' <summary>The name of a 항 (section of the fee schedule) code (codemyung list 항).</summary>
        Public Function hCodeNameSeek(hCode As String) As String
            Return CodeMyungSeek("항", hCode)
        End Function

        ''' <summary>Whether the hospital is a 요양병원 (setup of business 00, number yoyang, is Y).</summary>
        Public Function 요양병원여부() As Boolean
            Return UCase(ServerSetupRead("00", "yoyang")) = "Y"
        End Function
    End Module

    ''' <summary>The base list (baselist: bl_group, bl_item, bl_myung, bl_use) of switches and texts by group and item.</summary>
    Public Class clsBaseList
        Private Shared Function Row(group As String, item As String) As DataTable
            Return My_SELECT(myCon, "SELECT * FROM baselist WHERE bl_group = '" & MySqlHelper.EscapeString(group) & "' AND bl_item = '" & MySqlHelper.EscapeString(item) & "' LIMIT 1", WSREC.DBDir)
        End Function

        ''' <summary>Column of the item of group ("" when there is none).</summary>
        Public Shared Function Seeks(group As String, item As String, column As String) As String
            Dim found = Row(group, item)
            Return If(found.Rows.Count = 0, "", Trim(found.Rows(0)(column) & ""))
        End Function

        ''' <summary>Whether the item of group is there and switched on (bl_use "1").</summary>
        Public Shared Function Exists(group As String, item As String) As Boolean
            Return Seeks(group, item, "bl_use") = "1"
        End Function
    End Class

    Public Class clsCommon
        ''' <summary>The 상해외인 codes as "code name" (codemyung list 상해외인); one list serves every wegu and yuhyung.</summary>
        Public Shared Function GetSanghaeList(wegu As String, yuhyung As String) As List(Of String)
            Dim list = My_SELECT(myCon, "SELECT cm_code, cm_myung FROM codemyung WHERE cm_kind = '상해외인' ORDER BY cm_code", WSREC.DBDir)
            Return list.Rows.Cast(Of DataRow).Select(Function(r) Trim(r("cm_code") & "") & " " & Trim(r("cm_myung") & "")).ToList()
        End Function
    End Class

    Public Class programLoadProcedure
        ''' <summary>Records in programjoblog that the user did a job (logGubun, e.g. EXCEL) in program; whether it was written.</summary>
        Public Shared Function programLogInsert(logGubun As String, program As String, memo As String, usrR As pelnodexVarSetup.clsVarSetup.userRecord) As Boolean
            Dim sql = "INSERT INTO programjoblog (pj_user, pj_program, pj_gubun, pj_memo, pj_computer, pj_date) VALUES ('" &
                MySqlHelper.EscapeString(usrR.ID & "") & "', '" & MySqlHelper.EscapeString(program & "") & "', '" & MySqlHelper.EscapeString(logGubun & "") & "', '" &
                MySqlHelper.EscapeString(memo & "") & "', '" & MySqlHelper.EscapeString(COMNAME) & "', DATE_FORMAT(NOW(), '%Y%m%d%H%i%s'))"
            Try
                My_EXECUTE(myCon, sql, WSREC.DBDir)
                Return True
            Catch ex As MySqlException
                ErrLog2(sql, True)
                Return False
            End Try
        End Function
    End Class

    Public Enum SaveLogKind
        Insert
        취소
    End Enum

    Public Class CsLog
        ''' <summary>
        ''' Records in cslog of database db who did what (kind) to the rows of table that meet
        ''' condition ("AND …"), with their values as they now stand.
        ''' </summary>
        Public Shared Sub Save(db As String, table As String, kind As SaveLogKind, userId As String, condition As String)
            Dim rows = My_SELECT(myCon, "SELECT * FROM " & table & " WHERE 1 = 1 " & condition, db)
            Dim data = String.Join(vbLf, rows.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", rows.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName & "=" & r(c).ToString()))))
            Using cmd As New MySqlCommand("INSERT INTO cslog (log_table, log_kind, log_user, log_computer, log_date, log_condition, log_data) VALUES (@table, @kind, @user, @computer, DATE_FORMAT(NOW(), '%Y%m%d%H%i%s'), @condition, @data)", myCon)
                cmd.Parameters.AddWithValue("@table", table)
                cmd.Parameters.AddWithValue("@kind", kind.ToString())
                cmd.Parameters.AddWithValue("@user", If(userId, ""))
                cmd.Parameters.AddWithValue("@computer", COMNAME)
                cmd.Parameters.AddWithValue("@condition", If(condition, ""))
                cmd.Parameters.AddWithValue("@data", data)
                cmd.ExecuteNonQuery()
            End Using
        End Sub
    End Class

    ''' <summary>Whole-number settings of this computer kept between sessions (clientSetup kind "int"); an unset one reads 0.</summary>
    Public NotInheritable Class SettingsInt
        ''' <summary>How the ward board prints: 0 in black and white, otherwise in colour.</summary>
        Public Shared Property 병실현황판_출력색상 As Integer
            Get
                Return CInt(myVal(clientSetupRead("int", "병실현황판_출력색상")))
            End Get
            Set(value As Integer)
                clientSetupSave("int", "병실현황판_출력색상", CStr(value))
            End Set
        End Property
    End Class

    ''' <summary>A small modal list from which the user picks one entry.</summary>
    Public NotInheritable Class myDialog
        ''' <summary>
        ''' Lists the texts (values) of items under title and returns the key of the entry chosen
        ''' (double-click, Enter or 확인); Nothing when cancelled.
        ''' </summary>
        Public Shared Function ShowList(title As String, items As Dictionary(Of String, String), size As Size) As String
            Using form As New Form With {.Text = title, .FormBorderStyle = FormBorderStyle.FixedDialog, .StartPosition = FormStartPosition.CenterParent,
                                         .MinimizeBox = False, .MaximizeBox = False, .ShowInTaskbar = False, .ClientSize = size}
                Dim list As New ListBox With {.Dock = DockStyle.Fill, .IntegralHeight = False}
                For Each entry In items
                    list.Items.Add(New ComboValueItem With {.Text = entry.Value, .Values = {entry.Key}})
                Next
                If list.Items.Count > 0 Then list.SelectedIndex = 0
                Dim ok As New Button With {.Text = "확인", .DialogResult = DialogResult.OK}
                Dim cancel As New Button With {.Text = "취소", .DialogResult = DialogResult.Cancel}
                Dim bar As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .FlowDirection = FlowDirection.RightToLeft, .Height = 34}
                bar.Controls.AddRange({cancel, ok})
                form.Controls.AddRange({list, bar})
                form.AcceptButton = ok
                form.CancelButton = cancel
                AddHandler list.DoubleClick, Sub() If list.SelectedItem IsNot Nothing Then form.DialogResult = DialogResult.OK
                If form.ShowDialog() <> DialogResult.OK OrElse list.SelectedItem Is Nothing Then Return Nothing
                Return CStr(CType(list.SelectedItem, ComboValueItem).Values(0))
            End Using
        End Function

        Public Shared Function ShowList(items As Dictionary(Of String, String), title As String) As String
            Return ShowList(title, items, New Size(280, 200))
        End Function
    End Class

    ''' <summary>Work with no arguments kept to be run later (Invoke).</summary>
    Public Delegate Sub VoidCallback()

    ''' <summary>Work that takes a kind (gubun) kept to be run later (Invoke).</summary>
    Public Delegate Sub GubunHandler(Of T)(gubun As T)

    ''' <summary>
    ''' Builds a drop-down cell type for a spread column: ColumnAdd names the list's columns,
    ''' ItemsAdd adds rows of values; gcComboCellType shows the textColumn value of each row and
    ''' keeps its valueColumn value as the item's data. The list is listWidth wide (at least its
    ''' columns' width) and drops listHeight pixels (rows of 16). A row's picture and tag are not shown.
    ''' </summary>
    Public Class GcComboCellController
        Private ReadOnly ListWidth, ListHeight, TextColumn, ValueColumn As Integer
        Private ReadOnly ColumnWidths As New List(Of Integer)
        Private ReadOnly Rows As New List(Of Object())

        Public Sub New(listWidth As Integer, listHeight As Integer, textColumn As Integer, valueColumn As Integer)
            Me.ListWidth = listWidth
            Me.ListHeight = listHeight
            Me.TextColumn = textColumn
            Me.ValueColumn = valueColumn
        End Sub

        Public Sub ColumnAdd(header As String, width As Integer)
            ColumnWidths.Add(width)
        End Sub

        Public Sub ItemsAdd(values As Object(), picture As Image, tag As Object)
            Rows.Add(If(values, New Object() {}))
        End Sub

        Private Shared Function Value(row As Object(), column As Integer) As String
            Return If(column < row.Length, CStr(row(column) & ""), "")
        End Function

        Public ReadOnly Property gcComboCellType As FarPoint.Win.Spread.CellType.ComboBoxCellType
            Get
                Return New FarPoint.Win.Spread.CellType.ComboBoxCellType With {
                    .Items = Rows.Select(Function(r) Value(r, TextColumn)).ToArray(),
                    .ItemData = Rows.Select(Function(r) Value(r, ValueColumn)).ToArray(),
                    .ListWidth = Math.Max(ListWidth, ColumnWidths.Sum()),
                    .MaxDrop = Math.Max(1, ListHeight \ 16)}
            End Get
        End Property
    End Class

    ''' <summary>
    ''' A message to other computers of the hospital: SendMessage writes one row per computer added
    ''' into memessage (mm_ymd, mm_time, sender, recipient, text, mm_read ''), where each
    ''' computer's messenger finds what is addressed to it. A computer is known by the programs
    ''' opened on it (programlog).
    ''' </summary>
    Public Class MeMessageManager
        Private ReadOnly Ymd, Text As String
        Private ReadOnly Computers As New List(Of String)

        Public Sub New(ymd As String, text As String)
            Me.Ymd = ymd
            Me.Text = text
        End Sub

        Private Sub AddFrom(rows As DataTable)
            For Each r As DataRow In rows.Rows
                Dim name = Trim(r(0) & "")
                If name <> "" AndAlso Not Computers.Contains(name) Then Computers.Add(name)
            Next
        End Sub

        ''' <summary>Every computer on which a program has been opened.</summary>
        Public Sub AddAllComputers()
            AddFrom(SeekRows("SELECT DISTINCT pl_computer FROM programlog", WSREC.DBDir))
        End Sub

        ''' <summary>The computers on which users of the department (member.user_bu) have opened a program.</summary>
        Public Sub AddComputerNamesOfJiwon(bu As String)
            AddFrom(SeekRows("SELECT DISTINCT pl_computer FROM programlog JOIN member ON user_id = pl_user WHERE user_bu = @p0", WSREC.DBDir, bu))
        End Sub

        Public Sub SendMessage()
            For Each computer In Computers
                DpExecute(myCon, "INSERT INTO memessage (mm_ymd, mm_time, mm_fromcomputer, mm_fromuser, mm_tocomputer, mm_text, mm_read) VALUES (@Ymd, DATE_FORMAT(NOW(), '%H%i%s'), @From, @User, @To, @Text, '')",
                          New With {Ymd, .From = COMNAME, .User = USERNAME, .To = computer, Text}, WSREC.DBDir)
            Next
        End Sub
    End Class

End Namespace
