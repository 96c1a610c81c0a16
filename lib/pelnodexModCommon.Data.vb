' pelnodexModCommon: readers of single tables (XxData), the in-memory finders that the reports load
' once and query per patient, and the small models that only these readers hand out.
Imports System.Reflection
Imports MySql.Data.MySqlClient
Imports pelnodexModels
Imports pelnodexCalculateStructure.clsCalculateStructure

Namespace pelnodexModCommon

    ''' <summary>Reading rows into models whose members are named after the columns less their table prefix.</summary>
    Friend Module DataReading
        ''' <summary>SELECT columns FROM table WHERE 1 = 1 condition (condition starts with AND, and may carry GROUP/ORDER BY).</summary>
        Friend Function ReadList(Of T)(table As String, columns As String, condition As String, Optional db As String = Nothing) As List(Of T)
            Return DpQuery(Of T)(myCon, String.Format("SELECT {0} FROM {1} WHERE 1 = 1 {2}", columns, table, condition), Nothing, If(db, WSREC.DBDir))
        End Function

        ''' <summary>The first row, or an empty model when there is none.</summary>
        Friend Function ReadModel(Of T As New)(table As String, columns As String, condition As String, Optional db As String = Nothing) As T
            Dim limited = Text.RegularExpressions.Regex.IsMatch(condition & "", "\bLIMIT\s+\d+\s*$", Text.RegularExpressions.RegexOptions.IgnoreCase)
            Dim found = ReadList(Of T)(table, columns, condition & If(limited, "", " LIMIT 1"), db)
            Return If(found.Count = 0, New T, found(0))
        End Function

        ''' <summary>A DataRow as T, member by member (see FindMember); DBNull becomes the member's empty value.</summary>
        Friend Function MapRow(Of T As New)(row As DataRow) As T
            Dim model As Object = New T
            Dim type = GetType(T)
            For Each column As DataColumn In row.Table.Columns
                Dim value = row(column)
                Dim prop = FindMember(Of PropertyInfo)(type.GetProperties().Where(Function(p) p.CanWrite), column.ColumnName)
                Dim field = If(prop Is Nothing, FindMember(Of FieldInfo)(type.GetFields(), column.ColumnName), Nothing)
                Dim target = If(prop IsNot Nothing, prop.PropertyType, If(field IsNot Nothing, field.FieldType, Nothing))
                If target Is Nothing Then Continue For
                Dim converted = If(IsDBNull(value), If(target Is GetType(String), "", Activator.CreateInstance(target)), CTypeDynamic(value, target))
                If prop IsNot Nothing Then prop.SetValue(model, converted) Else field.SetValue(model, converted)
            Next
            Return CType(model, T)
        End Function

        Friend Function MapRows(Of T As New)(rows As IEnumerable(Of DataRow)) As List(Of T)
            Return rows.Select(Function(r) MapRow(Of T)(r)).ToList()
        End Function

        Friend Function InList(codes As IEnumerable(Of String)) As String
            Return "('" & String.Join("','", codes.Select(Function(c) MySqlHelper.EscapeString(c & ""))) & "')"
        End Function
    End Module

    ''' <summary>
    ''' A table loaded once (SetFromQuery columns, SetWhereQuery condition, SetCodeArray charts) and
    ''' then queried in memory with DataTable filter syntax.
    ''' </summary>
    Public MustInherit Class TableFind
        Protected ReadOnly Table As String
        Protected ReadOnly ChartColumn As String
        Protected Columns As String = "*"
        Protected Condition As String = ""
        Protected Codes As String()
        Protected Rows As DataTable

        Protected Sub New(table As String, chartColumn As String)
            Me.Table = table
            Me.ChartColumn = chartColumn
        End Sub

        Public Sub SetFromQuery(columns As String)
            Me.Columns = columns
        End Sub

        Public Sub SetWhereQuery(condition As String)
            Me.Condition = condition
        End Sub

        Public Sub SetCodeArray(codes As IEnumerable(Of String))
            Me.Codes = codes.ToArray()
        End Sub

        ''' <summary>Loads the rows (of the charts set, when set).</summary>
        Public Overridable Sub SetData()
            Dim sql = String.Format("SELECT {0} FROM {1} WHERE 1 = 1 {2}", Columns, Table, Condition)
            If Codes IsNot Nothing AndAlso Codes.Length > 0 Then sql &= " AND " & ChartColumn & " IN " & InList(Codes)
            Rows = My_SELECT(myCon, sql, WSREC.DBDir)
        End Sub

        Protected Function Filtered(filter As String, sort As String) As DataRow()
            If Rows Is Nothing Then SetData()
            Return Rows.Select(Replace(filter, vbLf, " "), sort)
        End Function

        Public Sub Clear()
            If Rows IsNot Nothing Then Rows.Dispose()
            Rows = Nothing
        End Sub
    End Class

    Public Class IchData
        ''' <summary>Periods of the stays (ich).</summary>
        Public Class Find
            Inherits TableFind
            Public Sub New()
                MyBase.New("ich", "ch_chart")
            End Sub

            Public Function GetList(filter As String, Optional sort As String = "") As List(Of IchModel)
                Return MapRows(Of IchModel)(Filtered(filter, sort))
            End Function
        End Class

        ''' <summary>The stays (it) of the charts set, for the period whose diagnoses are read.</summary>
        Public Class ItRead
            Inherits TableFind
            Public Structure YmdStruct
                Public startYmd As String
                Public endYmd As String
            End Structure

            Public Sub New()
                MyBase.New("it", "it_chart")
                Columns = "it_chart, it_ibymd, it_teymd"
            End Sub

            ''' <summary>Loads the stays that began by eymd.</summary>
            Public Overloads Sub SetData(eymd As String)
                Condition = "AND it_ibymd <= '" & MySqlHelper.EscapeString(eymd & "") & "'"
                SetData()
            End Sub

            ''' <summary>The stay of chart open on ymd: from its admission to ymd.</summary>
            Public Function GetYmd(chart As String, ymd As String) As YmdStruct
                Dim found = Filtered(String.Format("it_chart = '{0}' AND it_ibymd <= '{1}'", Esc(chart), Esc(ymd)), "it_ibymd DESC")
                Return New YmdStruct With {.startYmd = If(found.Length = 0, ymd, found(0)("it_ibymd") & ""), .endYmd = ymd}
            End Function

            ''' <summary>The stay of chart that ended on teymd: from its admission to teymd.</summary>
            Public Function GetYmdFromTable(chart As String, teymd As String) As YmdStruct
                Dim found = Filtered(String.Format("it_chart = '{0}' AND it_teymd = '{1}'", Esc(chart), Esc(teymd)), "it_ibymd DESC")
                If found.Length = 0 Then Return GetYmd(chart, teymd)
                Return New YmdStruct With {.startYmd = found(0)("it_ibymd") & "", .endYmd = teymd}
            End Function
        End Class

        Friend Shared Function Esc(value As String) As String
            Return Replace(value & "", "'", "''")
        End Function
    End Class

    Public Class JsData
        ''' <summary>The diagnoses (js + yyyyMM tables in the 진료 database of a business) of the charts set.</summary>
        Public Class JsRead
            Private Codes As String()
            Private Columns As String = "js_chart, js_yuhyung, js_ymd, js_dup, js_skcode, js_etc4"
            Private Saup As String = ""
            Private Weibgu As String = ""
            Private Hanbang As Boolean

            Public Sub SetCodeArray(codes As IEnumerable(Of String))
                Me.Codes = codes.ToArray()
            End Sub

            Public Sub SetFromQuery(columns As String)
                Me.Columns = columns
            End Sub

            ''' <summary>The business, the 외래/입원 kind and whether the 한방 database (MisDir) holds them.</summary>
            Public Sub SetVariables(saup As String, weibgu As String, hanbang As Boolean)
                Me.Saup = saup
                Me.Weibgu = weibgu
                Me.Hanbang = hanbang
            End Sub

            ''' <summary>The first diagnosis of the latest day between symd and eymd on which chart has one.</summary>
            Public Function GetMainSkRecord(chart As String, yuhyung As String, symd As String, eymd As String) As jsRecord
                Dim result As New jsRecord
                Dim db = If(Hanbang, WSREC.MisDir, WSREC.JinryoDir) & Saup
                Dim month = getDate(eymd, Date.MinValue)
                Dim first = getDate(symd, month)
                If month = Date.MinValue Then Return result
                month = New Date(month.Year, month.Month, 1)
                While month >= New Date(first.Year, first.Month, 1)
                    Dim table = "js" & Format(month, "yyyyMM")
                    If TableExists(db, table) Then
                        Dim sql = String.Format("SELECT {0} FROM {1} WHERE js_chart = '{2}' AND js_yuhyung = '{3}' AND js_ymd BETWEEN '{4}' AND '{5}' AND js_saup = '{6}' AND js_weibgu = '{7}' ORDER BY js_ymd DESC, js_dup ASC LIMIT 1",
                                                Columns, table, IchData.Esc(chart), IchData.Esc(yuhyung), IchData.Esc(symd), IchData.Esc(eymd), IchData.Esc(Saup), IchData.Esc(Weibgu))
                        Dim found = My_SELECT(myCon, sql, db)
                        If found.Rows.Count > 0 Then
                            Dim row = found.Rows(0)
                            result.Chart = row("js_chart") & ""
                            result.Yuhyung = row("js_yuhyung") & ""
                            result.Ymd = row("js_ymd") & ""
                            result.skCode = row("js_skcode") & ""
                            result.Etc4 = row("js_etc4") & ""
                            Return result
                        End If
                    End If
                    month = month.AddMonths(-1)
                End While
                Return result
            End Function
        End Class
    End Class

    Public Class BshData
        ''' <summary>The bed and 진료실 history of the stays (bsh).</summary>
        Public Class Find
            Inherits TableFind
            Public Sub New()
                MyBase.New("bsh", "bsh_chart")
            End Sub

            ''' <summary>The entries of the stay of chart from ibymd dated by ymd, latest first.</summary>
            Public Function GetList(chart As String, ymd As String, ibymd As String) As List(Of BshModel)
                Return MapRows(Of BshModel)(Filtered(String.Format("bsh_chart = '{0}' AND bsh_ibymd = '{1}' AND bsh_ymd <= '{2}'", IchData.Esc(chart), IchData.Esc(ibymd), IchData.Esc(ymd)), "bsh_ymd DESC"))
            End Function

            ''' <summary>The entry in force on ymd (an empty model when none).</summary>
            Public Function GetModel(chart As String, ymd As String, ibymd As String) As BshModel
                Dim found = GetList(chart, ymd, ibymd)
                Return If(found.Count = 0, New BshModel, found(0))
            End Function
        End Class

        Public Shared Function GetModel(columns As String, condition As String) As BshModel
            Return ReadModel(Of BshModel)("bsh", columns, condition)
        End Function
    End Class

    Public Class DoctorModel
        Public Property code As String = ""
        Public Property myung As String = ""
        Public Property kwamok As String = ""
        Public Property saup As String = ""
        Public Property ymd As String = ""
        Public Property jungji As String = ""
    End Class

    Public Class DoctorData
        ''' <summary>The 진료실 (doctor) table held in memory; who was which 진료실 on a day.</summary>
        Public Class Find
            Private Shared SharedRows As DataTable
            Private Rows As DataTable

            Private Shared Function Load(condition As String) As DataTable
                Return My_SELECT(myCon, "SELECT doctor_code, doctor_myung, doctor_kwamok, doctor_saup, doctor_ymd, doctor_jungji FROM doctor WHERE 1 = 1 " & condition, WSREC.DBDir)
            End Function

            Private Shared Function OnDay(rows As DataTable, code As String, ymd As String) As DoctorModel
                If rows Is Nothing Then Return New DoctorModel
                Dim found = rows.Select(String.Format("doctor_code = '{0}' AND doctor_ymd <= '{1}' AND (doctor_jungji = '' OR doctor_jungji >= '{1}')", IchData.Esc(code), IchData.Esc(ymd)), "doctor_ymd DESC")
                Return If(found.Length = 0, New DoctorModel, MapRow(Of DoctorModel)(found(0)))
            End Function

            ''' <summary>Loads the table (rows meeting condition) for GetModel, shared by every user of Find.</summary>
            Public Shared Sub SetList(condition As String)
                SharedRows = Load(condition)
            End Sub

            Public Shared Function GetModel(code As String, ymd As String) As DoctorModel
                Return OnDay(SharedRows, code, ymd)
            End Function

            Public Shared Sub Clear()
                SharedRows = Nothing
            End Sub

            ''' <summary>Loads the table for this finder's GetDoctorModel.</summary>
            Public Sub SetData()
                Rows = Load("")
            End Sub

            Public Function GetDoctorModel(code As String, ymd As String) As DoctorModel
                Return OnDay(Rows, code, ymd)
            End Function

            Public Sub TablesClear()
                Rows = Nothing
            End Sub
        End Class
    End Class

    Public Class OperationModel
        Public Property auto As Double
        Public Property chart As String = ""
        Public Property y_symd As String = ""
        Public Property symd As String = ""
        Public Property susulmyung As String = ""

        ''' <summary>The day of the operation: its start when done, else the day it was planned for.</summary>
        Public ReadOnly Property ymd As String
            Get
                Return If(symd <> "", symd, y_symd)
            End Get
        End Property
    End Class

    Public Class OperationData
        ''' <summary>The operations (op) of the charts set.</summary>
        Public Class Find
            Inherits TableFind
            Public Sub New()
                MyBase.New("op", "op_chart")
            End Sub

            Public Function GetList(filter As String, Optional sort As String = "") As List(Of OperationModel)
                Return MapRows(Of OperationModel)(Filtered(filter, sort))
            End Function
        End Class
    End Class

    Public Class WjData
        ''' <summary>The patient (wj) row of chart; an empty model (chart "") when none. hanbang reads hwj.</summary>
        Public Shared Function GetModel(chart As String, columns As String, condition As String, Optional hanbang As Boolean = False) As WjModel
            Return ReadModel(Of WjModel)(If(hanbang, "hwj", "wj"), columns, condition)
        End Function
    End Class

    Public Class ItData
        Public Shared Function GetList(columns As String, condition As String) As List(Of ItModel)
            Return ReadList(Of ItModel)("it", columns, condition)
        End Function
    End Class

    Public Class YkData
        Public Shared Function GetModel(columns As String, condition As String) As YkModel
            Return ReadModel(Of YkModel)("yk", columns, condition)
        End Function
    End Class

    Public Class BhData
        ''' <summary>The insurance entry (bh) of chart in force on ymd.</summary>
        Public Shared Function GetModel_LastYmd(chart As String, ymd As String) As BhModel
            Return ReadModel(Of BhModel)("bh", "*", String.Format("AND bh_chart = '{0}' AND bh_chymd <= '{1}' ORDER BY bh_chymd DESC", MySqlHelper.EscapeString(chart & ""), MySqlHelper.EscapeString(ymd & "")))
        End Function
    End Class

    Public Class BsData
        Public Shared Function GetList(columns As String, condition As String) As List(Of BsModel)
            Return ReadList(Of BsModel)("bs", columns, condition)
        End Function
    End Class

    Public Class BsBaseData
        Public Shared Function GetList(columns As String, condition As String) As List(Of BsBaseModel)
            Return ReadList(Of BsBaseModel)("bsbase", columns, condition)
        End Function
    End Class

    Public Class LabBaseData
        Public Shared Function GetList(columns As String, condition As String) As List(Of LabBaseModel)
            Return ReadList(Of LabBaseModel)("labbase", columns, condition)
        End Function
    End Class

    Public Class StayOverListModel
        Public Property auto As Long
    End Class

    Public Class StayOverListData
        Public Shared Function GetList(columns As String, condition As String) As List(Of StayOverListModel)
            Return ReadList(Of StayOverListModel)("stayoverlist", columns, condition)
        End Function
    End Class

    Public Class CodeNameModel
        Public Property kormyung As String = ""
        Public Property engmyung As String = ""
        Public Property mcode As String = ""
        Public Property jc As String = ""
    End Class

    Public Class SjcData
        Public Shared Function GetModel(columns As String, condition As String, Optional hanbang As Boolean = False) As CodeNameModel
            Return ReadModel(Of CodeNameModel)(If(hanbang, "hsjc", "sjc"), columns, condition)
        End Function
    End Class

    Public Class JkData
        Public Shared Function GetModel(columns As String, condition As String, Optional hanbang As Boolean = False) As CodeNameModel
            Return ReadModel(Of CodeNameModel)(If(hanbang, "hjk", "jk"), columns, condition)
        End Function
    End Class

    Public Class BrData
        Public Shared Function GetModel(columns As String, condition As String, Optional hanbang As Boolean = False) As CodeNameModel
            Return ReadModel(Of CodeNameModel)(If(hanbang, "hbr", "br"), columns, condition)
        End Function
    End Class

    Public Class ConvertKorEngMyungDto
        Public Property Code As String
        Public Property Ymd As String
        Public Property Myung As String
        Public Property Hanbang As Boolean
    End Class

    Public Class SkData
        Public Shared Function GetModel(table As String, columns As String, condition As String) As CodeNameModel
            Return ReadModel(Of CodeNameModel)(table, columns, condition)
        End Function

        ''' <summary>The English name of a diagnosis code on a day (sk or hsk); its Korean name as given when it has none.</summary>
        Public Shared Function ConvertKorEngMyung(dto As ConvertKorEngMyungDto) As String
            Dim model = GetModel(If(dto.Hanbang, "hsk", "sk"), "sk_engmyung", String.Format("AND sk_code = '{0}' AND sk_ymd <= '{1}' ORDER BY sk_ymd DESC", MySqlHelper.EscapeString(Replace(dto.Code & "", ".", "")), MySqlHelper.EscapeString(dto.Ymd & "")))
            Return If(Trim(model.engmyung) = "", dto.Myung, model.engmyung)
        End Function
    End Class

    ''' <summary>The 진료대기 (jd) row as the waiting list shows it.</summary>
    Public Class JdModel
        Public Property saup As String
        Public Property ymd As String
        Public Property jinchal As String
        Public Property chart As String
        Public Property yuhyung As String
        Public Property suname As String
        Public Property nai As String
        Public Property sex As String
        Public Property time As String
        Public Property boryu As String
        Public Property check As String
        Public Property sayu As String
    End Class

    Public Module ItLookup
        ''' <summary>The 특정구분 codes and their names (codemyung list 특정구분).</summary>
        Public Function GetDictOf특정구분() As Dictionary(Of String, String)
            Dim list = My_SELECT(myCon, "SELECT cm_code, cm_myung FROM codemyung WHERE cm_kind = '특정구분' ORDER BY cm_code", WSREC.DBDir)
            Return list.Rows.Cast(Of DataRow).ToDictionary(Function(r) CStr(r("cm_code")), Function(r) CStr(r("cm_myung")))
        End Function

        ''' <summary>A bed code as ward-room-bed.</summary>
        Public Function GetBsCodeStr(bsCode As String) As String
            Return Bstrim(bsCode, 0)
        End Function
    End Module

End Namespace
