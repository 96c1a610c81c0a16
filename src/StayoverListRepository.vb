' Reads and updates stayoverlist rows keyed by sol_auto. One call finds the still-open keys for a
' chart and sol_ibymd, and the other sets sol_check to '2' on a given set of keys. Every
' caller-supplied string passes through EscapeSql before it goes into the SQL text.
Imports pelnodexModCommon
Imports pelnodexModCommon.modCommon
Imports MySql.Data.MySqlClient

Public Class StayoverListRepository
    ''' <summary>
    ''' Selects rows with sol_check '0' whose sol_dc is not '1', and returns only their keys, which
    ''' can be passed to UpdateTewon.
    ''' </summary>
    Public Shared Function GetIncompleteAutos(ByVal chart As String, ByVal ibymd As String) As List(Of Long)
        Return StayOverListData.GetList("sol_auto", $"
AND sol_chart = '{EscapeSql(chart)}'
AND sol_ibymd = '{EscapeSql(ibymd)}'
AND sol_check = '0'
AND sol_dc <> '1'").Select(Function(x) x.auto).ToList()
    End Function

    Public Shared Sub UpdateTewon(autos As IEnumerable(Of Long), teYmd As String, teTime As String, ID As String)
        ' With an empty teTime, the database stamps the current time as HHmmss, so 14:30:05 gives
        ' 143005. Otherwise the escaped text is quoted.
        Dim time = If(teTime = "", "DATE_FORMAT(now(), '%H%i%s')", $"'{EscapeSql(teTime)}'")
        Dim text = $"
UPDATE stayoverlist SET
  sol_check = '2'
, sol_rymd = '{EscapeSql(teYmd)}'
, sol_rtime = {time}
, sol_update = DATE_FORMAT(now(), '%Y%m%d%H%i%s')
, sol_upuser = '{EscapeSql(ID)}'
WHERE sol_auto IN ({String.Join(",", autos)})"
        My_EXECUTE(myCon, text, WSREC.DBDir)
    End Sub

    ''' <summary>
    ''' Nothing becomes "", so the interpolated SQL never receives a null.
    ''' </summary>
    Private Shared Function EscapeSql(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return MySqlHelper.EscapeString(value)
    End Function
End Class
