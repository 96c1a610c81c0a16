' Looks up a patient by chart and date and fills the shared CurrentInpatient structure with stored
' and derived values. injukSeek takes the newest matching wj/bh row, then calls chojaeSeek, which
' picks a per-chart history table through ddTableName. For Yuhyung "04" or "05" it also calls
' gongsangSeek, which queries nmsgdis through nMsgDisSeek. InjukRead overwrites only name and
' contact fields on the same structure. Each SELECT is built by string concatenation, and a query
' exception is logged and turned into a default return value instead of being raised.
Option Strict Off
Option Explicit On

Imports pelnodexCalculateStructure.clsCalculateStructure
Imports pelnodexModCommon.modCommon
Imports MySql.Data.MySqlClient

Partial Public Class frmChungit
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Nothing becomes an empty string so callers can always splice the result between quotes;
    ''' other values go through MySqlHelper.EscapeString, which escapes quotes and backslashes but
    ''' adds no surrounding quotes.
    ''' </summary>
    Private Shared Function EscapeSqlValue(value As String) As String
        If value Is Nothing Then
            Return ""
        End If
        Return MySqlHelper.EscapeString(value)
    End Function

    Private Function injukSeek(Chart As String, Ymd As String) As Boolean
        Dim dt As DataTable = Nothing
        Dim sql As String = ""
        Dim Mansung As String

        Try
            ' Keeps bh rows dated on or before Ymd and sorts the newest bh_chymd first, with the
            ' lowest bh_yuhyung breaking ties, so row 0 is the entry used below; the wjjumin
            ' column read later comes from the Decryptsql expression.
            sql = " SELECT *, " & Decryptsql("wj_jumin", "wjjumin") & " FROM wj, bh "
            sql = sql & " WHERE wj_chart = bh_chart "
            sql = sql & " AND wj_chart = '" & EscapeSqlValue(Chart) & "' "
            sql = sql & " AND bh_chymd <= '" & EscapeSqlValue(Ymd) & "' "
            sql = sql & " ORDER BY bh_chymd DESC, bh_yuhyung ASC "

            dt = My_SELECT(myCon, sql, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(sql, True)
            Return False
        End Try

        ' With no matching row, CurrentInpatient is left untouched and the caller gets False.
        If dt.Rows.Count = 0 Then
            dt.Dispose()
            dt = Nothing

            injukSeek = False
            Exit Function
        End If

        ' Order matters here: Kwamok and Chojae read Jinchal, Ibymd, Chart and Yuhyung, which are
        ' set just above; Saup is not assigned, so whatever value it already holds is used.
        With CurrentInpatient
            .Auto = 0
            .Chart = Chart
            .Fymd = Ymd
            .Ibymd = Ymd
            ' This is the clock time of the lookup, not a stored value; for example, 14:05 gives
            ' "1405".
            .IbTime = Format(Date.Now, "HHmm")
            .Suname = Trim("" & dt.Rows(0)!wj_suname)
            .Jumin = DecryptValue(Trim("" & dt.Rows(0)!wjjumin), Trim("" & dt.Rows(0)!wj_enctype))
            .Jinchal = Trim("" & dt.Rows(0)!wj_jinchal)
            .Yuhyung = Trim("" & dt.Rows(0)!bh_yuhyung)
            .Jongbl = Trim("" & dt.Rows(0)!bh_jongbl)
            .doLoad = "3"
            .ibLoad = "2"
            Mansung = Trim("" & dt.Rows(0)!wj_mansung)

            .Kwamok = JinchalCheck3(.Jinchal, .Ibymd, .Saup, "", "0")
            .Chojae = chojaeSeek(.Saup, .Chart, .Yuhyung, .Ibymd, Mansung)

            ' Only these two Yuhyung values refresh Gongsang; for any other value the previous
            ' Gongsang stays in place.
            Select Case Trim(.Yuhyung)
                Case "04", "05"
                    .Gongsang = gongsangSeek(.Chart, .Jumin, .Suname, .Ibymd)
            End Select

            .Gubun = "0"
            .teDaegi = "0"

            .Sex = sexSeek(.Jumin)
            .birthDay = birthDaySeek(.Jumin)
        End With

        dt.Dispose()
        dt = Nothing

        Return True
    End Function

    ''' <summary>
    ''' Uses the same join and ordering as injukSeek, but an empty or blank Yuhyung drops the
    ''' bh_yuhyung filter. Chojae, Gongsang and the other derived fields are not recomputed here.
    ''' </summary>
    Private Function InjukRead(Chart As String, Yuhyung As String, Ymd As String) As Boolean
        Dim dt As DataTable = Nothing
        Dim sql As String = ""

        Try
            sql = " SELECT *, " & Decryptsql("wj_jumin", "wjjumin") & " FROM wj, bh "
            sql = sql & " WHERE wj_chart = bh_chart "
            sql = sql & " AND wj_chart = '" & EscapeSqlValue(Chart) & "' "
            If Trim(Yuhyung) <> "" Then
                sql = sql & " AND bh_yuhyung = '" & EscapeSqlValue(Yuhyung) & "' "
            End If
            sql = sql & " AND bh_chymd <= '" & EscapeSqlValue(Ymd) & "' "
            sql = sql & " ORDER BY bh_chymd DESC, bh_yuhyung ASC "

            dt = My_SELECT(myCon, sql, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(sql, True)
            Return False
        End Try

        If dt.Rows.Count = 0 Then
            dt.Dispose()
            dt = Nothing

            InjukRead = False
            Exit Function
        End If

        With CurrentInpatient
            .Suname = Trim("" & dt.Rows(0)!wj_suname)
            .Jumin = DecryptValue(Trim("" & dt.Rows(0)!wjjumin), Trim("" & dt.Rows(0)!wj_enctype))
            .Piboname = Trim("" & dt.Rows(0)!bh_piboname)

            .Tel = Trim("" & dt.Rows(0)!wj_tel)
            .hpTel = Trim("" & dt.Rows(0)!wj_hptel)
            .wjChamgo = Trim("" & dt.Rows(0)!wj_chamgo)
            .Post = Trim("" & dt.Rows(0)!wj_post)
            .Juso = Trim("" & dt.Rows(0)!wj_juso)

            .Sex = sexSeek(.Jumin)
            .birthDay = birthDaySeek(.Jumin)
        End With

        dt.Dispose()
        dt = Nothing

        Return True
    End Function

    ''' <summary>
    ''' A numeric chart is rounded up to the next multiple of 1000 and padded to eight digits, so
    ''' one table covers each block of charts. For example, "12345" gives 12+1=13, then "00013000"
    ''' and "d00013000". An exact multiple moves up a block: "2000" gives "00003000". A non-numeric
    ''' chart is used unchanged. TableExist is called before the name is returned, and the return
    ''' type is Object.
    ''' </summary>
    Private Function ddTableName(Chart As String, Optional Hanbang As Boolean = False)
        Dim tempChart As String
        Dim tableName As String

        If IsNumeric(Chart) Then
            tempChart = ((CLng(Chart) \ 1000&) + 1) * 1000
            tempChart = Format(Val(tempChart), "00000000")
        Else
            tempChart = Chart
        End If

        If Hanbang = True Then
            tableName = "hd" & tempChart
            TableExist(myCon, "hhistory", WSREC.DBDir, tableName, True)
        Else
            tableName = "d" & tempChart
            TableExist(myCon, "history", WSREC.DBDir, tableName, True)
        End If

        ddTableName = tableName
    End Function

    Private Function chojaeSeek(Saup As String, Chart As String, Yuhyung As String, Ymd As String,
                                Mansung As String, Optional Hanbang As Boolean = False) As String
        Dim dt As DataTable = Nothing
        Dim sql As String = ""
        Dim rtnValue As String
        Dim tableName As String
        Dim maxymd As String
        Dim diffDay As Integer

        tableName = ddTableName(Chart, Hanbang)

        Try
            ' Backticks in the name are doubled so the computed name stays one quoted identifier;
            ' the strict dd_ymd < Ymd test means a same-day entry does not count.
            sql = " SELECT IFNULL(MAX(dd_ymd), '') AS maxymd FROM `" & tableName.Replace("`", "``") & "` "
            sql = sql & " WHERE dd_chart = '" & EscapeSqlValue(Chart) & "' "
            If WSREC.HanbangYn = False Then
                sql = sql & " AND dd_saup = '" & EscapeSqlValue(Saup) & "' "
            End If
            sql = sql & " AND dd_yuhyung = '" & EscapeSqlValue(Yuhyung) & "' "
            sql = sql & " AND dd_ymd < '" & EscapeSqlValue(Ymd) & "' "
            sql = sql & " AND NOT ( dd_chojae = '7' OR dd_chojae = '8' OR dd_chojae = 'E' OR dd_chojae = 'H' OR dd_chojae = 'I' ) "

            dt = My_SELECT(myCon, sql, WSREC.DBDir)
        Catch ex As Exception
            ErrLog("welvaVik", "FrmIb.chojaeSeek()", sql, True)
            Return "1"
        End Try

        If dt.Rows.Count = 0 Then
            dt.Dispose()
            dt = Nothing

            chojaeSeek = "1"
            Exit Function
        End If

        maxymd = Trim("" & dt.Rows(0)!maxymd)

        dt.Dispose()
        dt = Nothing

        If Trim(maxymd) = "" Then
            chojaeSeek = "1"
            Exit Function
        End If

        ' Both dates are eight-digit strings formatted as 0000-00-00 for DateDiff. With Mansung
        ' "0", a gap of 30 days gives "2" and 31 gives "1". With Mansung "1" the limit is 90, and
        ' any other Mansung value always gives "1".
        diffDay = DateDiff("d", Format(Val(maxymd), "0000-00-00"), Format(Val(Ymd), "0000-00-00"))

        If (Mansung = "0" And diffDay <= 30) Or (Mansung = "1" And diffDay <= 90) Then
            rtnValue = "2"
        Else
            rtnValue = "1"
        End If

        chojaeSeek = rtnValue
    End Function

    ''' <summary>
    ''' An index "G" result of "4" or "7" wins at once. Otherwise index "3" is queried, and only C,
    ''' E or F is kept, while anything else becomes "0".
    ''' </summary>
    Private Function gongsangSeek(Chart As String, Jumin As String, Suname As String, Ymd As String) As String
        Dim rtnValue As String

        rtnValue = nMsgDisSeek("G", Jumin, Ymd, Suname)

        If Trim(rtnValue) = "4" Or Trim(rtnValue) = "7" Then
            gongsangSeek = rtnValue
            Exit Function
        End If

        rtnValue = nMsgDisSeek("3", Jumin, Ymd, Suname)

        ' The comparison is case-insensitive, but the value is returned with the case it was
        ' stored in.
        Select Case UCase(rtnValue)
            Case "C", "E", "F"
                gongsangSeek = rtnValue
            Case Else
                gongsangSeek = "0"
        End Select
    End Function

    ''' <summary>
    ''' Only "1", "3" or "G" trigger a query, and any other index returns "0". "G" is compared
    ''' uppercased, so "g" also passes.
    ''' </summary>
    Public Function nMsgDisSeek(nInx As String, Jumin As String,
                                Ymd As String, Optional Suname As String = "") As String
        Dim rtnValue As String
        Dim dt As DataTable = Nothing
        Dim sql As String = ""
        Dim babyYn As String

        If (Trim(nInx) <> "1" And Trim(nInx) <> "3" And UCase(nInx) <> "G") Then
            nMsgDisSeek = "0"
            Exit Function
        End If

        babyYn = babyCheck(Jumin)  '--- babyCheck

        Try
            sql = " SELECT ndis_gongsang FROM nmsgdis "
            sql = sql & " WHERE ndis_index = '" & EscapeSqlValue(nInx) & "' "
            ' Jumin goes in through the Encryptsql expression rather than through EscapeSqlValue
            ' and quotes.
            sql = sql & " AND ndis_jumin = " & Encryptsql(Jumin) & " "

            ' When babyCheck returns "1", Suname must match as well, which narrows rows that share
            ' the same Jumin.
            If Trim(babyYn) = "1" Then
                sql = sql & " AND ndis_suname = '" & EscapeSqlValue(Suname) & "' "
            End If

            ' A row applies when ndis_symd <= Ymd < ndis_eymd; the latest start date is sorted
            ' first, so row 0 is returned.
            sql = sql & " AND ndis_symd <= '" & EscapeSqlValue(Ymd) & "' "
            sql = sql & " AND ndis_eymd > '" & EscapeSqlValue(Ymd) & "' "
            sql = sql & " ORDER BY ndis_symd DESC "

            dt = My_SELECT(myCon, sql, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(sql, True)
            Return "0"
        End Try

        If dt.Rows.Count = 0 Then
            rtnValue = "0"
        Else
            rtnValue = Trim("" & dt.Rows(0)!ndis_gongsang)
        End If

        dt.Dispose()
        dt = Nothing

        nMsgDisSeek = rtnValue
    End Function

    ''' <summary>
    ''' Returns "1" only when the seventh character is 3, 4, 7 or 8 and characters eight to twelve
    ''' are "00000"; Mid counts from 1.
    ''' </summary>
    Private Function babyCheck(Jumin As String) As String
        Dim Birth As String
        Dim temp As String

        temp = Trim(Mid(Jumin, 7, 1))
        If temp <> "3" And temp <> "4" And temp <> "7" And temp <> "8" Then
            babyCheck = "0"
            Exit Function
        End If

        Birth = "20" & Strings.Left(Jumin, 6)

        If Mid(Jumin, 8, 5) = "00000" Then
            babyCheck = "1"
        Else
            babyCheck = "0"
        End If
    End Function
End Class
