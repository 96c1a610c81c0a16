Imports pelnodexModCommon.modCommon

Module ModReserve
    Friend Structure LabBaseRecord
        Dim Index As String
        Dim Gubun As String
        Dim Code As String
        Dim SubCode As String
        Dim Dup As Integer      ''중복허용
        Dim Myung As String
        Dim Chamgo As String
        Dim Enable As String
        Dim Etc1 As String
        Dim Etc2 As String
        Dim Etc3 As String
    End Structure
    Friend Structure YkRecord
        Dim Auto As Integer
        Dim Gubun As String
        Dim GubunSubcode As String
        Dim Chart As String
        Dim Yuhyung As String
        Dim ReserveYmd As String
        Dim ykTime As String
        Dim Suname As String
        Dim Jumin As String
        Dim DeleteYmd As String
        Dim dTime As String
        Dim Jinchal As String
        Dim ykName As String
        Dim SayuCode As String
        Dim Sayu As String
        Dim RtfNote As String
        Dim Check As String
        Dim UserName As String
        Dim SayuGubun As String ''예약/채血,婦科,約束
        Dim Etc1 As String
        Dim Etc2 As String '' 비 급여
        Dim Etc3 As String '' Adm
        Dim Dc As String
        Dim CancelDate As String
        Dim DcDate As String
        Dim CancelUser As String
        Dim DcUser As String '' UserName
        '' 예약마법사 추가사항
        Dim Incert As String
        Dim Cancelcert As String
        Dim Dccert As String
        Dim Etc4 As String
        Dim Etc5 As String
        Dim Etc6 As String '' 고객인적사항 성명
        Dim Etc7 As String '' 고객인적사항 성별
        Dim Etc8 As String
        Dim Etc9 As String '' 나이
        Dim Etc10 As String '' 성별
        Dim Weibgu As String
        Dim HpTel As String '' 핸드폰
        Dim Juso As String '' 주소
        Dim SebuJuso As String ''상세주소
        Dim PatientSex As String
        Dim PatientAge As String
        Dim GoodocYk As Boolean '' 굳닥 예약여부
        Dim IsChanged As Boolean '' 굳닥 예약후 일자 변경유무
        Dim reReserve As Boolean '' 굳닥 예약후 취소 포함유무
    End Structure
    ''' <summary>
    ''' Works in two passes. Called with dT Nothing, it loads labbase rows with lb_index 'T'
    ''' (narrowed by Gubun and Code when they are not blank), hands that table back through dT and
    ''' returns "". Called again with that table, it looks up lb_myung in memory and returns it
    ''' trimmed, or "" when no row matches.
    ''' </summary>
    Friend Function YkGubunMyungSeek(ByRef dT As DataTable, Optional Gubun As String = "", Optional Code As String = "") As String
        Dim rTnValue As String = ""
        If dT Is Nothing Then
            Dim vbQuery As String = " SELECT lb_gubun, lb_code, lb_myung "
            vbQuery += " FROM labbase  "
            vbQuery += " WHERE lb_index ='T' "
            If Trim(Gubun) <> "" Then
                vbQuery += " AND lb_gubun = '" & Gubun & "' "
            End If
            If Trim(Code) <> "" Then
                vbQuery += " AND lb_code = '" & Code & "' "
            End If
            dT = My_SELECT(myCon, vbQuery, WSREC.DBDir)
        Else
            ' Both Gubun and Code are always part of this filter, so an empty argument matches
            ' only rows whose column is an empty string. Only the first matching row is used.
            Dim drS() As DataRow = dT.Select(" lb_gubun = '" & Gubun & "' AND lb_code = '" & Code & "' ")
            If drS.Length > 0 Then
                rTnValue = Trim(drS(0)("lb_myung") & "")
            End If
        End If
        YkGubunMyungSeek = rTnValue
    End Function
    ''' <summary>
    ''' Sets the booking window through ST and ET and starts from 09:00–19:00. It reads the lowest
    ''' and highest lb_subcode of the lb_index 'U' rows. ifnull turns a missing value into 0, and
    ''' when both are 0 it shows a message, keeps the defaults and returns False.
    ''' </summary>
    Friend Function AllTimeSeek(ByRef ST As Date, ByRef ET As Date) As Boolean
        Dim getTn As Boolean = True
        ST = "09:00"
        ET = "19:00"
        Dim SQL As String = " SELECT ifnull(min(lb_subcode), 0) as mincode, ifnull(max(lb_subcode), 0) as maxcode FROM labbase "
        SQL += " WHERE lb_index ='U' "
        SQL += " ORDER by lb_code "
        Dim dT As DataTable = My_SELECT(myCon, SQL, WSREC.DBDir)
        If dT.Rows.Count > 0 Then
            Dim drP As DataRow = dT.Rows(0)
            If Trim(drP("mincode") & "") = "0" And Trim(drP("maxcode") & "") = "0" Then
                MsgBox(" 예약분류별 시간설정을 먼저 확인하세요!", MsgBoxStyle.Information, "예 제 시 스 템(주)")
                getTn = False
            Else
                If Trim(drP("mincode") & "") <> "" Then
                    ' The start keeps only the hour: a mincode of "0930" gives "09:00".
                    ST = Strings.Left(Trim(drP("mincode") & ""), 2) & ":00"
                End If
                ' The end keeps hour and minute, then gains half an hour. For example, a maxcode
                ' of 1830 formats as "18:30", so ET becomes 19:00.
                ET = Format(myVal(CStr(drP("maxcode"))), "00:00")
                ET = ET.AddMinutes(30)
            End If
        End If
        dT.Dispose()
        dT = Nothing
        AllTimeSeek = getTn
    End Function
    ''' <summary>
    ''' Returns "1" when jd has a row for this chart, date and Jinchal code, otherwise "0". The
    ''' numbers become strings because rtValue is declared As String.
    ''' </summary>
    Friend Function JupsuCheck(Chart As String, Ymd As String, Jinchal As String) As String
        Dim SQL As String = ""
        Dim rtValue As String = 0
        SQL = "SELECT jd_ymd FROM jd "
        SQL += " WHERE jd_chart = '" & Chart & "' "
        SQL += " AND jd_ymd = '" & Ymd & "' "
        SQL += " AND jd_jinchal = '" & Jinchal & "' "
        Dim dt As DataTable = My_SELECT(myCon, SQL, WSREC.DBDir)
        If dt.Rows.Count > 0 Then
            rtValue = 1
        End If
        dt.Dispose()
        Return rtValue
    End Function

    ''' <summary>
    ''' Returns lb_subcode of the first labbase row with lb_index 'S' and lb_code equal to Gubun, or
    ''' "" when there is none. It passes "" to My_SELECT where the other lookups pass WSREC.DBDir.
    ''' </summary>
    Public Function YkCaptuerSeek(Gubun As String) As String
        Dim SQL As String
        Dim dT As DataTable
        Dim RtnValue As String = ""
        SQL = " SELECT * FROM labbase "
        SQL += vbLf & " WHERE lb_index = 'S' "
        SQL += vbLf & " AND lb_code = '" & Gubun & "' "
        dT = My_SELECT(myCon, SQL, "")
        If dT.Rows.Count > 0 Then
            RtnValue = dT.Rows(0)("lb_subcode")
        End If
        dT.Dispose()
        dT = Nothing
        YkCaptuerSeek = RtnValue
    End Function

    ''' <summary>
    ''' Returns True when piinformation has at least one row with this Yoyangkiho, pi_chk2 'T', and
    ''' pi_jumin equal to Jumin as rendered by Encryptsql. Only the row count decides the result;
    ''' the selected column is never read.
    ''' </summary>
    Public Function PIInfoSeek3(Yoyangkiho As String, Jumin As String) As Boolean
        Call TableCreate(myCon, "", WSREC.DBDir, "piinformation")
        Dim SQL As String = " SELECT " & Decryptsql("pi_jumin", "") & " FROM piinformation "
        SQL += " WHERE pi_yoyangkiho = '" & Yoyangkiho & "' "
        SQL += " AND pi_jumin = " & Encryptsql(Jumin) & " "
        SQL += " AND pi_chk2 = 'T' "
        Dim dT2 As DataTable = My_SELECT(myCon, SQL, WSREC.DBDir)
        If dT2.Rows.Count = 0 Then
            PIInfoSeek3 = False
        Else
            PIInfoSeek3 = True
        End If
    End Function
    ''' <summary>
    ''' Picks the doctor row in force on Ymd: doctor_ymd on or before Ymd, and either no
    ''' doctor_jungji or a doctor_jungji on or after Ymd. The values are compared as strings, so Ymd
    ''' must use the same format as those columns. The descending order makes the latest doctor_ymd
    ''' win.
    ''' </summary>
    Public Function JinchalSaupSeek(ByRef Jinchal As String, ByRef Ymd As String, Optional ByRef Kwamok As String = "") As String
        Dim SQL As String = " SELECT doctor_saup, doctor_kwamok FROM doctor "
        SQL += " WHERE doctor_code = '" & Jinchal & "' "
        SQL += " AND (( doctor_jungji = '' AND doctor_ymd <= '" & Ymd & "' ) "
        SQL += " OR ( doctor_jungji <> '' AND doctor_ymd <= '" & Ymd & "' AND doctor_jungji >= '" & Ymd & "' )) "
        SQL += " ORDER BY doctor_ymd DESC "
        Dim dT3 As DataTable = My_SELECT(myCon, SQL, WSREC.DBDir)

        ' With no matching row the result falls back to "01" and Kwamok is cleared, so callers
        ' always get a value back.
        If dT3.Rows.Count = 0 Then
            JinchalSaupSeek = "01"
            Kwamok = ""
        Else
            Dim dRow() As DataRow = dT3.Select()
            JinchalSaupSeek = Trim(dRow(0)("doctor_saup") & "")
            Kwamok = Trim(dRow(0)("doctor_kwamok") & "")
        End If
    End Function
End Module
