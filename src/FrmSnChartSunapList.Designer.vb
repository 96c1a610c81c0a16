<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmSnChartSunapList
    Inherits DevComponents.DotNetBar.OfficeForm

    Private components As System.ComponentModel.IContainer
    Friend WithEvents lblPatient As System.Windows.Forms.Label
    Friend WithEvents sprList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprList_Sheet1 As FarPoint.Win.Spread.SheetView

    ''' <summary>The patient's line above the list of the group's receipts, one column a field that Load reads.</summary>
    Private Sub InitializeComponent()
        Me.lblPatient = New System.Windows.Forms.Label()
        Me.sprList = New FarPoint.Win.Spread.FpSpread()
        Me.sprList_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.SuspendLayout()
        Me.lblPatient.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblPatient.Name = "lblPatient"
        Me.lblPatient.Size = New System.Drawing.Size(900, 24)
        Me.lblPatient.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.sprList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprList.Name = "sprList"
        Me.sprList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprList_Sheet1})
        Me.sprList_Sheet1.SheetName = "수납내역"
        Me.sprList_Sheet1.ColumnCount = 13
        Me.sprList_Sheet1.RowCount = 0
        Dim Labels() As String = {"수납일자", "영수번호", "시작일자", "종료일자", "총진료비", "본인부담", "비급여", "현금", "현금영수증", "카드", "할인", "미수", "담당자"}
        For i As Integer = 0 To Labels.Length - 1
            Me.sprList_Sheet1.Columns.Get(i).Label = Labels(i)
        Next
        Me.ClientSize = New System.Drawing.Size(900, 400)
        Me.Controls.Add(Me.sprList)
        Me.Controls.Add(Me.lblPatient)
        Me.Font = New System.Drawing.Font("돋움", 9.0!)
        Me.Name = "FrmSnChartSunapList"
        Me.Text = "묶음 수납내역"
        Me.ResumeLayout(False)
    End Sub
End Class
