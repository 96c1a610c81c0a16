' Counts hospital days for one admission (chart plus first admission date) from its ich segments,
' overall and inside the report window Symd..Eymd, and a second pair of counts for the days whose
' attending doctor has kwamok "03". IbwonIlsuSeek walks the segments newest first, clips each to
' the admission and window dates and adds inclusive day counts. It then passes each clipped
' segment to npIlsuSeek, which splits it by bsh records to find the "03" days. The ich finder is
' loaded once in New. Doctor and bsh finders can be injected beforehand or are built on first use,
' and all three persist across calls.
Imports pelnodexModCommon
Imports MySql.Data.MySqlClient

Public Class IbwonIlsuClass

    ''' <summary>
    ''' Loaded in New with only the columns the count reads; each seek filters it per admission, and
    ''' Clear empties it.
    ''' </summary>
    Dim ichFind As New IchData.Find
    Dim doctorFind As DoctorData.Find
    Dim bshFind As BshData.Find


    Public Sub New()
        With ichFind
            .SetFromQuery("ch_auto, ch_chart, ch_ibymd, ch_jabo, ch_startymd, ch_endymd")
            .SetData()
        End With

    End Sub

    ''' <summary>
    ''' Lets a caller hand in an already loaded doctor finder; if none is set, the first
    ''' IbwonIlsuSeek builds and loads its own.
    ''' </summary>
    Public Sub SetDoctorFind(doctorFind As DoctorData.Find)
        Me.doctorFind = doctorFind
    End Sub

    ''' <summary>
    ''' Same as SetDoctorFind for the bsh finder; a self-built one loads only the four columns
    ''' npIlsuSeek needs.
    ''' </summary>
    Public Sub SetBshFind(bshFind As BshData.Find)
        Me.bshFind = bshFind
    End Sub

    Public Sub Clear()
        ichFind.Clear()
    End Sub

    ''' <summary>
    ''' Nothing becomes an empty string, so an interpolated condition compares against '' instead of
    ''' failing.
    ''' </summary>
    Private Shared Function SqlEscape(value As String) As String
        If value Is Nothing Then Return ""
        Return MySqlHelper.EscapeString(value)
    End Function


    Public Sub IbwonIlsuSeek(Chart As String, FIbymd As String, Ibymd As String, Teymd As String, Symd As String, Eymd As String,
                             ByRef ibIlsu As Long, ByRef ibTermIlsu As Long,
                             ByRef npIlsu As Long, ByRef npTermIlsu As Long)

        Dim Sstartymd As String
        Dim Sendymd As String


        ' Finders are created lazily, so the first seek pays the load cost and later seeks reuse
        ' the same data.
        If doctorFind Is Nothing Then
            doctorFind = New DoctorData.Find
            doctorFind.SetData()
        End If
        If bshFind Is Nothing Then
            bshFind = New BshData.Find
            bshFind.SetFromQuery("bsh_chart, bsh_ymd, bsh_ibymd, bsh_jinchal")
            bshFind.SetData()
        End If


        ' All four outputs restart at zero on each call, so an admission with no segments returns
        ' zeros rather than the caller's old values.
        ibIlsu = 0 : ibTermIlsu = 0 : npIlsu = 0 : npTermIlsu = 0


        ' Only ch_jabo '0' segments that start by the window end are used, newest start first.
        Dim ichList = ichFind.GetList($"
ch_chart = '{SqlEscape(Chart)}' 
AND ch_ibymd = '{SqlEscape(FIbymd)}' 
AND ch_startymd <= '{SqlEscape(Eymd)}' 
AND ch_jabo = '0'", "ch_startymd DESC")

        If ichList.Count = 0 Then
            Exit Sub
        End If

        For Each ichModel In ichList
            Dim lstartymd = ichModel.startymd
            Dim lendymd = ichModel.endymd

            ' The eight-digit value is formatted as a dashed date so IsDate can reject a malformed
            ' start; such segments are skipped.
            If IsDate(Format(modCommon.myVal(lstartymd), "0000-00-00")) = False Then
                Continue For
            End If

            If lendymd = "" OrElse IsDate(Format(modCommon.myVal(lendymd), "0000-00-00")) Then
                ' An open segment is treated as running to the window end.
                If lendymd = "" Then lendymd = Eymd
                If Teymd = "" OrElse lstartymd <= Teymd Then
                    ' Because segments come newest first, the loop stops at the first one that
                    ' ends before the current admission date.
                    If lendymd < Ibymd Then
                        Exit For
                    End If
                    ' Clipping example: a segment from the 3rd to the 20th, admission date the
                    ' 5th, Eymd the 12th, becomes 5th..12th and adds 8 days.
                    If lstartymd < Ibymd Then
                        lstartymd = Ibymd
                    End If
                    If lendymd > Eymd Then lendymd = Eymd

                    ibIlsu = ibIlsu + DateDiff("d", Format(modCommon.myVal(lstartymd), "0000-00-00"), Format(modCommon.myVal(lendymd), "0000-00-00")) + 1
                    ' The term count adds only the part overlapping Symd..Eymd. With the segment
                    ' above and Symd the 10th, it adds 10th..12th, which is 3 days.
                    If lstartymd <= Eymd And lendymd >= Symd Then
                        If lstartymd < Symd Then
                            ibTermIlsu = ibTermIlsu + DateDiff("d", Format(modCommon.myVal(Symd), "0000-00-00"), Format(modCommon.myVal(lendymd), "0000-00-00")) + 1
                        Else
                            ibTermIlsu = ibTermIlsu + DateDiff("d", Format(modCommon.myVal(lstartymd), "0000-00-00"), Format(modCommon.myVal(lendymd), "0000-00-00")) + 1
                        End If
                    End If

                    ' Sstartymd/Sendymd are the segment clipped to the window. They bound the "03"
                    ' term count, while lstartymd/lendymd bound the whole "03" count.
                    Sstartymd = lstartymd
                    If Sstartymd < Symd Then
                        Sstartymd = Symd
                    End If
                    Sendymd = lendymd
                    If Sendymd > Eymd Then
                        Sendymd = Eymd
                    End If

                    npIlsuSeek(Chart, FIbymd, Ibymd, lstartymd, lendymd, Sstartymd, Sendymd, npIlsu, npTermIlsu)

                End If
            End If
        Next


    End Sub


    ''' <summary>
    ''' Splits the span Fymd..Lymd by bsh records. Each record opens a sub-span that ends the day
    ''' before the previously visited record's date, or at Lymd for the first. Inside this method,
    ''' Eymd holds a sub-span start and Symd holds its end.
    ''' </summary>
    Private Sub npIlsuSeek(Chart As String, FIbymd As String, Ibymd As String, Fymd As String, Lymd As String, Ftymd As String, Ltymd As String,
                           ByRef npIlsu As Long, ByRef npTermIlsu As Long)

        Dim Eymd As String = ""
        Dim Symd As String = ""


        Dim bshList = bshFind.GetList(Chart, Lymd, FIbymd)
        If bshList.Count = 0 Then Exit Sub


        For Each iModel As BshModel In bshList
            Dim bshYmd As String = iModel.ymd
            If Symd = "" Then
                Symd = Lymd
            Else
                ' Example: Lymd the 20th, records on the 15th then the 5th, Fymd the 1st. This
                ' gives 15th..20th (6 days), then 5th..14th (10 days).
                Symd = Format(DateAdd("d", -1, modCommon.Dtrim(Eymd)), "yyyyMMdd")
            End If
            Eymd = bshYmd

            ' A sub-span that ends before Fymd lies wholly outside the segment, so the walk stops;
            ' a start before Fymd is pulled up to Fymd.
            If Symd < Fymd Then Exit For
            If Eymd < Fymd Then Eymd = Fymd

            ' Only sub-spans whose doctor, looked up by the record's jinchal and date, has kwamok
            ' "03" are counted.
            If doctorFind.GetDoctorModel(iModel.jinchal, iModel.ymd).kwamok = "03" Then
                npIlsu = npIlsu + DateDiff("d", modCommon.Dtrim(Eymd), modCommon.Dtrim(Symd)) + 1
                ' Symd never passes Ltymd here, because Lymd and Ltymd both come from the same end
                ' already clipped to Eymd. So only the start needs raising to Ftymd.
                If Eymd <= Ltymd And Symd >= Ftymd Then
                    If Eymd < Ftymd Then
                        npTermIlsu = npTermIlsu + DateDiff("d", modCommon.Dtrim(Ftymd), modCommon.Dtrim(Symd)) + 1
                    Else
                        npTermIlsu = npTermIlsu + DateDiff("d", modCommon.Dtrim(Eymd), modCommon.Dtrim(Symd)) + 1
                    End If
                End If

            End If

        Next


    End Sub

End Class
