' pelnodexModCommon: combo items that carry values, text splitting, the sums that the payment
' screens share, and the audit log of changed rows.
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

End Namespace
