' Declares the private record shapes and a code-to-label helper that the rest of the partial form
' class uses. TewonRecord holds one patient row's text fields and day counts, and reads two values
' out of a single pipe-separated field. IlsuRecord carries only the four day counts, and
' npCountRecord collects a total plus per-category tallies. The helper turns a stored result code
' into the text shown for it.
Imports pelnodexCalculateStructure.CalClass
Imports pelnodexCalculateStructure.CalClassEx
Imports pelnodexModCommon.SpreadCommon
Imports pelnodexModCommon.CsDate
Imports pelnodexModCommon.CsString
Imports pelnodexModCommon.CsDataBase
Imports pelnodexModComSpread.ComSpreadBase
Imports pelnodexModComSpread.ComSpreadExcel
Imports welvaVik.PubConstant
Imports welvaVik.ModGrid

Partial Public Class FrmRenraTia
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Matches on the trimmed code, so padded input such as " 9 " still finds its label. The
    ''' returned text keeps the code in front, so "4" gives "4 사망". Any other code, an empty string
    ''' or Nothing yields "".
    ''' </summary>
    Private Function resultNameSeek(ByVal Result As String) As String

        Select Case Trim(Result)
            Case "1" : Return "1 계속"
            Case "2" : Return "2 이송"
            Case "3" : Return "3 회송"
            Case "4" : Return "4 사망"
            Case "9" : Return "9 퇴원(종결)"
            Case Else : Return ""
        End Select

    End Function

    ''' <summary>
    ''' Because this is a Structure, assigning a record copies all its fields, so changes made
    ''' through a copy never reach the original.
    ''' </summary>
    Private Structure TewonRecord
        Public itAuto As Double '/ 오토키
        Public Saup As String '/ 코드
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
        Public Gubun As String
        Public Chojae As String
        Public ChorenraTia As String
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
        Public TeYuhyung As String
        Public TePlace As String
        ''' <summary>
        ''' This field is pipe-separated: element 0 is read as bohoTel and element 1 as bohoKwange,
        ''' so the order of the values stored here must stay fixed.
        ''' </summary>
        Public bohoData As String
        Public ReadOnly Property bohoTel As String
            Get
                Return GetStringSplitIndex(bohoData, 0, "|")
            End Get
        End Property
        Public ReadOnly Property bohoKwange As String
            Get
                Return GetStringSplitIndex(bohoData, 1, "|")
            End Get
        End Property
    End Structure


    ''' <summary>
    ''' Holds the same four Long day counts that TewonRecord carries, without the rest of the row.
    ''' </summary>
    Private Structure IlsuRecord
        Public ibIlsu As Long
        Public npIlsu As Long
        Public ibTermIlsu As Long
        Public npTermIlsu As Long
    End Structure

    ''' <summary>
    ''' The array fields start as Nothing, so each must be sized with ReDim or assigned before any
    ''' element is counted. totalCount needs no setup and starts at 0.
    ''' </summary>
    Private Structure npCountRecord
        Public totalCount As Long           '/전체수
        Public sexCount() As Long   '/남,녀수
        Public yuCount() As Long '/입원,출원,입출원,입출원초과,퇴원
        Public ageCount() As Long  '/노인수 초과
        Public termCount() As Long   '/장기수
        Public ibYuhyungCount() As Long
    End Structure


End Class
