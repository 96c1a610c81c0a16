' STAND-IN for an outside service: pelnodexCareSupply talks to the national health insurance
' service (eligibility queries, the service's terminal program), which can't be had here. These
' classes only let the screens run: every query answers "not available" and writes no answer rows,
' so no patient data is ever made up. The screens load them through DllReflection.
Imports MySql.Data.MySqlClient
Imports pelnodexModCommon.modCommon
Imports pelnodexVarSetup.clsVarSetup

Namespace pelnodexCareSupply

    Public Class clsCareSupply

        ''' <summary>
        ''' Stand-in for the eligibility query of a patient on ymd (whose answer the service would
        ''' store in nmessage2): the service is not available here, so it answers False and stores
        ''' nothing.
        ''' </summary>
        Public Function SendMessage1(con As MySqlConnection, wsrec As SuRec, wksrec() As KwaSuRec, ymd As String, saup As String, jinchal As String, yoyangno As String,
                                     jumin As String, suname As String, babyVersion As String, motherJumin As String, motherName As String) As Boolean
            Return False
        End Function

    End Class

    Public Class clsNhicInterface

        ''' <summary>Stand-in for a call of the service's terminal program: tells the user that the service is not available here.</summary>
        Public Sub nhicInterfaceCall(testYn As String, serviceCode As String, value1 As String, value2 As String, value3 As String, value4 As String)
            Msg("건강보험공단 연계 서비스를 사용할 수 없습니다. (" & serviceCode & ")", MessageBoxButtons.OK, MsgType.Exclamation)
        End Sub

    End Class

End Namespace
