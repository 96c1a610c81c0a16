''' <summary>
''' Holds per-date counts in numbered type slots plus a total, each with six counters; Clear zeroes
''' them and also sizes the slot array.
''' </summary>
Public Structure DateCountRecord
    '날짜별 유형별 총 계수
    Public YuhyungCounts() As YuhyungCountRecord
    Public TotalCount As YuhyungCountRecord    '날짜별 유형별 총 계수

    Public Sub Clear()
        ' Creates the array if it is absent and keeps old values; index 0 exists but the loop
        ' below never resets it.
        ReDim Preserve YuhyungCounts(9)

        For i As Integer = 1 To 9
            YuhyungCounts(i).prevCount = 0
            YuhyungCounts(i).ibCount = 0
            YuhyungCounts(i).teCount = 0
            YuhyungCounts(i).noonCount = 0
            YuhyungCounts(i).icuCount = 0
            YuhyungCounts(i).curCount = 0
        Next i

        TotalCount.prevCount = 0
        TotalCount.ibCount = 0
        TotalCount.teCount = 0
        TotalCount.noonCount = 0
        TotalCount.icuCount = 0
        TotalCount.curCount = 0
    End Sub
End Structure
