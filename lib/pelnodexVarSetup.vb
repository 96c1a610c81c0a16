' pelnodexVarSetup: the records that the host hands to every screen: the signed-in user with his
' rights for the open program (userRecord), the host's settings (SuRec, held by modCommon.WSREC),
' the per-business settings (KwaSuRec) and the groups of the base list (BaseListRecord, held by
' modCommon.BaseListR). The records are structures: a copy is a copy, and Nothing gives an empty one.

Namespace pelnodexVarSetup

    Public Class clsVarSetup

        ''' <summary>
        ''' The signed-in user. ID, Name, Part ("9" = manager), Bu (department) and Jinchal (his
        ''' doctor's room, "00" for none) come from the host; authReadFromID sets the rights for a
        ''' program ("1" = granted) and LoginLogInsert's row id goes to plogAuto.
        ''' </summary>
        Public Structure userRecord
            Public ID As String
            Public Name As String
            Public Part As String
            Public Bu As String
            Public Jinchal As String
            Public aSelect As String
            Public aInsert As String
            Public aUpdate As String
            Public aDelete As String
            Public aPrint As String
            Public plogAuto As Long
        End Structure

        ''' <summary>
        ''' The host's settings. DBDir is the main database, JinryoDir and MisDir the prefixes of the
        ''' per-business treatment databases (prefix &amp; saup), DBEtc the kind of database server
        ''' ("3", "4"). SetupNNN are the numbered settings ("Y"/"N", dates as yyyyMMdd, codes); Local
        ''' is the site's region code ("M" …); Kiosk, HanbangYn, HanLocalYn, Jaboyn and PassYn are switches;
        ''' DdocdocUsePC "Y" chooses how the state of an app reservation is sent to the booking service.
        ''' </summary>
        Public Structure SuRec
            Public DBDir As String
            Public JinryoDir As String
            Public MisDir As String
            Public DBEtc As String
            Public Local As String
            Public Kiosk As Boolean
            Public KioskGubun As String
            Public HanbangYn As Boolean
            Public HanLocalYn As Boolean
            Public Jaboyn As Boolean
            Public PassYn As Boolean
            Public DdocdocUsePC As String
            Public JungmyungPrt As String
            Public Setup4 As String
            Public Setup14 As String
            Public Setup62 As String
            Public Setup63 As String
            Public Setup75 As String
            Public Setup84 As String
            Public Setup104 As String
            Public Setup106 As String
            Public Setup122 As String
            Public Setup153 As String
            Public Setup159 As String
            Public Setup160 As String
            Public Setup173 As String
            Public Setup174 As String
            Public Setup189 As String
            Public Setup191 As String
            Public Setup199 As String
            Public Setup202 As String
            Public Setup203 As String
            Public Setup204 As String
            Public Setup237 As String
            Public Setup238 As String
            Public Setup239 As String
            Public Setup240 As String
            Public Setup242 As String
        End Structure

        ''' <summary>
        ''' One business (saup; modCommon.WKSREC is indexed by its number): its registration number
        ''' (SaupNo), care institution number (Yoyangno), name, head, telephone and address, and its
        ''' numbered settings kSetupN (codes such as "Y"; 6 to 8 the department, person and telephone that
        ''' submit the medical expense statements).
        ''' </summary>
        Public Structure KwaSuRec
            Public SaupNo, Yoyangno, SangHo, Daepyo, TelNo, Address As String
            Public kSetup4, kSetup6, kSetup7, kSetup8, kSetup10, kSetup11 As String
        End Structure

        ''' <summary>
        ''' The base list's switches, by group: 공통항목 (common), 실손보험청구 (private insurance
        ''' claims), 접수실 (reception) and 검진실 (check-up room).
        ''' </summary>
        Public Class BaseListRecord
            Public 공통항목 As New 공통항목Group
            Public 실손보험청구 As New 실손보험청구Group
            Public 접수실 As New 접수실Group
            Public 검진실 As New 검진실Group

            Public Class 공통항목Group
                ''' <summary>When set, a screen opens only for a user with rights for it.</summary>
                Public 프로그램권한체크 As Boolean
            End Class

            Public Class 실손보험청구Group
                ''' <summary>The claims agent's company; empty when none is contracted.</summary>
                Public CIcorpName As String = ""
                ''' <summary>"1" when claims are sent.</summary>
                Public CIUse As String = ""
            End Class

            Public Class 접수실Group
                ''' <summary>"1" when a new reservation first looks up the patient's existing one.</summary>
                Public 예약구분 As String = ""
                ''' <summary>Reservations one room takes per hour; empty for no limit.</summary>
                Public 예약인원 As String = ""
                ''' <summary>Minutes between the time slots of the reservation list; empty for 30.</summary>
                Public 예약현황시간간격 As String = ""
            End Class

            Public Class 검진실Group
                ''' <summary>When set, the check-up room has reasons of its own for a reservation.</summary>
                Public 검진사용 As Boolean
            End Class
        End Class

    End Class

End Namespace
