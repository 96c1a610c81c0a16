Partial Class FrmRenraTia
    Inherits DevComponents.DotNetBar.OfficeForm

    'Windows Form 디자이너에 필요합니다.
    'Windows Form 디자이너를 사용하여 수정할 수 있습니다.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        Dim EnhancedScrollBarRenderer5 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer()
        Dim EnhancedRowHeaderRenderer40 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer()
        Me.sprList2.Font = New System.Drawing.Font("돋움", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        CType(Me.sprList2.HorizontalScrollBar, FarPoint.Win.Spread.FpScrollBar).Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        CType(Me.sprList2.HorizontalScrollBar, System.Windows.Forms.Control).Name = ""
        CType(Me.sprList2.HorizontalScrollBar, FarPoint.Win.Spread.FpScrollBar).Renderer = EnhancedScrollBarRenderer5
        Me.sprList2.Location = New System.Drawing.Point(1, 1)
        Me.sprList2.Name = "sprList2"
        Me.sprList2.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprList2_Sheet1})
        Me.sprList2.Size = New System.Drawing.Size(1278, 721)
        Me.sprList2.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2007
        Me.sprList2.TabIndex = 0
        '
        'sprList2_Sheet1
        '
        Me.sprList2_Sheet1.Reset()
        Me.sprList2_Sheet1.SheetName = "Sheet1"
        Me.sprList2_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprList2_Sheet1.ColumnCount = 12
        Me.sprList2_Sheet1.RowCount = 3
        Me.sprList2_Sheet1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
        Me.sprList2_Sheet1.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Inherit
        Me.sprList2_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList2_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList2_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList2_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprList2_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
        Me.sprList2_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList2_Sheet1.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Inherit
        Me.sprList2_Sheet1.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Inherit
        Me.sprList2_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList2_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList2_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList2_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprList2_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprList2_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList2_Sheet1.ColumnFooterSheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Inherit
        Me.sprList2_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = " "
        Me.sprList2_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "보 험"
        Me.sprList2_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "보호1종"
        Me.sprList2_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "보호2종"
        Me.sprList2_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "기타"
        Me.sprList2_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "2종장애"
        Me.sprList2_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "급여 계"
        Me.sprList2_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "일반"
        Me.sprList2_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "자보"
        Me.sprList2_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "산재"
        Me.sprList2_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "보험100%"
        Me.sprList2_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "합계"
        Me.sprList2_Sheet1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Inherit
        Me.sprList2_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList2_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList2_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList2_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprList2_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderEnhanced"
        Me.sprList2_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList2_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Inherit
        Me.sprList2_Sheet1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Inherit
        Me.sprList2_Sheet1.ColumnHeader.Rows.Get(0).Height = 33.0!
        Me.sprList2_Sheet1.Columns.Get(0).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.sprList2_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList2_Sheet1.Columns.Get(0).Label = " "
        Me.sprList2_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList2_Sheet1.Columns.Get(0).Width = 50.0!
        Me.sprList2_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList2_Sheet1.Columns.Get(1).Label = "보 험"
        Me.sprList2_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList2_Sheet1.Columns.Get(1).Width = 80.0!
        Me.sprList2_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList2_Sheet1.Columns.Get(2).Label = "보호1종"
        Me.sprList2_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList2_Sheet1.Columns.Get(2).Width = 70.0!
        Me.sprList2_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList2_Sheet1.Columns.Get(3).Label = "보호2종"
        Me.sprList2_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList2_Sheet1.Columns.Get(3).Width = 70.0!
        Me.sprList2_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList2_Sheet1.Columns.Get(4).Label = "기타"
        Me.sprList2_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList2_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList2_Sheet1.Columns.Get(5).Label = "2종장애"
        Me.sprList2_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList2_Sheet1.Columns.Get(5).Width = 70.0!
        Me.sprList2_Sheet1.Columns.Get(6).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.sprList2_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList2_Sheet1.Columns.Get(6).Label = "급여 계"
        Me.sprList2_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList2_Sheet1.Columns.Get(6).Width = 70.0!
        Me.sprList2_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList2_Sheet1.Columns.Get(7).Label = "일반"
        Me.sprList2_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList2_Sheet1.Columns.Get(7).Width = 80.0!
        Me.sprList2_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList2_Sheet1.Columns.Get(8).Label = "자보"
        Me.sprList2_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList2_Sheet1.Columns.Get(8).Width = 80.0!
        Me.sprList2_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList2_Sheet1.Columns.Get(9).Label = "산재"
        Me.sprList2_Sheet1.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList2_Sheet1.Columns.Get(9).Width = 80.0!
        Me.sprList2_Sheet1.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList2_Sheet1.Columns.Get(10).Label = "보험100%"
        Me.sprList2_Sheet1.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList2_Sheet1.Columns.Get(10).Width = 80.0!
        Me.sprList2_Sheet1.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprList2_Sheet1.Columns.Get(11).Label = "합계"
        Me.sprList2_Sheet1.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList2_Sheet1.Columns.Get(11).Width = 110.0!
        Me.sprList2_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList2_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList2_Sheet1.DefaultStyle.Locked = False
        Me.sprList2_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprList2_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList2_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList2_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList2_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprList2_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarEnhanced"
        Me.sprList2_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList2_Sheet1.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Inherit
        Me.sprList2_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.sprList2_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.sprList2_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList2_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprList2_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
        EnhancedRowHeaderRenderer40.BackColor = System.Drawing.SystemColors.Control
        EnhancedRowHeaderRenderer40.BackColor2 = System.Drawing.Color.Empty
        EnhancedRowHeaderRenderer40.DarkColor = System.Drawing.Color.Empty
        EnhancedRowHeaderRenderer40.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        EnhancedRowHeaderRenderer40.ForeColor = System.Drawing.SystemColors.ControlText
        EnhancedRowHeaderRenderer40.HorizontalAlignment = FarPoint.Win.HorizontalAlignment.Left
        EnhancedRowHeaderRenderer40.LightColor = System.Drawing.Color.Empty
        EnhancedRowHeaderRenderer40.Name = "EnhancedRowHeaderRenderer40"
        EnhancedRowHeaderRenderer40.TextRotationAngle = 0R
        EnhancedRowHeaderRenderer40.VerticalAlignment = FarPoint.Win.VerticalAlignment.Top
        Me.sprList2_Sheet1.FilterBarHeaderStyle.Renderer = EnhancedRowHeaderRenderer40
        Me.sprList2_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList2_Sheet1.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Inherit
        Me.sprList2_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprList2_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
        Me.sprList2_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprList2_Sheet1.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Inherit
        Me.sprList2_Sheet1.RowHeader.Columns.Get(0).Width = 97.0!
        Me.sprList2_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList2_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList2_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList2_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprList2_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.sprList2_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList2_Sheet1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Inherit
        Me.sprList2_Sheet1.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Inherit
        Me.sprList2_Sheet1.Rows.Get(0).Height = 30.0!
        Me.sprList2_Sheet1.Rows.Get(1).Height = 30.0!
        Me.sprList2_Sheet1.Rows.Get(2).Height = 30.0!
        Me.sprList2_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList2_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList2_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList2_Sheet1.SheetCornerStyle.Locked = False
        Me.sprList2_Sheet1.SheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprList2_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList2_Sheet1.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Inherit
        Me.sprList2_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1

        '
        'TabItem3
        '
        Me.TabItem3.AttachedControl = Me.TabControlPanel3
        Me.TabItem3.Name = "TabItem3"
        Me.TabItem3.Text = "집계출력"
        '
        'Bar
        '
        Me.Bar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.Bar.Location = New System.Drawing.Point(5, 931)
        Me.Bar.Name = "Bar"
        Me.Bar.Size = New System.Drawing.Size(1267, 23)
        Me.Bar.TabIndex = 43
        Me.Bar.Text = "ProgressBarX1"
        '
        'chkExcel2003
        '
        Me.chkExcel2003.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkExcel2003.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkExcel2003.Location = New System.Drawing.Point(595, 12)
        Me.chkExcel2003.Name = "chkExcel2003"
        Me.chkExcel2003.Size = New System.Drawing.Size(87, 23)
        Me.chkExcel2003.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkExcel2003.TabIndex = 7
        Me.chkExcel2003.Text = "Excel2003"
        '
        'cmdExcel
        '
        Me.cmdExcel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdExcel.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.cmdExcel.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cmdExcel.Location = New System.Drawing.Point(1011, 6)
        Me.cmdExcel.Margin = New System.Windows.Forms.Padding(1)
        Me.cmdExcel.Name = "cmdExcel"
        Me.cmdExcel.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(8)
        Me.cmdExcel.Size = New System.Drawing.Size(75, 35)
        Me.cmdExcel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdExcel.Symbol = ChrW(&HF022)
        Me.cmdExcel.SymbolSize = 15.0!
        Me.cmdExcel.TabIndex = 44
        Me.cmdExcel.Text = "엑셀"
        '
        'DischargedCheck
        '
        Me.DischargedCheck.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DischargedCheck.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.DischargedCheck.Location = New System.Drawing.Point(12, 12)
        Me.DischargedCheck.Name = "DischargedCheck"
        Me.DischargedCheck.Size = New System.Drawing.Size(98, 23)
        Me.DischargedCheck.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.DischargedCheck.TabIndex = 45
        Me.DischargedCheck.Text = "퇴원환자명부"
        Me.DischargedCheck.Visible = False

        '
        'lblBohum
        '
        Me.lblBohum.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblBohum.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblBohum.ForeColor = System.Drawing.Color.Maroon
        Me.lblBohum.Location = New System.Drawing.Point(198, 4)
        Me.lblBohum.Name = "lblBohum"
        Me.lblBohum.Size = New System.Drawing.Size(54, 23)
        Me.lblBohum.TabIndex = 50
        Me.lblBohum.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'lblBoho
        '
        Me.lblBoho.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblBoho.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblBoho.ForeColor = System.Drawing.Color.Maroon
        Me.lblBoho.Location = New System.Drawing.Point(299, 6)
        Me.lblBoho.Name = "lblBoho"
        Me.lblBoho.Size = New System.Drawing.Size(54, 23)
        Me.lblBoho.TabIndex = 51
        Me.lblBoho.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'lblIlban
        '
        Me.lblIlban.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblIlban.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblIlban.ForeColor = System.Drawing.Color.Maroon
        Me.lblIlban.Location = New System.Drawing.Point(400, 6)
        Me.lblIlban.Name = "lblIlban"
        Me.lblIlban.Size = New System.Drawing.Size(54, 23)
        Me.lblIlban.TabIndex = 52
        Me.lblIlban.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'lblJabo
        '
        Me.lblJabo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblJabo.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblJabo.ForeColor = System.Drawing.Color.Maroon
        Me.lblJabo.Location = New System.Drawing.Point(501, 6)
        Me.lblJabo.Name = "lblJabo"
        Me.lblJabo.Size = New System.Drawing.Size(54, 23)
        Me.lblJabo.TabIndex = 53
        Me.lblJabo.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'lblSanjae
        '
        Me.lblSanjae.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblSanjae.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblSanjae.ForeColor = System.Drawing.Color.Maroon
        Me.lblSanjae.Location = New System.Drawing.Point(602, 6)
        Me.lblSanjae.Name = "lblSanjae"
        Me.lblSanjae.Size = New System.Drawing.Size(54, 23)
        Me.lblSanjae.TabIndex = 54
        Me.lblSanjae.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'Percent100Label
        '
        Me.Percent100Label.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.Percent100Label.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Percent100Label.ForeColor = System.Drawing.Color.Maroon
        Me.Percent100Label.Location = New System.Drawing.Point(718, 6)
        Me.Percent100Label.Name = "Percent100Label"
        Me.Percent100Label.Size = New System.Drawing.Size(54, 23)
        Me.Percent100Label.TabIndex = 55
        Me.Percent100Label.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'cdlgPrint
        '
        Me.cdlgPrint.UseEXDialog = True
        '
        'chkJabo
        '
        Me.chkJabo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkJabo.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkJabo.Location = New System.Drawing.Point(779, 26)
        Me.chkJabo.Name = "chkJabo"
        Me.chkJabo.Size = New System.Drawing.Size(126, 23)
        Me.chkJabo.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkJabo.TabIndex = 24
        Me.chkJabo.Text = "협진 건 포함 여부"
        Me.chkJabo.TextColor = System.Drawing.Color.Blue
        '
        'chkJuso
        '
        Me.chkJuso.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkJuso.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkJuso.Location = New System.Drawing.Point(778, 4)
        Me.chkJuso.Name = "chkJuso"
        Me.chkJuso.Size = New System.Drawing.Size(145, 25)
        Me.chkJuso.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkJuso.TabIndex = 59
        Me.chkJuso.Text = "주소,특이,입퇴원참고"
        Me.chkJuso.TextColor = System.Drawing.Color.Blue
        '
        'cmbWard
        '
        Me.cmbWard.DisplayMember = "Text"
        Me.cmbWard.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbWard.FormattingEnabled = True
        Me.cmbWard.ItemHeight = 15
        Me.cmbWard.Location = New System.Drawing.Point(155, 27)
        Me.cmbWard.Name = "cmbWard"
        Me.cmbWard.Size = New System.Drawing.Size(121, 21)
        Me.cmbWard.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmbWard.TabIndex = 61
        '
        'cmbBungi
        '
        Me.cmbBungi.DisplayMember = "Text"
        Me.cmbBungi.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbBungi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBungi.FormattingEnabled = True
        Me.cmbBungi.ItemHeight = 16
        Me.cmbBungi.Location = New System.Drawing.Point(154, 2)
        Me.cmbBungi.Name = "cmbBungi"
        Me.cmbBungi.Size = New System.Drawing.Size(80, 22)
        Me.cmbBungi.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmbBungi.TabIndex = 62
        '
        'chkIbYuhyung
        '
        Me.chkIbYuhyung.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkIbYuhyung.Location = New System.Drawing.Point(904, 26)
        Me.chkIbYuhyung.Name = "chkIbYuhyung"
        Me.chkIbYuhyung.Size = New System.Drawing.Size(89, 23)
        Me.chkIbYuhyung.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkIbYuhyung.TabIndex = 64
        Me.chkIbYuhyung.Text = "입,퇴원유형"
        Me.chkIbYuhyung.TextColor = System.Drawing.Color.Blue
        '
        'chkJumin
        '
        Me.chkJumin.AutoSize = True
        Me.chkJumin.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkJumin.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkJumin.Location = New System.Drawing.Point(999, 29)
        Me.chkJumin.Name = "chkJumin"
        Me.chkJumin.Size = New System.Drawing.Size(79, 18)
        Me.chkJumin.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkJumin.TabIndex = 65
        Me.chkJumin.Text = "주민번호"
        Me.chkJumin.TextColor = System.Drawing.Color.Blue

        '
        'grpWardCount
        '
        Me.grpWardCount.CanvasColor = System.Drawing.SystemColors.Control
        Me.grpWardCount.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.grpWardCount.Controls.Add(Me.dtpYear)
        Me.grpWardCount.Controls.Add(Me.chkTerm)
        Me.grpWardCount.Controls.Add(Me.dtpQEymd)
        Me.grpWardCount.Controls.Add(Me.dtpQSymd)
        Me.grpWardCount.Controls.Add(Me.LabelX20)
        Me.grpWardCount.Controls.Add(Me.LabelX19)
        Me.grpWardCount.Controls.Add(Me.cmbBungi)
        Me.grpWardCount.DisabledBackColor = System.Drawing.Color.Empty
        Me.grpWardCount.Location = New System.Drawing.Point(739, 10)
        Me.grpWardCount.Name = "grpWardCount"
        Me.grpWardCount.Size = New System.Drawing.Size(544, 32)
        Me.grpWardCount.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.grpWardCount.Style.BackColorGradientAngle = 90
        Me.grpWardCount.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.grpWardCount.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.grpWardCount.Style.BorderBottomWidth = 1
        Me.grpWardCount.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.grpWardCount.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.grpWardCount.Style.BorderLeftWidth = 1
        Me.grpWardCount.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.grpWardCount.Style.BorderRightWidth = 1
        Me.grpWardCount.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.grpWardCount.Style.BorderTopWidth = 1
        Me.grpWardCount.Style.CornerDiameter = 4
        Me.grpWardCount.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.grpWardCount.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.grpWardCount.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.grpWardCount.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.grpWardCount.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.grpWardCount.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.grpWardCount.TabIndex = 66
        Me.grpWardCount.Visible = False
        '
        'chkTerm
        '
        Me.chkTerm.BackColor = System.Drawing.Color.Transparent
        Me.chkTerm.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkTerm.Location = New System.Drawing.Point(240, 4)
        Me.chkTerm.Name = "chkTerm"
        Me.chkTerm.Size = New System.Drawing.Size(48, 18)
        Me.chkTerm.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkTerm.TabIndex = 67
        Me.chkTerm.Text = "기간"
        '
        'dtpQEymd
        '
        Me.dtpQEymd.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.dtpQEymd.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpQEymd.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.dtpQEymd.ButtonDropDown.Visible = True
        Me.dtpQEymd.Enabled = False
        Me.dtpQEymd.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.dtpQEymd.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Center
        Me.dtpQEymd.IsPopupCalendarOpen = False
        Me.dtpQEymd.Location = New System.Drawing.Point(413, 3)
        Me.dtpQEymd.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpQEymd.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.dtpQEymd.MonthCalendar.ClearButtonVisible = True
        Me.dtpQEymd.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.dtpQEymd.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.dtpQEymd.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.dtpQEymd.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.dtpQEymd.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.dtpQEymd.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.dtpQEymd.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpQEymd.MonthCalendar.DisplayMonth = New Date(2016, 12, 1, 0, 0, 0, 0)
        Me.dtpQEymd.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.dtpQEymd.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.dtpQEymd.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.dtpQEymd.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpQEymd.MonthCalendar.TodayButtonVisible = True
        Me.dtpQEymd.Name = "dtpQEymd"
        Me.dtpQEymd.Size = New System.Drawing.Size(119, 21)
        Me.dtpQEymd.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.dtpQEymd.TabIndex = 66
        Me.dtpQEymd.Value = New Date(2016, 12, 20, 14, 47, 17, 0)
        '
        'dtpQSymd
        '
        Me.dtpQSymd.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.dtpQSymd.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpQSymd.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.dtpQSymd.ButtonDropDown.Visible = True
        Me.dtpQSymd.Enabled = False
        Me.dtpQSymd.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.dtpQSymd.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Center
        Me.dtpQSymd.IsPopupCalendarOpen = False
        Me.dtpQSymd.Location = New System.Drawing.Point(290, 3)
        Me.dtpQSymd.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpQSymd.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.dtpQSymd.MonthCalendar.ClearButtonVisible = True
        Me.dtpQSymd.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.dtpQSymd.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.dtpQSymd.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.dtpQSymd.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.dtpQSymd.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.dtpQSymd.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.dtpQSymd.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpQSymd.MonthCalendar.DisplayMonth = New Date(2016, 12, 1, 0, 0, 0, 0)
        Me.dtpQSymd.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.dtpQSymd.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.dtpQSymd.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.dtpQSymd.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpQSymd.MonthCalendar.TodayButtonVisible = True
        Me.dtpQSymd.Name = "dtpQSymd"
        Me.dtpQSymd.Size = New System.Drawing.Size(119, 21)
        Me.dtpQSymd.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.dtpQSymd.TabIndex = 65
        Me.dtpQSymd.Value = New Date(2016, 12, 20, 14, 47, 17, 0)
        '
        'LabelX20
        '
        Me.LabelX20.BackColor = System.Drawing.Color.Transparent
        Me.LabelX20.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX20.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX20.Location = New System.Drawing.Point(123, 3)
        Me.LabelX20.Name = "LabelX20"
        Me.LabelX20.Size = New System.Drawing.Size(31, 22)
        Me.LabelX20.TabIndex = 64
        Me.LabelX20.Text = "분기"
        Me.LabelX20.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'LabelX19
        '
        Me.LabelX19.BackColor = System.Drawing.Color.Transparent
        Me.LabelX19.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX19.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX19.Location = New System.Drawing.Point(7, 3)
        Me.LabelX19.Name = "LabelX19"
        Me.LabelX19.Size = New System.Drawing.Size(33, 22)
        Me.LabelX19.TabIndex = 63
        Me.LabelX19.Text = "년도"
        Me.LabelX19.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'pnlTop
        '
        Me.pnlTop.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlTop.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlTop.Controls.Add(Me.DischargedCheck)
        Me.pnlTop.Controls.Add(Me.StackPanel1)
        Me.pnlTop.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(1280, 47)
        Me.pnlTop.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlTop.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlTop.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnlTop.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlTop.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlTop.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlTop.Style.GradientAngle = 90
        Me.pnlTop.TabIndex = 67
        '
        'StackPanel1
        '
        Me.StackPanel1.Controls.Add(Me.cmdExit)
        Me.StackPanel1.Controls.Add(Me.cmdExcel)
        Me.StackPanel1.Controls.Add(Me.cmdPrinter)
        Me.StackPanel1.Controls.Add(Me.cmdPrint)
        Me.StackPanel1.Controls.Add(Me.cmdStart)
        Me.StackPanel1.Controls.Add(Me.chkBlack)
        Me.StackPanel1.Controls.Add(Me.chkExcel2003)
        Me.StackPanel1.Controls.Add(Me.dayRangeCtrl)
        Me.StackPanel1.Controls.Add(Me.cmdStart1)
        Me.StackPanel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.StackPanel1.LayoutDirection = DevExpress.Utils.Layout.StackPanelLayoutDirection.RightToLeft
        Me.StackPanel1.Location = New System.Drawing.Point(116, 0)
        Me.StackPanel1.Name = "StackPanel1"
        Me.StackPanel1.Size = New System.Drawing.Size(1164, 47)
        Me.StackPanel1.TabIndex = 47
        '
        'cmdStart
        '
        Me.cmdStart.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdStart.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.cmdStart.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cmdStart.Location = New System.Drawing.Point(780, 6)
        Me.cmdStart.Margin = New System.Windows.Forms.Padding(1)
        Me.cmdStart.Name = "cmdStart"
        Me.cmdStart.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(8)
        Me.cmdStart.Size = New System.Drawing.Size(75, 35)
        Me.cmdStart.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdStart.Symbol = ChrW(&HF01D)
        Me.cmdStart.SymbolSize = 15.0!
        Me.cmdStart.TabIndex = 2
        Me.cmdStart.Text = "시작"
        '
        'dayRangeCtrl
        '
        Me.dayRangeCtrl.Appearance.BackColor = System.Drawing.SystemColors.Control
        Me.dayRangeCtrl.Appearance.Options.UseBackColor = True
        Me.dayRangeCtrl.Location = New System.Drawing.Point(530, 4)
        Me.dayRangeCtrl.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dayRangeCtrl.Name = "dayRangeCtrl"
        Me.dayRangeCtrl.Size = New System.Drawing.Size(59, 38)
        Me.dayRangeCtrl.TabIndex = 46
        Me.dayRangeCtrl.Visible = False
        '
        'cmbBohun
        '
        Me.cmbBohun.DisplayMember = "Text"
        Me.cmbBohun.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbBohun.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cmbBohun.FormattingEnabled = True
        Me.cmbBohun.ItemHeight = 16
        Me.cmbBohun.Location = New System.Drawing.Point(503, 27)
        Me.cmbBohun.Name = "cmbBohun"
        Me.cmbBohun.Size = New System.Drawing.Size(134, 22)
        Me.cmbBohun.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmbBohun.TabIndex = 67
        '
        'pnlTop2
        '
        Me.pnlTop2.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlTop2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlTop2.Controls.Add(Me.lblBohun)
        Me.pnlTop2.Controls.Add(Me.LabelX4)
        Me.pnlTop2.Controls.Add(Me.GroupPanel3)
    End Sub
End Class
