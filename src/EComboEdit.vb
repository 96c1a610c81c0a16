''' <summary>
''' Enumeration with a single member whose value is set explicitly to zero.
''' </summary>
Public Enum EComboEdit
    입퇴원등록_결과 = 0
End Enum
