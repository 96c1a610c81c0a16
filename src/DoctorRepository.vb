' Builds a lookup from doctor code to doctor name for the doctors valid on a given day, reading
' the doctor table through DpQuery.
Imports pelnodexModels
Imports pelnodexModels.Cs2002

Public Class DoctorRepository
    Public Shared Function GetDoctorMyungDict(Ymd As String) As Dictionary(Of String, String)
        Dim results As Dictionary(Of String, String)
        Dim strSql As String

        ' A row counts when it started on or before Ymd and either has no jungji value or a jungji
        ' not earlier than Ymd; all are compared as text.
        strSql = " SELECT doctor_code, doctor_myung " _
              & " FROM doctor " & vbCrLf _
              & "    WHERE (( doctor_jungji = '' AND doctor_ymd <= @Ymd )" & vbCrLf _
              & "    OR (doctor_jungji <> '' AND doctor_ymd <= @Ymd AND doctor_jungji >= @Ymd )) " & vbCrLf _
              & "    ORDER BY doctor_code ASC, doctor_ymd ASC "

        Dim doctors = pelnodexModCommon.modCommon.DpQuery(Of Doctor) _
        (pelnodexModCommon.modCommon.myCon, strSql, New With {.Ymd = Ymd}, "cs2002").ToList

        results = New Dictionary(Of String, String)
        ' Rows come oldest first within each code, so the indexer overwrites and keeps the
        ' latest valid name.
        doctors?.ForEach(Sub(doc) results(doc?.Code) = doc?.Myung)
        Return results
    End Function

End Class
