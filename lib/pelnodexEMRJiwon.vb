' STAND-IN for an outside service: pelnodexEMRJiwon is the interface to the electronic medical
' record system, which can't be had here. The class only lets the screens run: no record is
' touched, and each call answers False. The screens load it through DllRef("cspEMRJiwon.dll", …).
Namespace pelnodexEMRJiwon

    Public Class OpController

        ''' <summary>Stand-in for deleting the medical-record form signAuto of a cancelled booking: nothing is deleted, False.</summary>
        Public Function Delete(userId As String, Optional formKind As String = "", Optional signAuto As Double = 0) As Boolean
            Return False
        End Function

    End Class

End Namespace
