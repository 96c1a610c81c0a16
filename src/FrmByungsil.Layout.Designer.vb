Partial Class FrmByungsil
    Inherits DevComponents.DotNetBar.OfficeForm

    'Windows Form 디자이너를 사용하여 수정할 수 있습니다.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim EnhancedScrollBarRenderer1 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer()
        Dim EnhancedRowHeaderRenderer1 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer()
        Dim EnhancedScrollBarRenderer2 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType8 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType10 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim MaskCellType1 As FarPoint.Win.Spread.CellType.MaskCellType = New FarPoint.Win.Spread.CellType.MaskCellType()
        Dim TextCellType11 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType12 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType13 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType14 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType15 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType16 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType17 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType18 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType19 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType20 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim EnhancedRowHeaderRenderer2 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer()
        Dim EnhancedFocusIndicatorRenderer1 As FarPoint.Win.Spread.EnhancedFocusIndicatorRenderer = New FarPoint.Win.Spread.EnhancedFocusIndicatorRenderer()
        Dim EnhancedScrollBarRenderer3 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer()
        Dim TextCellType21 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim EnhancedRowHeaderRenderer3 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmByungsil))
        Me.lblNum = New DevComponents.DotNetBar.LabelX()
        Me.cmdExcel = New DevComponents.DotNetBar.ButtonX()
        Me.cmdPrint = New DevComponents.DotNetBar.ButtonX()
        Me.cmdExit = New DevComponents.DotNetBar.ButtonX()
        Me.mnuSub = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.병실변경하기 = New System.Windows.Forms.ToolStripMenuItem()
        Me.진료실변경하기 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Name지출력 = New System.Windows.Forms.ToolStripMenuItem()
        Me.외출외박등록 = New System.Windows.Forms.ToolStripMenuItem()
        Me.외출외박리스트 = New System.Windows.Forms.ToolStripMenuItem()
        Me.sdlgExcel = New System.Windows.Forms.SaveFileDialog()
        Me.pnlTop = New DevComponents.DotNetBar.PanelEx()
        Me.cmbDong = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.cmbFontSize = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.btnBsOpRate = New DevComponents.DotNetBar.ButtonX()
        Me.btnPreview = New DevComponents.DotNetBar.ButtonX()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.cmbJinchal = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.cmbWard = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.btnSetting = New DevComponents.DotNetBar.ButtonX()
        Me.Bar = New DevComponents.DotNetBar.Controls.ProgressBarX()
        Me.tabList = New DevComponents.DotNetBar.TabControl()
        Me.TabControlPanel2 = New DevComponents.DotNetBar.TabControlPanel()
        Me.pnlShortMain = New DevExpress.XtraEditors.PanelControl()
        Me.sprShort = New FarPoint.Win.Spread.FpSpread()
        Me.sprShort_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.pnlShortTop = New DevExpress.XtraEditors.PanelControl()
        Me.chkTeToday = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.TabItem2 = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabControlPanel1 = New DevComponents.DotNetBar.TabControlPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.pnlColSetting = New System.Windows.Forms.Panel()
        Me.flpnlPrintGu = New System.Windows.Forms.FlowLayoutPanel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.btnPGsave = New DevComponents.DotNetBar.ButtonX()
        Me.chkPG_chkAll = New System.Windows.Forms.CheckBox()
        Me.pnlSetting = New System.Windows.Forms.Panel()
        Me.chkPrintLastCell = New DevExpress.XtraEditors.CheckEdit()
        Me.chkPrintColor = New DevExpress.XtraEditors.CheckEdit()
        Me.chkPrintBlack = New DevExpress.XtraEditors.CheckEdit()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.iiDefaultHeight = New DevComponents.Editors.IntegerInput()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnSizeClear = New DevComponents.DotNetBar.ButtonX()
        Me.btnSizeSave = New DevComponents.DotNetBar.ButtonX()
        Me.ResultSheet = New FarPoint.Win.Spread.FpSpread()
        Me.sprIt_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmbAlign = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.LabelX10 = New DevComponents.DotNetBar.LabelX()
        Me.btnColSetting = New System.Windows.Forms.Button()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.txtSuname = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtChart = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.TodayDischargeCheck = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkBlank = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.TabItem1 = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabControlPanel4 = New DevComponents.DotNetBar.TabControlPanel()
        Me.sprShort3 = New FarPoint.Win.Spread.FpSpread()
        Me.sprShort3_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.pnlS3_top = New DevComponents.DotNetBar.PanelEx()
        Me.LabelX8 = New DevComponents.DotNetBar.LabelX()
        Me.cmbColumn = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX()
        Me.txt_s3Suname = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.TabItem4 = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.iiMaesu = New DevComponents.Editors.IntegerInput()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.chkLandscape = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkTeTodayLong = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkTeTodayShort3 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.mnuSub.SuspendLayout()
        Me.pnlTop.SuspendLayout()
        CType(Me.tabList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabList.SuspendLayout()
        Me.TabControlPanel2.SuspendLayout()
        CType(Me.pnlShortMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlShortMain.SuspendLayout()
        CType(Me.sprShort, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprShort_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlShortTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlShortTop.SuspendLayout()
        Me.TabControlPanel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.pnlColSetting.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.pnlSetting.SuspendLayout()
        CType(Me.chkPrintLastCell.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkPrintColor.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkPrintBlack.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iiDefaultHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ResultSheet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprIt_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.TabControlPanel4.SuspendLayout()
        CType(Me.sprShort3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprShort3_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlS3_top.SuspendLayout()
        CType(Me.iiMaesu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'lblNum
        Me.lblNum.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblNum.Font = New System.Drawing.Font("돋움", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblNum.Location = New System.Drawing.Point(579, 4)
        Me.lblNum.Name = "lblNum"
        Me.lblNum.Size = New System.Drawing.Size(199, 35)
        Me.lblNum.TabIndex = 51
        'cmdExcel
        Me.cmdExcel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdExcel.ColorTable = DevComponents.DotNetBar.eButtonColor.Blue
        Me.cmdExcel.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cmdExcel.Location = New System.Drawing.Point(1062, 3)
        Me.cmdExcel.Name = "cmdExcel"
        Me.cmdExcel.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.cmdExcel.Size = New System.Drawing.Size(75, 32)
        Me.cmdExcel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdExcel.Symbol = ChrW(&HF022)
        Me.cmdExcel.SymbolSize = 15.0!
        Me.cmdExcel.TabIndex = 44
        Me.cmdExcel.Text = "엑셀"
        'cmdPrint
        Me.cmdPrint.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdPrint.ColorTable = DevComponents.DotNetBar.eButtonColor.Blue
        Me.cmdPrint.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cmdPrint.Location = New System.Drawing.Point(908, 3)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.cmdPrint.Size = New System.Drawing.Size(75, 32)
        Me.cmdPrint.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdPrint.Symbol = ChrW(&HF02F)
        Me.cmdPrint.SymbolSize = 15.0!
        Me.cmdPrint.TabIndex = 3
        Me.cmdPrint.Text = "출력"
        'cmdExit
        Me.cmdExit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdExit.ColorTable = DevComponents.DotNetBar.eButtonColor.Blue
        Me.cmdExit.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cmdExit.Location = New System.Drawing.Point(1216, 3)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.cmdExit.Size = New System.Drawing.Size(75, 32)
        Me.cmdExit.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdExit.Symbol = ChrW(&HF011)
        Me.cmdExit.SymbolColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdExit.SymbolSize = 15.0!
        Me.cmdExit.TabIndex = 5
        Me.cmdExit.Text = "종료"
        'mnuSub
        Me.mnuSub.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.mnuSub.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.병실변경하기, Me.진료실변경하기, Me.Name지출력, Me.외출외박등록, Me.외출외박리스트})
        Me.mnuSub.Name = "mnuSub"
        Me.mnuSub.Size = New System.Drawing.Size(171, 114)
        '병실변경하기
        Me.병실변경하기.Name = "병실변경하기"
        Me.병실변경하기.Size = New System.Drawing.Size(170, 22)
        Me.병실변경하기.Text = "병실변경하기"
        '진료실변경하기
        Me.진료실변경하기.Name = "진료실변경하기"
        Me.진료실변경하기.Size = New System.Drawing.Size(170, 22)
        Me.진료실변경하기.Text = "진료실변경하기"
        'Name지출력
        Me.Name지출력.Name = "Name지출력"
        Me.Name지출력.Size = New System.Drawing.Size(170, 22)
        Me.Name지출력.Text = "Name지출력"
        Me.Name지출력.Visible = False
        '외출외박등록
        Me.외출외박등록.Name = "외출외박등록"
        Me.외출외박등록.Size = New System.Drawing.Size(170, 22)
        Me.외출외박등록.Text = "외출/외박 등록"
        '외출외박리스트
        Me.외출외박리스트.Name = "외출외박리스트"
        Me.외출외박리스트.Size = New System.Drawing.Size(170, 22)
        Me.외출외박리스트.Text = "외출/외박 리스트"
        'pnlTop
        Me.pnlTop.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlTop.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlTop.Controls.Add(Me.cmbDong)
        Me.pnlTop.Controls.Add(Me.cmdPrint)
        Me.pnlTop.Controls.Add(Me.cmbFontSize)
        Me.pnlTop.Controls.Add(Me.LabelX3)
        Me.pnlTop.Controls.Add(Me.btnBsOpRate)
        Me.pnlTop.Controls.Add(Me.btnPreview)
        Me.pnlTop.Controls.Add(Me.LabelX5)
        Me.pnlTop.Controls.Add(Me.LabelX4)
        Me.pnlTop.Controls.Add(Me.cmbJinchal)
        Me.pnlTop.Controls.Add(Me.cmbWard)
        Me.pnlTop.Controls.Add(Me.btnSetting)
        Me.pnlTop.Controls.Add(Me.lblNum)
        Me.pnlTop.Controls.Add(Me.cmdExit)
        Me.pnlTop.Controls.Add(Me.cmdExcel)
        Me.pnlTop.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(1294, 39)
        Me.pnlTop.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlTop.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.pnlTop.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.pnlTop.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlTop.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.pnlTop.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.pnlTop.Style.GradientAngle = 90
        Me.pnlTop.TabIndex = 57
        'cmbDong
        Me.cmbDong.DisplayMember = "Text"
        Me.cmbDong.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbDong.FormattingEnabled = True
        Me.cmbDong.ItemHeight = 15
        Me.cmbDong.Location = New System.Drawing.Point(128, 10)
        Me.cmbDong.Name = "cmbDong"
        Me.cmbDong.Size = New System.Drawing.Size(84, 21)
        Me.cmbDong.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmbDong.TabIndex = 64
        'cmbFontSize
        Me.cmbFontSize.DisplayMember = "Text"
        Me.cmbFontSize.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbFontSize.FormattingEnabled = True
        Me.cmbFontSize.ItemHeight = 15
        Me.cmbFontSize.Location = New System.Drawing.Point(419, 10)
        Me.cmbFontSize.Name = "cmbFontSize"
        Me.cmbFontSize.Size = New System.Drawing.Size(58, 21)
        Me.cmbFontSize.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmbFontSize.TabIndex = 62
        'LabelX3
        Me.LabelX3.AutoSize = True
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX3.Font = New System.Drawing.Font("굴림", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX3.Location = New System.Drawing.Point(384, 12)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(34, 19)
        Me.LabelX3.TabIndex = 63
        Me.LabelX3.Text = "폰트"
        'btnBsOpRate
        Me.btnBsOpRate.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnBsOpRate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBsOpRate.ColorTable = DevComponents.DotNetBar.eButtonColor.Blue
        Me.btnBsOpRate.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnBsOpRate.Location = New System.Drawing.Point(784, 3)
        Me.btnBsOpRate.Name = "btnBsOpRate"
        Me.btnBsOpRate.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btnBsOpRate.Size = New System.Drawing.Size(122, 32)
        Me.btnBsOpRate.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnBsOpRate.Symbol = ChrW(&HF080)
        Me.btnBsOpRate.SymbolSize = 15.0!
        Me.btnBsOpRate.TabIndex = 59
        Me.btnBsOpRate.Text = "병상가동률"
        'btnPreview
        Me.btnPreview.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnPreview.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPreview.ColorTable = DevComponents.DotNetBar.eButtonColor.Blue
        Me.btnPreview.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnPreview.Location = New System.Drawing.Point(985, 3)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btnPreview.Size = New System.Drawing.Size(75, 32)
        Me.btnPreview.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnPreview.Symbol = ChrW(&HF02F)
        Me.btnPreview.SymbolSize = 15.0!
        Me.btnPreview.TabIndex = 58
        Me.btnPreview.Text = "미리" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "보기"
        'LabelX5
        Me.LabelX5.AutoSize = True
        Me.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX5.Font = New System.Drawing.Font("굴림", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX5.Location = New System.Drawing.Point(218, 12)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(47, 19)
        Me.LabelX5.TabIndex = 56
        Me.LabelX5.Text = "진료실"
        'LabelX4
        Me.LabelX4.AutoSize = True
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX4.Font = New System.Drawing.Font("굴림", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX4.Location = New System.Drawing.Point(6, 12)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(34, 19)
        Me.LabelX4.TabIndex = 55
        Me.LabelX4.Text = "병실"
        'cmbJinchal
        Me.cmbJinchal.DisplayMember = "Text"
        Me.cmbJinchal.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbJinchal.FormattingEnabled = True
        Me.cmbJinchal.ItemHeight = 15
        Me.cmbJinchal.Location = New System.Drawing.Point(266, 10)
        Me.cmbJinchal.Name = "cmbJinchal"
        Me.cmbJinchal.Size = New System.Drawing.Size(113, 21)
        Me.cmbJinchal.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmbJinchal.TabIndex = 54
        'cmbWard
        Me.cmbWard.DisplayMember = "Text"
        Me.cmbWard.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbWard.FormattingEnabled = True
        Me.cmbWard.ItemHeight = 15
        Me.cmbWard.Location = New System.Drawing.Point(42, 10)
        Me.cmbWard.Name = "cmbWard"
        Me.cmbWard.Size = New System.Drawing.Size(84, 21)
        Me.cmbWard.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmbWard.TabIndex = 53
        'btnSetting
        Me.btnSetting.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnSetting.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSetting.ColorTable = DevComponents.DotNetBar.eButtonColor.Blue
        Me.btnSetting.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnSetting.Location = New System.Drawing.Point(1139, 3)
        Me.btnSetting.Name = "btnSetting"
        Me.btnSetting.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btnSetting.Size = New System.Drawing.Size(75, 32)
        Me.btnSetting.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnSetting.Symbol = ChrW(&HF013)
        Me.btnSetting.SymbolSize = 15.0!
        Me.btnSetting.TabIndex = 52
        Me.btnSetting.Text = "설정"
        'Bar
        Me.Bar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.Bar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Bar.Location = New System.Drawing.Point(0, 907)
        Me.Bar.Name = "Bar"
        Me.Bar.Size = New System.Drawing.Size(1294, 23)
        Me.Bar.TabIndex = 65
        Me.Bar.Text = "ProgressBarX1"
        Me.Bar.Visible = False
        'tabList
        Me.tabList.BackColor = System.Drawing.Color.FromArgb(CType(CType(182, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.tabList.CanReorderTabs = True
        Me.tabList.Controls.Add(Me.TabControlPanel4)
        Me.tabList.Controls.Add(Me.TabControlPanel2)
        Me.tabList.Controls.Add(Me.TabControlPanel1)
        Me.tabList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabList.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.tabList.Location = New System.Drawing.Point(0, 39)
        Me.tabList.Name = "tabList"
        Me.tabList.SelectedTabFont = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Bold)
        Me.tabList.SelectedTabIndex = 0
        Me.tabList.Size = New System.Drawing.Size(1294, 868)
        Me.tabList.TabIndex = 66
        Me.tabList.TabLayoutType = DevComponents.DotNetBar.eTabLayoutType.SingleLine
        Me.tabList.Tabs.Add(Me.TabItem1)
        Me.tabList.Tabs.Add(Me.TabItem2)
        Me.tabList.Tabs.Add(Me.TabItem4)
        Me.tabList.Text = "TabControl1"
        'TabControlPanel2
        Me.TabControlPanel2.Controls.Add(Me.pnlShortMain)
        Me.TabControlPanel2.Controls.Add(Me.pnlShortTop)
        Me.TabControlPanel2.DisabledBackColor = System.Drawing.Color.Empty
        Me.TabControlPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel2.Location = New System.Drawing.Point(0, 26)
        Me.TabControlPanel2.Name = "TabControlPanel2"
        Me.TabControlPanel2.Padding = New System.Windows.Forms.Padding(1)
        Me.TabControlPanel2.Size = New System.Drawing.Size(1294, 842)
        Me.TabControlPanel2.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(142, Byte), Integer), CType(CType(179, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.TabControlPanel2.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.TabControlPanel2.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel2.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.TabControlPanel2.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Top) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel2.Style.GradientAngle = 90
        Me.TabControlPanel2.TabIndex = 5
        Me.TabControlPanel2.TabItem = Me.TabItem2
        'pnlShortMain
        Me.pnlShortMain.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnlShortMain.Controls.Add(Me.sprShort)
        Me.pnlShortMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlShortMain.Location = New System.Drawing.Point(1, 36)
        Me.pnlShortMain.Name = "pnlShortMain"
        Me.pnlShortMain.Size = New System.Drawing.Size(1292, 805)
        Me.pnlShortMain.TabIndex = 3
        'sprShort
        Me.sprShort.AccessibleDescription = "sprShort, Sheet1, Row 0, Column 0, "
        Me.sprShort.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprShort.FocusRenderer = EnhancedFocusIndicatorRenderer1
        Me.sprShort.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprShort.HorizontalScrollBar.Name = ""
        Me.sprShort.HorizontalScrollBar.Renderer = EnhancedScrollBarRenderer1
        Me.sprShort.Location = New System.Drawing.Point(0, 0)
        Me.sprShort.Name = "sprShort"
        Me.sprShort.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprShort_Sheet1})
        Me.sprShort.Size = New System.Drawing.Size(1292, 805)
        Me.sprShort.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2007
        Me.sprShort.TabIndex = 0
        'sprShort_Sheet1
        Me.sprShort_Sheet1.Reset()
        Me.sprShort_Sheet1.SheetName = "Sheet1"
        Me.sprShort_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprShort_Sheet1.ColumnCount = 4
        Me.sprShort_Sheet1.ColumnHeader.RowCount = 2
        Me.sprShort_Sheet1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
        Me.sprShort_Sheet1.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprShort_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprShort_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprShort_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprShort_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprShort_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
        Me.sprShort_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprShort_Sheet1.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprShort_Sheet1.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprShort_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprShort_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprShort_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprShort_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprShort_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprShort_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprShort_Sheet1.ColumnFooterSheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprShort_Sheet1.ColumnHeader.Cells.Get(0, 0).RowSpan = 2
        Me.sprShort_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "병동-호실"
        Me.sprShort_Sheet1.ColumnHeader.Cells.Get(0, 1).ColumnSpan = 3
        Me.sprShort_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "bed"
        Me.sprShort_Sheet1.ColumnHeader.Cells.Get(1, 1).Value = "이 름"
        Me.sprShort_Sheet1.ColumnHeader.Cells.Get(1, 2).Value = "성"
        Me.sprShort_Sheet1.ColumnHeader.Cells.Get(1, 3).Value = "나 이"
        Me.sprShort_Sheet1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprShort_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprShort_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprShort_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprShort_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprShort_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderEnhanced"
        Me.sprShort_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprShort_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprShort_Sheet1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprShort_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprShort_Sheet1.Columns.Get(0).Tag = "M병동호실"
        Me.sprShort_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprShort_Sheet1.Columns.Get(0).Width = 80.0!
        Me.sprShort_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprShort_Sheet1.Columns.Get(1).Label = "이 름"
        Me.sprShort_Sheet1.Columns.Get(1).Tag = "M이름"
        Me.sprShort_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprShort_Sheet1.Columns.Get(1).Width = 50.0!
        Me.sprShort_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprShort_Sheet1.Columns.Get(2).Label = "성"
        Me.sprShort_Sheet1.Columns.Get(2).Tag = "M성"
        Me.sprShort_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprShort_Sheet1.Columns.Get(2).Width = 40.0!
        Me.sprShort_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprShort_Sheet1.Columns.Get(3).Label = "나 이"
        Me.sprShort_Sheet1.Columns.Get(3).Tag = "M나이"
        Me.sprShort_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprShort_Sheet1.Columns.Get(3).Width = 40.0!
        Me.sprShort_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprShort_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprShort_Sheet1.DefaultStyle.Locked = False
        Me.sprShort_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprShort_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprShort_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprShort_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprShort_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprShort_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarEnhanced"
        Me.sprShort_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprShort_Sheet1.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprShort_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.sprShort_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.sprShort_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprShort_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprShort_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
        EnhancedRowHeaderRenderer1.BackColor = System.Drawing.SystemColors.Control
        EnhancedRowHeaderRenderer1.BackColor2 = System.Drawing.Color.Empty
        EnhancedRowHeaderRenderer1.DarkColor = System.Drawing.Color.Empty
        EnhancedRowHeaderRenderer1.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        EnhancedRowHeaderRenderer1.ForeColor = System.Drawing.SystemColors.ControlText
        EnhancedRowHeaderRenderer1.HorizontalAlignment = FarPoint.Win.HorizontalAlignment.Left
        EnhancedRowHeaderRenderer1.LightColor = System.Drawing.Color.Empty
        EnhancedRowHeaderRenderer1.Name = "EnhancedRowHeaderRenderer30"
        EnhancedRowHeaderRenderer1.TextRotationAngle = 0R
        EnhancedRowHeaderRenderer1.VerticalAlignment = FarPoint.Win.VerticalAlignment.Top
        Me.sprShort_Sheet1.FilterBarHeaderStyle.Renderer = EnhancedRowHeaderRenderer1
        Me.sprShort_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprShort_Sheet1.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprShort_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprShort_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
        Me.sprShort_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprShort_Sheet1.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprShort_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprShort_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprShort_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprShort_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprShort_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.sprShort_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprShort_Sheet1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprShort_Sheet1.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprShort_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprShort_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprShort_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprShort_Sheet1.SheetCornerStyle.Locked = False
        Me.sprShort_Sheet1.SheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprShort_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprShort_Sheet1.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprShort_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        'pnlShortTop
        Me.pnlShortTop.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnlShortTop.Controls.Add(Me.chkTeToday)
        Me.pnlShortTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlShortTop.Location = New System.Drawing.Point(1, 1)
        Me.pnlShortTop.Name = "pnlShortTop"
        Me.pnlShortTop.Size = New System.Drawing.Size(1292, 35)
        Me.pnlShortTop.TabIndex = 1
        'chkTeToday
        Me.chkTeToday.BackColor = System.Drawing.Color.Transparent
        Me.chkTeToday.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkTeToday.Location = New System.Drawing.Point(17, 7)
        Me.chkTeToday.Name = "chkTeToday"
        Me.chkTeToday.Size = New System.Drawing.Size(154, 21)
        Me.chkTeToday.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkTeToday.TabIndex = 6
        Me.chkTeToday.Text = "당일퇴원환자 보이기"
        Me.chkTeToday.TextColor = System.Drawing.Color.Blue
        'TabItem2
        Me.TabItem2.AttachedControl = Me.TabControlPanel2
        Me.TabItem2.Name = "TabItem2"
        Me.TabItem2.Text = "간단히"
        'TabControlPanel1
        Me.TabControlPanel1.Controls.Add(Me.Panel2)
        Me.TabControlPanel1.Controls.Add(Me.Panel1)
        Me.TabControlPanel1.DisabledBackColor = System.Drawing.Color.Empty
        Me.TabControlPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel1.Location = New System.Drawing.Point(0, 26)
        Me.TabControlPanel1.Name = "TabControlPanel1"
        Me.TabControlPanel1.Padding = New System.Windows.Forms.Padding(1)
        Me.TabControlPanel1.Size = New System.Drawing.Size(1294, 842)
        Me.TabControlPanel1.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(142, Byte), Integer), CType(CType(179, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.TabControlPanel1.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.TabControlPanel1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel1.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.TabControlPanel1.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Top) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel1.Style.GradientAngle = 90
        Me.TabControlPanel1.TabIndex = 1
        Me.TabControlPanel1.TabItem = Me.TabItem1
        'Panel2
        Me.Panel2.Controls.Add(Me.pnlColSetting)
        Me.Panel2.Controls.Add(Me.pnlSetting)
        Me.Panel2.Controls.Add(Me.ResultSheet)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(1, 36)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1292, 805)
        Me.Panel2.TabIndex = 17
        'pnlColSetting
        Me.pnlColSetting.BackColor = System.Drawing.Color.White
        Me.pnlColSetting.Controls.Add(Me.flpnlPrintGu)
        Me.pnlColSetting.Controls.Add(Me.Panel3)
        Me.pnlColSetting.Location = New System.Drawing.Point(896, 74)
        Me.pnlColSetting.Name = "pnlColSetting"
        Me.pnlColSetting.Size = New System.Drawing.Size(157, 327)
        Me.pnlColSetting.TabIndex = 16
        Me.pnlColSetting.Visible = False
        'flpnlPrintGu
        Me.flpnlPrintGu.AutoScroll = True
        Me.flpnlPrintGu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flpnlPrintGu.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.flpnlPrintGu.Location = New System.Drawing.Point(0, 30)
        Me.flpnlPrintGu.Name = "flpnlPrintGu"
        Me.flpnlPrintGu.Size = New System.Drawing.Size(157, 297)
        Me.flpnlPrintGu.TabIndex = 17
        Me.flpnlPrintGu.WrapContents = False
        'Panel3
        Me.Panel3.Controls.Add(Me.btnPGsave)
        Me.Panel3.Controls.Add(Me.chkPG_chkAll)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(157, 30)
        Me.Panel3.TabIndex = 0
        'btnPGsave
        Me.btnPGsave.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnPGsave.BackColor = System.Drawing.SystemColors.Highlight
        Me.btnPGsave.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.btnPGsave.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnPGsave.Location = New System.Drawing.Point(92, 3)
        Me.btnPGsave.Name = "btnPGsave"
        Me.btnPGsave.Size = New System.Drawing.Size(60, 24)
        Me.btnPGsave.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnPGsave.TabIndex = 17
        Me.btnPGsave.Text = "목록저장"
        Me.btnPGsave.TextColor = System.Drawing.Color.White
        'chkPG_chkAll
        Me.chkPG_chkAll.AutoSize = True
        Me.chkPG_chkAll.Location = New System.Drawing.Point(38, 8)
        Me.chkPG_chkAll.Name = "chkPG_chkAll"
        Me.chkPG_chkAll.Size = New System.Drawing.Size(48, 16)
        Me.chkPG_chkAll.TabIndex = 19
        Me.chkPG_chkAll.Text = "전체"
        Me.chkPG_chkAll.UseVisualStyleBackColor = True
        'pnlSetting
        Me.pnlSetting.BackColor = System.Drawing.Color.White
        Me.pnlSetting.Controls.Add(Me.chkPrintLastCell)
        Me.pnlSetting.Controls.Add(Me.chkPrintColor)
        Me.pnlSetting.Controls.Add(Me.chkPrintBlack)
        Me.pnlSetting.Controls.Add(Me.Label2)
        Me.pnlSetting.Controls.Add(Me.iiDefaultHeight)
        Me.pnlSetting.Controls.Add(Me.Label1)
        Me.pnlSetting.Controls.Add(Me.btnSizeClear)
        Me.pnlSetting.Controls.Add(Me.btnSizeSave)
        Me.pnlSetting.Location = New System.Drawing.Point(719, 74)
        Me.pnlSetting.Name = "pnlSetting"
        Me.pnlSetting.Size = New System.Drawing.Size(171, 129)
        Me.pnlSetting.TabIndex = 15
        Me.pnlSetting.Visible = False
        'chkPrintLastCell
        Me.chkPrintLastCell.Location = New System.Drawing.Point(9, 72)
        Me.chkPrintLastCell.Name = "chkPrintLastCell"
        Me.chkPrintLastCell.Properties.Caption = "출력시 병상 전체보기"
        Me.chkPrintLastCell.Properties.LookAndFeel.SkinName = "Office 2010 Blue"
        Me.chkPrintLastCell.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        Me.chkPrintLastCell.Size = New System.Drawing.Size(137, 19)
        Me.chkPrintLastCell.TabIndex = 7
        'chkPrintColor
        Me.chkPrintColor.Location = New System.Drawing.Point(64, 46)
        Me.chkPrintColor.Name = "chkPrintColor"
        Me.chkPrintColor.Properties.Appearance.Font = New System.Drawing.Font("돋움", 9.0!)
        Me.chkPrintColor.Properties.Appearance.Options.UseFont = True
        Me.chkPrintColor.Properties.Caption = "컬러"
        Me.chkPrintColor.Properties.CheckBoxOptions.Style = DevExpress.XtraEditors.Controls.CheckBoxStyle.SvgRadio1
        Me.chkPrintColor.Properties.RadioGroupIndex = 1
        Me.chkPrintColor.Size = New System.Drawing.Size(49, 20)
        Me.chkPrintColor.TabIndex = 6
        Me.chkPrintColor.TabStop = False
        'chkPrintBlack
        Me.chkPrintBlack.EditValue = True
        Me.chkPrintBlack.Location = New System.Drawing.Point(9, 46)
        Me.chkPrintBlack.Name = "chkPrintBlack"
        Me.chkPrintBlack.Properties.Appearance.Font = New System.Drawing.Font("돋움", 9.0!)
        Me.chkPrintBlack.Properties.Appearance.Options.UseFont = True
        Me.chkPrintBlack.Properties.Caption = "흑백"
        Me.chkPrintBlack.Properties.CheckBoxOptions.Style = DevExpress.XtraEditors.Controls.CheckBoxStyle.SvgRadio1
        Me.chkPrintBlack.Properties.RadioGroupIndex = 1
        Me.chkPrintBlack.Size = New System.Drawing.Size(49, 20)
        Me.chkPrintBlack.TabIndex = 5
        'Label2
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(109, 12)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "> 출력시 컬러 설정"
        'iiDefaultHeight
        Me.iiDefaultHeight.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iiDefaultHeight.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.iiDefaultHeight.ButtonFreeText.Checked = True
        Me.iiDefaultHeight.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiDefaultHeight.FreeTextEntryMode = True
        Me.iiDefaultHeight.Location = New System.Drawing.Point(114, 4)
        Me.iiDefaultHeight.MaxValue = 300
        Me.iiDefaultHeight.MinValue = 20
        Me.iiDefaultHeight.Name = "iiDefaultHeight"
        Me.iiDefaultHeight.ShowUpDown = True
        Me.iiDefaultHeight.Size = New System.Drawing.Size(49, 21)
        Me.iiDefaultHeight.TabIndex = 3
        Me.iiDefaultHeight.Value = 20
        'Label1
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(109, 12)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "> 리스트 기본 높이"
        'btnSizeClear
        Me.btnSizeClear.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnSizeClear.BackColor = System.Drawing.SystemColors.Highlight
        Me.btnSizeClear.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.btnSizeClear.Location = New System.Drawing.Point(90, 97)
        Me.btnSizeClear.Name = "btnSizeClear"
        Me.btnSizeClear.Size = New System.Drawing.Size(75, 23)
        Me.btnSizeClear.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnSizeClear.TabIndex = 1
        Me.btnSizeClear.Text = "초기화"
        Me.btnSizeClear.TextColor = System.Drawing.Color.White
        'btnSizeSave
        Me.btnSizeSave.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnSizeSave.BackColor = System.Drawing.SystemColors.Highlight
        Me.btnSizeSave.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.btnSizeSave.Location = New System.Drawing.Point(9, 97)
        Me.btnSizeSave.Name = "btnSizeSave"
        Me.btnSizeSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSizeSave.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnSizeSave.TabIndex = 0
        Me.btnSizeSave.Text = "화면저장"
        Me.btnSizeSave.TextColor = System.Drawing.Color.White
        'ResultSheet
        Me.ResultSheet.AccessibleDescription = "sprIt, Sheet1, Row 0, Column 0, "
        Me.ResultSheet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ResultSheet.FocusRenderer = EnhancedFocusIndicatorRenderer1
        Me.ResultSheet.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.ResultSheet.HorizontalScrollBar.Name = ""
        Me.ResultSheet.HorizontalScrollBar.Renderer = EnhancedScrollBarRenderer2
        Me.ResultSheet.Location = New System.Drawing.Point(0, 0)
        Me.ResultSheet.Name = "sprIt"
        Me.ResultSheet.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprIt_Sheet1})
        Me.ResultSheet.Size = New System.Drawing.Size(1292, 805)
        Me.ResultSheet.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2007
        Me.ResultSheet.TabIndex = 14
        'sprIt_Sheet1
        Me.sprIt_Sheet1.Reset()
        Me.sprIt_Sheet1.SheetName = "Sheet1"
        Me.sprIt_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprIt_Sheet1.ColumnCount = 27
        Me.sprIt_Sheet1.RowCount = 50
        Me.sprIt_Sheet1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
        Me.sprIt_Sheet1.Cells.Get(0, 26).Value = ""
        Me.sprIt_Sheet1.Cells.Get(1, 26).Value = ""
        Me.sprIt_Sheet1.Cells.Get(2, 26).Value = ""
        Me.sprIt_Sheet1.Cells.Get(3, 26).Value = ""
        Me.sprIt_Sheet1.Cells.Get(4, 26).Value = ""
        Me.sprIt_Sheet1.Cells.Get(5, 26).Value = ""
        Me.sprIt_Sheet1.Cells.Get(6, 26).Value = ""
        Me.sprIt_Sheet1.Cells.Get(7, 26).Value = ""
        Me.sprIt_Sheet1.Cells.Get(8, 26).Value = ""
        Me.sprIt_Sheet1.Cells.Get(9, 26).Value = ""
        Me.sprIt_Sheet1.Cells.Get(10, 26).Value = ""
        Me.sprIt_Sheet1.Cells.Get(11, 26).Value = ""
        Me.sprIt_Sheet1.Cells.Get(12, 26).Value = ""
        Me.sprIt_Sheet1.Cells.Get(13, 26).Value = ""
        Me.sprIt_Sheet1.Cells.Get(14, 26).Value = ""
        Me.sprIt_Sheet1.Cells.Get(15, 26).Value = ""
        Me.sprIt_Sheet1.Cells.Get(16, 26).Value = ""
        Me.sprIt_Sheet1.Cells.Get(17, 26).Value = ""
        Me.sprIt_Sheet1.Cells.Get(18, 26).Value = ""
        Me.sprIt_Sheet1.Cells.Get(19, 26).Value = ""
        Me.sprIt_Sheet1.Cells.Get(20, 26).Value = ""
        Me.sprIt_Sheet1.Cells.Get(21, 26).Value = ""
        Me.sprIt_Sheet1.Cells.Get(22, 26).Value = ""
        Me.sprIt_Sheet1.Cells.Get(23, 26).Value = ""
        Me.sprIt_Sheet1.Cells.Get(24, 26).Value = ""
        Me.sprIt_Sheet1.Cells.Get(25, 26).Value = ""
        Me.sprIt_Sheet1.Cells.Get(26, 26).Value = ""
        Me.sprIt_Sheet1.Cells.Get(27, 26).Value = ""
        Me.sprIt_Sheet1.Cells.Get(28, 26).Value = ""
        Me.sprIt_Sheet1.Cells.Get(29, 26).Value = ""
        Me.sprIt_Sheet1.Cells.Get(30, 26).Value = ""
        Me.sprIt_Sheet1.Cells.Get(31, 26).Value = ""
        Me.sprIt_Sheet1.Cells.Get(32, 26).Value = ""
        Me.sprIt_Sheet1.Cells.Get(33, 26).Value = ""
        Me.sprIt_Sheet1.Cells.Get(34, 26).Value = ""
        Me.sprIt_Sheet1.Cells.Get(35, 26).Value = ""
        Me.sprIt_Sheet1.Cells.Get(36, 26).Value = ""
        Me.sprIt_Sheet1.Cells.Get(37, 26).Value = ""
        Me.sprIt_Sheet1.Cells.Get(38, 26).Value = ""
        Me.sprIt_Sheet1.Cells.Get(39, 26).Value = ""
        Me.sprIt_Sheet1.Cells.Get(40, 26).Value = ""
        Me.sprIt_Sheet1.Cells.Get(41, 26).Value = ""
        Me.sprIt_Sheet1.Cells.Get(42, 26).Value = ""
        Me.sprIt_Sheet1.Cells.Get(43, 26).Value = ""
        Me.sprIt_Sheet1.Cells.Get(44, 26).Value = ""
        Me.sprIt_Sheet1.Cells.Get(45, 26).Value = ""
        Me.sprIt_Sheet1.Cells.Get(46, 26).Value = ""
        Me.sprIt_Sheet1.Cells.Get(47, 26).Value = ""
        Me.sprIt_Sheet1.Cells.Get(48, 26).Value = ""
        Me.sprIt_Sheet1.Cells.Get(49, 26).Value = ""
        Me.sprIt_Sheet1.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprIt_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprIt_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprIt_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprIt_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprIt_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
        Me.sprIt_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprIt_Sheet1.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprIt_Sheet1.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprIt_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprIt_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprIt_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprIt_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprIt_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprIt_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprIt_Sheet1.ColumnFooterSheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprIt_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "병실"
        Me.sprIt_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "진찰"
        Me.sprIt_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "의사"
        Me.sprIt_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "수진자"
        Me.sprIt_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "차트번호"
        Me.sprIt_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "유형"
        Me.sprIt_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "나이"
        Me.sprIt_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "성"
        Me.sprIt_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "입원일자"
        Me.sprIt_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "HD"
        Me.sprIt_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "수술일자"
        Me.sprIt_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "POD"
        Me.sprIt_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "Remark"
        Me.sprIt_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "수술명"
        Me.sprIt_Sheet1.ColumnHeader.Cells.Get(0, 14).Value = "피보명"
        Me.sprIt_Sheet1.ColumnHeader.Cells.Get(0, 15).Value = "전화번호"
        Me.sprIt_Sheet1.ColumnHeader.Cells.Get(0, 16).Value = "휴대전화"
        Me.sprIt_Sheet1.ColumnHeader.Cells.Get(0, 17).Value = "보호자"
        Me.sprIt_Sheet1.ColumnHeader.Cells.Get(0, 18).Value = "보호자전화번호"
        Me.sprIt_Sheet1.ColumnHeader.Cells.Get(0, 19).Value = "병실코드"
        Me.sprIt_Sheet1.ColumnHeader.Cells.Get(0, 20).Value = "적용일자"
        Me.sprIt_Sheet1.ColumnHeader.Cells.Get(0, 21).Value = "사용자"
        Me.sprIt_Sheet1.ColumnHeader.Cells.Get(0, 22).Value = "비고"
        Me.sprIt_Sheet1.ColumnHeader.Cells.Get(0, 23).Value = "상병코드"
        Me.sprIt_Sheet1.ColumnHeader.Cells.Get(0, 24).Value = "상병명칭"
        Me.sprIt_Sheet1.ColumnHeader.Cells.Get(0, 25).Value = "과목"
        Me.sprIt_Sheet1.ColumnHeader.Cells.Get(0, 26).Value = "보험회사"
        Me.sprIt_Sheet1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprIt_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprIt_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprIt_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprIt_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprIt_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderEnhanced"
        Me.sprIt_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprIt_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprIt_Sheet1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprIt_Sheet1.Columns.Get(0).CellType = TextCellType1
        Me.sprIt_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprIt_Sheet1.Columns.Get(0).Label = "병실"
        Me.sprIt_Sheet1.Columns.Get(0).Locked = True
        Me.sprIt_Sheet1.Columns.Get(0).Tag = "병실"
        Me.sprIt_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprIt_Sheet1.Columns.Get(0).Width = 120.0!
        Me.sprIt_Sheet1.Columns.Get(1).CellType = TextCellType2
        Me.sprIt_Sheet1.Columns.Get(1).Label = "진찰"
        Me.sprIt_Sheet1.Columns.Get(1).Locked = True
        Me.sprIt_Sheet1.Columns.Get(1).Tag = "진찰"
        Me.sprIt_Sheet1.Columns.Get(1).Width = 0.0!
        Me.sprIt_Sheet1.Columns.Get(2).CellType = TextCellType3
        Me.sprIt_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprIt_Sheet1.Columns.Get(2).Label = "의사"
        Me.sprIt_Sheet1.Columns.Get(2).Locked = True
        Me.sprIt_Sheet1.Columns.Get(2).Tag = "의사"
        Me.sprIt_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprIt_Sheet1.Columns.Get(3).CellType = TextCellType4
        Me.sprIt_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprIt_Sheet1.Columns.Get(3).Label = "수진자"
        Me.sprIt_Sheet1.Columns.Get(3).Locked = True
        Me.sprIt_Sheet1.Columns.Get(3).Tag = "수진자"
        Me.sprIt_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprIt_Sheet1.Columns.Get(4).CellType = TextCellType5
        Me.sprIt_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprIt_Sheet1.Columns.Get(4).Label = "차트번호"
        Me.sprIt_Sheet1.Columns.Get(4).Locked = True
        Me.sprIt_Sheet1.Columns.Get(4).Tag = "차트번호"
        Me.sprIt_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprIt_Sheet1.Columns.Get(4).Width = 70.0!
        Me.sprIt_Sheet1.Columns.Get(5).CellType = TextCellType6
        Me.sprIt_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprIt_Sheet1.Columns.Get(5).Label = "유형"
        Me.sprIt_Sheet1.Columns.Get(5).Locked = True
        Me.sprIt_Sheet1.Columns.Get(5).Tag = "유형"
        Me.sprIt_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprIt_Sheet1.Columns.Get(5).Width = 40.0!
        Me.sprIt_Sheet1.Columns.Get(6).CellType = TextCellType7
        Me.sprIt_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprIt_Sheet1.Columns.Get(6).Label = "나이"
        Me.sprIt_Sheet1.Columns.Get(6).Locked = True
        Me.sprIt_Sheet1.Columns.Get(6).Tag = "나이"
        Me.sprIt_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprIt_Sheet1.Columns.Get(6).Width = 40.0!
        Me.sprIt_Sheet1.Columns.Get(7).CellType = TextCellType8
        Me.sprIt_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprIt_Sheet1.Columns.Get(7).Label = "성"
        Me.sprIt_Sheet1.Columns.Get(7).Locked = True
        Me.sprIt_Sheet1.Columns.Get(7).Tag = "성"
        Me.sprIt_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprIt_Sheet1.Columns.Get(7).Width = 30.0!
        Me.sprIt_Sheet1.Columns.Get(8).CellType = TextCellType9
        Me.sprIt_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprIt_Sheet1.Columns.Get(8).Label = "입원일자"
        Me.sprIt_Sheet1.Columns.Get(8).Locked = True
        Me.sprIt_Sheet1.Columns.Get(8).Tag = "입원일자"
        Me.sprIt_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprIt_Sheet1.Columns.Get(8).Width = 75.0!
        Me.sprIt_Sheet1.Columns.Get(9).CellType = TextCellType10
        Me.sprIt_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprIt_Sheet1.Columns.Get(9).Label = "HD"
        Me.sprIt_Sheet1.Columns.Get(9).Locked = True
        Me.sprIt_Sheet1.Columns.Get(9).Tag = "HD"
        Me.sprIt_Sheet1.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprIt_Sheet1.Columns.Get(9).Width = 40.0!
        MaskCellType1.Mask = "####-##-##"
        Me.sprIt_Sheet1.Columns.Get(10).CellType = MaskCellType1
        Me.sprIt_Sheet1.Columns.Get(10).Label = "수술일자"
        Me.sprIt_Sheet1.Columns.Get(10).Tag = "수술일자"
        Me.sprIt_Sheet1.Columns.Get(10).Width = 70.0!
        Me.sprIt_Sheet1.Columns.Get(11).CellType = TextCellType11
        Me.sprIt_Sheet1.Columns.Get(11).Label = "POD"
        Me.sprIt_Sheet1.Columns.Get(11).Locked = True
        Me.sprIt_Sheet1.Columns.Get(11).Tag = "POD"
        Me.sprIt_Sheet1.Columns.Get(11).Width = 40.0!
        Me.sprIt_Sheet1.Columns.Get(12).CellType = TextCellType12
        Me.sprIt_Sheet1.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprIt_Sheet1.Columns.Get(12).Label = "Remark"
        Me.sprIt_Sheet1.Columns.Get(12).Tag = "Remark"
        Me.sprIt_Sheet1.Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprIt_Sheet1.Columns.Get(12).Width = 300.0!
        Me.sprIt_Sheet1.Columns.Get(13).CellType = TextCellType13
        Me.sprIt_Sheet1.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprIt_Sheet1.Columns.Get(13).Label = "수술명"
        Me.sprIt_Sheet1.Columns.Get(13).Tag = "수술명"
        Me.sprIt_Sheet1.Columns.Get(13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprIt_Sheet1.Columns.Get(13).Width = 160.0!
        Me.sprIt_Sheet1.Columns.Get(14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprIt_Sheet1.Columns.Get(14).Label = "피보명"
        Me.sprIt_Sheet1.Columns.Get(14).Locked = True
        Me.sprIt_Sheet1.Columns.Get(14).Tag = "피보명"
        Me.sprIt_Sheet1.Columns.Get(14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprIt_Sheet1.Columns.Get(14).Width = 50.0!
        Me.sprIt_Sheet1.Columns.Get(15).CellType = TextCellType14
        Me.sprIt_Sheet1.Columns.Get(15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprIt_Sheet1.Columns.Get(15).Label = "전화번호"
        Me.sprIt_Sheet1.Columns.Get(15).Locked = True
        Me.sprIt_Sheet1.Columns.Get(15).Tag = "전화번호"
        Me.sprIt_Sheet1.Columns.Get(15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprIt_Sheet1.Columns.Get(15).Width = 110.0!
        Me.sprIt_Sheet1.Columns.Get(16).CellType = TextCellType15
        Me.sprIt_Sheet1.Columns.Get(16).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprIt_Sheet1.Columns.Get(16).Label = "휴대전화"
        Me.sprIt_Sheet1.Columns.Get(16).Tag = "휴대전화"
        Me.sprIt_Sheet1.Columns.Get(16).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprIt_Sheet1.Columns.Get(16).Width = 110.0!
        Me.sprIt_Sheet1.Columns.Get(17).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprIt_Sheet1.Columns.Get(17).Label = "보호자"
        Me.sprIt_Sheet1.Columns.Get(17).Tag = "보호자"
        Me.sprIt_Sheet1.Columns.Get(17).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprIt_Sheet1.Columns.Get(17).Width = 50.0!
        Me.sprIt_Sheet1.Columns.Get(18).CellType = TextCellType16
        Me.sprIt_Sheet1.Columns.Get(18).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprIt_Sheet1.Columns.Get(18).Label = "보호자전화번호"
        Me.sprIt_Sheet1.Columns.Get(18).Tag = "보호자전화번호"
        Me.sprIt_Sheet1.Columns.Get(18).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprIt_Sheet1.Columns.Get(18).Width = 110.0!
        Me.sprIt_Sheet1.Columns.Get(19).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprIt_Sheet1.Columns.Get(19).Label = "병실코드"
        Me.sprIt_Sheet1.Columns.Get(19).Locked = True
        Me.sprIt_Sheet1.Columns.Get(19).Tag = "병실코드"
        Me.sprIt_Sheet1.Columns.Get(19).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprIt_Sheet1.Columns.Get(19).Width = 75.0!
        Me.sprIt_Sheet1.Columns.Get(20).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprIt_Sheet1.Columns.Get(20).Label = "적용일자"
        Me.sprIt_Sheet1.Columns.Get(20).Locked = True
        Me.sprIt_Sheet1.Columns.Get(20).Tag = "적용일자"
        Me.sprIt_Sheet1.Columns.Get(20).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprIt_Sheet1.Columns.Get(20).Width = 0.0!
        Me.sprIt_Sheet1.Columns.Get(21).Label = "사용자"
        Me.sprIt_Sheet1.Columns.Get(21).Locked = True
        Me.sprIt_Sheet1.Columns.Get(21).Tag = "사용자"
        Me.sprIt_Sheet1.Columns.Get(22).CellType = TextCellType17
        Me.sprIt_Sheet1.Columns.Get(22).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprIt_Sheet1.Columns.Get(22).Label = "비고"
        Me.sprIt_Sheet1.Columns.Get(22).Locked = False
        Me.sprIt_Sheet1.Columns.Get(22).Tag = "비고"
        Me.sprIt_Sheet1.Columns.Get(22).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprIt_Sheet1.Columns.Get(22).Width = 130.0!
        TextCellType18.ReadOnly = True
        Me.sprIt_Sheet1.Columns.Get(23).CellType = TextCellType18
        Me.sprIt_Sheet1.Columns.Get(23).Label = "상병코드"
        Me.sprIt_Sheet1.Columns.Get(23).Tag = "상병코드"
        TextCellType19.ReadOnly = True
        Me.sprIt_Sheet1.Columns.Get(24).CellType = TextCellType19
        Me.sprIt_Sheet1.Columns.Get(24).Label = "상병명칭"
        Me.sprIt_Sheet1.Columns.Get(24).Tag = "상병명칭"
        Me.sprIt_Sheet1.Columns.Get(24).Width = 124.0!
        Me.sprIt_Sheet1.Columns.Get(25).Label = "과목"
        Me.sprIt_Sheet1.Columns.Get(25).Tag = "과목"
        Me.sprIt_Sheet1.Columns.Get(26).CellType = TextCellType20
        Me.sprIt_Sheet1.Columns.Get(26).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprIt_Sheet1.Columns.Get(26).Label = "보험회사"
        Me.sprIt_Sheet1.Columns.Get(26).Locked = True
        Me.sprIt_Sheet1.Columns.Get(26).Tag = "보험회사"
        Me.sprIt_Sheet1.Columns.Get(26).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprIt_Sheet1.Columns.Get(26).Width = 151.0!
        Me.sprIt_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprIt_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprIt_Sheet1.DefaultStyle.Locked = False
        Me.sprIt_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprIt_Sheet1.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprIt_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprIt_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprIt_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprIt_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprIt_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarEnhanced"
        Me.sprIt_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprIt_Sheet1.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprIt_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.sprIt_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.sprIt_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprIt_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprIt_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
        EnhancedRowHeaderRenderer2.BackColor = System.Drawing.Color.Empty
        EnhancedRowHeaderRenderer2.BackColor2 = System.Drawing.Color.Empty
        EnhancedRowHeaderRenderer2.DarkColor = System.Drawing.Color.Empty
        EnhancedRowHeaderRenderer2.Font = Nothing
        EnhancedRowHeaderRenderer2.ForeColor = System.Drawing.Color.Empty
        EnhancedRowHeaderRenderer2.HorizontalAlignment = FarPoint.Win.HorizontalAlignment.Left
        EnhancedRowHeaderRenderer2.LightColor = System.Drawing.Color.Empty
        EnhancedRowHeaderRenderer2.Name = Nothing
        EnhancedRowHeaderRenderer2.TextRotationAngle = 0R
        EnhancedRowHeaderRenderer2.VerticalAlignment = FarPoint.Win.VerticalAlignment.Top
        Me.sprIt_Sheet1.FilterBarHeaderStyle.Renderer = EnhancedRowHeaderRenderer2
        Me.sprIt_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprIt_Sheet1.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprIt_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprIt_Sheet1.Protect = True
        Me.sprIt_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprIt_Sheet1.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprIt_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprIt_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprIt_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprIt_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprIt_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.sprIt_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprIt_Sheet1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprIt_Sheet1.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprIt_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprIt_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprIt_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprIt_Sheet1.SheetCornerStyle.Locked = False
        Me.sprIt_Sheet1.SheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprIt_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprIt_Sheet1.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprIt_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        'Panel1
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.Panel1.Controls.Add(Me.chkTeTodayLong)
        Me.Panel1.Controls.Add(Me.cmbAlign)
        Me.Panel1.Controls.Add(Me.LabelX10)
        Me.Panel1.Controls.Add(Me.btnColSetting)
        Me.Panel1.Controls.Add(Me.LabelX1)
        Me.Panel1.Controls.Add(Me.LabelX2)
        Me.Panel1.Controls.Add(Me.txtSuname)
        Me.Panel1.Controls.Add(Me.txtChart)
        Me.Panel1.Controls.Add(Me.TodayDischargeCheck)
        Me.Panel1.Controls.Add(Me.chkBlank)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(1, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1292, 35)
        Me.Panel1.TabIndex = 15
        'cmbAlign
        Me.cmbAlign.DisplayMember = "Text"
        Me.cmbAlign.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbAlign.FormattingEnabled = True
        Me.cmbAlign.ItemHeight = 16
        Me.cmbAlign.Location = New System.Drawing.Point(597, 6)
        Me.cmbAlign.Name = "cmbAlign"
        Me.cmbAlign.Size = New System.Drawing.Size(70, 22)
        Me.cmbAlign.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmbAlign.TabIndex = 67
        'LabelX10
        Me.LabelX10.AutoSize = True
        Me.LabelX10.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX10.Font = New System.Drawing.Font("굴림", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX10.Location = New System.Drawing.Point(498, 9)
        Me.LabelX10.Name = "LabelX10"
        Me.LabelX10.Size = New System.Drawing.Size(92, 19)
        Me.LabelX10.TabIndex = 68
        Me.LabelX10.Text = "폰트 세로정렬"
        'btnColSetting
        Me.btnColSetting.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnColSetting.BackColor = System.Drawing.Color.Transparent
        Me.btnColSetting.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnColSetting.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.btnColSetting.Location = New System.Drawing.Point(1174, 3)
        Me.btnColSetting.Name = "btnColSetting"
        Me.btnColSetting.Size = New System.Drawing.Size(115, 30)
        Me.btnColSetting.TabIndex = 8
        Me.btnColSetting.Text = "화면목록설정"
        Me.btnColSetting.UseVisualStyleBackColor = False
        'LabelX1
        Me.LabelX1.BackColor = System.Drawing.Color.Transparent
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX1.Location = New System.Drawing.Point(3, 8)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(70, 21)
        Me.LabelX1.TabIndex = 1
        Me.LabelX1.Text = "수진자명"
        Me.LabelX1.TextAlignment = System.Drawing.StringAlignment.Center
        'LabelX2
        Me.LabelX2.BackColor = System.Drawing.Color.Transparent
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX2.Location = New System.Drawing.Point(169, 8)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(40, 21)
        Me.LabelX2.TabIndex = 2
        Me.LabelX2.Text = "차트"
        Me.LabelX2.TextAlignment = System.Drawing.StringAlignment.Center
        'txtSuname
        Me.txtSuname.Border.Class = "TextBoxBorder"
        Me.txtSuname.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtSuname.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtSuname.Location = New System.Drawing.Point(79, 8)
        Me.txtSuname.Name = "txtSuname"
        Me.txtSuname.PreventEnterBeep = True
        Me.txtSuname.Size = New System.Drawing.Size(84, 21)
        Me.txtSuname.TabIndex = 3
        'txtChart
        Me.txtChart.Border.Class = "TextBoxBorder"
        Me.txtChart.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtChart.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtChart.Location = New System.Drawing.Point(215, 8)
        Me.txtChart.Name = "txtChart"
        Me.txtChart.PreventEnterBeep = True
        Me.txtChart.Size = New System.Drawing.Size(84, 21)
        Me.txtChart.TabIndex = 4
        'TodayDischargeCheck
        Me.TodayDischargeCheck.BackColor = System.Drawing.Color.Transparent
        Me.TodayDischargeCheck.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TodayDischargeCheck.Location = New System.Drawing.Point(311, 8)
        Me.TodayDischargeCheck.Name = "chkTe"
        Me.TodayDischargeCheck.Size = New System.Drawing.Size(76, 21)
        Me.TodayDischargeCheck.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.TodayDischargeCheck.TabIndex = 5
        Me.TodayDischargeCheck.Text = "퇴원환자"
        Me.TodayDischargeCheck.TextColor = System.Drawing.Color.Blue
        'chkBlank
        Me.chkBlank.BackColor = System.Drawing.Color.Transparent
        Me.chkBlank.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkBlank.Location = New System.Drawing.Point(393, 8)
        Me.chkBlank.Name = "chkBlank"
        Me.chkBlank.Size = New System.Drawing.Size(99, 21)
        Me.chkBlank.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkBlank.TabIndex = 6
        Me.chkBlank.Text = "빈병실숨기기"
        Me.chkBlank.TextColor = System.Drawing.Color.Blue
        'TabItem1
        Me.TabItem1.AttachedControl = Me.TabControlPanel1
        Me.TabItem1.Name = "TabItem1"
        Me.TabItem1.Text = "리스트"
        'TabControlPanel4
        Me.TabControlPanel4.Controls.Add(Me.sprShort3)
        Me.TabControlPanel4.Controls.Add(Me.pnlS3_top)
        Me.TabControlPanel4.DisabledBackColor = System.Drawing.Color.Empty
        Me.TabControlPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel4.Location = New System.Drawing.Point(0, 26)
        Me.TabControlPanel4.Name = "TabControlPanel4"
        Me.TabControlPanel4.Padding = New System.Windows.Forms.Padding(1)
        Me.TabControlPanel4.Size = New System.Drawing.Size(1294, 842)
        Me.TabControlPanel4.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(142, Byte), Integer), CType(CType(179, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.TabControlPanel4.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.TabControlPanel4.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel4.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.TabControlPanel4.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Top) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel4.Style.GradientAngle = 90
        Me.TabControlPanel4.TabIndex = 16
        Me.TabControlPanel4.TabItem = Me.TabItem4
        'sprShort3
        Me.sprShort3.AccessibleDescription = "sprShort2, Sheet1, Row 0, Column 0, "
        Me.sprShort3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprShort3.FocusRenderer = EnhancedFocusIndicatorRenderer1
        Me.sprShort3.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprShort3.HorizontalScrollBar.Name = ""
        Me.sprShort3.HorizontalScrollBar.Renderer = EnhancedScrollBarRenderer3
        Me.sprShort3.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprShort3.Location = New System.Drawing.Point(1, 36)
        Me.sprShort3.Name = "sprShort3"
        Me.sprShort3.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprShort3_Sheet1})
        Me.sprShort3.Size = New System.Drawing.Size(1292, 805)
        Me.sprShort3.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2007
        Me.sprShort3.TabIndex = 7
        'sprShort3_Sheet1
        Me.sprShort3_Sheet1.Reset()
        Me.sprShort3_Sheet1.SheetName = "Sheet1"
        Me.sprShort3_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprShort3_Sheet1.ColumnCount = 6
        Me.sprShort3_Sheet1.RowCount = 1
        Me.sprShort3_Sheet1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
        Me.sprShort3_Sheet1.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprShort3_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprShort3_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprShort3_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprShort3_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprShort3_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
        Me.sprShort3_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprShort3_Sheet1.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprShort3_Sheet1.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprShort3_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprShort3_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprShort3_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprShort3_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprShort3_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprShort3_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprShort3_Sheet1.ColumnFooterSheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprShort3_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "병동"
        Me.sprShort3_Sheet1.ColumnHeader.Cells.Get(0, 1).Tag = "ho"
        Me.sprShort3_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "호"
        Me.sprShort3_Sheet1.ColumnHeader.Cells.Get(0, 2).Tag = "name"
        Me.sprShort3_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Bed"
        Me.sprShort3_Sheet1.ColumnHeader.Cells.Get(0, 3).Tag = "sex"
        Me.sprShort3_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "이 름"
        Me.sprShort3_Sheet1.ColumnHeader.Cells.Get(0, 4).Tag = "age"
        Me.sprShort3_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "성"
        Me.sprShort3_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "나 이"
        Me.sprShort3_Sheet1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprShort3_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprShort3_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprShort3_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprShort3_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprShort3_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderEnhanced"
        Me.sprShort3_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprShort3_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprShort3_Sheet1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprShort3_Sheet1.ColumnHeader.Rows.Get(0).Height = 22.0!
        TextCellType21.Multiline = True
        Me.sprShort3_Sheet1.Columns.Get(0).CellType = TextCellType21
        Me.sprShort3_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprShort3_Sheet1.Columns.Get(0).Label = "병동"
        Me.sprShort3_Sheet1.Columns.Get(0).Tag = "bd"
        Me.sprShort3_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprShort3_Sheet1.Columns.Get(0).Width = 50.0!
        Me.sprShort3_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprShort3_Sheet1.Columns.Get(1).Label = "호"
        Me.sprShort3_Sheet1.Columns.Get(1).Tag = "ho"
        Me.sprShort3_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprShort3_Sheet1.Columns.Get(1).Width = 50.0!
        Me.sprShort3_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprShort3_Sheet1.Columns.Get(2).Label = "Bed"
        Me.sprShort3_Sheet1.Columns.Get(2).Tag = "bed"
        Me.sprShort3_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprShort3_Sheet1.Columns.Get(2).Width = 50.0!
        Me.sprShort3_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprShort3_Sheet1.Columns.Get(3).Label = "이 름"
        Me.sprShort3_Sheet1.Columns.Get(3).Tag = "name"
        Me.sprShort3_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprShort3_Sheet1.Columns.Get(4).Label = "성"
        Me.sprShort3_Sheet1.Columns.Get(4).Tag = "sex"
        Me.sprShort3_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprShort3_Sheet1.Columns.Get(4).Width = 33.0!
        Me.sprShort3_Sheet1.Columns.Get(5).Label = "나 이"
        Me.sprShort3_Sheet1.Columns.Get(5).Tag = "age"
        Me.sprShort3_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprShort3_Sheet1.Columns.Get(5).Width = 45.0!
        Me.sprShort3_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprShort3_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprShort3_Sheet1.DefaultStyle.Locked = False
        Me.sprShort3_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprShort3_Sheet1.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprShort3_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprShort3_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprShort3_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprShort3_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprShort3_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarEnhanced"
        Me.sprShort3_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprShort3_Sheet1.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprShort3_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.sprShort3_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.sprShort3_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprShort3_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprShort3_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
        EnhancedRowHeaderRenderer3.BackColor = System.Drawing.Color.Empty
        EnhancedRowHeaderRenderer3.BackColor2 = System.Drawing.Color.Empty
        EnhancedRowHeaderRenderer3.DarkColor = System.Drawing.Color.Empty
        EnhancedRowHeaderRenderer3.Font = Nothing
        EnhancedRowHeaderRenderer3.ForeColor = System.Drawing.Color.Empty
        EnhancedRowHeaderRenderer3.HorizontalAlignment = FarPoint.Win.HorizontalAlignment.Left
        EnhancedRowHeaderRenderer3.LightColor = System.Drawing.Color.Empty
        EnhancedRowHeaderRenderer3.Name = Nothing
        EnhancedRowHeaderRenderer3.TextRotationAngle = 0R
        EnhancedRowHeaderRenderer3.VerticalAlignment = FarPoint.Win.VerticalAlignment.Top
        Me.sprShort3_Sheet1.FilterBarHeaderStyle.Renderer = EnhancedRowHeaderRenderer3
        Me.sprShort3_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprShort3_Sheet1.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprShort3_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprShort3_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
        Me.sprShort3_Sheet1.Protect = True
        Me.sprShort3_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprShort3_Sheet1.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprShort3_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprShort3_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprShort3_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprShort3_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprShort3_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.sprShort3_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprShort3_Sheet1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprShort3_Sheet1.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprShort3_Sheet1.Rows.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprShort3_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprShort3_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprShort3_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprShort3_Sheet1.SheetCornerStyle.Locked = False
        Me.sprShort3_Sheet1.SheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprShort3_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprShort3_Sheet1.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprShort3_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        'pnlS3_top
        Me.pnlS3_top.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlS3_top.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlS3_top.Controls.Add(Me.chkTeTodayShort3)
        Me.pnlS3_top.Controls.Add(Me.LabelX8)
        Me.pnlS3_top.Controls.Add(Me.cmbColumn)
        Me.pnlS3_top.Controls.Add(Me.LabelX7)
        Me.pnlS3_top.Controls.Add(Me.txt_s3Suname)
        Me.pnlS3_top.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlS3_top.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlS3_top.Location = New System.Drawing.Point(1, 1)
        Me.pnlS3_top.Name = "pnlS3_top"
        Me.pnlS3_top.Size = New System.Drawing.Size(1292, 35)
        Me.pnlS3_top.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlS3_top.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.pnlS3_top.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.pnlS3_top.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.pnlS3_top.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.pnlS3_top.Style.GradientAngle = 90
        Me.pnlS3_top.TabIndex = 6
        'LabelX8
        Me.LabelX8.BackColor = System.Drawing.Color.Transparent
        Me.LabelX8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX8.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX8.Location = New System.Drawing.Point(179, 9)
        Me.LabelX8.Name = "LabelX8"
        Me.LabelX8.Size = New System.Drawing.Size(67, 21)
        Me.LabelX8.TabIndex = 9
        Me.LabelX8.Text = "컬럼개수"
        Me.LabelX8.TextAlignment = System.Drawing.StringAlignment.Center
        'cmbColumn
        Me.cmbColumn.DisplayMember = "Text"
        Me.cmbColumn.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbColumn.FormattingEnabled = True
        Me.cmbColumn.ItemHeight = 16
        Me.cmbColumn.Location = New System.Drawing.Point(252, 8)
        Me.cmbColumn.Name = "cmbColumn"
        Me.cmbColumn.Size = New System.Drawing.Size(80, 22)
        Me.cmbColumn.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmbColumn.TabIndex = 8
        'LabelX7
        Me.LabelX7.BackColor = System.Drawing.Color.Transparent
        Me.LabelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX7.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX7.Location = New System.Drawing.Point(11, 9)
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.Size = New System.Drawing.Size(70, 21)
        Me.LabelX7.TabIndex = 5
        Me.LabelX7.Text = "수진자명"
        Me.LabelX7.TextAlignment = System.Drawing.StringAlignment.Center
        'txt_s3Suname
        Me.txt_s3Suname.BackColor = System.Drawing.Color.White
        Me.txt_s3Suname.Border.Class = "TextBoxBorder"
        Me.txt_s3Suname.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_s3Suname.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt_s3Suname.Location = New System.Drawing.Point(87, 8)
        Me.txt_s3Suname.Name = "txt_s3Suname"
        Me.txt_s3Suname.PreventEnterBeep = True
        Me.txt_s3Suname.Size = New System.Drawing.Size(84, 21)
        Me.txt_s3Suname.TabIndex = 7
        'TabItem4
        Me.TabItem4.AttachedControl = Me.TabControlPanel4
        Me.TabItem4.Name = "TabItem4"
        Me.TabItem4.Text = "병실별"
        'iiMaesu
        Me.iiMaesu.AllowEmptyState = False
        Me.iiMaesu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.iiMaesu.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iiMaesu.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.iiMaesu.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiMaesu.Location = New System.Drawing.Point(1249, 40)
        Me.iiMaesu.MaxValue = 99
        Me.iiMaesu.MinValue = 1
        Me.iiMaesu.Name = "iiMaesu"
        Me.iiMaesu.ShowUpDown = True
        Me.iiMaesu.Size = New System.Drawing.Size(41, 21)
        Me.iiMaesu.TabIndex = 65
        Me.iiMaesu.Value = 1
        Me.iiMaesu.Visible = False
        'LabelX6
        Me.LabelX6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelX6.BackColor = System.Drawing.Color.White
        Me.LabelX6.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.LabelX6.BackgroundStyle.BorderBottomWidth = 1
        Me.LabelX6.BackgroundStyle.BorderColor = System.Drawing.Color.Black
        Me.LabelX6.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.LabelX6.BackgroundStyle.BorderLeftWidth = 1
        Me.LabelX6.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.LabelX6.BackgroundStyle.BorderRightWidth = 1
        Me.LabelX6.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.LabelX6.BackgroundStyle.BorderTopWidth = 1
        Me.LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX6.BackgroundStyle.PaddingTop = 3
        Me.LabelX6.Location = New System.Drawing.Point(1188, 38)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(104, 25)
        Me.LabelX6.TabIndex = 70
        Me.LabelX6.Text = "출력매수"
        Me.LabelX6.Visible = False
        'chkLandscape
        Me.chkLandscape.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkLandscape.BackColor = System.Drawing.Color.White
        Me.chkLandscape.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.chkLandscape.BackgroundStyle.BorderBottomWidth = 1
        Me.chkLandscape.BackgroundStyle.BorderColor = System.Drawing.Color.Black
        Me.chkLandscape.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.chkLandscape.BackgroundStyle.BorderLeftWidth = 1
        Me.chkLandscape.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.chkLandscape.BackgroundStyle.BorderRightWidth = 1
        Me.chkLandscape.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.chkLandscape.BackgroundStyle.BorderTopWidth = 1
        Me.chkLandscape.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkLandscape.BackgroundStyle.PaddingLeft = 3
        Me.chkLandscape.Location = New System.Drawing.Point(908, 38)
        Me.chkLandscape.Name = "chkLandscape"
        Me.chkLandscape.Size = New System.Drawing.Size(76, 24)
        Me.chkLandscape.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkLandscape.TabIndex = 71
        Me.chkLandscape.Text = "가로출력"
        'chkTeTodayLong
        Me.chkTeTodayLong.BackColor = System.Drawing.Color.Transparent
        Me.chkTeTodayLong.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkTeTodayLong.Location = New System.Drawing.Point(681, 7)
        Me.chkTeTodayLong.Name = "chkTeTodayLong"
        Me.chkTeTodayLong.Size = New System.Drawing.Size(154, 21)
        Me.chkTeTodayLong.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkTeTodayLong.TabIndex = 69
        Me.chkTeTodayLong.Text = "당일퇴원환자 보이기"
        Me.chkTeTodayLong.TextColor = System.Drawing.Color.Blue
        'chkTeTodayShort3
        Me.chkTeTodayShort3.BackColor = System.Drawing.Color.Transparent
        Me.chkTeTodayShort3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkTeTodayShort3.Location = New System.Drawing.Point(348, 8)
        Me.chkTeTodayShort3.Name = "chkTeTodayShort3"
        Me.chkTeTodayShort3.Size = New System.Drawing.Size(154, 21)
        Me.chkTeTodayShort3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkTeTodayShort3.TabIndex = 10
        Me.chkTeTodayShort3.Text = "당일퇴원환자 보이기"
        Me.chkTeTodayShort3.TextColor = System.Drawing.Color.Blue
        'FrmByungsil
        Me.ClientSize = New System.Drawing.Size(1294, 930)
        Me.Controls.Add(Me.chkLandscape)
        Me.Controls.Add(Me.iiMaesu)
        Me.Controls.Add(Me.LabelX6)
        Me.Controls.Add(Me.tabList)
        Me.Controls.Add(Me.Bar)
        Me.Controls.Add(Me.pnlTop)
        Me.DoubleBuffered = True
        Me.EnableGlass = False
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(2500, 1500)
        Me.Name = "FrmByungsil"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "병실현황"
        Me.mnuSub.ResumeLayout(False)
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop.PerformLayout()
        CType(Me.tabList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabList.ResumeLayout(False)
        Me.TabControlPanel2.ResumeLayout(False)
        CType(Me.pnlShortMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlShortMain.ResumeLayout(False)
        CType(Me.sprShort, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprShort_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlShortTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlShortTop.ResumeLayout(False)
        Me.TabControlPanel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.pnlColSetting.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.pnlSetting.ResumeLayout(False)
        Me.pnlSetting.PerformLayout()
        CType(Me.chkPrintLastCell.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkPrintColor.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkPrintBlack.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iiDefaultHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ResultSheet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprIt_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TabControlPanel4.ResumeLayout(False)
        CType(Me.sprShort3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprShort3_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlS3_top.ResumeLayout(False)
        CType(Me.iiMaesu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
