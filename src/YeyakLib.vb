' Validates a reservation date and time before it is accepted. CheckTime runs three checks in
' order and stops at the first one that fails, and each check shows its own message through Msg.
' The format and past-time check runs first, then the empty-or-zero check, then a check against
' the reservation hours from ModReserve.AllTimeSeek, where the user may choose to continue anyway.
Imports pelnodexModCommon.modCommon

Public Class YeyakLib
    Private Shared Function CheckTimeType(ByVal ymd As String, ByVal time As String) As Boolean
        If IsTime(time) = False Then
            Msg("예약시간을 확인하세요!!", MessageBoxButtons.OK, 1, "")
            Return False
        End If

        ' ymd followed by the first four time digits forms a yyyyMMddHHmm string. The text
        ' comparison with the current moment therefore orders correctly only if ymd has eight
        ' digits and time begins with HHmm.
        If ymd & Left(time, 4) < Format(Date.Now, "yyyyMMddHHmm") Then
            Msg("예약일시를 확인하세요.!!!", MessageBoxButtons.OK, 1, "")
            Return False
        End If

        Return True
    End Function

    Private Shared Function CheckTimeNoneValue(ByVal time As String) As Boolean
        ' "0000" passes IsTime as "00:00", but Val gives 0, so it is rejected here.
        If time = "" OrElse Val(time) <= 0 Then
            Msg("예약 시간을 확인하세요.!!!", MessageBoxButtons.OK, 1, "")
            Return False
        End If

        Return True
    End Function

    Private Shared Function CheckTimeInSetting(ByVal time As String) As Boolean
        time = Left(time, 4)
        Dim startT, endT As Date
        ModReserve.AllTimeSeek(startT, endT)

        ' Both bounds are formatted as HHmm, so the four-character prefix compares as text. For
        ' example, "1830" is outside an end of "1800", and only a No answer rejects it.
        If time < $"{startT:HHmm}" OrElse time > $"{endT:HHmm}" Then
            If Msg($"예약시간설정에서 벗어난 시간입니다. {vbCrLf}그래도 예약하시겠습니까?{vbCrLf}{vbCrLf}※ 예약 설정 시간: {startT:HH:mm} ~ {endT:HH:mm}", MessageBoxButtons.YesNo, 2, "") = DialogResult.No Then
                Return False
            End If
        End If

        Return True
    End Function

    Private Shared Function IsTime(ByVal time As String) As Boolean
        time = GetOnlyNumber(time)
        ' "0930" becomes "09:30" so that IsDate can parse it. Digits after the fourth are ignored,
        ' and "2500" becomes "25:00", which fails.
        time = Left(time, 2) & ":" & Mid(time, 3, 2)
        Return IsDate(time)
    End Function

    Public Shared Function CheckTime(ByVal ymd As String, ByVal time As String) As Boolean
        If CheckTimeType(ymd, time) = False Then Return False
        If CheckTimeNoneValue(time) = False Then Return False
        If CheckTimeInSetting(time) = False Then Return False
        Return True
    End Function
End Class
