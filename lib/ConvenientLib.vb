' ConvenientLib: general helpers: XML (de)serialising of settings and the text of a Dapper query
' with its parameters filled in.
Imports System.IO
Imports System.Reflection
Imports System.Xml.Serialization

Namespace ConvenientLib

    Namespace Common.Serializers
        Public Class XmlSerializerEx
            ''' <summary>value as XML text.</summary>
            Public Shared Function Serializer(Of T)(value As T) As String
                Using writer As New StringWriter
                    Dim xml As New XmlSerializer(GetType(T))
                    xml.Serialize(writer, value)
                    Return writer.ToString()
                End Using
            End Function

            ''' <summary>The value that Serializer wrote as text.</summary>
            Public Shared Function DeSerializer(Of T)(text As String) As T
                Using reader As New StringReader(text)
                    Return CType(New XmlSerializer(GetType(T)).Deserialize(reader), T)
                End Using
            End Function
        End Class
    End Namespace

    Namespace Utils
        Public Class DapperUtil
            ''' <summary>sql with each @name replaced by the value of param's member of that name, quoted as SQL text (for logs).</summary>
            Public Shared Function FormatSql(sql As String, param As Object) As String
                If param Is Nothing Then Return sql
                Dim members = param.GetType().GetProperties(BindingFlags.Public Or BindingFlags.Instance).OrderByDescending(Function(p) p.Name.Length)
                For Each member In members
                    Dim value = member.GetValue(param)
                    Dim literal = If(value Is Nothing, "NULL", If(TypeOf value Is String OrElse TypeOf value Is Date, "'" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(value.ToString()) & "'", Convert.ToString(value, Globalization.CultureInfo.InvariantCulture)))
                    sql = Text.RegularExpressions.Regex.Replace(sql, "@" & member.Name & "\b", literal.Replace("$", "$$"), Text.RegularExpressions.RegexOptions.IgnoreCase)
                Next
                Return sql
            End Function
        End Class
    End Namespace

End Namespace
