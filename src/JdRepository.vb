' Loads the jd rows of one day and one jinchal whose jd_check is '0' and maps them to JdModel.
Imports pelnodexModels
Imports pelnodexModels.Cs2002
Imports pelnodexModCommon

Public Class JdRepository

    Public Shared Function Display(ymd As String, jinchal As String) As List(Of JdModel)
        Dim strSql As String

        ' Rows are sorted by jd_boryu first, then by time within the day.
        strSql = " SELECT * FROM jd " & vbCrLf _
          & "    WHERE jd_check  = '0'  " & vbCrLf _
          & "    AND jd_ymd= @Ymd" & vbCrLf _
          & "    AND jd_jinchal = @Jinchal " & vbCrLf _
          & "    ORDER BY jd_boryu ASC, jd_ymd ASC, jd_time ASC "

        Dim csJds As List(Of Jd) = modCommon.DpQuery(Of Jd) _
        (modCommon.myCon, strSql, New With {ymd, jinchal}, "cs2002").ToList
        '진료과의 전체데이터를 출력

        Return AutoMapperConfig.MapEnumerable(Of Jd, JdModel)(csJds)

    End Function

End Class
