Imports pelnodexModCommon.modCommon
Imports pelnodexVarSetup.clsVarSetup

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Opens the test database as the host does and hands the screens what the host hands them (myCon, WSREC, WKSREC).
Public Class DatabaseFixture
    ' WELVA_DB_PORT points the tests at another MariaDB on this machine (3306 by default).
    Public Shared ReadOnly ConnectionText As String = "Server=127.0.0.1;Port=" & If(Environment.GetEnvironmentVariable("WELVA_DB_PORT"), "3306") & ";Uid=welva;Pwd=welva;Database=cs2002;CharSet=utf8mb4;SslMode=None;AllowPublicKeyRetrieval=true"

    Public ReadOnly Connection As MySqlConnection

    Public Sub New()
        Globalization.CultureInfo.DefaultThreadCurrentCulture = New Globalization.CultureInfo("ko-KR")
        Threading.Thread.CurrentThread.CurrentCulture = Globalization.CultureInfo.DefaultThreadCurrentCulture
        Connection = New MySqlConnection(ConnectionText)
        Connection.Open()
        myCon = Connection
        WSREC = New SuRec With {.DBDir = "cs2002", .JinryoDir = "jinryo", .MisDir = "han", .DBEtc = "3"}
        ' The businesses by their number (01 is WKSREC(1)), as the host hands them in.
        WKSREC = New KwaSuRec(99) {}
        WKSREC(1) = New KwaSuRec With {.SaupNo = "123-45-67890", .Yoyangno = "12345678", .SangHo = "웰바병원", .Daepyo = "김대표", .TelNo = "02-123-4567", .Address = "서울 중구 명동 1"}
    End Sub

    Public Function Execute(sql As String, ParamArray values() As Object) As Integer
        ' The screens leave the shared connection in whichever database they used last.
        If Connection.Database <> "cs2002" Then Connection.ChangeDatabase("cs2002")
        Using command As New MySqlCommand(sql, Connection)
            For i = 0 To values.Length - 1
                command.Parameters.AddWithValue("@p" & i, values(i))
            Next
            Return command.ExecuteNonQuery()
        End Using
    End Function

    Public Function Scalar(sql As String, ParamArray values() As Object) As Object
        If Connection.Database <> "cs2002" Then Connection.ChangeDatabase("cs2002")
        Using command As New MySqlCommand(sql, Connection)
            For i = 0 To values.Length - 1
                command.Parameters.AddWithValue("@p" & i, values(i))
            Next
            Return command.ExecuteScalar()
        End Using
    End Function
End Class

<CollectionDefinition("Database", DisableParallelization:=True)>
Public Class DatabaseCollection
    Implements ICollectionFixture(Of DatabaseFixture)
End Class
