' pelnodexModels: the classes that rows of the cs2002 tables are read into (Cs2002), the mapping
' between them and the screens' models (AutoMapperConfig, handing on to AutoMapper), and the
' models of single tables that the readers of pelnodexModCommon hand out (BshModel, SnModel …; the
' screens name these under pelnodexModCommon, so they stand in that namespace). Members are named
' as the columns less their table prefix (doctor_code → Code, sn_cash → cash), which is how
' DpQuery and the readers fill them.
Imports System.Reflection
Imports AutoMapper

Namespace pelnodexModels

    ''' <summary>Maps lists of one class onto another, member by member of the same name.</summary>
    Public NotInheritable Class AutoMapperConfig
        Private Shared ReadOnly Mappers As New Dictionary(Of Tuple(Of Type, Type), IMapper)

        ''' <summary>Each item of source as a new TDestination; Nothing gives an empty list.</summary>
        Public Shared Function MapEnumerable(Of TSource, TDestination)(source As IEnumerable(Of TSource)) As List(Of TDestination)
            If source Is Nothing Then Return New List(Of TDestination)
            Return MapperFor(Of TSource, TDestination)().Map(Of List(Of TDestination))(source)
        End Function

        Private Shared Function MapperFor(Of TSource, TDestination)() As IMapper
            Dim key = Tuple.Create(GetType(TSource), GetType(TDestination))
            SyncLock Mappers
                If Not Mappers.ContainsKey(key) Then
                    Mappers(key) = New MapperConfiguration(Sub(cfg) cfg.CreateMap(Of TSource, TDestination)()).CreateMapper()
                End If
                Return Mappers(key)
            End SyncLock
        End Function
    End Class

End Namespace

Namespace pelnodexModels.Cs2002

    ''' <summary>A doctor (table doctor): his room code and name.</summary>
    Public Class Doctor
        Public Property Code As String
        Public Property Myung As String
    End Class

    ''' <summary>A patient waiting for treatment (table jd).</summary>
    Public Class Jd
        Public Property Chart As String
        Public Property Yuhyung As String
        Public Property Suname As String
        Public Property Nai As String
        Public Property Time As String
        Public Property Boryu As String
        Public Property Sayu As String
    End Class

    ''' <summary>An insurance period of an admission (table ich).</summary>
    Public Class Ich
        Public Property Yuhyung As String
        Public Property Kwamok As String
        ''' <summary>The insurance class (종별).</summary>
        Public Property Etc2 As String
    End Class

    ''' <summary>An admission (table it); a row found is all that its readers ask.</summary>
    Public Class It
    End Class

    ''' <summary>A row of the day's register of patients (table jsd); Gubun "2" marks a discharge.</summary>
    Public Class Jsd
        Public Property Saup As String
        Public Property Ymd As String
        Public Property Gubun As String
        Public Property Chk As String
        Public Property Time As String
        Public Property Chart As String
        Public Property Yuhyung As String
        Public Property Jongbl As String
        Public Property Jinchal As String
        Public Property Suname As String
        Public Property Jumin As String
        Public Property Sex As String
        Public Property Nai As String
        Public Property Etc1 As String
        Public Property Etc2 As String
        Public Property Etc3 As String
        Public Property Kwamok As String
    End Class

    ''' <summary>An unpaid amount (table misu) and its repayments (Cash, Cashyong, Card, Dckumak on Snymd).</summary>
    Public Class Misu
        Public Property Saup As String
        Public Property Chart As String
        Public Property Suname As String
        Public Property Jinchal As String
        Public Property Yuhyung As String
        Public Property Weibgu As String
        Public Property Ymd As String
        Public Property Snauto As Integer
        Public Property Misukumak As Double
        Public Property Snymd As String
        Public Property Cash As Double
        Public Property Cashyong As Double
        Public Property Card As Double
        Public Property Dckumak As Double
    End Class

    ''' <summary>A bank transfer that paid a receipt (table tongjang).</summary>
    Public Class Tongjang
        Public Property Inkumak As Double
        Public Property Bank As String
        Public Property Account As String
        Public Property Inname As String
    End Class

End Namespace

Namespace pelnodexModCommon

    ''' <summary>
    ''' A model that a row can fill: each column named prefix_member sets the member of that name
    ''' (any case); other columns are left alone, so one joined row can fill models of two tables.
    ''' DBNull leaves the member empty.
    ''' </summary>
    Public MustInherit Class TableRowModel
        Protected Sub New()
        End Sub

        Protected Sub New(row As DataRow, prefix As String)
            If row Is Nothing Then Return
            Dim head = prefix & "_"
            For Each column As DataColumn In row.Table.Columns
                If Not column.ColumnName.StartsWith(head, StringComparison.OrdinalIgnoreCase) OrElse IsDBNull(row(column)) Then Continue For
                Dim prop = [GetType]().GetProperty(column.ColumnName.Substring(head.Length), BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.IgnoreCase)
                If prop IsNot Nothing AndAlso prop.CanWrite Then prop.SetValue(Me, CTypeDynamic(row(column), prop.PropertyType))
            Next
        End Sub
    End Class

    ''' <summary>A bed's history entry (table bsh): on ymd the patient lay in bscode under jinchal.</summary>
    Public Class BshModel
        Public Property chart As String
        Public Property ymd As String
        Public Property bscode As String
        Public Property jinchal As String
    End Class

    ''' <summary>A room (table bs): ward, room and the number of its beds.</summary>
    Public Class BsModel
        Public Property dong As String
        Public Property sil As String
        Public Property bed As String
    End Class

    ''' <summary>The ward list (table bsbase): stations and wards with their names.</summary>
    Public Class BsBaseModel
        Public Property station As String
        Public Property stationname As String
        Public Property ward As String
        Public Property wardname As String
    End Class

    ''' <summary>An admission (table it).</summary>
    Public Class ItModel
        Public Property chart As String
    End Class

    ''' <summary>An insurance period of an admission (table ich, columns ch_*).</summary>
    Public Class IchModel
        Public Property saup As String
        Public Property yuhyung As String
        Public Property gubun As String
        Public Property startymd As String
        Public Property endymd As String
        ''' <summary>The insurance class (종별).</summary>
        Public Property etc2 As String
    End Class

    ''' <summary>The patient's master row (table wj).</summary>
    Public Class WjModel
        Inherits TableRowModel
        Public Property chart As String
        Public Property suname As String
        Public Property jumin As String
        Public Property enctype As String
        Public Property fymd As String
        Public Property lymd As String
        Public Property birthday As String
        Public Property sex As String
        Public Property hptel As String

        Public Sub New()
        End Sub

        ''' <summary>The wj_* columns of row.</summary>
        Public Sub New(row As DataRow)
            MyBase.New(row, "wj")
        End Sub
    End Class

    ''' <summary>A receipt (table sn): what was paid (cash, card, cashyongkumak) on ymd and how.</summary>
    Public Class SnModel
        Inherits TableRowModel
        Public Property auto As Integer
        Public Property saup As String
        Public Property ymd As String
        Public Property yuhyung As String
        Public Property jinchal As String
        Public Property kwamok As String
        Public Property sunapgu As String
        Public Property magamgu As String
        Public Property username As String
        Public Property number As String
        Public Property cash As Double
        Public Property card As Double
        Public Property cashyongkumak As Double
        Public Property cashyonggubun As String
        Public Property cashyongnum As String
        Public Property chamgo As String

        Public Sub New()
        End Sub

        ''' <summary>The sn_* columns of row.</summary>
        Public Sub New(row As DataRow)
            MyBase.New(row, "sn")
        End Sub
    End Class

    ''' <summary>A reservation (table yk).</summary>
    Public Class YkModel
        Inherits TableRowModel
        Public Property auto As Integer
        Public Property ykymd As String
        Public Property yktime As String
        Public Property chart As String
        Public Property suname As String
        Public Property yuhyung As String
        Public Property jinchal As String
        Public Property gubun As String
        Public Property sayucode As String
        Public Property sayu As String
        Public Property rtf As String
        Public Property hpTel As String
        Public Property chojin As String
        Public Property check As String
        Public Property dc As String
        Public Property dymd As String
        Public Property etc1 As String
        Public Property etc6 As String
        Public Property etc9 As String

        Public Sub New()
        End Sub

        ''' <summary>The yk_* columns of row.</summary>
        Public Sub New(row As DataRow)
            MyBase.New(row, "yk")
        End Sub
    End Class

    ''' <summary>The patient's insurance (table bh).</summary>
    Public Class BhModel
        Public Property yuhyung As String
    End Class

    ''' <summary>A row of the lab and reservation base list (table labbase).</summary>
    Public Class LabBaseModel
        Public Property code As String
        Public Property myung As String
        Public Property subcode As String
        Public Property enable As String
    End Class

End Namespace
