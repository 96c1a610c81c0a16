<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPayError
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
        Me.components = New System.ComponentModel.Container()
        Dim FlatScrollBarRenderer3 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim FlatScrollBarRenderer4 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPayError))
        Me.PanelEx14 = New DevComponents.DotNetBar.PanelEx()
        Me.btnExitNomore = New DevComponents.DotNetBar.ButtonX()
        Me.BtnClose = New DevComponents.DotNetBar.ButtonX()
        Me.BtnPrintSet = New DevComponents.DotNetBar.ButtonX()
        Me.BtnPrint = New DevComponents.DotNetBar.ButtonX()
        Me.BtnSave = New DevComponents.DotNetBar.ButtonX()
        Me.LabelX35 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX33 = New DevComponents.DotNetBar.LabelX()
        Me.sprError = New FarPoint.Win.Spread.FpSpread()
        Me.sprError_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.CMS = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.삭제ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.전체삭제ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PanelEx14.SuspendLayout()
        CType(Me.sprError, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprError_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CMS.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelEx14
        '
        Me.PanelEx14.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx14.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.OfficeMobile2014
        Me.PanelEx14.Controls.Add(Me.btnExitNomore)
        Me.PanelEx14.Controls.Add(Me.BtnClose)
        Me.PanelEx14.Controls.Add(Me.BtnPrintSet)
        Me.PanelEx14.Controls.Add(Me.BtnPrint)
        Me.PanelEx14.Controls.Add(Me.BtnSave)
        Me.PanelEx14.Controls.Add(Me.LabelX35)
        Me.PanelEx14.Controls.Add(Me.LabelX33)
        Me.PanelEx14.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx14.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelEx14.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx14.Name = "PanelEx14"
        Me.PanelEx14.Size = New System.Drawing.Size(709, 49)
        Me.PanelEx14.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx14.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.PanelEx14.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.PanelEx14.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx14.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx14.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx14.Style.GradientAngle = 90
        Me.PanelEx14.TabIndex = 17
        '
        'btnExitNomore
        '
        Me.btnExitNomore.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnExitNomore.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.btnExitNomore.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnExitNomore.CustomColorName = "MyColors1"
        Me.btnExitNomore.Location = New System.Drawing.Point(597, 4)
        Me.btnExitNomore.Name = "btnExitNomore"
        Me.btnExitNomore.Size = New System.Drawing.Size(105, 41)
        Me.btnExitNomore.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnExitNomore.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF00D)
        Me.btnExitNomore.SymbolColor = System.Drawing.Color.Red
        Me.btnExitNomore.SymbolSize = 12.0!
        Me.btnExitNomore.TabIndex = 168
        Me.btnExitNomore.Text = "종료" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(재집계안함)"
        '
        'BtnClose
        '
        Me.BtnClose.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.BtnClose.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.BtnClose.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.BtnClose.CustomColorName = "MyColors1"
        Me.BtnClose.Location = New System.Drawing.Point(519, 4)
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.Size = New System.Drawing.Size(75, 41)
        Me.BtnClose.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.BtnClose.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF011)
        Me.BtnClose.SymbolColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnClose.SymbolSize = 12.0!
        Me.BtnClose.TabIndex = 167
        Me.BtnClose.Text = "종료 및 재집계"
        '
        'BtnPrintSet
        '
        Me.BtnPrintSet.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.BtnPrintSet.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.BtnPrintSet.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.BtnPrintSet.CustomColorName = "MyColors1"
        Me.BtnPrintSet.Location = New System.Drawing.Point(441, 4)
        Me.BtnPrintSet.Name = "BtnPrintSet"
        Me.BtnPrintSet.Size = New System.Drawing.Size(75, 41)
        Me.BtnPrintSet.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.BtnPrintSet.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF013)
        Me.BtnPrintSet.SymbolSize = 12.0!
        Me.BtnPrintSet.TabIndex = 166
        Me.BtnPrintSet.Text = "설정"
        '
        'BtnPrint
        '
        Me.BtnPrint.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.BtnPrint.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.BtnPrint.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.BtnPrint.CustomColorName = "MyColors1"
        Me.BtnPrint.Location = New System.Drawing.Point(363, 4)
        Me.BtnPrint.Name = "BtnPrint"
        Me.BtnPrint.Size = New System.Drawing.Size(75, 41)
        Me.BtnPrint.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.BtnPrint.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF02F)
        Me.BtnPrint.SymbolSize = 12.0!
        Me.BtnPrint.TabIndex = 165
        Me.BtnPrint.Text = "출력"
        '
        'BtnSave
        '
        Me.BtnSave.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.BtnSave.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.BtnSave.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.BtnSave.CustomColorName = "MyColors1"
        Me.BtnSave.Location = New System.Drawing.Point(285, 4)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(75, 41)
        Me.BtnSave.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.BtnSave.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF0C7)
        Me.BtnSave.SymbolSize = 12.0!
        Me.BtnSave.TabIndex = 164
        Me.BtnSave.Text = "저장"
        '
        'LabelX35
        '
        Me.LabelX35.BackColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(221, Byte), Integer))
        '
        '
        '
        Me.LabelX35.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX35.Location = New System.Drawing.Point(26, 23)
        Me.LabelX35.Name = "LabelX35"
        Me.LabelX35.SingleLineColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.LabelX35.Size = New System.Drawing.Size(191, 25)
        Me.LabelX35.TabIndex = 163
        Me.LabelX35.Text = "△ : 일반, 산재, 자보, 보험 100%"
        Me.LabelX35.WordWrap = True
        '
        'LabelX33
        '
        Me.LabelX33.BackColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(221, Byte), Integer))
        '
        '
        '
        Me.LabelX33.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX33.Location = New System.Drawing.Point(26, 3)
        Me.LabelX33.Name = "LabelX33"
        Me.LabelX33.SingleLineColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.LabelX33.Size = New System.Drawing.Size(191, 25)
        Me.LabelX33.TabIndex = 162
        Me.LabelX33.Text = "○ : 지역가입자      "
        Me.LabelX33.WordWrap = True
        '
        'sprError
        '
        Me.sprError.AccessibleDescription = "sprError, Sheet1, Row 0, Column 0, "
        Me.sprError.ContextMenuStrip = Me.CMS
        Me.sprError.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprError.EditModeReplace = True
        FlatScrollBarRenderer3.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        FlatScrollBarRenderer3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        FlatScrollBarRenderer3.BorderActiveColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        FlatScrollBarRenderer3.TrackBarBackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.sprError.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprError.HorizontalScrollBar.Name = ""
        Me.sprError.HorizontalScrollBar.Renderer = FlatScrollBarRenderer3
        Me.sprError.Location = New System.Drawing.Point(0, 49)
        Me.sprError.Name = "sprError"
        Me.sprError.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprError_Sheet1})
        Me.sprError.Size = New System.Drawing.Size(709, 438)
        Me.sprError.TabIndex = 18
        FlatScrollBarRenderer4.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        FlatScrollBarRenderer4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        FlatScrollBarRenderer4.BorderActiveColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        FlatScrollBarRenderer4.TrackBarBackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.sprError.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprError.VerticalScrollBar.Name = ""
        Me.sprError.VerticalScrollBar.Renderer = FlatScrollBarRenderer4
        '
        'sprError_Sheet1
        '
        Me.sprError_Sheet1.Reset()
        Me.sprError_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprError_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprError_Sheet1.ColumnCount = 9
        Me.sprError_Sheet1.RowCount = 1
        Me.sprError_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprError_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprError_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprError_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprError_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprError_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprError_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "수납일자"
        Me.sprError_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "차트번호"
        Me.sprError_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "수진자명"
        Me.sprError_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "주민번호"
        Me.sprError_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "지역"
        Me.sprError_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "보험의료비"
        Me.sprError_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "비급여"
        Me.sprError_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "NO"
        Me.sprError_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "paNO"
        Me.sprError_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprError_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprError_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprError_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprError_Sheet1.Columns.Get(0).Label = "수납일자"
        Me.sprError_Sheet1.Columns.Get(0).Locked = True
        Me.sprError_Sheet1.Columns.Get(0).Tag = "수납일자"
        Me.sprError_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprError_Sheet1.Columns.Get(0).Width = 97.0!
        Me.sprError_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprError_Sheet1.Columns.Get(1).Label = "차트번호"
        Me.sprError_Sheet1.Columns.Get(1).Locked = True
        Me.sprError_Sheet1.Columns.Get(1).Tag = "차트번호"
        Me.sprError_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprError_Sheet1.Columns.Get(1).Width = 88.0!
        Me.sprError_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprError_Sheet1.Columns.Get(2).Label = "수진자명"
        Me.sprError_Sheet1.Columns.Get(2).Locked = True
        Me.sprError_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprError_Sheet1.Columns.Get(2).Width = 88.0!
        TextCellType1.MaxLength = 13
        Me.sprError_Sheet1.Columns.Get(3).CellType = TextCellType1
        Me.sprError_Sheet1.Columns.Get(3).Label = "주민번호"
        Me.sprError_Sheet1.Columns.Get(3).Locked = False
        Me.sprError_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprError_Sheet1.Columns.Get(3).Width = 129.0!
        Me.sprError_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprError_Sheet1.Columns.Get(4).Label = "지역"
        Me.sprError_Sheet1.Columns.Get(4).Locked = True
        Me.sprError_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprError_Sheet1.Columns.Get(4).Width = 32.0!
        Me.sprError_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprError_Sheet1.Columns.Get(5).Label = "보험의료비"
        Me.sprError_Sheet1.Columns.Get(5).Locked = True
        Me.sprError_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprError_Sheet1.Columns.Get(5).Width = 118.0!
        Me.sprError_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprError_Sheet1.Columns.Get(6).Label = "비급여"
        Me.sprError_Sheet1.Columns.Get(6).Locked = True
        Me.sprError_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprError_Sheet1.Columns.Get(6).Width = 102.0!
        Me.sprError_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprError_Sheet1.Columns.Get(7).Label = "NO"
        Me.sprError_Sheet1.Columns.Get(7).Locked = True
        Me.sprError_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprError_Sheet1.Columns.Get(7).Width = 52.0!
        Me.sprError_Sheet1.Columns.Get(8).Label = "paNO"
        Me.sprError_Sheet1.Columns.Get(8).Locked = True
        Me.sprError_Sheet1.Columns.Get(8).Tag = "payno"
        Me.sprError_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprError_Sheet1.Columns.Get(8).Width = 75.0!
        Me.sprError_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprError_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprError_Sheet1.DefaultStyle.Locked = False
        Me.sprError_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprError_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprError_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprError_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprError_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprError_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprError_Sheet1.Protect = True
        Me.sprError_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprError_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprError_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprError_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprError_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprError_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprError_Sheet1.SheetCornerStyle.Locked = False
        Me.sprError_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprError_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'CMS
        '
        Me.CMS.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.삭제ToolStripMenuItem, Me.전체삭제ToolStripMenuItem})
        Me.CMS.Name = "CMS"
        Me.CMS.Size = New System.Drawing.Size(181, 70)
        '
        '삭제ToolStripMenuItem
        '
        Me.삭제ToolStripMenuItem.Name = "삭제ToolStripMenuItem"
        Me.삭제ToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.삭제ToolStripMenuItem.Text = "삭제"
        '
        '전체삭제ToolStripMenuItem
        '
        Me.전체삭제ToolStripMenuItem.Name = "전체삭제ToolStripMenuItem"
        Me.전체삭제ToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.전체삭제ToolStripMenuItem.Text = "전체삭제"
        '
        'frmPayError
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(709, 487)
        Me.Controls.Add(Me.sprError)
        Me.Controls.Add(Me.PanelEx14)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPayError"
        Me.Text = "오류확인"
        Me.PanelEx14.ResumeLayout(False)
        CType(Me.sprError, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprError_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CMS.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelEx14 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents LabelX35 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX33 As DevComponents.DotNetBar.LabelX
    Friend WithEvents BtnSave As DevComponents.DotNetBar.ButtonX
    Friend WithEvents BtnClose As DevComponents.DotNetBar.ButtonX
    Friend WithEvents BtnPrintSet As DevComponents.DotNetBar.ButtonX
    Friend WithEvents BtnPrint As DevComponents.DotNetBar.ButtonX
    Friend WithEvents sprError As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprError_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents btnExitNomore As DevComponents.DotNetBar.ButtonX
    Friend WithEvents CMS As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 삭제ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 전체삭제ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
