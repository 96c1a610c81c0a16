<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBsrGraph
    Inherits DevComponents.DotNetBar.OfficeForm

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    '참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용하십시오.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBsrGraph))
        Me.pnlBack = New DevComponents.DotNetBar.PanelEx()
        Me.sprBST = New FarPoint.Win.Spread.FpSpread()
        Me.sprBST_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprBST_Sheet2 = New FarPoint.Win.Spread.SheetView()
        Me.sprBST_Sheet3 = New FarPoint.Win.Spread.SheetView()
        Me.sprBST_Sheet4 = New FarPoint.Win.Spread.SheetView()
        Me.pnlTop = New DevComponents.DotNetBar.PanelEx()
        Me.btnPrint = New DevComponents.DotNetBar.ButtonX()
        Me.lblGraphTitle = New DevComponents.DotNetBar.LabelX()
        Me.pnlBack.SuspendLayout()
        CType(Me.sprBST, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprBST_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprBST_Sheet2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprBST_Sheet3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprBST_Sheet4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBack
        '
        Me.pnlBack.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlBack.ColorSchemeStyle = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.pnlBack.Controls.Add(Me.sprBST)
        Me.pnlBack.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlBack.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBack.Location = New System.Drawing.Point(0, 61)
        Me.pnlBack.Name = "pnlBack"
        Me.pnlBack.Size = New System.Drawing.Size(1094, 705)
        '
        '
        '
        Me.pnlBack.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlBack.Style.BackColor1.Color = System.Drawing.Color.White
        Me.pnlBack.Style.BackColor2.Color = System.Drawing.Color.White
        Me.pnlBack.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlBack.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlBack.Style.GradientAngle = 90
        Me.pnlBack.TabIndex = 15
        Me.pnlBack.Text = "PanelEx1"
        '
        'sprBST
        '
        Me.sprBST.AccessibleDescription = "sprBST, 운영형태별, Row 0, Column 0, "
        Me.sprBST.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprBST.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprBST.Location = New System.Drawing.Point(0, 0)
        Me.sprBST.Name = "sprBST"
        Me.sprBST.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprBST_Sheet1, Me.sprBST_Sheet2, Me.sprBST_Sheet3, Me.sprBST_Sheet4})
        Me.sprBST.Size = New System.Drawing.Size(1094, 705)
        Me.sprBST.TabIndex = 16
        Me.sprBST.TabStrip.ButtonPolicy = CType(1, FarPoint.Win.Spread.TabStripButtonPolicy)
        Me.sprBST.TabStripInsertTab = False
        Me.sprBST.TabStripPolicy = CType(1, FarPoint.Win.Spread.TabStripPolicy)
        Me.sprBST.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprBST.ActiveSheetIndex = 2
        Me.sprBST.SetViewportLeftColumn(0, 0, 1)
        Me.sprBST.SetActiveViewport(0, -1, -1)
        Me.sprBST.SetViewportLeftColumn(1, 0, 1)
        Me.sprBST.SetActiveViewport(1, -1, -1)
        Me.sprBST.SetActiveViewport(2, -1, -1)
        Me.sprBST.SetViewportLeftColumn(3, 0, 1)
        Me.sprBST.SetActiveViewport(3, -1, -1)
        '
        'sprBST_Sheet1
        '
        Me.sprBST_Sheet1.Reset()
        Me.sprBST_Sheet1.SheetName = "병실별"
        Me.sprBST_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprBST_Sheet1.ColumnCount = 5
        Me.sprBST_Sheet1.RowCount = 0
        Me.sprBST_Sheet1.RowHeader.ColumnCount = 0
        Me.sprBST_Sheet1.ActiveColumnIndex = -1
        Me.sprBST_Sheet1.ActiveRowIndex = -1
        Me.sprBST_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "날짜"
        Me.sprBST_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "가동가능 병상"
        Me.sprBST_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "가동중 병상"
        Me.sprBST_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "병상 가동률"
        Me.sprBST_Sheet1.Columns.Get(0).Visible = False
        Me.sprBST_Sheet1.Columns.Get(1).Label = "날짜"
        Me.sprBST_Sheet1.Columns.Get(1).Tag = "날짜"
        Me.sprBST_Sheet1.Columns.Get(1).Width = 274.0!
        Me.sprBST_Sheet1.Columns.Get(2).Label = "가동가능 병상"
        Me.sprBST_Sheet1.Columns.Get(2).Tag = "가동가능병상"
        Me.sprBST_Sheet1.Columns.Get(2).Width = 274.0!
        Me.sprBST_Sheet1.Columns.Get(3).Label = "가동중 병상"
        Me.sprBST_Sheet1.Columns.Get(3).Tag = "가동중병상"
        Me.sprBST_Sheet1.Columns.Get(3).Width = 274.0!
        Me.sprBST_Sheet1.Columns.Get(4).Label = "병상 가동률"
        Me.sprBST_Sheet1.Columns.Get(4).Tag = "병상가동률"
        Me.sprBST_Sheet1.Columns.Get(4).Width = 273.0!
        Me.sprBST_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
        Me.sprBST_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprBST_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'sprBST_Sheet2
        '
        Me.sprBST_Sheet2.Reset()
        Me.sprBST_Sheet2.SheetName = "병동별"
        Me.sprBST_Sheet2.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprBST_Sheet2.ColumnCount = 2
        Me.sprBST_Sheet2.RowCount = 0
        Me.sprBST_Sheet2.RowHeader.ColumnCount = 0
        Me.sprBST_Sheet2.ActiveColumnIndex = -1
        Me.sprBST_Sheet2.ActiveRowIndex = -1
        Me.sprBST_Sheet2.ColumnHeader.Cells.Get(0, 1).Value = "날짜"
        Me.sprBST_Sheet2.Columns.Get(0).Visible = False
        Me.sprBST_Sheet2.Columns.Get(1).Label = "날짜"
        Me.sprBST_Sheet2.Columns.Get(1).Tag = "날짜"
        Me.sprBST_Sheet2.Columns.Get(1).Width = 121.0!
        Me.sprBST_Sheet2.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
        Me.sprBST_Sheet2.RowHeader.Columns.Default.Resizable = False
        Me.sprBST_Sheet2.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'sprBST_Sheet3
        '
        Me.sprBST_Sheet3.Reset()
        Me.sprBST_Sheet3.SheetName = "스테이션별"
        Me.sprBST_Sheet3.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprBST_Sheet3.ColumnCount = 2
        Me.sprBST_Sheet3.RowCount = 0
        Me.sprBST_Sheet3.RowHeader.ColumnCount = 0
        Me.sprBST_Sheet3.ActiveColumnIndex = -1
        Me.sprBST_Sheet3.ActiveRowIndex = -1
        Me.sprBST_Sheet3.ColumnHeader.Cells.Get(0, 1).Value = "날짜"
        Me.sprBST_Sheet3.Columns.Get(0).Visible = False
        Me.sprBST_Sheet3.Columns.Get(1).Label = "날짜"
        Me.sprBST_Sheet3.Columns.Get(1).Tag = "날짜"
        Me.sprBST_Sheet3.Columns.Get(1).Width = 121.0!
        Me.sprBST_Sheet3.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
        Me.sprBST_Sheet3.RowHeader.Columns.Default.Resizable = False
        Me.sprBST_Sheet3.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'sprBST_Sheet4
        '
        Me.sprBST_Sheet4.Reset()
        Me.sprBST_Sheet4.SheetName = "운영형태별"
        Me.sprBST_Sheet4.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprBST_Sheet4.ColumnCount = 9
        Me.sprBST_Sheet4.RowCount = 0
        Me.sprBST_Sheet4.RowHeader.ColumnCount = 0
        Me.sprBST_Sheet4.ActiveColumnIndex = -1
        Me.sprBST_Sheet4.ActiveRowIndex = -1
        Me.sprBST_Sheet4.ColumnHeader.Cells.Get(0, 1).Value = "날짜"
        Me.sprBST_Sheet4.ColumnHeader.Cells.Get(0, 2).Value = "일반병실"
        Me.sprBST_Sheet4.ColumnHeader.Cells.Get(0, 3).Value = "1인실"
        Me.sprBST_Sheet4.ColumnHeader.Cells.Get(0, 4).Value = "2인실"
        Me.sprBST_Sheet4.ColumnHeader.Cells.Get(0, 5).Value = "3인실"
        Me.sprBST_Sheet4.ColumnHeader.Cells.Get(0, 6).Value = "4인실"
        Me.sprBST_Sheet4.ColumnHeader.Cells.Get(0, 7).Value = "5인이상"
        Me.sprBST_Sheet4.ColumnHeader.Cells.Get(0, 8).Value = "특실"
        Me.sprBST_Sheet4.Columns.Get(0).Visible = False
        Me.sprBST_Sheet4.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprBST_Sheet4.Columns.Get(1).Label = "날짜"
        Me.sprBST_Sheet4.Columns.Get(1).Tag = "날짜"
        Me.sprBST_Sheet4.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprBST_Sheet4.Columns.Get(1).Width = 137.0!
        Me.sprBST_Sheet4.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprBST_Sheet4.Columns.Get(2).Label = "일반병실"
        Me.sprBST_Sheet4.Columns.Get(2).Tag = "일반병실"
        Me.sprBST_Sheet4.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprBST_Sheet4.Columns.Get(2).Width = 137.0!
        Me.sprBST_Sheet4.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprBST_Sheet4.Columns.Get(3).Label = "1인실"
        Me.sprBST_Sheet4.Columns.Get(3).Tag = "1인실"
        Me.sprBST_Sheet4.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprBST_Sheet4.Columns.Get(3).Width = 137.0!
        Me.sprBST_Sheet4.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprBST_Sheet4.Columns.Get(4).Label = "2인실"
        Me.sprBST_Sheet4.Columns.Get(4).Tag = "2인실"
        Me.sprBST_Sheet4.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprBST_Sheet4.Columns.Get(4).Width = 137.0!
        Me.sprBST_Sheet4.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprBST_Sheet4.Columns.Get(5).Label = "3인실"
        Me.sprBST_Sheet4.Columns.Get(5).Tag = "3인실"
        Me.sprBST_Sheet4.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprBST_Sheet4.Columns.Get(5).Width = 137.0!
        Me.sprBST_Sheet4.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprBST_Sheet4.Columns.Get(6).Label = "4인실"
        Me.sprBST_Sheet4.Columns.Get(6).Tag = "4인실"
        Me.sprBST_Sheet4.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprBST_Sheet4.Columns.Get(6).Width = 137.0!
        Me.sprBST_Sheet4.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprBST_Sheet4.Columns.Get(7).Label = "5인이상"
        Me.sprBST_Sheet4.Columns.Get(7).Tag = "5인이상"
        Me.sprBST_Sheet4.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprBST_Sheet4.Columns.Get(7).Width = 137.0!
        Me.sprBST_Sheet4.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprBST_Sheet4.Columns.Get(8).Label = "특실"
        Me.sprBST_Sheet4.Columns.Get(8).Tag = "특실"
        Me.sprBST_Sheet4.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprBST_Sheet4.Columns.Get(8).Width = 136.0!
        Me.sprBST_Sheet4.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
        Me.sprBST_Sheet4.RowHeader.Columns.Default.Resizable = False
        Me.sprBST_Sheet4.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'pnlTop
        '
        Me.pnlTop.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlTop.ColorSchemeStyle = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.pnlTop.Controls.Add(Me.btnPrint)
        Me.pnlTop.Controls.Add(Me.lblGraphTitle)
        Me.pnlTop.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(1094, 61)
        '
        '
        '
        Me.pnlTop.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlTop.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlTop.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pnlTop.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlTop.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlTop.Style.GradientAngle = 90
        Me.pnlTop.TabIndex = 19
        '
        'btnPrint
        '
        Me.btnPrint.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnPrint.BackColor = System.Drawing.SystemColors.HotTrack
        Me.btnPrint.ColorTable = CType(0, DevComponents.DotNetBar.eButtonColor)
        Me.btnPrint.CustomColorName = "MyColors1"
        Me.btnPrint.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnPrint.Image = CType(resources.GetObject("btnPrint.Image"), System.Drawing.Image)
        Me.btnPrint.Location = New System.Drawing.Point(971, 12)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(111, 37)
        Me.btnPrint.Style = CType(7, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.btnPrint.SymbolColor = System.Drawing.Color.White
        Me.btnPrint.TabIndex = 8
        Me.btnPrint.TabStop = False
        Me.btnPrint.Text = "프린트"
        Me.btnPrint.TextColor = System.Drawing.Color.White
        '
        'lblGraphTitle
        '
        Me.lblGraphTitle.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblGraphTitle.Font = New System.Drawing.Font("굴림", 20.0!, System.Drawing.FontStyle.Bold)
        Me.lblGraphTitle.Location = New System.Drawing.Point(13, 16)
        Me.lblGraphTitle.Name = "lblGraphTitle"
        Me.lblGraphTitle.Size = New System.Drawing.Size(602, 32)
        Me.lblGraphTitle.TabIndex = 6
        Me.lblGraphTitle.Text = "LabelX1"
        '
        'frmBsrGraph
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1094, 766)
        Me.Controls.Add(Me.pnlBack)
        Me.Controls.Add(Me.pnlTop)
        Me.DoubleBuffered = True
        Me.EnableGlass = False
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmBsrGraph"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "병상가동률 그래프"
        Me.pnlBack.ResumeLayout(False)
        CType(Me.sprBST, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprBST_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprBST_Sheet2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprBST_Sheet3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprBST_Sheet4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTop.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBack As DevComponents.DotNetBar.PanelEx
    Friend WithEvents sprBST As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprBST_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprBST_Sheet2 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprBST_Sheet3 As FarPoint.Win.Spread.SheetView
    Friend WithEvents pnlTop As DevComponents.DotNetBar.PanelEx
    Friend WithEvents lblGraphTitle As DevComponents.DotNetBar.LabelX
    Public WithEvents btnPrint As DevComponents.DotNetBar.ButtonX
    Friend WithEvents sprBST_Sheet4 As FarPoint.Win.Spread.SheetView
End Class
