<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmBsIbPats
    Inherits DevComponents.DotNetBar.OfficeForm

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.lblRoom = New DevComponents.DotNetBar.LabelX()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.btnOk = New DevComponents.DotNetBar.ButtonX()
        Me.btnExit = New DevComponents.DotNetBar.ButtonX()
        Me.sprPats = New FarPoint.Win.Spread.FpSpread()
        Me.sprPats_Sheet1 = New FarPoint.Win.Spread.SheetView()
        '
        'pnlTop: the room and the day
        '
        Me.pnlTop.Controls.Add(Me.lblRoom)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(640, 32)
        Me.lblRoom.Location = New System.Drawing.Point(8, 5)
        Me.lblRoom.Name = "lblRoom"
        Me.lblRoom.Size = New System.Drawing.Size(400, 23)
        '
        'pnlBottom: choose and close
        '
        Me.pnlBottom.Controls.Add(Me.btnOk)
        Me.pnlBottom.Controls.Add(Me.btnExit)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(640, 36)
        Me.btnOk.Location = New System.Drawing.Point(460, 5)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(80, 26)
        Me.btnOk.Text = "선택"
        Me.btnExit.Location = New System.Drawing.Point(550, 5)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(80, 26)
        Me.btnExit.Text = "닫기"
        '
        'sprPats: one row per bed of the room
        '
        Me.sprPats.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprPats.Name = "sprPats"
        Me.sprPats.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprPats_Sheet1})
        Me.sprPats_Sheet1.SheetName = "Sheet1"
        Me.sprPats_Sheet1.ColumnCount = 6
        Me.sprPats_Sheet1.RowCount = 0
        Me.sprPats_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Dim labels() As String = {"병상", "환자명", "차트번호", "성별", "입원일자", "진료실"}
        For i As Integer = 0 To labels.Length - 1
            Me.sprPats_Sheet1.Columns(i).Label = labels(i)
            Me.sprPats_Sheet1.Columns(i).Width = 100
        Next
        '
        'FrmBsIbPats
        '
        Me.ClientSize = New System.Drawing.Size(640, 480)
        Me.Controls.Add(Me.sprPats)
        Me.Controls.Add(Me.pnlTop)
        Me.Controls.Add(Me.pnlBottom)
        Me.Name = "FrmBsIbPats"
        Me.Text = "병실 입원환자"
    End Sub

    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents lblRoom As DevComponents.DotNetBar.LabelX
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents btnOk As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnExit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents sprPats As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprPats_Sheet1 As FarPoint.Win.Spread.SheetView
End Class
