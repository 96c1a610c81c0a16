' Lists patients discharged within the report window for FrmRenraTia. SetSql builds one joined
' ich/it/wj query from the form's filters, and GetList runs it. For each row, GetList adds ward
' and doctor from bsh, drops rows failing the ward, doctor and edge-time checks, fills the
' business code and optionally decrypts the jumin. As in the admission query, the bsh and doctor
' finders are loaded per call and cleared afterwards. ItRead/JsRead may then be primed with the
' listed charts.
Imports pelnodexModCommon
Imports MySql.Data.MySqlClient

Public Class TeQueryClass
    Inherits RenraTiaBase

    Dim sql As String

    Public Sub New(ByVal frmMain As FrmRenraTia,
                   ByVal symd As String, ByVal stime As String, ByVal eymd As String, ByVal etime As String,
                   ByVal s_saup As String, ByVal s_yuhyung As String, ByVal s_jinchal As String, ByVal s_gongsang As String, ByVal s_bohun As String, ByVal s_sex As String,
                   wardList As List(Of String))

        MyBase.New(frmMain, symd, stime, eymd, etime, s_saup, s_yuhyung, s_jinchal, s_gongsang, s_bohun, s_sex, wardList)


        SetSql()

    End Sub

    Private Shared Function SqlEscape(value As String) As String
        If value Is Nothing Then Return ""
        Return MySqlHelper.EscapeString(value)
    End Function

    Public Sub SetSql()

        ' Requires both the it row and its ich segment to be discharges ('2') with the discharge
        ' date inside symd..eymd. DISTINCT removes repeats from the three-table join.
        sql = $"SELECT DISTINCT it_auto, it_chart, ch_yuhyung, it_fymd, it_ibymd, ch_saup, 
                       it_jinchal, it_ibtime, ch_etc2, it_suname, it_bscode, it_teymd, 
                       it_tetime,it_chojae, it_chamgo, it_enctype, it_guardiantel, it_birthday,
                       it_sex, it_etc3, wj_post, wj_bunji, wj_tel, wj_hptel, wj_chamgo, it_etc21, it_etc15, 
                       wj_juso, {FrmRenraTia.bohojaQuery("it_chart", "bohodata")}, {modCommon.Decryptsql("wj_jumin", "wj_jumin")}, wj_etc8
                FROM ich, it, wj 
                WHERE it_chart = ch_chart 
                AND it_ibymd = ch_ibymd 
                AND it_chart = wj_chart 
                AND it_teymd >= '{SqlEscape(symd)}'  and it_teymd <= '{SqlEscape(eymd)}'  and it_gubun = '2' 
                AND ch_gubun = '2' "

        ' Only "1" and "2" add a sex condition; an empty value adds none.
        If s_sex <> "" AndAlso CDbl(s_sex) < 3 Then
            If s_sex = "2" Then
                sql = sql & vbCrLf & " AND it_sex = 'F' "
            ElseIf s_sex = "1" Then
                sql = sql & vbCrLf & " AND it_sex = 'M' "
            End If
        End If

        If s_yuhyung <> "00" Then
            sql = sql & vbCrLf & $"AND ch_yuhyung = '{SqlEscape(s_yuhyung)}' "
        End If

        If s_saup <> "00" Then
            sql = sql & vbCrLf & $"AND ch_saup = '{SqlEscape(s_saup)}' "
        End If

        If s_gongsang <> "" Then
            sql = sql & vbCrLf & $"AND it_gongsang = '{SqlEscape(s_gongsang)}' "
        End If

        If s_bohun <> "" Then
            sql = sql & vbCrLf & $"AND wj_etc8 = '{SqlEscape(s_bohun)}' "
        End If

        ' Unless jaboDisp is set, only ch_jabo '0' segments are listed.
        If jaboDisp = False Then
            sql = sql & vbCrLf & "AND ch_jabo = '0' "
        End If

        ' With yuhyungChange set, rows whose it_etc11 is '1' are left out.
        If yuhyungChange = True Then
            sql = sql & vbCrLf & "AND it_etc11 <> '1' "
        End If

        ' Sorting by chart, admission date and type keeps each patient's segments together in
        ' order.
        sql = sql & vbCrLf & "ORDER BY it_chart ASC, ch_ibymd ASC, ch_yuhyung ASC "

    End Sub

    Friend Function GetList() As List(Of ItQueryRecord)

        ' The same five bsh columns as the admission query, since GetList reads jinchal and
        ' bscode.
        FindBsh.SetFromQuery("bsh_chart, bsh_ibymd, bsh_ymd, bsh_jinchal, bsh_bscode")
        FindBsh.SetData()
        FindDoctor.SetData()

        Dim listIB As New List(Of ItQueryRecord)

        Dim dataTable = modCommon.My_SELECT(modCommon.myCon, sql, modCommon.WSREC.DBDir)
        If dataTable.Rows.Count > 0 Then
            For Each row As DataRow In dataTable.Rows
                Dim rowSymd As String = symd
                Dim rowEymd As String = eymd
                Dim ibRecord As New ItQueryRecord(row, rowSymd, rowEymd)
                ' The bsh record is looked up as of eymd for this chart and admission, and it
                ' supplies both the doctor and the ward code.
                Dim bshModel = FindBsh.GetModel(ibRecord.Chart, rowEymd, ibRecord.Ibymd)
                Dim doctorModel = FindDoctor.GetDoctorModel(bshModel.jinchal, rowEymd)

                ibRecord.Jinchal = bshModel.jinchal
                ibRecord.bsCode = bshModel.bscode

                ibRecord.JinchalMyung = doctorModel.myung
                ' The first three characters of bsCode are the ward code; an empty wardList keeps
                ' every ward.
                Dim wonmuCode = Strings.Left(ibRecord.bsCode, 3)
                If wardList.Count > 0 AndAlso wardList.Contains(wonmuCode) = False Then
                    Continue For
                End If

                If s_jinchal <> "00" And s_jinchal <> ibRecord.Jinchal Then
                    Continue For
                End If
                ' Time bounds apply only on the edge days. A discharge on symd before stime is
                ' dropped, and so is one on eymd after etime. A discharge with no time is kept.
                If ibRecord.Teymd = symd AndAlso ibRecord.Tetime <> "" AndAlso ibRecord.Tetime < stime Then
                    Continue For
                End If
                If ibRecord.Teymd = eymd AndAlso ibRecord.Tetime > etime Then
                    Continue For
                End If
                ' The business code and name are looked up with the row's yuhyung as of eymd and
                ' written into the record.
                SaupKihoSeek(ibRecord.Chart, ibRecord.Yuhyung, rowEymd, ibRecord.SaupKiho, ibRecord.SaupMyung)

                If juminDisp Then
                    ibRecord.Jumin = modCommon.DecryptValue(ibRecord.Jumin, "")
                End If

                listIB.Add(ibRecord)

            Next
        End If

        ' The finders are emptied so their loaded tables are not held between report runs.
        FindBsh.Clear()
        FindDoctor.TablesClear()

        SetSkToList(listIB)

        Return listIB
    End Function

    ''' <summary>
    ''' Same gate as the admission query. Here JsRead is also given its column list in addition to
    ''' the chart codes.
    ''' </summary>
    Private Sub SetSkToList(ibList As List(Of ItQueryRecord))

        If skDisp = False OrElse ibList.Count > 0 = False Then
            Exit Sub
        End If


        Dim codeArray = (From x In ibList Select x.Chart).Distinct.ToArray

        ItRead.SetCodeArray(codeArray)
        ItRead.SetData(eymd)

        JsRead.SetCodeArray(codeArray)
        JsRead.SetFromQuery("js_chart, js_yuhyung, js_ymd, js_dup, js_skcode, js_etc4")

    End Sub

End Class
