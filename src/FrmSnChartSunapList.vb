Imports MySql.Data.MySqlClient
Imports pelnodexModCommon.modCommon

''' <summary>
''' The receipts taken together under one number (sn_num1) for a chart, opened from the payment
''' ledger's row of the group (its 건수 two or more); they are read from the year table of its date.
''' </summary>
Public Class FrmSnChartSunapList
    Friend SnRR As ModSn.SnRecord

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub FrmSnChartSunapList_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim Table As String = "sn" & Strings.Left(SnRR.Ymd, 4)
        Dim Dt As New DataTable
        lblPatient.Text = SnRR.Chart & "-" & SnRR.Yuhyung & "  " & SnRR.Suname
        If Not TableExist(myCon, "sunap", WSREC.DBDir, Table) Then Exit Sub
        Using Cmd As New MySqlCommand("SELECT sn_ymd, sn_number, sn_fymd, sn_lymd, sn_chongkumak, sn_boninkumak, sn_bigupkumak, sn_cash, " &
                                      "sn_cashyongkumak, sn_card, sn_dckumak, sn_misukumak, sn_username FROM `" & WSREC.DBDir & "`." & Table &
                                      " WHERE sn_chart = @Chart AND sn_num1 = @Num1 ORDER BY sn_ymd, sn_number", myCon),
              Adapter As New MySqlDataAdapter(Cmd)
            Cmd.Parameters.AddWithValue("@Chart", SnRR.Chart)
            Cmd.Parameters.AddWithValue("@Num1", SnRR.Num1)
            Adapter.Fill(Dt)
        End Using
        With sprList.Sheets(0)
            .RowCount = Dt.Rows.Count
            For Row As Integer = 0 To Dt.Rows.Count - 1
                For Col As Integer = 0 To Dt.Columns.Count - 1
                    Dim Value As Object = Dt.Rows(Row)(Col)
                    .Cells(Row, Col).Value = If(TypeOf Value Is Double, Format(Value, "#,##0"), Trim(Value & ""))
                Next
            Next
        End With
    End Sub
End Class
