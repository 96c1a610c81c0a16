' Enumeration of four setting keys; the members take the implicit values zero through three in
' declaration order.
Namespace Reservation.Controller

Public Enum ReserveListSetting
    fontSize
    viewCancelPatient
    화면저장
    화면초기화
End Enum

End Namespace
