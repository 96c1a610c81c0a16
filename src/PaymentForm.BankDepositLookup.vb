' Adds the deposit amounts stored in tongjang for one record and date onto the caller's running
' total.
Imports pelnodexCalculateStructure.pelnodexCalculateClass
Imports pelnodexModCommon.DBNull2
Imports pelnodexModCommon.modCommon
Imports pelnodexModels
Imports pelnodexRefInterface

Partial Public Class PaymentForm
    Inherits DevComponents.DotNetBar.OfficeForm

    Public Function TongJangKumakSeek(Auto As Double, snYmd As String, ByRef InKumak As Double) As Boolean
        Dim SSQL, sRDB As String
        Dim tmpDt As DataTable
        Dim oRow As DataRow

        SSQL = " SELECT IFNULL(tj_inkumak, 0) kumak FROM tongjang "
        SSQL = SSQL & " WHERE  tj_snauto = " & CDbl(Auto) & " "
        ' Backslashes and quotes in the date are doubled so it stays inside the quoted literal.
        SSQL = SSQL & " AND tj_ymd = '" & Replace(Replace(snYmd, "\", "\\"), "'", "''") & "' "

        tmpDt = My_SELECT(myCon, SSQL, WSREC.DBDir)


        If tmpDt.Rows.Count > 0 Then
            For Each oRow In tmpDt.Rows
                ' InKumak is never reset here, so two rows of 500 add 1000 to its starting value.
                InKumak += oRow.Item("kumak")
            Next
        Else
            ' No matching rows leaves InKumak unchanged.
            Return False
        End If

        Return True

    End Function
End Class
