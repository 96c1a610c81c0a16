''' <summary>
''' Builds and runs a patient admission query for a date window, then turns each row into an
''' ItQueryRecord. The constructor hands every filter to RenraTiaBase, which also reads the form's
''' checkbox flags, and then calls SetSql, so the SQL text reflects those flags as they stood at
''' construction. GetList fills the FindBsh and FindDoctor lookups, runs the query, narrows each
''' row's date window and applies filters the SQL cannot express. It then clears the lookups and,
''' when sk display is on, prepares the ItRead and JsRead readers that the base class uses.
''' </summary>
Friend Class ItQueryClass
    Inherits RenraTiaBase

    ''' <summary>
    ''' Assembled once by SetSql and run unchanged by GetList, so a flag changed after construction
    ''' has no effect unless SetSql is called again.
    ''' </summary>
    Private sql As String

    Sub New(frmMain As FrmRenraTia, symd As String, stime As String,
            eymd As String, etime As String, s_saup As String, s_yuhyung As String,
            s_jinchal As String, s_gongsang As String, s_bohun As String, s_sex As String, wardList As List(Of String))
        MyBase.New(frmMain, symd, stime, eymd, etime, s_saup, s_yuhyung, s_jinchal, s_gongsang, s_bohun, s_sex, wardList)
        SetSql()
    End Sub

    ''' <summary>
    ''' Doubles backslashes and single quotes so the value can sit inside a quoted SQL literal, e.g.
    ''' a'b becomes a''b; Nothing is returned unchanged.
    ''' </summary>
    Private Shared Function EscapeSql(value As String) As String
        If value Is Nothing Then Return value
        Return value.Replace("\", "\\").Replace("'", "''")
    End Function

    Sub SetSql()
        ' Joins ich, it and wj on chart number, and ich to it also on admission date. The two
        ' placeholders take expressions from FrmRenraTia.bohojaQuery and Decryptsql unescaped;
        ' ItQueryRecord reads columns named bohodata and wj_jumin, which appear nowhere else in
        ' this list.
        sql = String.Format("
SELECT DISTINCT it_auto, it_chart, ch_yuhyung, it_fymd, it_ibymd, ch_saup, 
        it_jinchal, it_ibtime, ch_etc2, it_suname, it_bscode, it_teymd, 
        it_tetime, it_chojae, it_chamgo, it_enctype, it_guardiantel, it_birthday, 
        it_sex, it_etc3, wj_post, wj_bunji, wj_tel, wj_hptel, wj_chamgo, it_etc21, it_gongsang, it_etc19,  
        wj_juso, {0}, {1} , wj_etc8, it_etc15
FROM ich, it, wj 
WHERE it_chart = ch_chart 
AND it_ibymd = ch_ibymd 
AND it_chart = wj_chart ", FrmRenraTia.bohojaQuery("it_chart", "bohodata"), pelnodexModCommon.modCommon.Decryptsql("wj_jumin", "wj_jumin"))

        If blackDisp Then sql += vbCrLf & "AND wj_black = '1' "

        ' Only "1" (M) and "2" (F) add a condition; an empty value adds none.
        If s_sex <> "" Then
            If s_sex < 3 Then
                If s_sex = "2" Then
                    sql += vbCrLf & "AND it_sex = 'F' "
                ElseIf s_sex = "1" Then
                    sql += vbCrLf & "AND it_sex = 'M' "
                End If
            End If
        End If

        ' With the same-day option, only the admission date must fall in symd..eymd. Otherwise a
        ' stay matches by ch_gubun: '0' only has to start by eymd, while '1' and '2' need
        ' startymd..endymd to overlap symd..eymd, so a stay starting before symd and ending after
        ' eymd still matches.
        If sameDayIbwonDIsp Then
            sql += String.Format(" 
AND it_ibymd >= '{0}' AND it_ibymd <= '{1}' ", EscapeSql(symd), EscapeSql(eymd))
        Else
            sql += String.Format("
AND (( ch_gubun = '0' AND ch_startymd <= '{0}' ) 
    OR ( ch_gubun = '1' AND ch_startymd <= '{1}' AND ch_endymd >= '{2}' )
    OR ( ch_gubun = '2' AND ch_startymd <= '{3}' AND ch_endymd >= '{4}' )
) ", EscapeSql(eymd), EscapeSql(eymd), EscapeSql(symd), EscapeSql(eymd), EscapeSql(symd))
        End If

        ' "00" means no filter for type and saup; an empty string means no filter for gongsang and
        ' bohun below.
        If s_yuhyung <> "00" Then
            sql += String.Format(" 
AND ch_yuhyung = '{0}' ", EscapeSql(s_yuhyung))
        End If

        If s_saup <> "00" Then
            sql += String.Format("
AND ch_saup = '{0}' ", EscapeSql(s_saup))
        End If

        If s_gongsang <> "" Then
            sql += String.Format("
AND it_gongsang = '{0}' ", EscapeSql(s_gongsang))
        End If

        If s_bohun <> "" Then
            sql += String.Format("
AND wj_etc8 = '{0}' ", EscapeSql(s_bohun))
        End If

        ' erDisp keeps only it_ibload '1'; unless jaboDisp is set, only ch_jabo '0' rows remain;
        ' yuhyungChange drops it_etc10 '2'.
        If erDisp Then sql += vbCrLf & "AND it_ibload = '1' "
        If Not jaboDisp Then sql += vbCrLf & "AND ch_jabo = '0' "
        If yuhyungChange Then sql += vbCrLf & "AND it_etc10 <> '2' "
        ' Sorting by chart, then admission date, keeps each patient's stays together in date
        ' order.
        sql += " 
ORDER BY it_chart ASC, ch_ibymd ASC, ch_yuhyung ASC "


    End Sub

    Friend Function GetList() As List(Of ItQueryRecord)
        ' FindBsh must be told its columns before SetData loads it, and both lookups must be
        ' loaded before the loop calls GetModel and GetDoctorModel.
        FindBsh.SetFromQuery("bsh_chart, bsh_ibymd, bsh_ymd, bsh_jinchal, bsh_bscode")
        FindBsh.SetData()
        FindDoctor.SetData()

        Dim ibList As New List(Of ItQueryRecord)
        Dim sqlDt = pelnodexModCommon.modCommon.My_SELECT(pelnodexModCommon.modCommon.myCon, sql, pelnodexModCommon.modCommon.WSREC.DBDir)

        If sqlDt.Rows.Count > 0 Then
            For Each dr As DataRow In sqlDt.Rows
                ' Fresh copies per row, because the ItQueryRecord constructor takes them ByRef and
                ' clips them to the stay: the start moves up to a later admission date, the end
                ' moves down to an earlier discharge date. Example: a discharge before eymd makes
                ' ckEymd that discharge date, so the bs, doctor and saup lookups below use that
                ' date.
                Dim ckSymd As String = symd
                Dim ckEymd As String = eymd
                Dim ck As New ItQueryRecord(dr, ckSymd, ckEymd)

                Dim bsModel = FindBsh.GetModel(ck.Chart, ckEymd, ck.Ibymd)
                Dim doctorModel = FindDoctor.GetDoctorModel(bsModel.jinchal, ckEymd)

                ' Doctor and bs code come from the FindBsh record as of ckEymd, replacing the
                ' it_jinchal value the record read from the row.
                ck.Jinchal = bsModel.jinchal
                ck.bsCode = bsModel.bscode
                ck.JinchalMyung = doctorModel.myung
                ' The ward is the first three characters of bsCode; an empty wardList means no
                ' ward filter.
                Dim ckWard As String = Left(ck.bsCode, 3)

                If wardList.Count > 0 Then
                    If wardList.Contains(ckWard) = False Then Continue For
                End If

                If s_jinchal <> "00" Then
                    If s_jinchal <> ck.Jinchal Then Continue For
                End If

                ' Times compare as strings and the clock limits apply only on the window's first
                ' and last days; an empty admission time counts as "1000".
                If ck.Ibymd = symd Then
                    If ck.IbTime < stime Then Continue For
                End If

                If ck.Ibymd = eymd Then
                    If ck.IbTime > etime Then Continue For
                End If

                SaupKihoSeek(ck.Chart, ck.Yuhyung, ckEymd, ck.SaupKiho, ck.SaupMyung)

                ' Unless juminDisp is set, Jumin keeps the value returned by the query.
                If juminDisp Then
                    ck.Jumin = pelnodexModCommon.modCommon.DecryptValue(ck.Jumin, "")
                End If

                ibList.Add(ck)
            Next dr
        End If

        ' The lookups are emptied after the loop, so every GetList call reloads them.
        FindBsh.Clear()
        FindDoctor.TablesClear()
        Call SetSkToList(ibList)
        Return ibList
    End Function

    Private Sub SetSkToList(ibList As List(Of ItQueryRecord))
        ' Does nothing unless skDisp is on and at least one record passed the filters.
        If skDisp = False Then Exit Sub
        If ibList.Count <= 0 Then Exit Sub

        ' Loads ItRead for the distinct charts as of eymd and gives JsRead the same charts and
        ' columns; the records are not changed here, and GetSKData in the base class reads both
        ' readers.
        Dim caArray = (From x In ibList Select x.Chart).Distinct.ToArray
        ItRead.SetCodeArray(caArray)
        ItRead.SetData(eymd)

        JsRead.SetCodeArray(caArray)
        JsRead.SetFromQuery("js_chart, js_yuhyung, js_ymd, js_dup, js_skcode, js_etc4")
    End Sub
End Class

''' <summary>
''' One query row, filled entirely by its constructor from the DataRow.
''' </summary>
Public Structure ItQueryRecord
    Public itAuto As Double
    Public Saup As String
    Public Chart As String
    Public Yuhyung As String
    Public YuhyungMyung As String
    Public Jinchal As String
    Public JinchalMyung As String
    Public Jongbl As String
    Public JongblMyung As String
    Public Suname As String
    Public Jumin As String
    Public Sex As String
    Public Nai As String
    Public FIbymd As String
    Public Ibymd As String
    Public Teymd As String
    Public Tetime As String
    Public Gubun As String
    Public Chojae As String
    Public ChorenraTia As String
    Public Gongsang As String

    Public bsCode As String

    Public IbTime As String
    Public SaupKiho As String
    Public SaupMyung As String
    Public Tel As String
    Public hpTel As String
    Public Juso As String
    Public Chamgo As String
    Public ibIlsu As Long
    Public npIlsu As Long
    Public ibTermIlsu As Long
    Public npTermIlsu As Long
    Public skCode As String
    Public Skmyung As String
    Public Kwamok As String
    Public itChamgo As String
    Public birtDay As String
    Public IbYuhyung As String
    Public ibYuhyung2 As String
    Public TeYuhyung As String
    Public TePlace As String
    Public bohoData As String
    Public startYmd As String
    Public endYmd As String
    Public Introducer As String
    Public Result As String
    Public prevIlsu As Long
    Public bohun As String

    Public chIbList As List(Of ItQueryRecord)

    ''' <summary>
    ''' bohoTel, bohoKwange and bohoName are fields 0, 1 and 2 of the pipe-delimited bohoData.
    ''' </summary>
    Public ReadOnly Property bohoTel As String
        Get
            Return pelnodexModCommon.CsString.GetStringSplitIndex(bohoData, 0, "|")
        End Get
    End Property

    Public ReadOnly Property bohoKwange As String
        Get
            Return pelnodexModCommon.CsString.GetStringSplitIndex(bohoData, 1, "|")
        End Get
    End Property

    Public ReadOnly Property bohoName As String
        Get
            Return pelnodexModCommon.CsString.GetStringSplitIndex(bohoData, 2, "|")
        End Get
    End Property

    ''' <summary>
    ''' rf returns Nothing for a column the row's table lacks, and the &amp; "" before each Trim
    ''' turns that into an empty string, so a row from a narrower query still builds.
    ''' </summary>
    Sub New(dRc As DataRow, ByRef sYmd As String, ByRef eYmd As String)
        Dim rf = Function(column As String) As Object
                     If Not dRc.Table.Columns.Contains(column) Then Return Nothing
                     Return dRc(column)
                 End Function


        itAuto = rf("it_auto")
        Saup = Trim(rf("ch_saup") & "")
        Chart = Trim(rf("it_chart") & "")
        Jinchal = Trim(rf("it_jinchal") & "")
        FIbymd = Trim(rf("it_fymd") & "")
        Ibymd = Trim(rf("it_ibymd") & "")
        ' Dates compare as strings; because sYmd and eYmd are ByRef, the caller's variables end up
        ' clipped to this stay.
        If Ibymd > sYmd Then sYmd = Ibymd
        Teymd = Trim(rf("it_teymd") & "")
        If Teymd <> "" Then
            If Trim(Teymd) < Trim(eYmd) Then eYmd = Teymd
        End If

        Tetime = Trim(rf("it_tetime") & "")
        Gongsang = Trim(rf("it_gongsang") & "")
        Yuhyung = Trim(rf("ch_yuhyung") & "")
        YuhyungMyung = YuhyungNameSeek(Yuhyung)
        Jongbl = Trim(rf("ch_etc2") & "")
        Suname = Trim(rf("it_suname") & "")
        Chojae = Trim(rf("it_chojae") & "")
        ChorenraTia = RenratiachojaeNameSeek(Chojae)

        IbTime = Trim(rf("it_ibtime") & "")
        birtDay = Trim(rf("it_birthday") & "")
        Sex = Trim(rf("it_sex") & "")
        ' Age is taken as of the clipped end date; Val keeps only the leading number in the first
        ' three characters of AgeCalculate's result.
        Nai = Val(Left(pelnodexModCommon.modCommon.AgeCalculate(eYmd, birtDay), 3))
        ' The default is set after reading it_ibtime, so GetList's stime and etime checks always
        ' see a non-empty time.
        If IbTime = "" Then IbTime = "1000"

        Tel = Trim(rf("wj_tel") & "")
        hpTel = Trim(rf("wj_hptel") & "")
        Juso = Trim(rf("wj_juso") & "")
        Chamgo = Trim(rf("wj_chamgo") & "")
        itChamgo = Trim(rf("it_chamgo") & "")

        bohoData = Trim(rf("bohodata") & "")
        ' it_etc3 packs positional codes in characters 1, 2, 3 and 4-5; a shorter string leaves
        ' the missing parts empty.
        Dim etc3 = Trim(rf("it_etc3") & "")
        IbYuhyung = Left(etc3, 1).Trim
        TeYuhyung = Mid(etc3, 2, 1).Trim
        TePlace = Mid(etc3, 3, 1).Trim
        ibYuhyung2 = Mid(etc3, 4, 2).Trim

        Jumin = Trim(rf("wj_jumin") & "")
        Introducer = Trim(rf("it_etc21") & "")

        Result = Trim(rf("it_etc15") & "")
        ' Val makes a blank or non-numeric it_etc19 count as 0.
        prevIlsu = CLng(Val(Trim(rf("it_etc19") & "")))
        bohun = Trim(rf("wj_etc8") & "")
    End Sub

End Structure
