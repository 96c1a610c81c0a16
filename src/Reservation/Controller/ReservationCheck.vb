' Decides whether a reservation time falls inside a blocked time band set in lab base data. The
' constructor loads kind rows (index 'T') for the gubun, then their time rows (index 'U'). Enable
' cuts the time to four characters and asks Check per code, filling ErrorMsg only when the time is
' rejected.
Imports pelnodexModCommon
Imports MySql.Data.MySqlClient

Namespace Reservation.Controller
	Class ReservationCheck
		Private ReadOnly lbGubun, lbCode As String
		Private lbList, lbList_kind As List(Of LabBaseModel)
		'=======================================================
		Friend ErrorMsg As String
		'-------------------------------------------------------
		Sub New(lbGubun As String, Optional lbCode As String = Nothing)
			Me.lbGubun = lbGubun
			Me.lbCode = lbCode
			'///////////////////////////////////////////////////
			SetListOfKind()
			' Time rows load only when kinds exist; Enable then returns before reading lbList
			' because OrElse short-circuits.
			If lbList_kind.Count <> 0 Then '종류가 설정되어 있다면
				SetListOfTime() '허용시간리스트 설정
			End If
		End Sub
		Private Shared Function EscapeSql(value As String) As String
			If value Is Nothing Then Return Nothing
			Return MySqlHelper.EscapeString(value)
		End Function
		Private Sub SetListOfKind()
			lbList_kind = LabBaseData.GetList("lb_code, lb_myung", $"
				AND lb_index = 'T' 
				AND lb_gubun = '{EscapeSql(lbGubun)}'
				GROUP BY lb_code")
		End Sub
		Private Sub SetListOfTime()
			Dim arr = (From x In lbList_kind Select EscapeSql(x.code)).ToArray
			'///////////////////////////////////////////////////
			lbList = LabBaseData.GetList("*", $"
				AND lb_index = 'U' 
				AND lb_gubun = '{EscapeSql(lbGubun)}'
				AND lb_code IN ('{Join(arr, "','")}')
				ORDER BY lb_code")
		End Sub
		Function Enable(ykTime As String) As Boolean
			' With no kinds or no time rows, nothing restricts the time, so any time passes.
			If lbList_kind.Count = 0 OrElse lbList.Count = 0 Then
				Return True
			End If
			'///////////////////////////////////////////////////
			ykTime = Left(ykTime, 4)
			Dim errMsgList = New List(Of String)
			Dim ok = False
			If lbCode = Nothing Then
				' Without a fixed code, one accepting code group is enough; rejecting groups add
				' messages until then.
				For Each codeGroup In (From y In lbList Group y By y.code Into Group)
					If Check(codeGroup.Group.ToList, codeGroup.code, ykTime, errMsgList) Then
						ok = True
						Exit For
					End If
				Next
			Else
				ok = Check(lbList, lbCode, ykTime, errMsgList)
			End If

			If Not ok Then
				ErrorMsg = Join(errMsgList.ToArray, vbCrLf)
			End If
			Return ok
		End Function
		Private Function Check(lbList As List(Of LabBaseModel), code As String, ykTime As String, errMsgList As List(Of String)) As Boolean
			lbList = lbList.FindAll(Function(x) x.code = code).OrderBy(Function(x) x.subcode, StringComparer.Ordinal).ToList
			' Subcodes compare as text, so they must share ykTime's HHmm width; rows "0900","1200"
			' and time "1000" give index 0.
			Dim findIdx = lbList.FindLastIndex(Function(x) x.subcode <= ykTime)
			Dim dat = modCommon.[get](Of LabBaseModel)(lbList, findIdx)

			If dat Is Nothing OrElse dat.enable <> "1" Then Return True
			Dim subcode1 = dat.subcode, subcode2 As String = Nothing
			Dim enable As Boolean
			If findIdx + 1 > lbList.Count - 1 Then
				enable = False '다음시간대가 시간표에 없다면 : false
			Else
				subcode2 = lbList(findIdx + 1).subcode '다음시간대
				' In that example "1000" is neither before "0900" nor at or after "1200", so
				' enable is False.
				enable = ykTime < subcode1 OrElse ykTime >= subcode2
			End If

			Dim exec = Function(x As String, addMinutes As Integer)
						   ' The band end shows one minute before the next start, e.g. "1200"
						   ' becomes 11:59.
						   If x = "" Then Return Nothing
						   '/////////////////////////////////
						   Return modCommon.getDate(x, DateTime.MinValue).AddMinutes(addMinutes).ToString("HH:mm")
					   End Function
			If Not enable Then errMsgList.Add($"▣{lbList_kind.Find(Function(x) x.code = code).myung}
 - `{exec(subcode1, 0)}~{exec(subcode2, -1)}`에 예약할 수 없습니다.!!")
			Return enable
		End Function
	End Class
End Namespace
