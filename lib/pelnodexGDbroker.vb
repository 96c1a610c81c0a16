' STAND-IN for an outside service: pelnodexGDbroker passes booking states to an outside booking
' service, which can't be had here. The class only lets the screens run: nothing is sent, and each
' call answers False (not sent). The screens load it through DllReflection("cspGDbroker.dll", …).
Namespace pelnodexGDbroker

    Public Class clsGDbroker

        ''' <summary>Stand-in for telling the booking service that booking bookingId is cancelled: not sent, False.</summary>
        Public Function YeyakCancelRequest(bookingId As String, showMessage As Boolean) As Boolean
            Return False
        End Function

        ''' <summary>Stand-in for passing a booking state (kind 210: cancelled) to the booking service: not sent, False.</summary>
        Public Function Goodoc_DataInput(kind As Integer, bookingId As String, value1 As String, value2 As String, value3 As String) As Boolean
            Return False
        End Function

    End Class

End Namespace
