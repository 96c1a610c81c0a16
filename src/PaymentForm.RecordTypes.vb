' Holds the record shapes the payment form works with: per-method totals and counts, a set of
' string conditions with a string array, a wide record of summed amounts, and an amount-with-count
' pair. SettlementState adds the amounts of its SnInfo into a SumRecord that the caller owns and
' keeps across calls, so repeated calls build running totals.
Partial Public Class PaymentForm
    Inherits DevComponents.DotNetBar.OfficeForm

    Private Structure ChongRecord
        Dim CardGaesan As Double
        Dim CashGaesan As Double
        Dim CashYongGaesan As Double
        Dim TongJangGaesan As Double
        Dim KumakGaesan As Double
        Dim CardCnt As Double
        Dim CashCnt As Double
        Dim CashYongCnt As Double
        Dim TongJangCnt As Double
        Dim SuGaesan As Double
        Dim MisuKumak As Double
        Dim MsCount As Integer
        Dim MisuCount As Integer
    End Structure

    Private Structure SNJogun
        Dim Saup As String
        Dim Weibgu As String
        Dim StartYmd As String
        Dim EndYmd As String
        ''' <summary>
        ''' In a new SNJogun this array is Nothing, as are the String fields, so it must be assigned
        ''' before use.
        ''' </summary>
        Dim JinArr() As String
    End Structure

    Friend Structure SumRecord
        Dim DrugMargin As Double
        Dim SchongKumak As Double
        Dim ChongKumak As Double
        Dim ChungKumak As Double
        Dim BoninKumak As Double
        Dim BigupKumak As Double
        Dim JangKumak As Double
        Dim JiwonKumak As Double
        Dim PregKumak As Double
        Dim BChungKumak As Double
        Dim DaebulKumak As Double
        Dim CashKumak As Double
        Dim CashYongKumak As Double
        Dim CardKumak As Double
        Dim SunapGae As Double
        Dim DcKumak As Double
        Dim MisuKumak As Double
        Dim KitaKumak As Double
        Dim HbKumak As Double
        Dim TongKumak As Double
    End Structure

    Private Structure TongRecord
        Dim Kumak As Double
        Dim Cnt As Integer
    End Structure


    Partial Friend NotInheritable Class SettlementState

        ''' <summary>
        ''' SumR is ByRef because SumRecord is a structure: passed ByVal, the additions would land
        ''' on a copy and be lost. Each call adds and never resets, so the caller zeroes SumR before
        ''' the first record. SunapGae, KitaKumak, HbKumak and TongKumak are never changed here.
        ''' </summary>
        Friend Sub Accumulate(ByRef SumR As SumRecord)
            SumR.ChongKumak += SnInfo.ChongKumak
            SumR.BoninKumak += SnInfo.BoninKumak
            SumR.ChungKumak += SnInfo.ChungKumak
            SumR.BigupKumak += SnInfo.BigupKumak
            SumR.DcKumak += SnInfo.DcKumak
            SumR.MisuKumak += SnInfo.Misukumak
            SumR.CashKumak += SnInfo.Cash
            SumR.CashYongKumak += SnInfo.CashYongKumak
            SumR.CardKumak += SnInfo.Card
            SumR.DrugMargin += SnInfo.DrugMargin
            SumR.SchongKumak += SnInfo.SChong
            SumR.JangKumak += SnInfo.JangKumak
            ' CDbl raises an exception on a value it cannot convert, and the fields above are
            ' already added by then, which leaves SumR partly updated.
            SumR.JiwonKumak += CDbl(SnInfo.Etc1)
            SumR.PregKumak += CDbl(SnInfo.Etc2)
            SumR.BChungKumak += SnInfo.BcHung
            ' Two source amounts go into one total: a DaeBulKumak of 3000 with a SangHanKumak of
            ' 500 adds 3500.
            SumR.DaebulKumak += SnInfo.DaeBulKumak + SnInfo.SangHanKumak
        End Sub

        ''' <summary>
        ''' Accumulate reads only this field, so it must hold the record to add before each call.
        ''' </summary>
        Public SnInfo As ModSn.SnRecord
    End Class

End Class
