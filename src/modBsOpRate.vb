''' <summary>
''' Module holding one record structure: seven identifying strings (station through Ymd), two
''' Integer counts and a Double rate.
''' </summary>
Module modBsOpRate

    Public Structure BedUsageRecord
        Public station As String
        Public bdong As String
        Public bsil As String
        Public bed As String
        Public bsex As String
        Public gubun As String
        Public Ymd As String
        Public CanUseBs As Integer
        Public UsingBs As Integer
        Public BsRate As Double
    End Structure

End Module
