Imports FarPoint.Win.Spread
Imports pelnodexModCommon.modCommon

Partial Public Class PaymentForm
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>Adds one receipt of the reason list into the grand, year, month and day totals.</summary>
    Private Sub SayuSUM(ByRef TR As SumRecord, ByRef YR As SumRecord, ByRef MR As SumRecord, ByRef DR As SumRecord, B As ModSn.SnRecord)
        Dim State As New SettlementState With {.SnInfo = B}
        State.Accumulate(TR)
        State.Accumulate(YR)
        State.Accumulate(MR)
        State.Accumulate(DR)
    End Sub

    ''' <summary>
    ''' Adds the payment just written on the 미수수납일별 sheet (the MisuRecord in its first cell's tag and
    ''' its bank deposit) into the grand, month and day totals that MsSumDisplay shows.
    ''' </summary>
    Private Sub snSum_(ByRef TotalSum As SumRecord, ByRef snYearSum As SumRecord, ByRef snSum As SumRecord)
        With ResultSheet.Sheets("미수수납일별")
            Dim Row As Integer = .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
            Dim It As ModSn.MisuRecord = .Cells(Row, 0).Tag
            Dim Tong As Double = myVal(Replace(.Cells(Row, .Columns("통장입금액").Index).Text, ",", ""))
            Dim Add = Sub(ByRef SumR As SumRecord)
                          SumR.ChongKumak += It.snCash + It.snCard + It.snCashYongKumak + It.snDcKumak
                          SumR.CashKumak += It.snCash
                          SumR.CashYongKumak += It.snCashYongKumak
                          SumR.CardKumak += It.snCard
                          SumR.DcKumak += It.snDcKumak
                          SumR.TongKumak += Tong
                          SumR.MisuKumak += It.MisuKumak - It.RestKumak
                      End Sub
            Add(TotalSum)
            Add(snYearSum)
            Add(snSum)
        End With
    End Sub
End Class
