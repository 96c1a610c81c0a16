Partial Class frmCodeConv
    Inherits DevComponents.DotNetBar.OfficeForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
    Dim SuperTabColorTable1 As DevComponents.DotNetBar.Rendering.SuperTabColorTable = New DevComponents.DotNetBar.Rendering.SuperTabColorTable()
    Dim SuperTabLinearGradientColorTable1 As DevComponents.DotNetBar.Rendering.SuperTabLinearGradientColorTable = New DevComponents.DotNetBar.Rendering.SuperTabLinearGradientColorTable()
    Dim EnhancedFocusIndicatorRenderer1 As FarPoint.Win.Spread.EnhancedFocusIndicatorRenderer = New FarPoint.Win.Spread.EnhancedFocusIndicatorRenderer()
    Dim EnhancedScrollBarRenderer1 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer()
    Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
    Dim ButtonCellType1 As FarPoint.Win.Spread.CellType.ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType()
    Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
    Dim ComboBoxCellType1 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
    Dim ComplexBorder1 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None, System.Drawing.Color.Blue), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None, System.Drawing.Color.Blue), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.DoubleLine, System.Drawing.Color.Blue), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None, System.Drawing.Color.Blue), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), False, False)
    Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
    Dim ButtonCellType2 As FarPoint.Win.Spread.CellType.ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType()
    Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
    Dim ComboBoxCellType2 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
    Dim EnhancedFocusIndicatorRenderer2 As FarPoint.Win.Spread.EnhancedFocusIndicatorRenderer = New FarPoint.Win.Spread.EnhancedFocusIndicatorRenderer()
    Dim EnhancedScrollBarRenderer2 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer()
    Dim EnhancedScrollBarRenderer3 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer()
    Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
    Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
    Dim ButtonCellType3 As FarPoint.Win.Spread.CellType.ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType()
    Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
    Dim ComboBoxCellType3 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
    Dim ComboBoxCellType4 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
    Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
    Dim ComboBoxCellType5 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
    Dim TextCellType8 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
    Dim TextCellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
    Dim TextCellType10 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
    Dim ComplexBorder2 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None, System.Drawing.Color.Blue), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None, System.Drawing.Color.Blue), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.DoubleLine, System.Drawing.Color.Blue), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None, System.Drawing.Color.Blue), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), False, False)
    Dim TextCellType11 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
    Dim ComplexBorder3 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.DoubleLine, System.Drawing.Color.Blue), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None, System.Drawing.Color.Blue), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None, System.Drawing.Color.Blue), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None, System.Drawing.Color.Blue), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), False, False)
    Dim TextCellType12 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
    Dim ButtonCellType4 As FarPoint.Win.Spread.CellType.ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType()
    Dim TextCellType13 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
    Dim ComboBoxCellType6 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
    Dim ComboBoxCellType7 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
    Dim NumberCellType2 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
    Dim ComboBoxCellType8 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
    Dim TextCellType14 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
    Dim TextCellType15 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
    Dim TextCellType16 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
    Dim TextCellType17 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCodeConv))
    Me.Bar = New DevComponents.DotNetBar.Controls.ProgressBarX()
    Me.pnlTitle = New DevComponents.DotNetBar.PanelEx()
    Me.cmdExit = New DevComponents.DotNetBar.ButtonX()
    Me.cmdChange = New DevComponents.DotNetBar.ButtonX()
    Me.cmdPrint = New DevComponents.DotNetBar.ButtonX()
    Me.cmdCancel = New DevComponents.DotNetBar.ButtonX()
    Me.pnlBody = New DevComponents.DotNetBar.PanelEx()
    Me.GroupBox1 = New System.Windows.Forms.GroupBox()
    Me.lblInfo = New DevComponents.DotNetBar.LabelX()
    Me.lblInfor = New DevComponents.DotNetBar.LabelX()
    Me.chkAll = New DevComponents.DotNetBar.Controls.CheckBoxX()
    Me.pnlInjuk = New System.Windows.Forms.Panel()
    Me.LabelX20 = New DevComponents.DotNetBar.LabelX()
    Me.txtChart = New DevComponents.DotNetBar.Controls.TextBoxX()
    Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
    Me.cmdInjuk = New DevComponents.DotNetBar.ButtonX()
    Me.txtSuname = New DevComponents.DotNetBar.Controls.TextBoxX()
    Me.Panel1 = New System.Windows.Forms.Panel()
    Me.optWe = New DevComponents.DotNetBar.Controls.CheckBoxX()
    Me.optIb = New DevComponents.DotNetBar.Controls.CheckBoxX()
    Me.cmbSaup = New DevComponents.DotNetBar.Controls.ComboBoxEx()
    Me.LabelX7 = New DevComponents.DotNetBar.LabelX()
    Me.chkSutak = New DevComponents.DotNetBar.Controls.CheckBoxX()
    Me.tabCodeConv = New DevComponents.DotNetBar.SuperTabControl()
    Me.SuperTabControlPanel1 = New DevComponents.DotNetBar.SuperTabControlPanel()
    Me.sprSk = New FarPoint.Win.Spread.FpSpread()
    Me.sprSk_Sheet1 = New FarPoint.Win.Spread.SheetView()
    Me.stabiSk = New DevComponents.DotNetBar.SuperTabItem()
    Me.stcpnlMemo = New DevComponents.DotNetBar.SuperTabControlPanel()
    Me.cmbDpCode = New DevComponents.DotNetBar.Controls.ComboBoxEx()
    Me.txtIlto = New DevComponents.DotNetBar.Controls.TextBoxX()
    Me.txtYewe = New DevComponents.DotNetBar.Controls.TextBoxX()
    Me.txtGu = New DevComponents.DotNetBar.Controls.TextBoxX()
    Me.sprYs = New FarPoint.Win.Spread.FpSpread()
    Me.sprYs_Sheet1 = New FarPoint.Win.Spread.SheetView()
    Me.stabiYs = New DevComponents.DotNetBar.SuperTabItem()
    Me.Panel3 = New System.Windows.Forms.Panel()
    Me.optHanbang = New DevComponents.DotNetBar.Controls.CheckBoxX()
    Me.optYangbang = New DevComponents.DotNetBar.Controls.CheckBoxX()
    Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
    Me.LabelX14 = New DevComponents.DotNetBar.LabelX()
    Me.dtpSymd = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
    Me.dtpEymd = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
    Me.pnlGubun = New System.Windows.Forms.Panel()
    Me.optChungData = New DevComponents.DotNetBar.Controls.CheckBoxX()
    Me.optJinryoData = New DevComponents.DotNetBar.Controls.CheckBoxX()
    Me.pnlTitle.SuspendLayout()
    Me.pnlBody.SuspendLayout()
    Me.GroupBox1.SuspendLayout()
    Me.pnlInjuk.SuspendLayout()
    Me.Panel1.SuspendLayout()
    CType(Me.tabCodeConv, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.tabCodeConv.SuspendLayout()
    Me.SuperTabControlPanel1.SuspendLayout()
    CType(Me.sprSk, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.sprSk_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.stcpnlMemo.SuspendLayout()
    CType(Me.sprYs, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.sprYs_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.Panel3.SuspendLayout()
    CType(Me.dtpSymd, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.dtpEymd, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.pnlGubun.SuspendLayout()
    Me.SuspendLayout()
    '
    'Bar
    '
    Me.Bar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.Bar.Dock = System.Windows.Forms.DockStyle.Bottom
    Me.Bar.Location = New System.Drawing.Point(0, 591)
    Me.Bar.Name = "Bar"
    Me.Bar.Size = New System.Drawing.Size(1053, 22)
    Me.Bar.TabIndex = 43
    Me.Bar.Text = "ProgressBarX1"
    '
    'pnlTitle
    '
    Me.pnlTitle.CanvasColor = System.Drawing.SystemColors.Control
    Me.pnlTitle.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
    Me.pnlTitle.Controls.Add(Me.cmdExit)
    Me.pnlTitle.Controls.Add(Me.cmdChange)
    Me.pnlTitle.Controls.Add(Me.cmdPrint)
    Me.pnlTitle.Controls.Add(Me.cmdCancel)
    Me.pnlTitle.DisabledBackColor = System.Drawing.Color.Empty
    Me.pnlTitle.Dock = System.Windows.Forms.DockStyle.Top
    Me.pnlTitle.Location = New System.Drawing.Point(0, 0)
    Me.pnlTitle.Name = "pnlTitle"
    Me.pnlTitle.Size = New System.Drawing.Size(1053, 36)
    Me.pnlTitle.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
    Me.pnlTitle.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
    Me.pnlTitle.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
    Me.pnlTitle.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
    Me.pnlTitle.Style.Font = New System.Drawing.Font("돋움", 14.25!, System.Drawing.FontStyle.Bold)
    Me.pnlTitle.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
    Me.pnlTitle.Style.GradientAngle = 90
    Me.pnlTitle.Style.MarginLeft = 10
    Me.pnlTitle.TabIndex = 41
    Me.pnlTitle.Text = "처방코드 변환 ..."
    '
    'cmdExit
    '
    Me.cmdExit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
    Me.cmdExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.cmdExit.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
    Me.cmdExit.Font = New System.Drawing.Font("돋움", 9.75!)
    Me.cmdExit.Location = New System.Drawing.Point(970, 3)
    Me.cmdExit.Name = "cmdExit"
    Me.cmdExit.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
    Me.cmdExit.Size = New System.Drawing.Size(80, 29)
    Me.cmdExit.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
    Me.cmdExit.Symbol = ChrW(&HF011)
    Me.cmdExit.SymbolColor = System.Drawing.Color.Red
    Me.cmdExit.SymbolSize = 15.0!
    Me.cmdExit.TabIndex = 195
    Me.cmdExit.Text = "종료(&X)"
    '
    'cmdChange
    '
    Me.cmdChange.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
    Me.cmdChange.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.cmdChange.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
    Me.cmdChange.Font = New System.Drawing.Font("돋움", 9.75!)
    Me.cmdChange.Location = New System.Drawing.Point(734, 3)
    Me.cmdChange.Name = "cmdChange"
    Me.cmdChange.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
    Me.cmdChange.Size = New System.Drawing.Size(80, 29)
    Me.cmdChange.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
    Me.cmdChange.Symbol = ChrW(&HF061)
    Me.cmdChange.SymbolColor = System.Drawing.Color.DodgerBlue
    Me.cmdChange.SymbolSize = 15.0!
    Me.cmdChange.TabIndex = 190
    Me.cmdChange.Text = "변환(&C)"
    '
    'cmdPrint
    '
    Me.cmdPrint.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
    Me.cmdPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.cmdPrint.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
    Me.cmdPrint.Font = New System.Drawing.Font("돋움", 9.75!)
    Me.cmdPrint.Location = New System.Drawing.Point(893, 3)
    Me.cmdPrint.Name = "cmdPrint"
    Me.cmdPrint.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
    Me.cmdPrint.Size = New System.Drawing.Size(75, 29)
    Me.cmdPrint.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
    Me.cmdPrint.Symbol = ChrW(&HF02F)
    Me.cmdPrint.SymbolSize = 15.0!
    Me.cmdPrint.TabIndex = 192
    Me.cmdPrint.Text = "출력"
    '
    'cmdCancel
    '
    Me.cmdCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
    Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.cmdCancel.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
    Me.cmdCancel.Font = New System.Drawing.Font("돋움", 9.75!)
    Me.cmdCancel.Location = New System.Drawing.Point(816, 3)
    Me.cmdCancel.Name = "cmdCancel"
    Me.cmdCancel.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
    Me.cmdCancel.Size = New System.Drawing.Size(75, 29)
    Me.cmdCancel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
    Me.cmdCancel.Symbol = ChrW(&HF01E)
    Me.cmdCancel.SymbolSize = 15.0!
    Me.cmdCancel.TabIndex = 191
    Me.cmdCancel.Text = "취소"
    '
    'pnlBody
    '
    Me.pnlBody.CanvasColor = System.Drawing.SystemColors.Control
    Me.pnlBody.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
    Me.pnlBody.Controls.Add(Me.GroupBox1)
    Me.pnlBody.Controls.Add(Me.chkAll)
    Me.pnlBody.Controls.Add(Me.pnlInjuk)
    Me.pnlBody.Controls.Add(Me.Panel1)
    Me.pnlBody.Controls.Add(Me.cmbSaup)
    Me.pnlBody.Controls.Add(Me.LabelX7)
    Me.pnlBody.Controls.Add(Me.chkSutak)
    Me.pnlBody.Controls.Add(Me.tabCodeConv)
    Me.pnlBody.Controls.Add(Me.Panel3)
    Me.pnlBody.Controls.Add(Me.LabelX6)
    Me.pnlBody.Controls.Add(Me.LabelX14)
    Me.pnlBody.Controls.Add(Me.dtpSymd)
    Me.pnlBody.Controls.Add(Me.dtpEymd)
    Me.pnlBody.Controls.Add(Me.pnlGubun)
    Me.pnlBody.DisabledBackColor = System.Drawing.Color.Empty
    Me.pnlBody.Dock = System.Windows.Forms.DockStyle.Fill
    Me.pnlBody.Location = New System.Drawing.Point(0, 36)
    Me.pnlBody.Name = "pnlBody"
    Me.pnlBody.Size = New System.Drawing.Size(1053, 555)
    Me.pnlBody.Style.Alignment = System.Drawing.StringAlignment.Center
    Me.pnlBody.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(245, Byte), Integer))
    Me.pnlBody.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
    Me.pnlBody.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
    Me.pnlBody.Style.GradientAngle = 90
    Me.pnlBody.TabIndex = 48
    '
    'GroupBox1
    '
    Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.GroupBox1.Controls.Add(Me.lblInfo)
    Me.GroupBox1.Controls.Add(Me.lblInfor)
    Me.GroupBox1.Location = New System.Drawing.Point(15, 472)
    Me.GroupBox1.Name = "GroupBox1"
    Me.GroupBox1.Size = New System.Drawing.Size(1026, 76)
    Me.GroupBox1.TabIndex = 455
    Me.GroupBox1.TabStop = False
    Me.GroupBox1.Text = "안내"
    '
    'lblInfo
    '
    Me.lblInfo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.lblInfo.Dock = System.Windows.Forms.DockStyle.Fill
    Me.lblInfo.Location = New System.Drawing.Point(3, 38)
    Me.lblInfo.Name = "lblInfo"
    Me.lblInfo.Size = New System.Drawing.Size(1020, 35)
    Me.lblInfo.TabIndex = 427
    Me.lblInfo.TextLineAlignment = System.Drawing.StringAlignment.Near
    Me.lblInfo.WordWrap = True
    '
    'lblInfor
    '
    Me.lblInfor.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.lblInfor.Dock = System.Windows.Forms.DockStyle.Top
    Me.lblInfor.Location = New System.Drawing.Point(3, 17)
    Me.lblInfor.Name = "lblInfor"
    Me.lblInfor.Size = New System.Drawing.Size(1020, 21)
    Me.lblInfor.TabIndex = 425
    Me.lblInfor.TextLineAlignment = System.Drawing.StringAlignment.Near
    Me.lblInfor.WordWrap = True
    '
    'chkAll
    '
    '
    '
    '
    Me.chkAll.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.chkAll.Checked = True
    Me.chkAll.CheckState = System.Windows.Forms.CheckState.Checked
    Me.chkAll.CheckValue = "Y"
    Me.chkAll.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
    Me.chkAll.Location = New System.Drawing.Point(12, 36)
    Me.chkAll.Name = "chkAll"
    Me.chkAll.Size = New System.Drawing.Size(51, 17)
    Me.chkAll.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
    Me.chkAll.TabIndex = 446
    Me.chkAll.Text = "전체"
    Me.chkAll.TextColor = System.Drawing.Color.Brown
    '
    'pnlInjuk
    '
    Me.pnlInjuk.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.pnlInjuk.Controls.Add(Me.LabelX20)
    Me.pnlInjuk.Controls.Add(Me.txtChart)
    Me.pnlInjuk.Controls.Add(Me.LabelX3)
    Me.pnlInjuk.Controls.Add(Me.cmdInjuk)
    Me.pnlInjuk.Controls.Add(Me.txtSuname)
    Me.pnlInjuk.Enabled = False
    Me.pnlInjuk.Location = New System.Drawing.Point(12, 41)
    Me.pnlInjuk.Name = "pnlInjuk"
    Me.pnlInjuk.Size = New System.Drawing.Size(372, 36)
    Me.pnlInjuk.TabIndex = 454
    '
    'LabelX20
    '
    Me.LabelX20.BackColor = System.Drawing.Color.Transparent
    Me.LabelX20.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.LabelX20.Location = New System.Drawing.Point(9, 11)
    Me.LabelX20.Name = "LabelX20"
    Me.LabelX20.Size = New System.Drawing.Size(67, 18)
    Me.LabelX20.TabIndex = 441
    Me.LabelX20.Text = "차트번호"
    Me.LabelX20.TextAlignment = System.Drawing.StringAlignment.Far
    '
    'txtChart
    '
    '
    '
    '
    Me.txtChart.Border.Class = "TextBoxBorder"
    Me.txtChart.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.txtChart.DisabledBackColor = System.Drawing.Color.White
    Me.txtChart.Location = New System.Drawing.Point(82, 9)
    Me.txtChart.Name = "txtChart"
    Me.txtChart.PreventEnterBeep = True
    Me.txtChart.Size = New System.Drawing.Size(74, 21)
    Me.txtChart.TabIndex = 440
    Me.txtChart.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'LabelX3
    '
    Me.LabelX3.BackColor = System.Drawing.Color.Transparent
    Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.LabelX3.Location = New System.Drawing.Point(237, 11)
    Me.LabelX3.Name = "LabelX3"
    Me.LabelX3.Size = New System.Drawing.Size(57, 18)
    Me.LabelX3.TabIndex = 443
    Me.LabelX3.Text = "수진자명"
    Me.LabelX3.TextAlignment = System.Drawing.StringAlignment.Far
    '
    'cmdInjuk
    '
    Me.cmdInjuk.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
    Me.cmdInjuk.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
    Me.cmdInjuk.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
    Me.cmdInjuk.Location = New System.Drawing.Point(162, 9)
    Me.cmdInjuk.Name = "cmdInjuk"
    Me.cmdInjuk.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
    Me.cmdInjuk.Size = New System.Drawing.Size(69, 21)
    Me.cmdInjuk.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
    Me.cmdInjuk.Symbol = ChrW(&HF007)
    Me.cmdInjuk.SymbolSize = 12.0!
    Me.cmdInjuk.TabIndex = 444
    Me.cmdInjuk.Text = "조회(&S)"
    '
    'txtSuname
    '
    '
    '
    '
    Me.txtSuname.Border.Class = "TextBoxBorder"
    Me.txtSuname.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.txtSuname.DisabledBackColor = System.Drawing.Color.White
    Me.txtSuname.Enabled = False
    Me.txtSuname.Location = New System.Drawing.Point(296, 9)
    Me.txtSuname.Name = "txtSuname"
    Me.txtSuname.PreventEnterBeep = True
    Me.txtSuname.ReadOnly = True
    Me.txtSuname.Size = New System.Drawing.Size(71, 21)
    Me.txtSuname.TabIndex = 442
    Me.txtSuname.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'Panel1
    '
    Me.Panel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.Panel1.Controls.Add(Me.optWe)
    Me.Panel1.Controls.Add(Me.optIb)
    Me.Panel1.Location = New System.Drawing.Point(929, 9)
    Me.Panel1.Name = "Panel1"
    Me.Panel1.Size = New System.Drawing.Size(112, 26)
    Me.Panel1.TabIndex = 453
    '
    'optWe
    '
    Me.optWe.BackColor = System.Drawing.Color.Transparent
    Me.optWe.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.optWe.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
    Me.optWe.Checked = True
    Me.optWe.CheckState = System.Windows.Forms.CheckState.Checked
    Me.optWe.CheckValue = "Y"
    Me.optWe.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
    Me.optWe.Location = New System.Drawing.Point(60, 3)
    Me.optWe.Name = "optWe"
    Me.optWe.Size = New System.Drawing.Size(50, 18)
    Me.optWe.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
    Me.optWe.TabIndex = 11
    Me.optWe.Text = "외래"
    Me.optWe.TextColor = System.Drawing.Color.Black
    '
    'optIb
    '
    Me.optIb.BackColor = System.Drawing.Color.Transparent
    Me.optIb.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.optIb.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
    Me.optIb.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
    Me.optIb.Location = New System.Drawing.Point(7, 3)
    Me.optIb.Name = "optIb"
    Me.optIb.Size = New System.Drawing.Size(51, 18)
    Me.optIb.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
    Me.optIb.TabIndex = 10
    Me.optIb.Text = "입원"
    Me.optIb.TextColor = System.Drawing.Color.Black
    '
    'cmbSaup
    '
    Me.cmbSaup.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.cmbSaup.DisplayMember = "Text"
    Me.cmbSaup.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
    Me.cmbSaup.FormattingEnabled = True
    Me.cmbSaup.ItemHeight = 16
    Me.cmbSaup.Location = New System.Drawing.Point(803, 11)
    Me.cmbSaup.Name = "cmbSaup"
    Me.cmbSaup.Size = New System.Drawing.Size(120, 22)
    Me.cmbSaup.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
    Me.cmbSaup.TabIndex = 452
    '
    'LabelX7
    '
    Me.LabelX7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.LabelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.LabelX7.Location = New System.Drawing.Point(735, 13)
    Me.LabelX7.Name = "LabelX7"
    Me.LabelX7.Size = New System.Drawing.Size(67, 18)
    Me.LabelX7.TabIndex = 451
    Me.LabelX7.Text = "사업자"
    Me.LabelX7.TextAlignment = System.Drawing.StringAlignment.Far
    '
    'chkSutak
    '
    Me.chkSutak.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.chkSutak.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
    Me.chkSutak.Location = New System.Drawing.Point(390, 53)
    Me.chkSutak.Name = "chkSutak"
    Me.chkSutak.Size = New System.Drawing.Size(134, 18)
    Me.chkSutak.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
    Me.chkSutak.TabIndex = 450
    Me.chkSutak.Text = "위탁검사코드 로딩.."
    Me.chkSutak.TextColor = System.Drawing.Color.Brown
    '
    'tabCodeConv
    '
    Me.tabCodeConv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    '
    '
    '
    Me.tabCodeConv.ControlBox.CloseBox.Name = ""
    '
    '
    '
    Me.tabCodeConv.ControlBox.MenuBox.Name = ""
    Me.tabCodeConv.ControlBox.MenuBox.Visible = False
    Me.tabCodeConv.ControlBox.Name = ""
    Me.tabCodeConv.ControlBox.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.tabCodeConv.ControlBox.MenuBox, Me.tabCodeConv.ControlBox.CloseBox})
    Me.tabCodeConv.Controls.Add(Me.stcpnlMemo)
    Me.tabCodeConv.Controls.Add(Me.SuperTabControlPanel1)
    Me.tabCodeConv.FixedTabSize = New System.Drawing.Size(0, 26)
    Me.tabCodeConv.Location = New System.Drawing.Point(15, 80)
    Me.tabCodeConv.Name = "tabCodeConv"
    Me.tabCodeConv.ReorderTabsEnabled = True
    Me.tabCodeConv.SelectedTabFont = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
    Me.tabCodeConv.SelectedTabIndex = 0
    Me.tabCodeConv.Size = New System.Drawing.Size(1026, 388)
    Me.tabCodeConv.TabFont = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
    Me.tabCodeConv.TabIndex = 448
    Me.tabCodeConv.Tabs.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.stabiYs, Me.stabiSk})
    SuperTabLinearGradientColorTable1.Colors = New System.Drawing.Color() {System.Drawing.Color.Transparent}
    SuperTabColorTable1.Background = SuperTabLinearGradientColorTable1
    Me.tabCodeConv.TabStripColor = SuperTabColorTable1
    Me.tabCodeConv.TabStyle = DevComponents.DotNetBar.eSuperTabStyle.Office2010Mail
    Me.tabCodeConv.Text = "SuperTabControl3"
    '
    'SuperTabControlPanel1
    '
    Me.SuperTabControlPanel1.Controls.Add(Me.sprSk)
    Me.SuperTabControlPanel1.Dock = System.Windows.Forms.DockStyle.Fill
    Me.SuperTabControlPanel1.Location = New System.Drawing.Point(0, 28)
    Me.SuperTabControlPanel1.Name = "SuperTabControlPanel1"
    Me.SuperTabControlPanel1.Size = New System.Drawing.Size(1026, 360)
    Me.SuperTabControlPanel1.TabIndex = 0
    Me.SuperTabControlPanel1.TabItem = Me.stabiSk
    '
    'sprSk
    '
    Me.sprSk.AccessibleDescription = "sprSk, Sheet1, Row 0, Column 0"
    Me.sprSk.BackColor = System.Drawing.Color.Transparent
    Me.sprSk.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.sprSk.ButtonDrawMode = FarPoint.Win.Spread.ButtonDrawModes.CurrentCell
    Me.sprSk.Dock = System.Windows.Forms.DockStyle.Fill
    Me.sprSk.EditModeReplace = True
    Me.sprSk.FocusRenderer = EnhancedFocusIndicatorRenderer1
    Me.sprSk.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
    Me.sprSk.HorizontalScrollBar.Name = ""
    Me.sprSk.HorizontalScrollBar.Renderer = EnhancedScrollBarRenderer1
    Me.sprSk.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
    Me.sprSk.ImeMode = System.Windows.Forms.ImeMode.Alpha
    Me.sprSk.Location = New System.Drawing.Point(0, 0)
    Me.sprSk.Name = "sprSk"
    Me.sprSk.PaintSelectionBorder = False
    Me.sprSk.PaintSelectionHeader = False
    Me.sprSk.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprSk_Sheet1})
    Me.sprSk.Size = New System.Drawing.Size(1026, 360)
    Me.sprSk.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2007
    Me.sprSk.TabIndex = 22
    '
    'sprSk_Sheet1
    '
    Me.sprSk_Sheet1.Reset()
    Me.sprSk_Sheet1.SheetName = "Sheet1"
    Me.sprSk_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
    Me.sprSk_Sheet1.ColumnCount = 10
    Me.sprSk_Sheet1.ColumnHeader.RowCount = 2
    Me.sprSk_Sheet1.RowCount = 1000
    Me.sprSk_Sheet1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
    Me.sprSk_Sheet1.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.[Auto]
    Me.sprSk_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
    Me.sprSk_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
    Me.sprSk_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
    Me.sprSk_Sheet1.ColumnFooter.DefaultStyle.Locked = False
    Me.sprSk_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
    Me.sprSk_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
    Me.sprSk_Sheet1.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.[Auto]
    Me.sprSk_Sheet1.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.[Auto]
    Me.sprSk_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
    Me.sprSk_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
    Me.sprSk_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
    Me.sprSk_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
    Me.sprSk_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
    Me.sprSk_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
    Me.sprSk_Sheet1.ColumnFooterSheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.[Auto]
    Me.sprSk_Sheet1.ColumnHeader.Cells.Get(0, 0).ColumnSpan = 5
    Me.sprSk_Sheet1.ColumnHeader.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
    Me.sprSk_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "변환전"
    Me.sprSk_Sheet1.ColumnHeader.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
    Me.sprSk_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = " "
    Me.sprSk_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = " "
    Me.sprSk_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = " "
    Me.sprSk_Sheet1.ColumnHeader.Cells.Get(0, 5).ColumnSpan = 5
    Me.sprSk_Sheet1.ColumnHeader.Cells.Get(0, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
    Me.sprSk_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "변환후"
    Me.sprSk_Sheet1.ColumnHeader.Cells.Get(0, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
    Me.sprSk_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = " "
    Me.sprSk_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = " "
    Me.sprSk_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = " "
    Me.sprSk_Sheet1.ColumnHeader.Cells.Get(1, 0).Value = "구코드"
    Me.sprSk_Sheet1.ColumnHeader.Cells.Get(1, 1).Value = " "
    Me.sprSk_Sheet1.ColumnHeader.Cells.Get(1, 2).Value = "상병명칭"
    Me.sprSk_Sheet1.ColumnHeader.Cells.Get(1, 3).Value = "과목"
    Me.sprSk_Sheet1.ColumnHeader.Cells.Get(1, 4).Value = "상"
    Me.sprSk_Sheet1.ColumnHeader.Cells.Get(1, 5).Value = "신코드"
    Me.sprSk_Sheet1.ColumnHeader.Cells.Get(1, 6).Value = " "
    Me.sprSk_Sheet1.ColumnHeader.Cells.Get(1, 7).Value = "상병명칭"
    Me.sprSk_Sheet1.ColumnHeader.Cells.Get(1, 8).Value = "과목"
    Me.sprSk_Sheet1.ColumnHeader.Cells.Get(1, 9).Value = "상"
    Me.sprSk_Sheet1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.[Auto]
    Me.sprSk_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
    Me.sprSk_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
    Me.sprSk_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
    Me.sprSk_Sheet1.ColumnHeader.DefaultStyle.Locked = False
    Me.sprSk_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderEnhanced"
    Me.sprSk_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
    Me.sprSk_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.[Auto]
    Me.sprSk_Sheet1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.[Auto]
    Me.sprSk_Sheet1.ColumnHeader.Rows.Get(0).Height = 21.0!
    Me.sprSk_Sheet1.Columns.Get(0).CellType = TextCellType1
    Me.sprSk_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
    Me.sprSk_Sheet1.Columns.Get(0).Label = "구코드"
    Me.sprSk_Sheet1.Columns.Get(0).Tag = "구코드"
    Me.sprSk_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
    Me.sprSk_Sheet1.Columns.Get(0).Width = 70.0!
    ButtonCellType1.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
    ButtonCellType1.Text = "..."
    Me.sprSk_Sheet1.Columns.Get(1).CellType = ButtonCellType1
    Me.sprSk_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
    Me.sprSk_Sheet1.Columns.Get(1).Label = " "
    Me.sprSk_Sheet1.Columns.Get(1).Tag = "버튼_전"
    Me.sprSk_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
    Me.sprSk_Sheet1.Columns.Get(1).Width = 15.0!
    Me.sprSk_Sheet1.Columns.Get(2).CellType = TextCellType2
    Me.sprSk_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
    Me.sprSk_Sheet1.Columns.Get(2).Label = "상병명칭"
    Me.sprSk_Sheet1.Columns.Get(2).Tag = "상병명칭_전"
    Me.sprSk_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
    Me.sprSk_Sheet1.Columns.Get(2).Width = 231.0!
    ComboBoxCellType1.AllowEditorVerticalAlign = True
    ComboBoxCellType1.ButtonAlign = FarPoint.Win.ButtonAlign.Right
    ComboBoxCellType1.Editable = True
    Me.sprSk_Sheet1.Columns.Get(3).CellType = ComboBoxCellType1
    Me.sprSk_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
    Me.sprSk_Sheet1.Columns.Get(3).Label = "과목"
    Me.sprSk_Sheet1.Columns.Get(3).Tag = "과목_전"
    Me.sprSk_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
    Me.sprSk_Sheet1.Columns.Get(3).Width = 137.0!
    Me.sprSk_Sheet1.Columns.Get(4).Border = ComplexBorder1
    Me.sprSk_Sheet1.Columns.Get(4).Label = "상"
    Me.sprSk_Sheet1.Columns.Get(4).Tag = "상_전"
    Me.sprSk_Sheet1.Columns.Get(4).Width = 20.0!
    Me.sprSk_Sheet1.Columns.Get(5).CellType = TextCellType3
    Me.sprSk_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
    Me.sprSk_Sheet1.Columns.Get(5).Label = "신코드"
    Me.sprSk_Sheet1.Columns.Get(5).Tag = "신코드"
    Me.sprSk_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
    Me.sprSk_Sheet1.Columns.Get(5).Width = 70.0!
    ButtonCellType2.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
    ButtonCellType2.Text = "..."
    Me.sprSk_Sheet1.Columns.Get(6).CellType = ButtonCellType2
    Me.sprSk_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
    Me.sprSk_Sheet1.Columns.Get(6).Label = " "
    Me.sprSk_Sheet1.Columns.Get(6).Tag = "버튼_후"
    Me.sprSk_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
    Me.sprSk_Sheet1.Columns.Get(6).Width = 15.0!
    Me.sprSk_Sheet1.Columns.Get(7).CellType = TextCellType4
    Me.sprSk_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
    Me.sprSk_Sheet1.Columns.Get(7).Label = "상병명칭"
    Me.sprSk_Sheet1.Columns.Get(7).Tag = "상병명칭_후"
    Me.sprSk_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
    Me.sprSk_Sheet1.Columns.Get(7).Width = 231.0!
    ComboBoxCellType2.AllowEditorVerticalAlign = True
    ComboBoxCellType2.ButtonAlign = FarPoint.Win.ButtonAlign.Right
    ComboBoxCellType2.Editable = True
    Me.sprSk_Sheet1.Columns.Get(8).CellType = ComboBoxCellType2
    Me.sprSk_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
    Me.sprSk_Sheet1.Columns.Get(8).Label = "과목"
    Me.sprSk_Sheet1.Columns.Get(8).Tag = "과목_후"
    Me.sprSk_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
    Me.sprSk_Sheet1.Columns.Get(8).Width = 137.0!
    Me.sprSk_Sheet1.Columns.Get(9).Label = "상"
    Me.sprSk_Sheet1.Columns.Get(9).Tag = "상_후"
    Me.sprSk_Sheet1.Columns.Get(9).Width = 20.0!
    Me.sprSk_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
    Me.sprSk_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
    Me.sprSk_Sheet1.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
    Me.sprSk_Sheet1.DefaultStyle.Locked = True
    Me.sprSk_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
    Me.sprSk_Sheet1.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
    Me.sprSk_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
    Me.sprSk_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
    Me.sprSk_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
    Me.sprSk_Sheet1.FilterBar.DefaultStyle.Locked = False
    Me.sprSk_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarEnhanced"
    Me.sprSk_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
    Me.sprSk_Sheet1.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.[Auto]
    Me.sprSk_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
    Me.sprSk_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
    Me.sprSk_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
    Me.sprSk_Sheet1.FilterBarHeaderStyle.Locked = False
    Me.sprSk_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
    Me.sprSk_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
    Me.sprSk_Sheet1.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.[Auto]
    Me.sprSk_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
    Me.sprSk_Sheet1.Protect = False
    Me.sprSk_Sheet1.RowHeader.Columns.Default.Resizable = False
    Me.sprSk_Sheet1.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.[Auto]
    Me.sprSk_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
    Me.sprSk_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
    Me.sprSk_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
    Me.sprSk_Sheet1.RowHeader.DefaultStyle.Locked = False
    Me.sprSk_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
    Me.sprSk_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
    Me.sprSk_Sheet1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.[Auto]
    Me.sprSk_Sheet1.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.[Auto]
    Me.sprSk_Sheet1.RowHeader.Visible = False
    Me.sprSk_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
    Me.sprSk_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
    Me.sprSk_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
    Me.sprSk_Sheet1.SheetCornerStyle.Locked = False
    Me.sprSk_Sheet1.SheetCornerStyle.Parent = "CornerEnhanced"
    Me.sprSk_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
    Me.sprSk_Sheet1.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.[Auto]
    Me.sprSk_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
    Me.stabiSk.AttachedControl = Me.SuperTabControlPanel1
    Me.stabiSk.GlobalItem = False
    Me.stabiSk.Name = "stabiSk"
    Me.stabiSk.Text = "상병"
    '
    'stcpnlMemo
    '
    Me.stcpnlMemo.Controls.Add(Me.cmbDpCode)
    Me.stcpnlMemo.Controls.Add(Me.txtIlto)
    Me.stcpnlMemo.Controls.Add(Me.txtYewe)
    Me.stcpnlMemo.Controls.Add(Me.txtGu)
    Me.stcpnlMemo.Controls.Add(Me.sprYs)
    Me.stcpnlMemo.Dock = System.Windows.Forms.DockStyle.Fill
    Me.stcpnlMemo.Location = New System.Drawing.Point(0, 28)
    Me.stcpnlMemo.Name = "stcpnlMemo"
    Me.stcpnlMemo.Size = New System.Drawing.Size(1026, 360)
    Me.stcpnlMemo.TabIndex = 1
    Me.stcpnlMemo.TabItem = Me.stabiYs
    '
    'cmbDpCode
    '
    Me.cmbDpCode.DisplayMember = "Text"
    Me.cmbDpCode.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
    Me.cmbDpCode.FormattingEnabled = True
    Me.cmbDpCode.ItemHeight = 16
    Me.cmbDpCode.Location = New System.Drawing.Point(352, 21)
    Me.cmbDpCode.Name = "cmbDpCode"
    Me.cmbDpCode.Size = New System.Drawing.Size(101, 22)
    Me.cmbDpCode.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
    Me.cmbDpCode.TabIndex = 453
    Me.cmbDpCode.Visible = False
    Me.cmbDpCode.WatermarkText = "위탁검사업체"
    '
    'txtIlto
    '
    Me.txtIlto.Border.BackColor = System.Drawing.Color.SteelBlue
    '
    '
    '
    Me.txtIlto.Border.Class = "TextBoxBorder"
    Me.txtIlto.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.txtIlto.DisabledBackColor = System.Drawing.Color.White
    Me.txtIlto.Location = New System.Drawing.Point(283, 21)
    Me.txtIlto.Name = "txtIlto"
    Me.txtIlto.PreventEnterBeep = True
    Me.txtIlto.Size = New System.Drawing.Size(69, 21)
    Me.txtIlto.TabIndex = 443
    Me.txtIlto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    Me.txtIlto.Visible = False
    Me.txtIlto.WatermarkText = "일투"
    '
    'txtYewe
    '
    Me.txtYewe.Border.BackColor = System.Drawing.Color.SteelBlue
    '
    '
    '
    Me.txtYewe.Border.Class = "TextBoxBorder"
    Me.txtYewe.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.txtYewe.DisabledBackColor = System.Drawing.Color.White
    Me.txtYewe.Location = New System.Drawing.Point(246, 21)
    Me.txtYewe.Name = "txtYewe"
    Me.txtYewe.PreventEnterBeep = True
    Me.txtYewe.Size = New System.Drawing.Size(40, 21)
    Me.txtYewe.TabIndex = 442
    Me.txtYewe.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    Me.txtYewe.Visible = False
    '
    'txtGu
    '
    Me.txtGu.Border.BackColor = System.Drawing.Color.SteelBlue
    '
    '
    '
    Me.txtGu.Border.Class = "TextBoxBorder"
    Me.txtGu.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.txtGu.DisabledBackColor = System.Drawing.Color.White
    Me.txtGu.Location = New System.Drawing.Point(217, 21)
    Me.txtGu.Name = "txtGu"
    Me.txtGu.PreventEnterBeep = True
    Me.txtGu.Size = New System.Drawing.Size(32, 21)
    Me.txtGu.TabIndex = 441
    Me.txtGu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    Me.txtGu.Visible = False
    '
    'sprYs
    '
    Me.sprYs.AccessibleDescription = "sprYs, Sheet1, Row 0, Column 0"
    Me.sprYs.BackColor = System.Drawing.Color.Transparent
    Me.sprYs.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.sprYs.ButtonDrawMode = FarPoint.Win.Spread.ButtonDrawModes.CurrentCell
    Me.sprYs.Dock = System.Windows.Forms.DockStyle.Fill
    Me.sprYs.EditModeReplace = True
    Me.sprYs.FocusRenderer = EnhancedFocusIndicatorRenderer2
    Me.sprYs.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
    Me.sprYs.HorizontalScrollBar.Name = ""
    Me.sprYs.HorizontalScrollBar.Renderer = EnhancedScrollBarRenderer2
    Me.sprYs.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
    Me.sprYs.ImeMode = System.Windows.Forms.ImeMode.Alpha
    Me.sprYs.Location = New System.Drawing.Point(0, 0)
    Me.sprYs.Name = "sprYs"
    Me.sprYs.PaintSelectionBorder = False
    Me.sprYs.PaintSelectionHeader = False
    Me.sprYs.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprYs_Sheet1})
    Me.sprYs.Size = New System.Drawing.Size(1026, 360)
    Me.sprYs.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2007
    Me.sprYs.TabIndex = 21
    Me.sprYs.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
    Me.sprYs.VerticalScrollBar.Name = ""
    Me.sprYs.VerticalScrollBar.Renderer = EnhancedScrollBarRenderer3
    '
    'sprYs_Sheet1
    '
    Me.sprYs_Sheet1.Reset()
    Me.sprYs_Sheet1.SheetName = "Sheet1"
    Me.sprYs_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
    Me.sprYs_Sheet1.ColumnCount = 24
    Me.sprYs_Sheet1.ColumnHeader.RowCount = 2
    Me.sprYs_Sheet1.RowCount = 1000
    Me.sprYs_Sheet1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
    Me.sprYs_Sheet1.Cells.Get(0, 0).CellType = TextCellType5
    Me.sprYs_Sheet1.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.[Auto]
    Me.sprYs_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
    Me.sprYs_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
    Me.sprYs_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
    Me.sprYs_Sheet1.ColumnFooter.DefaultStyle.Locked = False
    Me.sprYs_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
    Me.sprYs_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
    Me.sprYs_Sheet1.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.[Auto]
    Me.sprYs_Sheet1.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.[Auto]
    Me.sprYs_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
    Me.sprYs_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
    Me.sprYs_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
    Me.sprYs_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
    Me.sprYs_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
    Me.sprYs_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
    Me.sprYs_Sheet1.ColumnFooterSheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.[Auto]
    Me.sprYs_Sheet1.ColumnHeader.Cells.Get(0, 0).ColumnSpan = 8
    Me.sprYs_Sheet1.ColumnHeader.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
    Me.sprYs_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "변환전"
    Me.sprYs_Sheet1.ColumnHeader.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
    Me.sprYs_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = " "
    Me.sprYs_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = " "
    Me.sprYs_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = " "
    Me.sprYs_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = " "
    Me.sprYs_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = " "
    Me.sprYs_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = " "
    Me.sprYs_Sheet1.ColumnHeader.Cells.Get(0, 8).RowSpan = 2
    Me.sprYs_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "항"
    Me.sprYs_Sheet1.ColumnHeader.Cells.Get(0, 9).RowSpan = 2
    Me.sprYs_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "목"
    Me.sprYs_Sheet1.ColumnHeader.Cells.Get(0, 10).RowSpan = 2
    Me.sprYs_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "약구"
    Me.sprYs_Sheet1.ColumnHeader.Cells.Get(0, 11).RowSpan = 2
    Me.sprYs_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "가산"
    Me.sprYs_Sheet1.ColumnHeader.Cells.Get(0, 12).ColumnSpan = 8
    Me.sprYs_Sheet1.ColumnHeader.Cells.Get(0, 12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
    Me.sprYs_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "변환후"
    Me.sprYs_Sheet1.ColumnHeader.Cells.Get(0, 12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
    Me.sprYs_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = " "
    Me.sprYs_Sheet1.ColumnHeader.Cells.Get(0, 14).Value = " "
    Me.sprYs_Sheet1.ColumnHeader.Cells.Get(0, 15).Value = " "
    Me.sprYs_Sheet1.ColumnHeader.Cells.Get(0, 16).Value = " "
    Me.sprYs_Sheet1.ColumnHeader.Cells.Get(0, 17).Value = " "
    Me.sprYs_Sheet1.ColumnHeader.Cells.Get(0, 18).Value = " "
    Me.sprYs_Sheet1.ColumnHeader.Cells.Get(0, 20).RowSpan = 2
    Me.sprYs_Sheet1.ColumnHeader.Cells.Get(0, 20).Value = "항"
    Me.sprYs_Sheet1.ColumnHeader.Cells.Get(0, 21).RowSpan = 2
    Me.sprYs_Sheet1.ColumnHeader.Cells.Get(0, 21).Value = "목"
    Me.sprYs_Sheet1.ColumnHeader.Cells.Get(0, 22).RowSpan = 2
    Me.sprYs_Sheet1.ColumnHeader.Cells.Get(0, 22).Value = "약구"
    Me.sprYs_Sheet1.ColumnHeader.Cells.Get(0, 23).RowSpan = 2
    Me.sprYs_Sheet1.ColumnHeader.Cells.Get(0, 23).Value = "가산"
    Me.sprYs_Sheet1.ColumnHeader.Cells.Get(1, 0).Value = "구코드"
    Me.sprYs_Sheet1.ColumnHeader.Cells.Get(1, 1).Value = " "
    Me.sprYs_Sheet1.ColumnHeader.Cells.Get(1, 2).Value = "약수가명칭"
    Me.sprYs_Sheet1.ColumnHeader.Cells.Get(1, 3).Value = "G"
    Me.sprYs_Sheet1.ColumnHeader.Cells.Get(1, 4).Value = "예"
    Me.sprYs_Sheet1.ColumnHeader.Cells.Get(1, 5).Value = "일투"
    Me.sprYs_Sheet1.ColumnHeader.Cells.Get(1, 6).Value = "위탁기관"
    Me.sprYs_Sheet1.ColumnHeader.Cells.Get(1, 7).Value = "타상병"
    Me.sprYs_Sheet1.ColumnHeader.Cells.Get(1, 12).Value = "신코드"
    Me.sprYs_Sheet1.ColumnHeader.Cells.Get(1, 13).Value = " "
    Me.sprYs_Sheet1.ColumnHeader.Cells.Get(1, 14).Value = "약수가명칭"
    Me.sprYs_Sheet1.ColumnHeader.Cells.Get(1, 15).Value = "G"
    Me.sprYs_Sheet1.ColumnHeader.Cells.Get(1, 16).Value = "예"
    Me.sprYs_Sheet1.ColumnHeader.Cells.Get(1, 17).Value = "일투"
    Me.sprYs_Sheet1.ColumnHeader.Cells.Get(1, 18).Value = "위탁기관"
    Me.sprYs_Sheet1.ColumnHeader.Cells.Get(1, 19).Value = "타상병"
    Me.sprYs_Sheet1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.[Auto]
    Me.sprYs_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
    Me.sprYs_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
    Me.sprYs_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
    Me.sprYs_Sheet1.ColumnHeader.DefaultStyle.Locked = False
    Me.sprYs_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderEnhanced"
    Me.sprYs_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
    Me.sprYs_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.[Auto]
    Me.sprYs_Sheet1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.[Auto]
    Me.sprYs_Sheet1.ColumnHeader.Rows.Get(0).Height = 21.0!
    Me.sprYs_Sheet1.Columns.Get(0).CellType = TextCellType6
    Me.sprYs_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
    Me.sprYs_Sheet1.Columns.Get(0).Label = "구코드"
    Me.sprYs_Sheet1.Columns.Get(0).Tag = "구코드"
    Me.sprYs_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
    Me.sprYs_Sheet1.Columns.Get(0).Width = 70.0!
    ButtonCellType3.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
    ButtonCellType3.Text = "..."
    Me.sprYs_Sheet1.Columns.Get(1).CellType = ButtonCellType3
    Me.sprYs_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
    Me.sprYs_Sheet1.Columns.Get(1).Label = " "
    Me.sprYs_Sheet1.Columns.Get(1).Tag = "버튼_전"
    Me.sprYs_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
    Me.sprYs_Sheet1.Columns.Get(1).Width = 15.0!
    Me.sprYs_Sheet1.Columns.Get(2).CellType = TextCellType7
    Me.sprYs_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
    Me.sprYs_Sheet1.Columns.Get(2).Label = "약수가명칭"
    Me.sprYs_Sheet1.Columns.Get(2).Tag = "약수가명칭_전"
    Me.sprYs_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
    Me.sprYs_Sheet1.Columns.Get(2).Width = 132.0!
    ComboBoxCellType3.AllowEditorVerticalAlign = True
    ComboBoxCellType3.ButtonAlign = FarPoint.Win.ButtonAlign.Right
    ComboBoxCellType3.Editable = True
    Me.sprYs_Sheet1.Columns.Get(3).CellType = ComboBoxCellType3
    Me.sprYs_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
    Me.sprYs_Sheet1.Columns.Get(3).Label = "G"
    Me.sprYs_Sheet1.Columns.Get(3).Tag = "G_전"
    Me.sprYs_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
    Me.sprYs_Sheet1.Columns.Get(3).Width = 31.0!
    ComboBoxCellType4.AllowEditorVerticalAlign = True
    ComboBoxCellType4.ButtonAlign = FarPoint.Win.ButtonAlign.Right
    ComboBoxCellType4.Editable = True
    Me.sprYs_Sheet1.Columns.Get(4).CellType = ComboBoxCellType4
    Me.sprYs_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
    Me.sprYs_Sheet1.Columns.Get(4).Label = "예"
    Me.sprYs_Sheet1.Columns.Get(4).Tag = "예_전"
    Me.sprYs_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
    Me.sprYs_Sheet1.Columns.Get(4).Width = 35.0!
    NumberCellType1.DecimalPlaces = 4
    NumberCellType1.MaximumValue = 9999999.9999R
    NumberCellType1.MinimumValue = -9999999.9999R
    NumberCellType1.Separator = ","
    NumberCellType1.ShowSeparator = True
    Me.sprYs_Sheet1.Columns.Get(5).CellType = NumberCellType1
    Me.sprYs_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
    Me.sprYs_Sheet1.Columns.Get(5).Label = "일투"
    Me.sprYs_Sheet1.Columns.Get(5).Tag = "일투_전"
    Me.sprYs_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
    Me.sprYs_Sheet1.Columns.Get(5).Width = 67.0!
    ComboBoxCellType5.AllowEditorVerticalAlign = True
    ComboBoxCellType5.ButtonAlign = FarPoint.Win.ButtonAlign.Right
    ComboBoxCellType5.Editable = True
    Me.sprYs_Sheet1.Columns.Get(6).CellType = ComboBoxCellType5
    Me.sprYs_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
    Me.sprYs_Sheet1.Columns.Get(6).Label = "위탁기관"
    Me.sprYs_Sheet1.Columns.Get(6).Tag = "위탁기관_전"
    Me.sprYs_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
    Me.sprYs_Sheet1.Columns.Get(6).Width = 103.0!
    Me.sprYs_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
    Me.sprYs_Sheet1.Columns.Get(7).Label = "타상병"
    Me.sprYs_Sheet1.Columns.Get(7).Tag = "타상병_전"
    Me.sprYs_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
    Me.sprYs_Sheet1.Columns.Get(7).Width = 50.0!
    Me.sprYs_Sheet1.Columns.Get(8).CellType = TextCellType8
    Me.sprYs_Sheet1.Columns.Get(8).Locked = True
    Me.sprYs_Sheet1.Columns.Get(8).Tag = "항_전"
    Me.sprYs_Sheet1.Columns.Get(8).Visible = False
    Me.sprYs_Sheet1.Columns.Get(8).Width = 27.0!
    Me.sprYs_Sheet1.Columns.Get(9).CellType = TextCellType9
    Me.sprYs_Sheet1.Columns.Get(9).Locked = True
    Me.sprYs_Sheet1.Columns.Get(9).Tag = "목_전"
    Me.sprYs_Sheet1.Columns.Get(9).Visible = False
    Me.sprYs_Sheet1.Columns.Get(9).Width = 27.0!
    Me.sprYs_Sheet1.Columns.Get(10).CellType = TextCellType10
    Me.sprYs_Sheet1.Columns.Get(10).Locked = True
    Me.sprYs_Sheet1.Columns.Get(10).Tag = "약구_전"
    Me.sprYs_Sheet1.Columns.Get(10).Visible = False
    Me.sprYs_Sheet1.Columns.Get(10).Width = 27.0!
    Me.sprYs_Sheet1.Columns.Get(11).Border = ComplexBorder2
    Me.sprYs_Sheet1.Columns.Get(11).CellType = TextCellType11
    Me.sprYs_Sheet1.Columns.Get(11).Locked = True
    Me.sprYs_Sheet1.Columns.Get(11).Tag = "가산_전"
    Me.sprYs_Sheet1.Columns.Get(11).Visible = False
    Me.sprYs_Sheet1.Columns.Get(11).Width = 27.0!
    Me.sprYs_Sheet1.Columns.Get(12).Border = ComplexBorder3
    Me.sprYs_Sheet1.Columns.Get(12).CellType = TextCellType12
    Me.sprYs_Sheet1.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
    Me.sprYs_Sheet1.Columns.Get(12).Label = "신코드"
    Me.sprYs_Sheet1.Columns.Get(12).Tag = "신코드"
    Me.sprYs_Sheet1.Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
    Me.sprYs_Sheet1.Columns.Get(12).Width = 70.0!
    ButtonCellType4.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
    ButtonCellType4.Text = "..."
    Me.sprYs_Sheet1.Columns.Get(13).CellType = ButtonCellType4
    Me.sprYs_Sheet1.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
    Me.sprYs_Sheet1.Columns.Get(13).Label = " "
    Me.sprYs_Sheet1.Columns.Get(13).Tag = "버튼_후"
    Me.sprYs_Sheet1.Columns.Get(13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
    Me.sprYs_Sheet1.Columns.Get(13).Width = 15.0!
    Me.sprYs_Sheet1.Columns.Get(14).CellType = TextCellType13
    Me.sprYs_Sheet1.Columns.Get(14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
    Me.sprYs_Sheet1.Columns.Get(14).Label = "약수가명칭"
    Me.sprYs_Sheet1.Columns.Get(14).Tag = "약수가명칭_후"
    Me.sprYs_Sheet1.Columns.Get(14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
    Me.sprYs_Sheet1.Columns.Get(14).Width = 132.0!
    ComboBoxCellType6.AllowEditorVerticalAlign = True
    ComboBoxCellType6.ButtonAlign = FarPoint.Win.ButtonAlign.Right
    ComboBoxCellType6.Editable = True
    Me.sprYs_Sheet1.Columns.Get(15).CellType = ComboBoxCellType6
    Me.sprYs_Sheet1.Columns.Get(15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
    Me.sprYs_Sheet1.Columns.Get(15).Label = "G"
    Me.sprYs_Sheet1.Columns.Get(15).Tag = "G_후"
    Me.sprYs_Sheet1.Columns.Get(15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
    Me.sprYs_Sheet1.Columns.Get(15).Width = 31.0!
    ComboBoxCellType7.AllowEditorVerticalAlign = True
    ComboBoxCellType7.ButtonAlign = FarPoint.Win.ButtonAlign.Right
    ComboBoxCellType7.Editable = True
    Me.sprYs_Sheet1.Columns.Get(16).CellType = ComboBoxCellType7
    Me.sprYs_Sheet1.Columns.Get(16).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
    Me.sprYs_Sheet1.Columns.Get(16).Label = "예"
    Me.sprYs_Sheet1.Columns.Get(16).Tag = "예_후"
    Me.sprYs_Sheet1.Columns.Get(16).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
    Me.sprYs_Sheet1.Columns.Get(16).Width = 35.0!
    NumberCellType2.DecimalPlaces = 4
    NumberCellType2.MaximumValue = 9999999.9999R
    NumberCellType2.MinimumValue = -9999999.9999R
    NumberCellType2.Separator = ","
    NumberCellType2.ShowSeparator = True
    Me.sprYs_Sheet1.Columns.Get(17).CellType = NumberCellType2
    Me.sprYs_Sheet1.Columns.Get(17).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
    Me.sprYs_Sheet1.Columns.Get(17).Label = "일투"
    Me.sprYs_Sheet1.Columns.Get(17).Tag = "일투_후"
    Me.sprYs_Sheet1.Columns.Get(17).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
    Me.sprYs_Sheet1.Columns.Get(17).Width = 67.0!
    ComboBoxCellType8.AllowEditorVerticalAlign = True
    ComboBoxCellType8.ButtonAlign = FarPoint.Win.ButtonAlign.Right
    ComboBoxCellType8.Editable = True
    Me.sprYs_Sheet1.Columns.Get(18).CellType = ComboBoxCellType8
    Me.sprYs_Sheet1.Columns.Get(18).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
    Me.sprYs_Sheet1.Columns.Get(18).Label = "위탁기관"
    Me.sprYs_Sheet1.Columns.Get(18).Tag = "위탁기관_후"
    Me.sprYs_Sheet1.Columns.Get(18).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
    Me.sprYs_Sheet1.Columns.Get(18).Width = 103.0!
    Me.sprYs_Sheet1.Columns.Get(19).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
    Me.sprYs_Sheet1.Columns.Get(19).Label = "타상병"
    Me.sprYs_Sheet1.Columns.Get(19).Tag = "타상병_후"
    Me.sprYs_Sheet1.Columns.Get(19).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
    Me.sprYs_Sheet1.Columns.Get(19).Width = 50.0!
    Me.sprYs_Sheet1.Columns.Get(20).CellType = TextCellType14
    Me.sprYs_Sheet1.Columns.Get(20).Locked = True
    Me.sprYs_Sheet1.Columns.Get(20).Tag = "항_후"
    Me.sprYs_Sheet1.Columns.Get(20).Visible = False
    Me.sprYs_Sheet1.Columns.Get(20).Width = 27.0!
    Me.sprYs_Sheet1.Columns.Get(21).CellType = TextCellType15
    Me.sprYs_Sheet1.Columns.Get(21).Locked = True
    Me.sprYs_Sheet1.Columns.Get(21).Tag = "목_후"
    Me.sprYs_Sheet1.Columns.Get(21).Visible = False
    Me.sprYs_Sheet1.Columns.Get(21).Width = 27.0!
    Me.sprYs_Sheet1.Columns.Get(22).CellType = TextCellType16
    Me.sprYs_Sheet1.Columns.Get(22).Locked = True
    Me.sprYs_Sheet1.Columns.Get(22).Tag = "약구_후"
    Me.sprYs_Sheet1.Columns.Get(22).Visible = False
    Me.sprYs_Sheet1.Columns.Get(22).Width = 27.0!
    Me.sprYs_Sheet1.Columns.Get(23).CellType = TextCellType17
    Me.sprYs_Sheet1.Columns.Get(23).Locked = True
    Me.sprYs_Sheet1.Columns.Get(23).Tag = "가산_후"
    Me.sprYs_Sheet1.Columns.Get(23).Visible = False
    Me.sprYs_Sheet1.Columns.Get(23).Width = 27.0!
    Me.sprYs_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
    Me.sprYs_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
    Me.sprYs_Sheet1.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
    Me.sprYs_Sheet1.DefaultStyle.Locked = True
    Me.sprYs_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
    Me.sprYs_Sheet1.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
    Me.sprYs_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
    Me.sprYs_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
    Me.sprYs_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
    Me.sprYs_Sheet1.FilterBar.DefaultStyle.Locked = False
    Me.sprYs_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarEnhanced"
    Me.sprYs_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
    Me.sprYs_Sheet1.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.[Auto]
    Me.sprYs_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
    Me.sprYs_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
    Me.sprYs_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
    Me.sprYs_Sheet1.FilterBarHeaderStyle.Locked = False
    Me.sprYs_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
    Me.sprYs_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
    Me.sprYs_Sheet1.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.[Auto]
    Me.sprYs_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
    Me.sprYs_Sheet1.Protect = False
    Me.sprYs_Sheet1.RowHeader.Columns.Default.Resizable = False
    Me.sprYs_Sheet1.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.[Auto]
    Me.sprYs_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
    Me.sprYs_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
    Me.sprYs_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
    Me.sprYs_Sheet1.RowHeader.DefaultStyle.Locked = False
    Me.sprYs_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
    Me.sprYs_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
    Me.sprYs_Sheet1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.[Auto]
    Me.sprYs_Sheet1.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.[Auto]
    Me.sprYs_Sheet1.RowHeader.Visible = False
    Me.sprYs_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
    Me.sprYs_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
    Me.sprYs_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
    Me.sprYs_Sheet1.SheetCornerStyle.Locked = False
    Me.sprYs_Sheet1.SheetCornerStyle.Parent = "CornerEnhanced"
    Me.sprYs_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
    Me.sprYs_Sheet1.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.[Auto]
    Me.sprYs_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
    Me.stabiYs.AttachedControl = Me.stcpnlMemo
    Me.stabiYs.GlobalItem = False
    Me.stabiYs.Name = "stabiYs"
    Me.stabiYs.PredefinedColor = DevComponents.DotNetBar.eTabItemColor.Yellow
    Me.stabiYs.Text = "약수가"
    '
    'Panel3
    '
    Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.Panel3.Controls.Add(Me.optHanbang)
    Me.Panel3.Controls.Add(Me.optYangbang)
    Me.Panel3.Location = New System.Drawing.Point(12, 9)
    Me.Panel3.Name = "Panel3"
    Me.Panel3.Size = New System.Drawing.Size(240, 26)
    Me.Panel3.TabIndex = 441
    '
    'optHanbang
    '
    Me.optHanbang.BackColor = System.Drawing.Color.Transparent
    Me.optHanbang.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.optHanbang.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
    Me.optHanbang.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
    Me.optHanbang.Location = New System.Drawing.Point(124, 3)
    Me.optHanbang.Name = "optHanbang"
    Me.optHanbang.Size = New System.Drawing.Size(110, 18)
    Me.optHanbang.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
    Me.optHanbang.TabIndex = 11
    Me.optHanbang.Text = "한방데이터변환"
    Me.optHanbang.TextColor = System.Drawing.Color.Brown
    '
    'optYangbang
    '
    Me.optYangbang.BackColor = System.Drawing.Color.Transparent
    Me.optYangbang.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.optYangbang.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
    Me.optYangbang.Checked = True
    Me.optYangbang.CheckState = System.Windows.Forms.CheckState.Checked
    Me.optYangbang.CheckValue = "Y"
    Me.optYangbang.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
    Me.optYangbang.Location = New System.Drawing.Point(9, 3)
    Me.optYangbang.Name = "optYangbang"
    Me.optYangbang.Size = New System.Drawing.Size(110, 18)
    Me.optYangbang.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
    Me.optYangbang.TabIndex = 10
    Me.optYangbang.Text = "양방데이터변환"
    Me.optYangbang.TextColor = System.Drawing.Color.Brown
    '
    'LabelX6
    '
    Me.LabelX6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.LabelX6.BackColor = System.Drawing.Color.Transparent
    Me.LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.LabelX6.Location = New System.Drawing.Point(851, 54)
    Me.LabelX6.Name = "LabelX6"
    Me.LabelX6.Size = New System.Drawing.Size(58, 18)
    Me.LabelX6.TabIndex = 440
    Me.LabelX6.Text = "종료일자"
    Me.LabelX6.TextAlignment = System.Drawing.StringAlignment.Far
    '
    'LabelX14
    '
    Me.LabelX14.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.LabelX14.BackColor = System.Drawing.Color.Transparent
    Me.LabelX14.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.LabelX14.Location = New System.Drawing.Point(656, 54)
    Me.LabelX14.Name = "LabelX14"
    Me.LabelX14.Size = New System.Drawing.Size(58, 18)
    Me.LabelX14.TabIndex = 434
    Me.LabelX14.Text = "시작일자"
    Me.LabelX14.TextAlignment = System.Drawing.StringAlignment.Far
    '
    'dtpSymd
    '
    Me.dtpSymd.AllowEmptyState = False
    Me.dtpSymd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    '
    '
    '
    Me.dtpSymd.BackgroundStyle.Class = "DateTimeInputBackground"
    Me.dtpSymd.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.dtpSymd.ButtonCustom.SymbolSet = DevComponents.DotNetBar.eSymbolSet.Material
    '
    '
    '
    Me.dtpSymd.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
    Me.dtpSymd.ButtonDropDown.Visible = True
    Me.dtpSymd.Font = New System.Drawing.Font("돋움", 10.0!)
    Me.dtpSymd.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Right
    Me.dtpSymd.IsPopupCalendarOpen = False
    Me.dtpSymd.Location = New System.Drawing.Point(715, 51)
    '
    '
    '
    Me.dtpSymd.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.dtpSymd.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
    Me.dtpSymd.MonthCalendar.ClearButtonVisible = True
    '
    '
    '
    Me.dtpSymd.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
    Me.dtpSymd.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
    Me.dtpSymd.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
    Me.dtpSymd.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
    Me.dtpSymd.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
    Me.dtpSymd.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
    Me.dtpSymd.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.dtpSymd.MonthCalendar.DisplayMonth = New Date(2016, 11, 1, 0, 0, 0, 0)
    Me.dtpSymd.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
    Me.dtpSymd.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
    Me.dtpSymd.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
    Me.dtpSymd.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.dtpSymd.MonthCalendar.TodayButtonVisible = True
    Me.dtpSymd.Name = "dtpSymd"
    Me.dtpSymd.Size = New System.Drawing.Size(130, 23)
    Me.dtpSymd.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
    Me.dtpSymd.TabIndex = 130
    Me.dtpSymd.Value = New Date(2017, 6, 1, 13, 47, 54, 308)
    '
    'dtpEymd
    '
    Me.dtpEymd.AllowEmptyState = False
    Me.dtpEymd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    '
    '
    '
    Me.dtpEymd.BackgroundStyle.Class = "DateTimeInputBackground"
    Me.dtpEymd.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.dtpEymd.ButtonCustom.SymbolSet = DevComponents.DotNetBar.eSymbolSet.Material
    '
    '
    '
    Me.dtpEymd.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
    Me.dtpEymd.ButtonDropDown.Visible = True
    Me.dtpEymd.Font = New System.Drawing.Font("돋움", 10.0!)
    Me.dtpEymd.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Right
    Me.dtpEymd.IsPopupCalendarOpen = False
    Me.dtpEymd.Location = New System.Drawing.Point(910, 51)
    '
    '
    '
    Me.dtpEymd.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.dtpEymd.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
    Me.dtpEymd.MonthCalendar.ClearButtonVisible = True
    '
    '
    '
    Me.dtpEymd.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
    Me.dtpEymd.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
    Me.dtpEymd.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
    Me.dtpEymd.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
    Me.dtpEymd.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
    Me.dtpEymd.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
    Me.dtpEymd.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.dtpEymd.MonthCalendar.DisplayMonth = New Date(2016, 11, 1, 0, 0, 0, 0)
    Me.dtpEymd.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
    Me.dtpEymd.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
    Me.dtpEymd.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
    Me.dtpEymd.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.dtpEymd.MonthCalendar.TodayButtonVisible = True
    Me.dtpEymd.Name = "dtpEymd"
    Me.dtpEymd.Size = New System.Drawing.Size(130, 23)
    Me.dtpEymd.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
    Me.dtpEymd.TabIndex = 131
    Me.dtpEymd.Value = New Date(2017, 6, 1, 13, 47, 54, 398)
    '
    'pnlGubun
    '
    Me.pnlGubun.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.pnlGubun.Controls.Add(Me.optChungData)
    Me.pnlGubun.Controls.Add(Me.optJinryoData)
    Me.pnlGubun.Location = New System.Drawing.Point(260, 9)
    Me.pnlGubun.Name = "pnlGubun"
    Me.pnlGubun.Size = New System.Drawing.Size(240, 26)
    Me.pnlGubun.TabIndex = 15
    '
    'optChungData
    '
    Me.optChungData.BackColor = System.Drawing.Color.Transparent
    Me.optChungData.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.optChungData.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
    Me.optChungData.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
    Me.optChungData.Location = New System.Drawing.Point(124, 3)
    Me.optChungData.Name = "optChungData"
    Me.optChungData.Size = New System.Drawing.Size(110, 18)
    Me.optChungData.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
    Me.optChungData.TabIndex = 11
    Me.optChungData.Text = "청구데이터변환"
    Me.optChungData.TextColor = System.Drawing.Color.Brown
    '
    'optJinryoData
    '
    Me.optJinryoData.BackColor = System.Drawing.Color.Transparent
    Me.optJinryoData.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.optJinryoData.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
    Me.optJinryoData.Checked = True
    Me.optJinryoData.CheckState = System.Windows.Forms.CheckState.Checked
    Me.optJinryoData.CheckValue = "Y"
    Me.optJinryoData.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
    Me.optJinryoData.Location = New System.Drawing.Point(9, 3)
    Me.optJinryoData.Name = "optJinryoData"
    Me.optJinryoData.Size = New System.Drawing.Size(110, 18)
    Me.optJinryoData.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
    Me.optJinryoData.TabIndex = 10
    Me.optJinryoData.Text = "진료데이터변환"
    Me.optJinryoData.TextColor = System.Drawing.Color.Brown
    '
    'frmCodeConv
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(245, Byte), Integer))
    Me.ClientSize = New System.Drawing.Size(1053, 613)
    Me.Controls.Add(Me.pnlBody)
    Me.Controls.Add(Me.Bar)
    Me.Controls.Add(Me.pnlTitle)
    Me.DoubleBuffered = True
    Me.EnableGlass = False
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Name = "frmCodeConv"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    Me.Text = "처방코드변환"
    Me.pnlTitle.ResumeLayout(False)
    Me.pnlBody.ResumeLayout(False)
    Me.GroupBox1.ResumeLayout(False)
    Me.pnlInjuk.ResumeLayout(False)
    Me.Panel1.ResumeLayout(False)
    CType(Me.tabCodeConv, System.ComponentModel.ISupportInitialize).EndInit()
    Me.tabCodeConv.ResumeLayout(False)
    Me.SuperTabControlPanel1.ResumeLayout(False)
    CType(Me.sprSk, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.sprSk_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.stcpnlMemo.ResumeLayout(False)
    CType(Me.sprYs, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.sprYs_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.Panel3.ResumeLayout(False)
    CType(Me.dtpSymd, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.dtpEymd, System.ComponentModel.ISupportInitialize).EndInit()
    Me.pnlGubun.ResumeLayout(False)
    Me.ResumeLayout(False)

End Sub

End Class
