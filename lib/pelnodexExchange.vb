' pelnodexExchange: the log of the treatment-room waiting list (jsd) that the front desk keeps before
' it changes or deletes rows. The screens load clsJsdLog at run time through DllReflection.
Imports Dapper
Imports pelnodexModCommon.modCommon

Namespace pelnodexExchange

    Public Class clsJsdLog

        ''' <summary>
        ''' Copies the jsd rows that whereQuery (the WHERE clause) picks into jsdlog as they stand,
        ''' each with the time (jsd_date), this computer, gubun ("D" before a delete), the user and
        ''' the program; the number of rows logged.
        ''' </summary>
        Public Function Save(gubun As String, userId As String, program As String, whereQuery As String) As Integer
            Dim rows = My_SELECT(myCon, "SELECT * FROM jsd " & whereQuery, WSREC.DBDir)
            Dim columns = rows.Columns.Cast(Of DataColumn)().Select(Function(c) c.ColumnName).ToList()
            Dim sql = "INSERT INTO jsdlog (" & String.Join(", ", columns) & ", jsd_date, jsd_computer, jsd_loggubun, jsd_loguser, jsd_logprogram) " &
                      "VALUES (@" & String.Join(", @", columns) & ", DATE_FORMAT(NOW(), '%Y%m%d%H%i%s'), @logComputer, @logGubun, @logUser, @logProgram)"
            For Each row As DataRow In rows.Rows
                Dim values As New DynamicParameters(New With {.logComputer = COMNAME, .logGubun = gubun, .logUser = userId, .logProgram = program})
                columns.ForEach(Sub(c) values.Add(c, row(c)))
                DpExecute(myCon, sql, values, WSREC.DBDir)
            Next
            Return rows.Rows.Count
        End Function

    End Class

End Namespace
