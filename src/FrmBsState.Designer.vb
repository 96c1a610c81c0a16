<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmBsState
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
        Me.lblYmd = New DevComponents.DotNetBar.LabelX()
        Me.chkEmpty = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.btnOk = New DevComponents.DotNetBar.ButtonX()
        Me.btnExit = New DevComponents.DotNetBar.ButtonX()
        Me.sprBs = New FarPoint.Win.Spread.FpSpread()
        Me.sprBs_Sheet1 = New FarPoint.Win.Spread.SheetView()
        '
        'pnlTop: the day and the empty-beds filter
        '
        Me.pnlTop.Controls.Add(Me.lblYmd)
        Me.pnlTop.Controls.Add(Me.chkEmpty)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(640, 32)
        Me.lblYmd.Location = New System.Drawing.Point(8, 5)
        Me.lblYmd.Name = "lblYmd"
        Me.lblYmd.Size = New System.Drawing.Size(200, 23)
        Me.chkEmpty.Location = New System.Drawing.Point(220, 5)
        Me.chkEmpty.Name = "chkEmpty"
        Me.chkEmpty.Size = New System.Drawing.Size(120, 23)
        Me.chkEmpty.Text = "빈 병상만"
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
        'sprBs: one row per bed
        '
        Me.sprBs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprBs.Name = "sprBs"
        Me.sprBs.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprBs_Sheet1})
        Me.sprBs_Sheet1.SheetName = "Sheet1"
        Me.sprBs_Sheet1.ColumnCount = 6
        Me.sprBs_Sheet1.RowCount = 0
        Me.sprBs_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Dim labels() As String = {"병상코드", "병실구분", "환자명", "차트번호", "성별", "입원일자"}
        For i As Integer = 0 To labels.Length - 1
            Me.sprBs_Sheet1.Columns(i).Label = labels(i)
            Me.sprBs_Sheet1.Columns(i).Width = 100
        Next
        '
        'FrmBsState
        '
        Me.ClientSize = New System.Drawing.Size(640, 480)
        Me.Controls.Add(Me.sprBs)
        Me.Controls.Add(Me.pnlTop)
        Me.Controls.Add(Me.pnlBottom)
        Me.Name = "FrmBsState"
        Me.Text = "병실현황"
    End Sub

    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents lblYmd As DevComponents.DotNetBar.LabelX
    Friend WithEvents chkEmpty As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents btnOk As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnExit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents sprBs As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprBs_Sheet1 As FarPoint.Win.Spread.SheetView
End Class
