''' <summary>
''' Value type of eight public Double counters, each zero until assigned.
''' </summary>
Public Structure YuhyungCountRecord
    Public prevCount As Double
    Public ibCount As Double
    Public teCount As Double
    Public noonCount As Double
    Public icuCount As Double
    Public curCount As Double
    Public ibICUCount As Double
    Public teICUCount As Double
End Structure
