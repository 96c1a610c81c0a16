' Stores the day-color list as XML text in the Renratia_DayColor user setting, and returns the
' built-in defaults when that setting is empty.
Imports ConvenientLib.Common.Serializers
Public Class DayColorRepository
    Private Shared Sub SaveSetting(serializerText As String)
        Dim st As New My.MySettings
        st.Renratia_DayColor = serializerText
        st.Save()
    End Sub
    Public Shared Function GetModels() As List(Of DayColorModel)
        Dim st As New My.MySettings
        Dim dcModels As List(Of DayColorModel) = Nothing
        ' Delete writes Nothing, which VB's string = treats as equal to an empty string, so the
        ' defaults come back after a delete.
        If st.Renratia_DayColor = "" Then
            dcModels = DayColorModel.GetDefaultModels()
        Else
            dcModels = XmlSerializerEx.DeSerializer(Of List(Of DayColorModel))(st.Renratia_DayColor)
        End If
        Return dcModels
    End Function
    Public Shared Sub Save(dcs As List(Of DayColorModel))
        SaveSetting(XmlSerializerEx.Serializer(Of List(Of DayColorModel))(dcs))
    End Sub
    Public Shared Sub Delete()
        SaveSetting(Nothing)
    End Sub
End Class
