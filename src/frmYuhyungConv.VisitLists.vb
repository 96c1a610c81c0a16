' Moves rows in several list tables from one set of key values to another. chunaConv,
' firstChartConv and trustConv take an old and a new jrRecord, select the rows matching the old
' keys and a single date, then update each row by its auto column. fixedFormConv and drugJojeConv
' run a single bulk UPDATE using the form's _beforeRecord and _afterRecord over an inclusive date
' range. All of them share myCon and WSREC.DBDir. Chart is a match key in every query but never
' appears in a SET clause, so rows always stay on the same chart.
Imports System.Windows.Forms
Imports pelnodexCalculateStructure.clsCalculateStructure
Imports pelnodexModCommon.modCommon

Partial Public Class frmYuhyungConv
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Holds one side of a conversion: the key values, a date range, and a set of table names.
    ''' Initialize sets every String to "" and Hanbang to False, so the fields compare and
    ''' concatenate as empty text rather than Nothing.
    ''' </summary>
    Private Structure yuhyungConvRecord
        Public DataGubun As String
        Public Saup As String
        Public Chart As String
        Public Weibgu As String
        Public Jinchal As String
        Public Yuhyung As String
        Public Suname As String
        Public Ymd As String
        Public Kwamok As String
        Public docKind As String
        Public docMeonheo As String
        Public Hanbang As Boolean
        Public Symd As String
        Public Eymd As String
        Public ddTable As String
        Public convIndex As String
        Public dbName As String
        Public jrGubun As String
        Public jrTable As String
        Public jsTable As String
        Public jcTable As String
        Public jyTable As String
        Public jnTable As String
        Public kbTable As String
        Public syTable As String
        Public chTable As String
        Public laTable As String
        Public jiTable As String

        Public Sub Initialize()
            DataGubun = ""
            Saup = ""
            Chart = ""
            Weibgu = ""
            Jinchal = ""
            Yuhyung = ""
            Suname = ""
            Ymd = ""
            Kwamok = ""
            docKind = ""
            docMeonheo = ""
            Hanbang = False
            Symd = ""
            Eymd = ""
            ddTable = ""
            convIndex = ""
            dbName = ""
            jrGubun = ""
            jrTable = ""
            jsTable = ""
            jcTable = ""
            jyTable = ""
            jnTable = ""
            kbTable = ""
            syTable = ""
            chTable = ""
            laTable = ""
            jiTable = ""
        End Sub
    End Structure

    Private Function chunaConv(ByVal ojrR As jrRecord, ByVal jrR As jrRecord) As Boolean
        Dim chunaTable As DataTable
        Dim chunaDt As DataRow

        Dim Query As String
        Dim Fields As String
        Dim upAuto As Double = 0

        Query = " SELECT * FROM chunalist "
        Query = Query & " WHERE cl_saup = '" & SqlText(ojrR.Saup) & "' "
        Query = Query & " AND cl_weibgu = '" & SqlText(ojrR.Weibgu) & "' "
        Query = Query & " AND cl_chart = '" & SqlText(ojrR.Chart) & "' "
        Query = Query & " AND cl_yuhyung = '" & SqlText(ojrR.Yuhyung) & "' "
        Query = Query & " AND cl_jinchal = '" & SqlText(ojrR.Jinchal) & "' "
        Query = Query & " AND cl_ymd = '" & SqlText(ojrR.Ymd) & "' "

        chunaTable = My_SELECT(myCon, Query, WSREC.DBDir)
        ' No matching rows gives False and nothing is updated; callers can tell "nothing to move"
        ' apart from a completed move.
        If chunaTable.Rows.Count < 1 Then
            chunaTable.Dispose() : chunaTable = Nothing
            Return False
        End If

        For Each chunaDt In chunaTable.Rows
            ' cl_auto is read into a Double and concatenated straight into the UPDATE, so an id of
            ' 1523 produces "WHERE cl_auto = 1523". Ids below 1 are skipped.
            upAuto = chunaDt("cl_auto")
            If upAuto < 1 Then Continue For

            ' Rewrites saup, weibgu, yuhyung and jinchal to the new record's values and leaves
            ' chart alone. The row's own date column is not rewritten either.
            Fields = " UPDATE chunalist SET "
            Fields = Fields & " cl_saup = '" & SqlText(jrR.Saup) & "', "
            Fields = Fields & " cl_weibgu = '" & SqlText(jrR.Weibgu) & "', "
            Fields = Fields & " cl_yuhyung = '" & SqlText(jrR.Yuhyung) & "', "
            Fields = Fields & " cl_jinchal = '" & SqlText(jrR.Jinchal) & "' "
            Fields = Fields & " WHERE cl_auto = " & upAuto & " "

            My_EXECUTE(myCon, Fields, WSREC.DBDir)
        Next
        chunaTable.Dispose() : chunaTable = Nothing

        ' True means rows were found, even if every one of them was skipped for having an auto
        ' below 1.
        Return True
    End Function

    Private Function firstChartConv(ByVal ojrR As jrRecord, ByVal jrR As jrRecord) As Boolean
        Dim firstTable As DataTable
        Dim firstDt As DataRow

        Dim Query As String
        Dim Fields As String
        Dim upAuto As Double = 0

        ' Follows the same pattern as chunaConv, but here the date is matched against fc_fymd.
        Query = " SELECT * FROM firstchart "
        Query = Query & " WHERE fc_saup = '" & SqlText(ojrR.Saup) & "' "
        Query = Query & " AND fc_weibgu = '" & SqlText(ojrR.Weibgu) & "' "
        Query = Query & " AND fc_chart = '" & SqlText(ojrR.Chart) & "' "
        Query = Query & " AND fc_yuhyung = '" & SqlText(ojrR.Yuhyung) & "' "
        Query = Query & " AND fc_jinchal = '" & SqlText(ojrR.Jinchal) & "' "
        Query = Query & " AND fc_fymd = '" & SqlText(ojrR.Ymd) & "' "

        firstTable = My_SELECT(myCon, Query, WSREC.DBDir)
        If firstTable.Rows.Count < 1 Then
            firstTable.Dispose() : firstTable = Nothing
            Return False
        End If

        For Each firstDt In firstTable.Rows
            upAuto = firstDt("fc_auto")
            ' Rows with an fc_auto below 1 are never targeted by the per-row UPDATE.
            If upAuto < 1 Then Continue For

            Fields = " UPDATE firstchart SET "
            Fields = Fields & " fc_saup = '" & SqlText(jrR.Saup) & "', "
            Fields = Fields & " fc_weibgu = '" & SqlText(jrR.Weibgu) & "', "
            Fields = Fields & " fc_yuhyung = '" & SqlText(jrR.Yuhyung) & "', "
            Fields = Fields & " fc_jinchal = '" & SqlText(jrR.Jinchal) & "' "
            Fields = Fields & " WHERE fc_auto = " & upAuto & " "

            My_EXECUTE(myCon, Fields, WSREC.DBDir)
        Next
        firstTable.Dispose() : firstTable = Nothing

        Return True
    End Function

    Private Function fixedFormConv() As Boolean
        Dim Query As String

        ' If the table is missing, this returns False without running any SQL.
        If Not TableExist(myCon, "", WSREC.DBDir, "fixedform", False) Then Return False

        Query = " UPDATE fixedform SET "
        Query = Query & " ff_weibgu = '" & SqlText(_afterRecord.Weibgu) & "',"
        Query = Query & " ff_yuhyung = '" & SqlText(_afterRecord.Yuhyung) & "', "
        Query = Query & " ff_jinchal = '" & SqlText(_afterRecord.Jinchal) & "' "
        ' Unlike the per-visit functions, saup is neither filtered nor rewritten here, so matching
        ' rows from every saup move together.
        Query = Query & " WHERE ff_weibgu = '" & SqlText(_beforeRecord.Weibgu) & "' "
        Query = Query & " AND ff_chart = '" & SqlText(_beforeRecord.Chart) & "' "
        Query = Query & " AND ff_yuhyung = '" & SqlText(_beforeRecord.Yuhyung) & "' "
        ' A before Jinchal that trims to "00" drops this filter entirely. For example, " 00"
        ' matches rows with any ff_jinchal inside the range, and all of them receive the new
        ' jinchal.
        If Trim(_beforeRecord.Jinchal) <> "00" Then Query = Query & " AND ff_jinchal = '" & SqlText(_beforeRecord.Jinchal) & "' "
        ' Both bounds are inclusive and compared as text, so Symd and Eymd must be written in the
        ' same character layout as ff_ymd for the range to select the intended rows.
        Query = Query & " AND ff_ymd >= '" & SqlText(_beforeRecord.Symd) & "' "
        Query = Query & " AND ff_ymd <= '" & SqlText(_beforeRecord.Eymd) & "' "
        ' The number of affected rows is not checked; the function returns True even when no row
        ' matched.
        My_EXECUTE(myCon, Query, WSREC.DBDir)

        Return True

    End Function

    Private Function drugJojeConv() As Boolean
        Dim Query As String

        ' This is the fixedFormConv pattern applied to drugjojelist, including the rule that a
        ' "00" jinchal drops the jinchal filter.
        If Not TableExist(myCon, "", WSREC.DBDir, "drugjojelist", False) Then Return False

        Query = " UPDATE drugjojelist SET "
        Query = Query & " djl_weibgu = '" & SqlText(_afterRecord.Weibgu) & "',"
        Query = Query & " djl_yuhyung = '" & SqlText(_afterRecord.Yuhyung) & "', "
        Query = Query & " djl_jinchal = '" & SqlText(_afterRecord.Jinchal) & "' "
        Query = Query & " WHERE djl_weibgu = '" & SqlText(_beforeRecord.Weibgu) & "' "
        Query = Query & " AND djl_chart = '" & SqlText(_beforeRecord.Chart) & "' "
        Query = Query & " AND djl_yuhyung = '" & SqlText(_beforeRecord.Yuhyung) & "' "
        ' Trimming happens before the comparison, so surrounding spaces around "00" still count as
        ' "00".
        If Trim(_beforeRecord.Jinchal) <> "00" Then Query = Query & " AND djl_jinchal = '" & SqlText(_beforeRecord.Jinchal) & "' "
        Query = Query & " AND djl_ymd >= '" & SqlText(_beforeRecord.Symd) & "' "
        Query = Query & " AND djl_ymd <= '" & SqlText(_beforeRecord.Eymd) & "' "
        My_EXECUTE(myCon, Query, WSREC.DBDir)


        Return True

    End Function

    Private Function trustConv(ByVal ojrR As jrRecord, ByVal jrR As jrRecord) As Boolean
        Dim trustTable As DataTable
        Dim trustDt As DataRow
        Dim Query As String
        Dim Fields As String
        Dim upAuto As Double = 0

        ' When the new Weibgu trims to "2", the function returns False before any query is run,
        ' and trustlist rows keep their old keys.
        If Trim(jrR.Weibgu) = "2" Then
            Return False
        End If

        Query = " SELECT * FROM trustlist "
        ' Weibgu is not among the filters here, unlike chunaConv and firstChartConv, so matches
        ' are made on saup, chart, yuhyung, jinchal and tl_ymd only.
        Query = Query & " WHERE tl_saup = '" & SqlText(ojrR.Saup) & "' "
        Query = Query & " AND tl_chart = '" & SqlText(ojrR.Chart) & "' "
        Query = Query & " AND tl_yuhyung = '" & SqlText(ojrR.Yuhyung) & "' "
        Query = Query & " AND tl_jinchal = '" & SqlText(ojrR.Jinchal) & "' "
        Query = Query & " AND tl_ymd = '" & SqlText(ojrR.Ymd) & "' "

        trustTable = My_SELECT(myCon, Query, WSREC.DBDir)
        If trustTable.Rows.Count < 1 Then
            trustTable.Dispose() : trustTable = Nothing
            Return False
        End If

        For Each trustDt In trustTable.Rows
            upAuto = trustDt("tl_auto")
            If upAuto < 1 Then Continue For

            ' Only saup, yuhyung and jinchal are rewritten, while tl_weibgu keeps its stored
            ' value.
            Fields = " UPDATE trustlist SET "
            Fields = Fields & " tl_saup = '" & SqlText(jrR.Saup) & "', "
            Fields = Fields & " tl_yuhyung = '" & SqlText(jrR.Yuhyung) & "', "
            Fields = Fields & " tl_jinchal = '" & SqlText(jrR.Jinchal) & "' "
            Fields = Fields & " WHERE tl_auto = " & upAuto & " "

            My_EXECUTE(myCon, Fields, WSREC.DBDir)
        Next
        trustTable.Dispose() : trustTable = Nothing

        ' True means matching rows existed; each row with a tl_auto of at least 1 received its own
        ' UPDATE.
        Return True
    End Function

    Private Sub cmdExit_Click(ByVal sender As Object, _
                            ByVal e As System.EventArgs) Handles cmdExit.Click
        ' Close runs first so that the form's closing events fire before Dispose releases its
        ' resources.
        Me.Close()
        Me.Dispose()
    End Sub
End Class
