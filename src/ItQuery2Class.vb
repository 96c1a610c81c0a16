' Lists patients in hospital during the report window for the FrmRenraTia report. It selects it
' rows joined to wj. Each row is then enriched with its ward and doctor from bsh and its insurance
' segments from ich, and the form's filters are applied in code. The base class supplies the
' filter values, display flags and the shared finders. GetList loads the bsh and doctor finders,
' fills the list, clears those finders, and may pass the charts on to ItRead/JsRead. ReIbwonIl
' separately works out an effective admission date from earlier segments.
Imports pelnodexModCommon
Imports MySql.Data.MySqlClient

Public Class ItQuery2Class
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

        ' Keeps admissions that began by eymd and are either not discharged (it_gubun other than
        ' '2') or discharged on or after symd. The string comparisons assume same-length date
        ' strings.
        sql = $"
SELECT it.*, wj_post, wj_bunji, wj_tel, wj_hptel, wj_chamgo, wj_juso, {FrmRenraTia.bohojaQuery("wj_chart", "bohodata")}, {modCommon.Decryptsql("wj_jumin", "wj_jumin")}, wj_etc8
FROM it, wj 
WHERE it_chart = wj_chart 
AND it_ibymd <= '{SqlEscape(eymd)}'
AND (( it_gubun = '2' AND it_teymd >= '{SqlEscape(symd)}')
OR ( it_gubun <> '2' )) "

        ' Optional filters follow, one per form choice; an empty or unmatched choice adds no
        ' condition.
        If blackDisp Then
            sql = sql & vbCrLf & $"AND wj_black = '1' "
        End If

        If s_sex = "1" Then
            sql = sql & vbCrLf & $"AND it_sex = 'M' "
        ElseIf s_sex = "2" Then
            sql = sql & vbCrLf & $"AND it_sex = 'F' "
        End If

        If s_gongsang <> "" Then
            sql = sql & vbCrLf & $"AND it_gongsang = '{SqlEscape(s_gongsang)}' "
        End If

        If s_bohun <> "" Then
            sql = sql & vbCrLf & $"AND wj_etc8 = '{SqlEscape(s_bohun)}' "
        End If

        If erDisp = True Then
            sql = sql & vbCrLf & $"AND it_ibload = '1' "
        End If

        sql = sql & vbCrLf & "ORDER BY it_chart ASC, it_ibymd ASC "

    End Sub

    Friend Function GetList() As List(Of ItQueryRecord)
        ' Both finders are loaded per GetList call and cleared at its end, so each report run sees
        ' current bsh and doctor data.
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

                ' The ward and doctor come from the bsh record for this chart and admission as of
                ' eymd, not from the it row.
                Dim bshModel = FindBsh.GetModel(ibRecord.Chart, rowEymd, ibRecord.Ibymd)
                Dim doctorModel = FindDoctor.GetDoctorModel(bshModel.jinchal, rowEymd)

                ibRecord.Jinchal = bshModel.jinchal
                ibRecord.bsCode = bshModel.bscode

                ibRecord.JinchalMyung = doctorModel.myung

                ' The first three characters of bsCode are the ward code. An empty wardList means
                ' all wards are kept.
                Dim wonmuCode = Strings.Left(ibRecord.bsCode, 3)
                If wardList.Count > 0 AndAlso wardList.Contains(wonmuCode) = False Then
                    Continue For
                End If

                If s_jinchal <> "00" And s_jinchal <> ibRecord.Jinchal Then
                    Continue For
                End If
                ' The time limits apply only on the edge days: an admission on symd before stime,
                ' or on eymd after etime, is dropped.
                If ibRecord.Ibymd = symd AndAlso ibRecord.IbTime < stime Then
                    Continue For
                End If
                If ibRecord.Ibymd = eymd AndAlso ibRecord.IbTime > etime Then
                    Continue For
                End If

                If juminDisp Then
                    ibRecord.Jumin = modCommon.DecryptValue(ibRecord.Jumin, "")
                End If

                ' The ich finder is reloaded for every row before being filtered by this
                ' admission.
                FindIch.SetData()
                ' The type and business filters act on the segments, not on the main query. A
                ' patient with no matching segment is still listed, with an empty chIbList.
                Dim ichCon = $"
ch_chart = '{SqlEscape(ibRecord.Chart)}' 
AND ch_ibymd = '{SqlEscape(ibRecord.Ibymd)}' 
AND ch_startymd <= '{SqlEscape(eymd)}' 
AND ch_jabo < '1' "
                If s_yuhyung <> "00" Then
                    ichCon = ichCon & $" 
AND ch_yuhyung = '{SqlEscape(s_yuhyung)}' "
                End If

                If s_saup <> "00" Then
                    ichCon = ichCon & $"
AND ch_saup = '{SqlEscape(s_saup)}' "
                End If

                Dim ichList = FindIch.GetList(ichCon, "ch_startymd DESC")
                Dim ichIBList As New List(Of ItQueryRecord)
                If ichList.Count > 0 Then
                    For Each ichModel As IchModel In ichList
                        ' Each segment's values are written onto ibRecord before it is added.
                        ibRecord.startYmd = ichModel.startymd
                        ibRecord.endYmd = ichModel.endymd
                        ibRecord.Saup = ichModel.saup
                        ibRecord.Gubun = ichModel.gubun

                        ibRecord.Yuhyung = ichModel.yuhyung
                        ibRecord.YuhyungMyung = YuhyungNameSeek(ibRecord.Yuhyung)
                        ibRecord.Jongbl = ichModel.etc2
                        ibRecord.JongblMyung = JongblNameSeek(ibRecord.Jongbl)
                        SaupKihoSeek(ibRecord.Chart, ibRecord.Yuhyung, rowEymd, ibRecord.SaupKiho, ibRecord.SaupMyung)
                        ' A discharge segment outside symd..eymd ends the walk, so older segments
                        ' are not listed. A non-discharge segment shows no end date.
                        If Strings.Trim(ibRecord.Gubun) = "2" Then
                            If ibRecord.endYmd >= symd And ibRecord.startYmd <= eymd Then
                            Else
                                Exit For
                            End If
                        Else
                            ibRecord.endYmd = ""
                        End If
                        ichIBList.Add(ibRecord)
                    Next
                End If
                ibRecord.chIbList = ichIBList
                listIB.Add(ibRecord)

            Next
        End If

        FindBsh.Clear()
        FindDoctor.TablesClear()

        ' Runs after the list is complete so ItRead gets every chart at once.
        SetSkToList(listIB)

        Return listIB
    End Function

    Private Sub SetSkToList(ibList As List(Of ItQueryRecord))

        ' Does nothing unless skDisp is set and the list has rows. Otherwise it hands the distinct
        ' charts to ItRead (loaded as of eymd) and to JsRead.
        If skDisp = False OrElse ibList.Count > 0 = False Then
            Exit Sub
        End If


        Dim codeArray = (From x In ibList Select x.Chart).Distinct.ToArray

        ItRead.SetCodeArray(codeArray)
        ItRead.SetData(eymd)

        JsRead.SetCodeArray(codeArray)

    End Sub

    ''' <summary>
    ''' Looks back from Startymd through earlier non-jabo segments of one admission, newest first.
    ''' It returns the start of the run of segments that follows the latest discharge segment ("2").
    ''' If the segment just before Startymd is a discharge, it returns Startymd. If there is no
    ''' earlier segment or no discharge, it returns Ibymd.
    ''' </summary>
    Public Function ReIbwonIl(Chart As String, Ibymd As String, Startymd As String)

        Dim ichList = FindIch.GetList($"
ch_chart = '{SqlEscape(Chart)}' 
AND ch_ibymd = '{SqlEscape(Ibymd)}' 
AND ch_startymd < '{SqlEscape(Startymd)}' 
AND ch_jabo < '1'", "ch_startymd DESC")

        If ichList.Count = 0 Then
            Return Ibymd
        End If

        Dim reFlag As Boolean = False
        Dim newIbymd As String = ""
        ' Example: earlier segments "1" on the 10th, then "2" on the 5th. newIbymd becomes the
        ' 10th, then the discharge stops the walk, so the 10th is returned.
        For Each ichModel As IchModel In ichList
            If ichModel.gubun = "2" Then
                reFlag = True
                Exit For
            Else
                newIbymd = ichModel.startymd
            End If
        Next

        If reFlag Then
            If newIbymd = "" Then
                newIbymd = Startymd
            End If
        Else
            newIbymd = Ibymd
        End If

        Return newIbymd
    End Function

End Class
