' pelnodexModCommon: the host's connection and settings, the database helpers and the small
' look-ups and text helpers that the screens share.
Imports System.Configuration
Imports System.IO
Imports System.Reflection
Imports System.Text
Imports Dapper
Imports MySql.Data.MySqlClient
Imports pelnodexVarSetup.clsVarSetup

Namespace pelnodexModCommon

    Public Module modCommon

#Region "What the host hands in"
        ''' <summary>The host's open connection; every helper runs on it unless given another.</summary>
        Public myCon As MySqlConnection
        ''' <summary>The host's settings (DBDir, JinryoDir, MisDir, SetupNNN …).</summary>
        Public WSREC As SuRec
        ''' <summary>Per-business settings, indexed by the business code (saup) as a number.</summary>
        Public WKSREC() As KwaSuRec
        ''' <summary>The base list's switches by group.</summary>
        Public BaseListR As New BaseListRecord
        ''' <summary>The name of this computer, written into log rows and scratch table names.</summary>
        Public COMNAME As String = Environment.MachineName
        ''' <summary>The host program's folder, where its helper programs lie.</summary>
        Public BasePath As String = Application.StartupPath
        ''' <summary>Name of the user at work, written into the rows that record who entered them.</summary>
        Public USERNAME As String = Environment.UserName
        ''' <summary>Key of the jumin encryption (appSettings "EncryptKey" of the host's config).</summary>
        Public EncryptKey As String = If(ConfigurationManager.AppSettings("EncryptKey"), "")
        ''' <summary>Database that holds one empty table per name that TableCreate can make.</summary>
        Public TemplateDB As String = If(ConfigurationManager.AppSettings("TemplateDB"), "tabletemplate")

        Private CurrentTransaction As MySqlTransaction
#End Region

#Region "Database"
        ''' <summary>Opens the connection when closed and makes db its current database.</summary>
        Private Sub UseDatabase(con As MySqlConnection, db As String)
            If con.State <> ConnectionState.Open Then con.Open()
            If Not String.IsNullOrEmpty(db) AndAlso Not String.Equals(con.Database, db, StringComparison.OrdinalIgnoreCase) Then
                con.ChangeDatabase(db)
            End If
        End Sub

        Private Function NewCommand(con As MySqlConnection, sql As String, db As String) As MySqlCommand
            UseDatabase(con, db)
            Return New MySqlCommand(sql, con, If(CurrentTransaction IsNot Nothing AndAlso CurrentTransaction.Connection Is con, CurrentTransaction, Nothing))
        End Function

        Private Function ActiveTransaction(con As MySqlConnection) As MySqlTransaction
            Return If(CurrentTransaction IsNot Nothing AndAlso CurrentTransaction.Connection Is con, CurrentTransaction, Nothing)
        End Function

        ''' <summary>Runs a SELECT in database db and returns its rows; an empty statement gives no rows. A failure reaches the caller.</summary>
        Public Function My_SELECT(con As MySqlConnection, sql As String, Optional db As String = "") As DataTable
            Dim dt As New DataTable
            If Trim(sql & "") = "" Then Return dt
            Using cmd = NewCommand(con, sql, db), adapter As New MySqlDataAdapter(cmd)
                adapter.Fill(dt)
            End Using
            Return dt
        End Function

        ''' <summary>Runs a SELECT in database db and returns a DataSet whose table is named tableName.</summary>
        Public Function My_SELECT_dS(con As MySqlConnection, sql As String, Optional db As String = "", Optional tableName As String = "Table") As DataSet
            Dim ds As New DataSet
            Using cmd = NewCommand(con, sql, db), adapter As New MySqlDataAdapter(cmd)
                adapter.Fill(ds, tableName)
            End Using
            Return ds
        End Function

        ''' <summary>
        ''' Runs a statement in database db and returns the number of rows it touched; lastInsertedId
        ''' receives the key that the server gave a row inserted with a NULL or empty auto column.
        ''' </summary>
        Public Function My_EXECUTE(con As MySqlConnection, sql As String, Optional db As String = "", Optional ByRef lastInsertedId As Long = 0) As Integer
            Using cmd = NewCommand(con, sql, db)
                My_EXECUTE = cmd.ExecuteNonQuery()
                lastInsertedId = cmd.LastInsertedId
            End Using
        End Function

        ''' <summary>
        ''' Runs action in one transaction on con: commits when it ends, rolls back and passes the error
        ''' on when it throws.
        ''' </summary>
        Public Sub Transaction(con As MySqlConnection, action As Action)
            If con.State <> ConnectionState.Open Then con.Open()
            If ActiveTransaction(con) IsNot Nothing Then action() : Return
            CurrentTransaction = con.BeginTransaction()
            Try
                action()
                CurrentTransaction.Commit()
            Catch
                CurrentTransaction.Rollback()
                Throw
            Finally
                CurrentTransaction = Nothing
            End Try
        End Sub

        ''' <summary>Lets Dapper fill a model whose members are named after the columns less their table prefix (doctor_code → Code).</summary>
        Private ReadOnly MappedTypes As New HashSet(Of Type)

        Friend Sub MapByColumnSuffix(type As Type)
            If type Is GetType(String) OrElse type.IsPrimitive OrElse type.IsValueType AndAlso type.Namespace = "System" Then Return
            SyncLock MappedTypes
                If Not MappedTypes.Add(type) Then Return
            End SyncLock
            SqlMapper.SetTypeMap(type, New CustomPropertyTypeMap(type, Function(t, column) FindMember(Of PropertyInfo)(t.GetProperties(), column)))
        End Sub

        ''' <summary>The member named like the column, else like the column after its first underscore.</summary>
        Friend Function FindMember(Of TMember As MemberInfo)(members As IEnumerable(Of TMember), column As String) As TMember
            Dim found = members.FirstOrDefault(Function(m) String.Equals(m.Name, column, StringComparison.OrdinalIgnoreCase))
            If found Is Nothing AndAlso column.Contains("_") Then
                Dim suffix = column.Substring(column.IndexOf("_"c) + 1)
                found = members.FirstOrDefault(Function(m) String.Equals(m.Name, suffix, StringComparison.OrdinalIgnoreCase))
            End If
            Return found
        End Function

        Public Function DpQuery(Of T)(con As MySqlConnection, sql As String, Optional param As Object = Nothing, Optional db As String = "") As List(Of T)
            MapByColumnSuffix(GetType(T))
            UseDatabase(con, db)
            Return con.Query(Of T)(sql, param, ActiveTransaction(con)).ToList()
        End Function

        ''' <summary>The first row as T, or Nothing when there is none.</summary>
        Public Function DpQueryFirst(Of T)(con As MySqlConnection, sql As String, Optional param As Object = Nothing, Optional db As String = "") As T
            MapByColumnSuffix(GetType(T))
            UseDatabase(con, db)
            Return con.QueryFirstOrDefault(Of T)(sql, param, ActiveTransaction(con))
        End Function

        Public Function DpExecute(con As MySqlConnection, sql As String, Optional param As Object = Nothing, Optional db As String = "") As Integer
            UseDatabase(con, db)
            Return con.Execute(sql, param, ActiveTransaction(con))
        End Function

        ''' <summary>Runs sql with the members of param as its @ parameters and returns the first cell.</summary>
        Public Function DpExecuteScalar(Of T)(con As MySqlConnection, sql As String, param As T, Optional db As String = "") As Object
            UseDatabase(con, db)
            Return con.ExecuteScalar(sql, param, ActiveTransaction(con))
        End Function

        ''' <summary>Whether table exists in db; when missing and create is set, it is made first (see TableCreate).</summary>
        Public Function TableExist(con As MySqlConnection, kind As String, db As String, table As String, Optional create As Boolean = False) As Boolean
            Dim exists = TableExists(db, table, con)
            If Not exists AndAlso create Then
                TableCreate(con, kind, db, table)
                exists = TableExists(db, table, con)
            End If
            Return exists
        End Function

        Public Function TableExists(db As String, table As String, Optional con As MySqlConnection = Nothing) As Boolean
            Using cmd = NewCommand(If(con, myCon), "SELECT COUNT(*) FROM information_schema.TABLES WHERE TABLE_SCHEMA = @db AND TABLE_NAME = @table", "")
                cmd.Parameters.AddWithValue("@db", db)
                cmd.Parameters.AddWithValue("@table", table)
                Return CInt(cmd.ExecuteScalar()) > 0
            End Using
        End Function

        ''' <summary>
        ''' Makes each missing table in db like its model in TemplateDB. The model is named after the
        ''' table less its trailing digits (the year, month or chart number), led by kind and "_" when
        ''' a kind is given: sn2024 of kind sunap → sunap_sn, js202401 of kind jinryo → jinryo_js,
        ''' d00013000 of kind history → history_d, paysubmitlog → paysubmitlog.
        ''' </summary>
        Public Sub TableCreate(con As MySqlConnection, kind As String, db As String, tables As Object)
            Dim names As IEnumerable(Of String) = If(TypeOf tables Is String, {CStr(tables)}, CType(tables, IEnumerable).Cast(Of Object).Select(Function(x) CStr(x)))
            For Each table In names
                Dim prefix = Text.RegularExpressions.Regex.Replace(table, "\d+$", "")
                Dim model = If(String.IsNullOrEmpty(kind), prefix, kind & "_" & prefix)
                My_EXECUTE(con, String.Format("CREATE TABLE IF NOT EXISTS `{0}`.`{1}` LIKE `{2}`.`{3}`", db, table, TemplateDB, model))
            Next
        End Sub

        ''' <summary>"col = VALUES(col), …" over the columns of table that are not its primary key, for ON DUPLICATE KEY UPDATE.</summary>
        Public Function DuplicateStringSeek(con As MySqlConnection, db As String, table As String) As String
            Dim columns As New List(Of String)
            Using cmd = NewCommand(con, "SELECT COLUMN_NAME FROM information_schema.COLUMNS WHERE TABLE_SCHEMA = @db AND TABLE_NAME = @table AND COLUMN_KEY <> 'PRI' ORDER BY ORDINAL_POSITION", "")
                cmd.Parameters.AddWithValue("@db", db)
                cmd.Parameters.AddWithValue("@table", table)
                Using reader = cmd.ExecuteReader()
                    While reader.Read()
                        columns.Add(reader.GetString(0))
                    End While
                End Using
            End Using
            Return String.Join(", ", columns.Select(Function(c) String.Format("`{0}` = VALUES(`{0}`)", c)))
        End Function

        ''' <summary>One value of a query with @ parameters, as text ("" when no row).</summary>
        Friend Function SeekValue(sql As String, db As String, ParamArray values() As Object) As String
            Using cmd = NewCommand(myCon, sql, db)
                For i = 0 To values.Length - 1
                    cmd.Parameters.AddWithValue("@p" & i, values(i))
                Next
                Return Trim(cmd.ExecuteScalar() & "")
            End Using
        End Function

        ''' <summary>The rows of a query with @ parameters (@p0, @p1 … in the order of values).</summary>
        Friend Function SeekRows(sql As String, db As String, ParamArray values() As Object) As DataTable
            Dim dt As New DataTable
            Using cmd = NewCommand(myCon, sql, db)
                For i = 0 To values.Length - 1
                    cmd.Parameters.AddWithValue("@p" & i, values(i))
                Next
                Using adapter As New MySqlDataAdapter(cmd)
                    adapter.Fill(dt)
                End Using
            End Using
            Return dt
        End Function

        ''' <summary>
        ''' A value made safe to stand between single quotes in SQL (quotes and backslashes escaped),
        ''' cut to maxBytes bytes first (0: whole); Nothing and DBNull give "".
        ''' </summary>
        Public Function SqlStr(value As Object, Optional maxBytes As Integer = 0) As String
            Dim text = If(value Is Nothing OrElse IsDBNull(value), "", CStr(value & ""))
            If maxBytes > 0 Then text = HLeft(text, maxBytes).TrimEnd()
            Return MySqlHelper.EscapeString(text)
        End Function

        ''' <summary>The picture that a blob column holds (the bytes of an image file); Nothing when empty.</summary>
        Public Function ImgLoad(value As Object) As Image
            Dim bytes = TryCast(value, Byte())
            If bytes Is Nothing OrElse bytes.Length = 0 Then Return Nothing
            Using stream As New MemoryStream(bytes), picture = Image.FromStream(stream)
                Return New Bitmap(picture)
            End Using
        End Function

        ''' <summary>Byte-for-byte copy of a blob value as an SQL literal (NULL when empty).</summary>
        Public Function Blob_To_Str(value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return "NULL"
            Dim bytes = If(TypeOf value Is Byte(), CType(value, Byte()), Encoding.UTF8.GetBytes(CStr(value)))
            If bytes.Length = 0 Then Return "NULL"
            Return "0x" & BitConverter.ToString(bytes).Replace("-", "")
        End Function
#End Region

#Region "Jumin encryption"
        ''' <summary>
        ''' The SQL value that stores plain: encrypted with AES under EncryptKey (as hex) when the
        ''' host's encryption type WSREC.Setup237 is set, which the rows record as their enctype;
        ''' quoted as it is otherwise.
        ''' </summary>
        Public Function Encryptsql(plain As String) As String
            Dim quoted = "'" & MySqlHelper.EscapeString(If(plain, "")) & "'"
            If Trim(WSREC.Setup237 & "") = "" Then Return quoted
            Return String.Format("HEX(AES_ENCRYPT({0}, '{1}'))", quoted, MySqlHelper.EscapeString(EncryptKey))
        End Function

        ''' <summary>The select item that reads column decrypted (plain rows pass as they are), named alias (or the column).</summary>
        Public Function Decryptsql(column As String, columnAlias As String) As String
            Return String.Format("IFNULL(CAST(AES_DECRYPT(UNHEX({0}), '{1}') AS CHAR), {0}) AS {2}", column, MySqlHelper.EscapeString(EncryptKey), If(String.IsNullOrEmpty(columnAlias), column, columnAlias))
        End Function

        ''' <summary>
        ''' value decrypted when it is still the hex of AES blocks written under an encryption type;
        ''' a value read through Decryptsql, or a plain one, comes back as it is.
        ''' </summary>
        Public Function DecryptValue(value As String, encType As String) As String
            value = Trim(value & "")
            If value = "" OrElse value.Length Mod 32 <> 0 OrElse Not value.All(Function(c) Uri.IsHexDigit(c)) Then Return value
            Dim key(15) As Byte
            Dim keyBytes = Encoding.UTF8.GetBytes(EncryptKey)
            For i = 0 To keyBytes.Length - 1
                key(i Mod 16) = key(i Mod 16) Xor keyBytes(i)
            Next
            Dim cipher = Enumerable.Range(0, value.Length \ 2).Select(Function(i) Convert.ToByte(value.Substring(i * 2, 2), 16)).ToArray()
            Try
                Using aes = Security.Cryptography.Aes.Create()
                    aes.Key = key
                    aes.Mode = Security.Cryptography.CipherMode.ECB
                    aes.Padding = Security.Cryptography.PaddingMode.PKCS7
                    Using decryptor = aes.CreateDecryptor()
                        Return Encoding.UTF8.GetString(decryptor.TransformFinalBlock(cipher, 0, cipher.Length))
                    End Using
                End Using
            Catch ex As Security.Cryptography.CryptographicException
                Return value
            End Try
        End Function
#End Region

#Region "Messages and logs"
        Public Enum MsgType
            Information = 1
            Question = 2
            Exclamation = 3
            Critical = 4
        End Enum

        ''' <summary>Shows text in a message box and returns the button chosen.</summary>
        Public Function Msg(text As String, Optional buttons As MessageBoxButtons = MessageBoxButtons.OK, Optional type As MsgType = MsgType.Information, Optional title As String = "") As DialogResult
            Dim icon As MessageBoxIcon
            Select Case type
                Case MsgType.Question : icon = MessageBoxIcon.Question
                Case MsgType.Exclamation : icon = MessageBoxIcon.Exclamation
                Case MsgType.Critical : icon = MessageBoxIcon.Error
                Case Else : icon = MessageBoxIcon.Information
            End Select
            Return MessageBox.Show(text, If(title = "", Application.ProductName, title), buttons, icon)
        End Function

        ''' <summary>Asks text with three buttons and returns 1, 2 or 3 by the button chosen (3 also when closed).</summary>
        Public Function MyMsg(text As String, button1 As String, button2 As String, button3 As String, Optional type As MsgType = MsgType.Information, Optional title As String = "") As Integer
            Using form As New Form With {.Text = If(title = "", Application.ProductName, title), .FormBorderStyle = FormBorderStyle.FixedDialog,
                                        .StartPosition = FormStartPosition.CenterScreen, .MinimizeBox = False, .MaximizeBox = False, .ClientSize = New Size(360, 130)}
                form.Controls.Add(New Label With {.Text = text, .Location = New Point(12, 12), .Size = New Size(336, 60)})
                Dim captions = {button1, button2, button3}
                For i = 0 To 2
                    Dim button As New Button With {.Text = captions(i), .Location = New Point(12 + i * 116, 88), .Size = New Size(104, 30), .DialogResult = CType(i + 1, DialogResult)}
                    form.Controls.Add(button)
                Next
                Dim answer = form.ShowDialog()
                Return If(answer >= 1 AndAlso answer <= 3, CInt(answer), 3)
            End Using
        End Function

        ''' <summary>Appends a line to today's log file in the Log folder beside the program.</summary>
        Friend Sub WriteLog(text As String)
            Dim folder = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Log")
            SyncLock GetType(modCommon)
                Directory.CreateDirectory(folder)
                File.AppendAllText(Path.Combine(folder, Format(Now, "yyyyMMdd") & ".log"), Format(Now, "yyyy-MM-dd HH:mm:ss") & " [" & COMNAME & "] " & text & Environment.NewLine)
            End SyncLock
        End Sub

        ''' <summary>Logs the statement that failed and, when show is set, tells the user.</summary>
        Public Sub ErrLog2(sql As String, Optional show As Boolean = False)
            WriteLog("SQL error: " & sql)
            If show Then Msg("자료 처리 중 오류가 발생했습니다." & vbCrLf & vbCrLf & sql, MessageBoxButtons.OK, MsgType.Critical)
        End Sub

        Public Sub ErrLog(program As String, procedure As String, sql As String, Optional show As Boolean = False)
            WriteLog(program & " " & procedure & " SQL error: " & sql)
            If show Then Msg(procedure & " 처리 중 오류가 발생했습니다." & vbCrLf & vbCrLf & sql, MessageBoxButtons.OK, MsgType.Critical)
        End Sub
#End Region

#Region "Host, forms, users"
        ''' <summary>Opens myCon when it is closed; whether it is open (with showMessage the user is told why not).</summary>
        Public Function DbConLoad(Optional showMessage As Boolean = False) As Boolean
            Try
                If myCon.State <> ConnectionState.Open Then myCon.Open()
                Return True
            Catch ex As MySqlException
                If showMessage Then Msg("데이터베이스에 연결할 수 없습니다." & vbCrLf & ex.Message, MessageBoxButtons.OK, MsgType.Critical)
                Return False
            End Try
        End Function

        ''' <summary>Selects the item of combo whose text starts with code.</summary>
        Public Sub GubunAuto(combo As ComboBox, code As String)
            For Each item In combo.Items
                If Trim(item & "").StartsWith(Trim(code & "")) Then combo.SelectedItem = item : Return
            Next
        End Sub

        ''' <summary>Takes this computer's name into COMNAME.</summary>
        Public Sub ComNameSeek()
            COMNAME = Environment.MachineName
        End Sub

        ''' <summary>Keeps the screen answering for about milliseconds.</summary>
        Public Sub DoEvents(milliseconds As Integer)
            Dim until = Now.AddMilliseconds(milliseconds)
            Do
                Application.DoEvents()
                Threading.Thread.Sleep(1)
            Loop While Now < until
        End Sub

        ''' <summary>The item at index of a list or array; past its end an empty T (a new one when T has a plain constructor).</summary>
        Public Function [get](Of T)(items As IList(Of T), index As Integer) As T
            If items IsNot Nothing AndAlso index >= 0 AndAlso index < items.Count Then Return items(index)
            If GetType(T).IsValueType OrElse GetType(T).GetConstructor(Type.EmptyTypes) IsNot Nothing Then Return Activator.CreateInstance(Of T)()
            Return Nothing
        End Function

        Private Iterator Function NamedControls(parent As Control) As IEnumerable(Of Control)
            For Each child As Control In parent.Controls
                If child.Name <> "" Then Yield child
                For Each inner In NamedControls(child)
                    Yield inner
                Next
            Next
        End Function

        ''' <summary>Keeps the size of the form and of each named control in sizes ("name|width|height").</summary>
        Public Sub ControlsSize_MakeCollection(form As Control, ByRef sizes As Specialized.StringCollection)
            If sizes Is Nothing Then sizes = New Specialized.StringCollection
            sizes.Clear()
            sizes.Add(form.Name & "|" & form.Width & "|" & form.Height)
            For Each c In NamedControls(form)
                sizes.Add(c.Name & "|" & c.Width & "|" & c.Height)
            Next
        End Sub

        ''' <summary>Gives the form and its controls the sizes that ControlsSize_MakeCollection kept (nothing when none were).</summary>
        Public Sub ControlsSize_Load(form As Control, sizes As Specialized.StringCollection)
            If sizes Is Nothing Then Return
            Dim byName = NamedControls(form).GroupBy(Function(c) c.Name).ToDictionary(Function(g) g.Key, Function(g) g.First())
            byName(form.Name) = form
            For Each entry As String In sizes
                Dim parts = entry.Split("|"c)
                If parts.Length = 3 AndAlso byName.ContainsKey(parts(0)) Then byName(parts(0)).Size = New Size(CInt(parts(1)), CInt(parts(2)))
            Next
        End Sub

        ''' <summary>
        ''' Creates the class className of the library dllName: the class of that name in a loaded
        ''' assembly whose namespace is the DLL's name (cspX read as pelnodexX: pelnodexSeek.clsSeek,
        ''' welvaVik.clsWonmu), else the class loaded from that DLL in the program's folder; Nothing
        ''' when neither is there.
        ''' </summary>
        Public Function DllReflection(dllName As String, className As String) As Object
            Dim space = Path.GetFileNameWithoutExtension(dllName)
            If space.StartsWith("csp") Then space = "pelnodex" & space.Substring(3)
            Dim type = AppDomain.CurrentDomain.GetAssemblies().Select(Function(a) a.GetType(space & "." & className, False)).FirstOrDefault(Function(t) t IsNot Nothing)
            Dim file = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, dllName)
            If type Is Nothing AndAlso IO.File.Exists(file) Then type = Assembly.LoadFrom(file).GetTypes().FirstOrDefault(Function(t) t.Name = className OrElse t.FullName = className)
            Return If(type Is Nothing, Nothing, Activator.CreateInstance(type))
        End Function

        ''' <summary>The same as DllReflection.</summary>
        Public Function DllRef(dllName As String, className As String) As Object
            Return DllReflection(dllName, className)
        End Function

        ''' <summary>Raises the open form named formName (restored first from minimized with restore); whether one was open.</summary>
        Public Function FormActing(formName As String, Optional restore As Boolean = False) As Boolean
            For Each form As Form In Application.OpenForms
                If String.Equals(form.Name, formName, StringComparison.OrdinalIgnoreCase) Then
                    If restore AndAlso form.WindowState = FormWindowState.Minimized Then form.WindowState = FormWindowState.Normal
                    form.Activate()
                    form.BringToFront()
                    Return True
                End If
            Next
            Return False
        End Function

        ''' <summary>
        ''' Reads the rights of usrR.ID for the program from authnew; with readRights the record's
        ''' aSelect, aInsert, aUpdate, aDelete and aPrint take them. True when any right is granted.
        ''' </summary>
        Public Function authReadFromID(ByRef usrR As userRecord, program As String, Optional readRights As Boolean = True) As Boolean
            Dim dt As DataTable
            Using cmd = NewCommand(myCon, "SELECT auth_auth, auth_select, auth_insert, auth_update, auth_delete, auth_print FROM authnew WHERE auth_promyung = @program AND auth_user = @user", WSREC.DBDir)
                cmd.Parameters.AddWithValue("@program", If(program, ""))
                cmd.Parameters.AddWithValue("@user", If(usrR.ID, ""))
                dt = New DataTable
                Using adapter As New MySqlDataAdapter(cmd)
                    adapter.Fill(dt)
                End Using
            End Using
            Dim right = Function(column As String) If(dt.Rows.Count = 0, "0", Trim(dt.Rows(0)(column) & ""))
            If readRights Then
                usrR.aSelect = right("auth_select")
                usrR.aInsert = right("auth_insert")
                usrR.aUpdate = right("auth_update")
                usrR.aDelete = right("auth_delete")
                usrR.aPrint = right("auth_print")
            End If
            Return {"auth_auth", "auth_select", "auth_insert", "auth_update", "auth_delete", "auth_print"}.Any(Function(c) right(c) = "1")
        End Function

        ''' <summary>Writes the user's opening of a program to programlog; returns the new row's pl_auto.</summary>
        Public Function LoginLogInsert(usrR As userRecord, program As String) As Long
            Dim auto As Long
            Using cmd = NewCommand(myCon, "INSERT INTO programlog (pl_user, pl_program, pl_computer, pl_indate, pl_outdate) VALUES (@user, @program, @computer, DATE_FORMAT(NOW(), '%Y%m%d%H%i%s'), '')", WSREC.DBDir)
                cmd.Parameters.AddWithValue("@user", usrR.ID & "")
                cmd.Parameters.AddWithValue("@program", If(program, ""))
                cmd.Parameters.AddWithValue("@computer", COMNAME)
                cmd.ExecuteNonQuery()
                auto = cmd.LastInsertedId
            End Using
            Return auto
        End Function

        ''' <summary>Stamps the closing time on the programlog row that LoginLogInsert returned.</summary>
        Public Sub LoginLogInsert_Out(plogAuto As Long)
            Using cmd = NewCommand(myCon, "UPDATE programlog SET pl_outdate = DATE_FORMAT(NOW(), '%Y%m%d%H%i%s') WHERE pl_auto = @auto", WSREC.DBDir)
                cmd.Parameters.AddWithValue("@auto", plogAuto)
                cmd.ExecuteNonQuery()
            End Using
        End Sub
#End Region

#Region "Text, numbers and dates"
        ''' <summary>Val of any value as text; DBNull and Nothing give 0.</summary>
        Public Function myVal(value As Object) As Double
            Return Val(Trim(value & ""))
        End Function

        ''' <summary>yyyyMMdd as yyyy-MM-dd; any other text comes back trimmed.</summary>
        Public Function Dtrim(ymd As Object) As String
            Dim text = Trim(ymd & "")
            If text.Length = 8 AndAlso IsNumeric(text) Then Return text.Substring(0, 4) & "-" & text.Substring(4, 2) & "-" & text.Substring(6, 2)
            Return text
        End Function

        ''' <summary>HHmm or HHmmss as HH:mm.</summary>
        Public Function Ttrim(time As Object) As String
            Dim text = Trim(time & "")
            If text.Length >= 4 AndAlso IsNumeric(text) Then Return text.Substring(0, 2) & ":" & text.Substring(2, 2)
            Return text
        End Function

        ''' <summary>A bed code (ward 3, room 4, bed 2) as ward-room-bed; with nameDigit 1 the ward shows by its name.</summary>
        Public Function Bstrim(bsCode As String, nameDigit As Integer) As String
            Dim code = Trim(bsCode & "")
            If code.Length < 9 Then Return code
            Dim ward = If(nameDigit = 1, bsBaseNameSeek("0", code.Substring(0, 3)), code.Substring(0, 3))
            Return ward & "-" & code.Substring(3, 4) & "-" & code.Substring(7, 2)
        End Function

        ''' <summary>The text less NUL characters and end spaces, cut to maxBytes bytes (0: whole).</summary>
        Public Function GetStr(text As String, maxBytes As Integer) As String
            Dim result = Trim(Replace(text & "", Chr(0), ""))
            If maxBytes > 0 Then result = HLeft(result, maxBytes, False).TrimEnd()
            Return result
        End Function

        Private ReadOnly Property Ansi As Encoding
            Get
                Return Encoding.GetEncoding(949)
            End Get
        End Property

        ''' <summary>text left-aligned in a field of width bytes (Korean takes two), cut or padded with spaces (zeros with zeroFill).</summary>
        Public Function HLeft(text As String, width As Integer, Optional zeroFill As Boolean = False) As String
            Dim bytes = Ansi.GetBytes(If(text, ""))
            Dim length = Math.Min(bytes.Length, width)
            Dim cut = Ansi.GetString(bytes, 0, length)
            While Ansi.GetByteCount(cut) > width
                cut = cut.Substring(0, cut.Length - 1)
            End While
            Return cut & New String(If(zeroFill, "0"c, " "c), width - Ansi.GetByteCount(cut))
        End Function

        ''' <summary>text right-aligned in a field of width bytes, padded on the left with spaces (zeros with zeroFill).</summary>
        Public Function HRight(text As String, width As Integer, Optional zeroFill As Boolean = False) As String
            Dim cut = If(text, "")
            While Ansi.GetByteCount(cut) > width
                cut = cut.Substring(1)
            End While
            Return New String(If(zeroFill, "0"c, " "c), width - Ansi.GetByteCount(cut)) & cut
        End Function

        ''' <summary>A number held as text put through a Format pattern; empty and non-numeric text come back as they are.</summary>
        Public Function sFormat(value As Object, pattern As String) As String
            Dim text = Trim(value & "")
            If text = "" OrElse Not IsNumeric(text) Then Return text
            Return Format(CDec(text), pattern)
        End Function

        ''' <summary>A code as typed, in capitals with spaces and dots taken out.</summary>
        Public Function NumFormat(code As String) As String
            Return UCase(Replace(Replace(Trim(code & ""), " ", ""), ".", ""))
        End Function

        ''' <summary>Only the digits of text.</summary>
        Public Function GetOnlyNumber(text As String) As String
            Return New String((text & "").Where(Function(c) Char.IsDigit(c)).ToArray())
        End Function

        Public Function Clamp(value As Double, minimum As Double, maximum As Double) As Double
            Return Math.Max(minimum, Math.Min(maximum, value))
        End Function

        ''' <summary>value rounded half away from zero to digits places (cut off with truncate); 0 for a value that is no number (a division by zero).</summary>
        Public Function RoundD(value As Double, digits As Integer, Optional truncate As Boolean = False, Optional unit As String = "") As Double
            If Double.IsNaN(value) OrElse Double.IsInfinity(value) Then Return 0
            If truncate Then Return Math.Truncate(value * 10 ^ digits) / 10 ^ digits
            Return Math.Round(value, digits, MidpointRounding.AwayFromZero)
        End Function

        ''' <summary>yyyyMMdd (or any date text) as a Date; defaultValue when it is none.</summary>
        Public Function getDate(ymd As Object, Optional defaultValue As Date = Nothing) As Date
            Dim text = Trim(ymd & "")
            Dim result As Date
            If Date.TryParseExact(text, {"yyyyMMdd", "yyyyMMddHHmmss", "yyyyMMddHHmm", "yyyy-MM-dd", "HHmm", "HHmmss"}, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, result) Then Return result
            If Date.TryParse(text, result) Then Return result
            Return defaultValue
        End Function

        ''' <summary>Full years of age on ymd of one born on birthday (yyyyMMdd); "" when either is no date.</summary>
        Public Function AgeCalculate(ymd As Object, birthday As Object) As String
            Dim onDay = getDate(ymd, Date.MinValue), born = getDate(birthday, Date.MinValue)
            If onDay = Date.MinValue OrElse born = Date.MinValue Then Return ""
            Dim age = onDay.Year - born.Year
            If onDay.Month < born.Month OrElse onDay.Month = born.Month AndAlso onDay.Day < born.Day Then age -= 1
            Return CStr(Math.Max(age, 0))
        End Function

        ''' <summary>The birthday (yyyyMMdd) that a jumin holds: its first six digits, the century from the seventh.</summary>
        Friend Function JuminBirthday(jumin As String) As String
            Dim digits = GetOnlyNumber(jumin)
            If digits.Length < 7 Then Return ""
            Dim century As String
            Select Case digits(6)
                Case "1"c, "2"c, "5"c, "6"c : century = "19"
                Case "3"c, "4"c, "7"c, "8"c : century = "20"
                Case Else : century = "18"
            End Select
            Return century & digits.Substring(0, 6)
        End Function

        ''' <summary>Full years of age on ymd of the holder of jumin.</summary>
        Public Function NaiGaesan(ymd As String, jumin As String) As String
            Return AgeCalculate(ymd, JuminBirthday(jumin))
        End Function

        ''' <summary>"M" or "F" by the seventh digit of a jumin; "" when it has none.</summary>
        Public Function sexSeek(jumin As String) As String
            Dim digits = GetOnlyNumber(jumin)
            If digits.Length < 7 Then Return ""
            Return If(Val(digits(6)) Mod 2 = 1, "M", "F")
        End Function

        ''' <summary>The number of days in the month, as two digits.</summary>
        Public Function NalsuGaesan2(year As Object, month As Object) As String
            Return Format(Date.DaysInMonth(CInt(myVal(year)), CInt(myVal(month))), "00")
        End Function
#End Region

#Region "Code and name look-ups"
        Private Const DoctorOnDay As String = " FROM doctor WHERE doctor_code = @p0 AND doctor_ymd <= @p1 AND (doctor_jungji = '' OR doctor_jungji >= @p1) "

        ''' <summary>The name of the 진료실 (doctor) valid on ymd; memo takes its department.</summary>
        Public Function jinchalMyungSeek(jinchal As String, ymd As String, Optional ByRef memo As String = "") As String
            memo = KwamokSeek(myCon, jinchal, ymd)
            Return SeekValue("SELECT doctor_myung" & DoctorOnDay & "ORDER BY doctor_ymd DESC LIMIT 1", WSREC.DBDir, Trim(jinchal & ""), ymd)
        End Function

        ''' <summary>
        ''' The department (gubun "0") or the business code (gubun "1") of the 진료실 on ymd, within
        ''' saup when given; saup and kwamok take the doctor's business code and department; kwamok
        ''' when the doctor is not found.
        ''' </summary>
        Public Function JinchalCheck3(jinchal As String, ymd As String, ByRef saup As String, ByRef kwamok As String, gubun As String) As String
            Dim found = SeekRows("SELECT doctor_saup, doctor_kwamok" & DoctorOnDay & "AND (@p2 = '' OR doctor_saup = @p2) ORDER BY doctor_ymd DESC LIMIT 1", WSREC.DBDir, Trim(jinchal & ""), ymd, Trim(saup & ""))
            If found.Rows.Count = 0 Then Return kwamok
            saup = Trim(found.Rows(0)("doctor_saup") & "")
            kwamok = Trim(found.Rows(0)("doctor_kwamok") & "")
            Return If(gubun = "1", saup, kwamok)
        End Function

        ''' <summary>The name of the 진료실 on ymd; kwamok takes its department.</summary>
        Public Function doctorNameSeek(jinchal As String, ymd As String, Optional ByRef kwamok As String = "") As String
            kwamok = KwamokSeek(myCon, jinchal, ymd)
            Return jinchalMyungSeek(jinchal, ymd)
        End Function

        ''' <summary>The 진료실 that a chart is registered with (wj_jinchal).</summary>
        Public Function pDoctorSeek(chart As String) As String
            Return SeekValue("SELECT wj_jinchal FROM wj WHERE wj_chart = @p0", WSREC.DBDir, Trim(chart & ""))
        End Function

        ''' <summary>The code of an auto-insurance company by its name (codemyung list 자보사).</summary>
        Public Function jaboKihoSeek(companyName As String) As String
            Return SeekValue("SELECT cm_code FROM codemyung WHERE cm_kind = '자보사' AND cm_myung = @p0 LIMIT 1", WSREC.DBDir, Trim(companyName & ""))
        End Function

        ''' <summary>
        ''' The class of a stay's insurance: the name of its 유형, for 의료급여 with its 종별, with its
        ''' 공상 kind and, for 산재/자보, the company (saupKiho); mode 1 puts the 유형 code first.
        ''' </summary>
        Public Function yuhyungCategorySeek(yuhyung As String, jongbl As String, gongsang As String, saupKiho As String, mode As Integer) As String
            Dim name = CodeMyungSeek("유형", yuhyung)
            If Trim(yuhyung) = "05" AndAlso Trim(jongbl & "") <> "" Then name &= CodeMyungSeek("종별", jongbl)
            If Trim(gongsang & "") <> "" AndAlso Trim(gongsang & "") <> "0" Then name &= "(" & CodeMyungSeek("공상", gongsang, False, gongsang) & ")"
            If (Trim(yuhyung) = "07" OrElse Trim(yuhyung) = "08") AndAlso Trim(saupKiho & "") <> "" Then name &= " " & Trim(saupKiho)
            Return If(mode = 1, Trim(yuhyung) & " " & name, name)
        End Function

        ''' <summary>The department of the 진료실 on ymd.</summary>
        Public Function KwamokSeek(con As MySqlConnection, jinchal As String, ymd As String) As String
            Return SeekValue("SELECT doctor_kwamok" & DoctorOnDay & "ORDER BY doctor_ymd DESC LIMIT 1", WSREC.DBDir, Trim(jinchal & ""), ymd)
        End Function

        ''' <summary>The business code of the 진료실 on ymd (of the department kwamok when given).</summary>
        Public Function DoctorSaupSeek3(jinchal As String, ymd As String, Optional kwamok As String = "") As String
            Return SeekValue("SELECT doctor_saup" & DoctorOnDay & "AND (@p2 = '' OR doctor_kwamok = @p2) ORDER BY doctor_ymd DESC LIMIT 1", WSREC.DBDir, Trim(jinchal & ""), ymd, Trim(kwamok & ""))
        End Function

        ''' <summary>The name in kt of a whole code (group of two digits and item).</summary>
        Public Function ktMyungSeek(code As String) As String
            Return SeekValue("SELECT kt_myung FROM kt WHERE kt_code = @p0", WSREC.DBDir, Trim(code & ""))
        End Function

        ''' <summary>The name of a department (kt group 16).</summary>
        Public Function KwamokNameSeek(con As MySqlConnection, kwamok As String) As String
            Return ktMyungSeek("16" & Trim(kwamok & ""))
        End Function

        ''' <summary>
        ''' The name of code in the list kind (유형, 종별, 수납구분, 마감구분 …) from codemyung; with
        ''' withCode the code leads it, notFound stands for a missing code.
        ''' </summary>
        Public Function CodeMyungSeek(kind As String, code As String, Optional withCode As Boolean = False, Optional notFound As String = "", Optional trimmed As Boolean = True) As String
            Dim name = SeekValue("SELECT cm_myung FROM codemyung WHERE cm_kind = @p0 AND cm_code = @p1", WSREC.DBDir, kind, If(trimmed, Trim(code & ""), code & ""))
            If name = "" Then Return notFound
            Return If(withCode, Trim(code & "") & " " & name, name)
        End Function

        ''' <summary>The name of a ward (index "2", bsb_ward) or of a station (other index, bsb_station) in bsbase.</summary>
        Public Function bsBaseNameSeek(index As Object, code As String) As String
            Dim idx = Trim(index & "")
            If idx = "2" Then Return SeekValue("SELECT bsb_wardname FROM bsbase WHERE bsb_index = '2' AND bsb_ward = @p0 LIMIT 1", WSREC.DBDir, Trim(code & ""))
            Return SeekValue("SELECT bsb_stationname FROM bsbase WHERE bsb_index = @p0 AND bsb_station = @p1 LIMIT 1", WSREC.DBDir, idx, Trim(code & ""))
        End Function

        ''' <summary>The kind (bs_gubun) of the room of a ward on ymd.</summary>
        Public Function bsGubunSeek(dong As String, sil As String, ymd As String) As String
            Return SeekValue("SELECT bs_gubun FROM bs WHERE bs_dong = @p0 AND bs_sil = @p1 AND bs_symd <= @p2 AND (bs_eymd = '' OR bs_eymd >= @p2) ORDER BY bs_symd DESC LIMIT 1", WSREC.DBDir, dong, sil, ymd)
        End Function

        ''' <summary>The bed that the stay of chart from ibymd held on ymd (bsh); notFound when none.</summary>
        Public Function bsCodeSeek(con As MySqlConnection, chart As String, ibymd As String, ymd As String, Optional notFound As String = "") As String
            Dim code = SeekValue("SELECT bsh_bscode FROM bsh WHERE bsh_chart = @p0 AND bsh_ibymd = @p1 AND bsh_ymd <= @p2 ORDER BY bsh_ymd DESC LIMIT 1", WSREC.DBDir, chart, ibymd, ymd)
            Return If(code = "", notFound, code)
        End Function

        ''' <summary>A chart's jumin, decrypted; notFound when the chart is not there.</summary>
        Public Function wjJuminSeek(chart As String, Optional notFound As String = "") As String
            Dim dt = My_SELECT(myCon, "SELECT " & Decryptsql("wj_jumin", "wjjumin") & ", wj_enctype FROM wj WHERE wj_chart = '" & MySqlHelper.EscapeString(chart & "") & "'", WSREC.DBDir)
            If dt.Rows.Count = 0 Then Return notFound
            Return DecryptValue(dt.Rows(0)("wjjumin") & "", dt.Rows(0)("wj_enctype") & "")
        End Function

        ''' <summary>The name a chart is filed under (wj_csuname, else wj_suname); notFound when the chart is not there.</summary>
        Public Function cSunameSeek(chart As String, Optional notFound As String = "") As String
            Dim name = SeekValue("SELECT IF(wj_csuname <> '', wj_csuname, wj_suname) FROM wj WHERE wj_chart = @p0", WSREC.DBDir, chart)
            Return If(name = "", notFound, name)
        End Function

        ''' <summary>
        ''' The name of the history table of a chart (d or hd with the chart's thousand plus one, as
        ''' eight digits), made when missing.
        ''' </summary>
        Public Function HistoryTableNameSeek(chart As String, Optional hanbang As Boolean = False) As String
            Dim number = If(IsNumeric(chart), Format(((CLng(chart) \ 1000) + 1) * 1000, "00000000"), chart)
            Dim table = If(hanbang, "hd", "d") & number
            TableExist(myCon, If(hanbang, "hhistory", "history"), WSREC.DBDir, table, True)
            Return table
        End Function

        ''' <summary>A server setting of a business (setup: su_kwamok, su_no, su_value).</summary>
        Public Function ServerSetupRead(saup As String, number As String) As String
            Return SeekValue("SELECT su_value FROM setup WHERE su_kwamok = @p0 AND su_no = @p1", WSREC.DBDir, saup, number)
        End Function

        Private Function ClientSetupFile(kind As String) As String
            Dim folder = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "pelnodex")
            Directory.CreateDirectory(folder)
            Return Path.Combine(folder, "clientsetup" & kind & ".txt")
        End Function

        ''' <summary>A setting of this computer, kept in its own file per kind ("" when unset).</summary>
        Public Function clientSetupRead(kind As String, number As String) As String
            Dim file = ClientSetupFile(kind)
            If Not IO.File.Exists(file) Then Return ""
            Dim line = IO.File.ReadAllLines(file).FirstOrDefault(Function(l) l.StartsWith(number & "="))
            Return If(line Is Nothing, "", line.Substring(number.Length + 1))
        End Function

        Public Sub clientSetupSave(kind As String, number As String, value As String)
            Dim file = ClientSetupFile(kind)
            Dim lines = If(IO.File.Exists(file), IO.File.ReadAllLines(file).Where(Function(l) Not l.StartsWith(number & "=")).ToList(), New List(Of String))
            lines.Add(number & "=" & Replace(value & "", vbCrLf, " "))
            IO.File.WriteAllLines(file, lines)
        End Sub
#End Region

#Region "Screen layout"
        Private Function LayoutFile(key As String) As String
            Dim folder = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "pelnodex", "layout")
            Directory.CreateDirectory(folder)
            Return Path.Combine(folder, key & ".txt")
        End Function

        Private Iterator Function SizedControls(parent As Control) As IEnumerable(Of Control)
            For Each child As Control In parent.Controls
                If child.Name <> "" AndAlso (child.Dock <> DockStyle.None AndAlso child.Dock <> DockStyle.Fill OrElse TypeOf child Is SplitContainer) Then Yield child
                For Each inner In SizedControls(child)
                    Yield inner
                Next
            Next
        End Function

        ''' <summary>Saves the form's bounds, its docked panes' sizes and splitter places under key.</summary>
        Public Sub SaveLayout(form As Form, key As String)
            Dim lines As New List(Of String) From {"form=" & String.Join(",", form.Left, form.Top, form.Width, form.Height, CInt(form.WindowState))}
            For Each c In SizedControls(form)
                lines.Add(c.Name & "=" & If(TypeOf c Is SplitContainer, CType(c, SplitContainer).SplitterDistance, If(c.Dock = DockStyle.Left OrElse c.Dock = DockStyle.Right, c.Width, c.Height)))
            Next
            File.WriteAllLines(LayoutFile(key), lines)
        End Sub

        ''' <summary>Puts back what SaveLayout kept under key; nothing when none was kept.</summary>
        Public Sub LoadLayout(form As Form, key As String)
            Dim file = LayoutFile(key)
            If Not IO.File.Exists(file) Then Return
            Dim values = IO.File.ReadAllLines(file).Where(Function(l) l.Contains("=")).ToDictionary(Function(l) l.Substring(0, l.IndexOf("="c)), Function(l) l.Substring(l.IndexOf("="c) + 1))
            If values.ContainsKey("form") Then
                Dim b = values("form").Split(","c).Select(Function(v) CInt(v)).ToArray()
                form.StartPosition = FormStartPosition.Manual
                form.SetBounds(b(0), b(1), b(2), b(3))
                form.WindowState = CType(b(4), FormWindowState)
            End If
            For Each c In SizedControls(form)
                If Not values.ContainsKey(c.Name) Then Continue For
                Dim size = CInt(values(c.Name))
                If TypeOf c Is SplitContainer Then
                    CType(c, SplitContainer).SplitterDistance = size
                ElseIf c.Dock = DockStyle.Left OrElse c.Dock = DockStyle.Right Then
                    c.Width = size
                Else
                    c.Height = size
                End If
            Next
        End Sub

        ''' <summary>Forgets the layout kept under key; the form's own layout shows from its next opening.</summary>
        Public Sub ClearLayout(form As Form, key As String)
            Dim file = LayoutFile(key)
            If IO.File.Exists(file) Then IO.File.Delete(file)
        End Sub
#End Region

    End Module

End Namespace
