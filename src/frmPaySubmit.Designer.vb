Partial Class frmPaySubmit
    Inherits DevComponents.DotNetBar.OfficeForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim SuperTabPanelColorTable8 As DevComponents.DotNetBar.Rendering.SuperTabPanelColorTable = New DevComponents.DotNetBar.Rendering.SuperTabPanelColorTable()
        Dim SuperTabPanelItemColorTable5 As DevComponents.DotNetBar.Rendering.SuperTabPanelItemColorTable = New DevComponents.DotNetBar.Rendering.SuperTabPanelItemColorTable()
        Dim SuperTabLinearGradientColorTable5 As DevComponents.DotNetBar.Rendering.SuperTabLinearGradientColorTable = New DevComponents.DotNetBar.Rendering.SuperTabLinearGradientColorTable()
        Dim SuperTabPanelItemColorTable6 As DevComponents.DotNetBar.Rendering.SuperTabPanelItemColorTable = New DevComponents.DotNetBar.Rendering.SuperTabPanelItemColorTable()
        Dim SuperTabLinearGradientColorTable6 As DevComponents.DotNetBar.Rendering.SuperTabLinearGradientColorTable = New DevComponents.DotNetBar.Rendering.SuperTabLinearGradientColorTable()
        Dim FlatScrollBarRenderer5 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim FlatScrollBarRenderer6 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim FlatScrollBarRenderer1 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim FlatScrollBarRenderer2 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim GeneralCellType1 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim CurrencyCellType1 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType()
        Dim CurrencyCellType2 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType()
        Dim SuperTabPanelColorTable9 As DevComponents.DotNetBar.Rendering.SuperTabPanelColorTable = New DevComponents.DotNetBar.Rendering.SuperTabPanelColorTable()
        Dim SuperTabPanelItemColorTable7 As DevComponents.DotNetBar.Rendering.SuperTabPanelItemColorTable = New DevComponents.DotNetBar.Rendering.SuperTabPanelItemColorTable()
        Dim SuperTabLinearGradientColorTable7 As DevComponents.DotNetBar.Rendering.SuperTabLinearGradientColorTable = New DevComponents.DotNetBar.Rendering.SuperTabLinearGradientColorTable()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.PanelEx6 = New DevComponents.DotNetBar.PanelEx()
        Me.panelmain = New DevComponents.DotNetBar.TabControl()
        Me.TabControlPanel2 = New DevComponents.DotNetBar.TabControlPanel()
        Me.TabPayAdd = New DevComponents.DotNetBar.SuperTabControl()
        Me.SuperTabControlPanel1 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.sprPaySList = New FarPoint.Win.Spread.FpSpread()
        Me.sprPaySList_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprPaySubmit = New FarPoint.Win.Spread.FpSpread()
        Me.sprPaySubmit_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.PanelEx5 = New DevComponents.DotNetBar.PanelEx()
        Me.nextNext = New DevComponents.DotNetBar.ButtonX()
        Me.nextTest = New DevComponents.DotNetBar.ButtonX()
        Me.AddData0 = New DevComponents.DotNetBar.ButtonX()
        Me.dtpYmd = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.LabelX18 = New DevComponents.DotNetBar.LabelX()
        Me.SuperTabItem1 = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabControlPanel2 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.sprChartList = New FarPoint.Win.Spread.FpSpread()
        Me.sprChartList_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprPayYmd = New FarPoint.Win.Spread.FpSpread()
        Me.sprPayYmd_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.PanelEx9 = New DevComponents.DotNetBar.PanelEx()
        Me.SplitContainer4 = New System.Windows.Forms.SplitContainer()
        Me.txtSeekCode = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.optChart = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.optSuname = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.AddData1 = New DevComponents.DotNetBar.ButtonX()
        Me.lblChart = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtSuname = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX23 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX19 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX21 = New DevComponents.DotNetBar.LabelX()
        Me.txtJumin = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.SuperTabItem2 = New DevComponents.DotNetBar.SuperTabItem()
        Me.LabelX24 = New DevComponents.DotNetBar.LabelX()
        Me.PapBar = New DevComponents.DotNetBar.Controls.ProgressBarX()
        Me.TabDataInput = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabControlPanel4 = New DevComponents.DotNetBar.TabControlPanel()
        Me.sprPaySubmit2 = New FarPoint.Win.Spread.FpSpread()
        Me.sprPaySubmit2_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Bar2 = New DevComponents.DotNetBar.Controls.ProgressBarX()
        Me.PanelEx12 = New DevComponents.DotNetBar.PanelEx()
        Me.optPrint1 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.optPrint0 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.cmbSmChasu = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.LabelX28 = New DevComponents.DotNetBar.LabelX()
        Me.BtnSmPrint = New DevComponents.DotNetBar.ButtonX()
        Me.BtnSmGoHtex = New DevComponents.DotNetBar.ButtonX()
        Me.BtnSmCreate = New DevComponents.DotNetBar.ButtonX()
        Me.BtnSmSetup = New DevComponents.DotNetBar.ButtonX()
        Me.BtnSmExcel = New DevComponents.DotNetBar.ButtonX()
        Me.BtnSubmit = New DevComponents.DotNetBar.ButtonX()
        Me.TabDataSend = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabControlPanel3 = New DevComponents.DotNetBar.TabControlPanel()
        Me.SplitContainer5 = New System.Windows.Forms.SplitContainer()
        Me.sprPaySList1 = New FarPoint.Win.Spread.FpSpread()
        Me.sprPaySList1_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.gbDetail = New DevComponents.DotNetBar.PanelEx()
        Me.PanelEx14 = New DevComponents.DotNetBar.PanelEx()
        Me.lblRow = New System.Windows.Forms.Label()
        Me.lblPsNo = New System.Windows.Forms.Label()
        Me.lblPslNo = New System.Windows.Forms.Label()
        Me.cmbDCancel = New DevComponents.DotNetBar.ButtonX()
        Me.cmbDInsert = New DevComponents.DotNetBar.ButtonX()
        Me.lblDChart = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtDSuname = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX38 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX39 = New DevComponents.DotNetBar.LabelX()
        Me.sprDetail = New FarPoint.Win.Spread.FpSpread()
        Me.sprDetail_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.PanelEx13 = New DevComponents.DotNetBar.PanelEx()
        Me.LabelX36 = New DevComponents.DotNetBar.LabelX()
        Me.sprPaySubmit1 = New FarPoint.Win.Spread.FpSpread()
        Me.sprPaySubmit1_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.PanelEx10 = New DevComponents.DotNetBar.PanelEx()
        Me.LabelX37 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX33 = New DevComponents.DotNetBar.LabelX()
        Me.chkJumin = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.LabelX31 = New DevComponents.DotNetBar.LabelX()
        Me.ErrPan = New DevComponents.DotNetBar.PanelEx()
        Me.comError = New DevComponents.DotNetBar.ButtonX()
        Me.LabelX34 = New DevComponents.DotNetBar.LabelX()
        Me.lblError = New DevComponents.DotNetBar.LabelX()
        Me.LabelX32 = New DevComponents.DotNetBar.LabelX()
        Me.PaymentDatePicker = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.IncludeRegionalCheck = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkNotBigup = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.EndDatePicker = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.LabelX30 = New DevComponents.DotNetBar.LabelX()
        Me.StartDatePicker = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.LabelX27 = New DevComponents.DotNetBar.LabelX()
        Me.cmbChasu = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.LabelX29 = New DevComponents.DotNetBar.LabelX()
        Me.Bar1 = New DevComponents.DotNetBar.Controls.ProgressBarX()
        Me.TabDataCount = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabControlPanel1 = New DevComponents.DotNetBar.TabControlPanel()
        Me.lblInfo = New DevComponents.DotNetBar.LabelX()
        Me.Bar = New DevComponents.DotNetBar.Controls.ProgressBarX()
        Me.cmdButton = New DevComponents.DotNetBar.ButtonX()
        Me.PanelEx8 = New DevComponents.DotNetBar.PanelEx()
        Me.dtpEymd = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.LabelX16 = New DevComponents.DotNetBar.LabelX()
        Me.dtpSymd = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.LabelX15 = New DevComponents.DotNetBar.LabelX()
        Me.comJo = New DevComponents.DotNetBar.ButtonX()
        Me.txtName = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.optGain = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.optAll = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.txtChart = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX22 = New DevComponents.DotNetBar.LabelX()
        Me.PanelEx7 = New DevComponents.DotNetBar.PanelEx()
        Me.chkDuty = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.cmbSaup1 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.LabelX20 = New DevComponents.DotNetBar.LabelX()
        Me.TabDataMove = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.PanelEx4 = New DevComponents.DotNetBar.PanelEx()
        Me.YearSelector = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.LabelX25 = New DevComponents.DotNetBar.LabelX()
        Me.cmbSaup = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.LabelX11 = New DevComponents.DotNetBar.LabelX()
        Me.PanelEx2 = New DevComponents.DotNetBar.PanelEx()
        Me.lblReTotal = New DevComponents.DotNetBar.LabelX()
        Me.lblGunsu = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblBigupChong = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX10 = New DevComponents.DotNetBar.LabelX()
        Me.lblSunap = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX12 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX14 = New DevComponents.DotNetBar.LabelX()
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.txtChasuIlyun = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.PanelEx11 = New DevComponents.DotNetBar.PanelEx()
        Me.lblDamdangTel = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX8 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX9 = New DevComponents.DotNetBar.LabelX()
        Me.lblDamdang = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblBuseo = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX()
        Me.BtnGoHomeTex = New DevComponents.DotNetBar.ButtonX()
        Me.cmbAddChasu = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.BtnHelpSend = New DevComponents.DotNetBar.ButtonX()
        Me.BtnCountMake = New DevComponents.DotNetBar.ButtonX()
        Me.chkBoHeom = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.BtnHelpMake = New DevComponents.DotNetBar.ButtonX()
        Me.LabelX35 = New DevComponents.DotNetBar.LabelX()
        Me.BtnCancel = New DevComponents.DotNetBar.ButtonX()
        Me.BtnDelete = New DevComponents.DotNetBar.ButtonX()
        Me.LabelX17 = New DevComponents.DotNetBar.LabelX()
        Me.BtnDataCount = New DevComponents.DotNetBar.ButtonX()
        Me.BtnSave = New DevComponents.DotNetBar.ButtonX()
        Me.PanelEx3 = New DevComponents.DotNetBar.PanelEx()
        Me.PhoneBox = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.RepresentativeBox = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.lblSangho = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.lblYoyangKiho = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.lblSaupNO = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX13 = New DevComponents.DotNetBar.LabelX()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.PanelEx6.SuspendLayout()
        CType(Me.panelmain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelmain.SuspendLayout()
        Me.TabControlPanel2.SuspendLayout()
        CType(Me.TabPayAdd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPayAdd.SuspendLayout()
        Me.SuperTabControlPanel1.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.sprPaySList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprPaySList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprPaySubmit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprPaySubmit_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelEx5.SuspendLayout()
        CType(Me.dtpYmd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuperTabControlPanel2.SuspendLayout()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        CType(Me.sprChartList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprChartList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprPayYmd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprPayYmd_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelEx9.SuspendLayout()
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer4.Panel1.SuspendLayout()
        Me.SplitContainer4.Panel2.SuspendLayout()
        Me.SplitContainer4.SuspendLayout()
        Me.TabControlPanel4.SuspendLayout()
        CType(Me.sprPaySubmit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprPaySubmit2_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelEx12.SuspendLayout()
        Me.TabControlPanel3.SuspendLayout()
        CType(Me.SplitContainer5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer5.Panel1.SuspendLayout()
        Me.SplitContainer5.Panel2.SuspendLayout()
        Me.SplitContainer5.SuspendLayout()
        CType(Me.sprPaySList1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprPaySList1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbDetail.SuspendLayout()
        Me.PanelEx14.SuspendLayout()
        CType(Me.sprDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprDetail_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelEx13.SuspendLayout()
        CType(Me.sprPaySubmit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprPaySubmit1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelEx10.SuspendLayout()
        Me.ErrPan.SuspendLayout()
        CType(Me.PaymentDatePicker, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EndDatePicker, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StartDatePicker, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControlPanel1.SuspendLayout()
        Me.PanelEx8.SuspendLayout()
        CType(Me.dtpEymd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtpSymd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelEx7.SuspendLayout()
        Me.PanelEx4.SuspendLayout()
        Me.PanelEx2.SuspendLayout()
        Me.PanelEx1.SuspendLayout()
        Me.PanelEx11.SuspendLayout()
        Me.PanelEx3.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.PanelEx6)
        Me.SplitContainer1.Panel1.Controls.Add(Me.PanelEx4)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.PanelEx1)
        Me.SplitContainer1.Size = New System.Drawing.Size(1219, 787)
        Me.SplitContainer1.SplitterDistance = 1006
        Me.SplitContainer1.TabIndex = 0
        '
        'PanelEx6
        '
        Me.PanelEx6.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx6.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.OfficeMobile2014
        Me.PanelEx6.Controls.Add(Me.panelmain)
        Me.PanelEx6.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelEx6.Location = New System.Drawing.Point(0, 40)
        Me.PanelEx6.Name = "PanelEx6"
        Me.PanelEx6.Size = New System.Drawing.Size(1006, 747)
        Me.PanelEx6.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx6.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.PanelEx6.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.PanelEx6.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx6.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx6.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx6.Style.GradientAngle = 90
        Me.PanelEx6.TabIndex = 143
        '
        'panelmain
        '
        Me.panelmain.BackColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.panelmain.CanReorderTabs = False
        Me.panelmain.ColorScheme.TabBackground = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.panelmain.ColorScheme.TabBackground2 = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.panelmain.ColorScheme.TabItemBackground = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.panelmain.ColorScheme.TabItemBackground2 = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.panelmain.ColorScheme.TabItemBorderDark = System.Drawing.SystemColors.ActiveCaption
        Me.panelmain.ColorScheme.TabItemSelectedBackground2 = System.Drawing.SystemColors.ActiveCaption
        Me.panelmain.Controls.Add(Me.TabControlPanel3)
        Me.panelmain.Controls.Add(Me.TabControlPanel2)
        Me.panelmain.Controls.Add(Me.TabControlPanel1)
        Me.panelmain.Controls.Add(Me.TabControlPanel4)
        Me.panelmain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelmain.Location = New System.Drawing.Point(0, 0)
        Me.panelmain.Name = "panelmain"
        Me.panelmain.SelectedTabFont = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.panelmain.SelectedTabIndex = 4
        Me.panelmain.Size = New System.Drawing.Size(1006, 747)
        Me.panelmain.TabIndex = 19
        Me.panelmain.TabLayoutType = DevComponents.DotNetBar.eTabLayoutType.FixedWithNavigationBox
        Me.panelmain.Tabs.Add(Me.TabDataMove)
        Me.panelmain.Tabs.Add(Me.TabDataInput)
        Me.panelmain.Tabs.Add(Me.TabDataCount)
        Me.panelmain.Tabs.Add(Me.TabDataSend)
        Me.panelmain.Text = "TabControl1"
        '
        'TabControlPanel2
        '
        Me.TabControlPanel2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.TabControlPanel2.Controls.Add(Me.TabPayAdd)
        Me.TabControlPanel2.Controls.Add(Me.PapBar)
        Me.TabControlPanel2.DisabledBackColor = System.Drawing.Color.Empty
        Me.TabControlPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel2.Location = New System.Drawing.Point(0, 26)
        Me.TabControlPanel2.Name = "TabControlPanel2"
        Me.TabControlPanel2.Padding = New System.Windows.Forms.Padding(1)
        Me.TabControlPanel2.Size = New System.Drawing.Size(1006, 721)
        Me.TabControlPanel2.Style.BackColor1.Color = System.Drawing.SystemColors.ActiveCaption
        Me.TabControlPanel2.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.TabControlPanel2.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel2.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.TabControlPanel2.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel2.Style.GradientAngle = 90
        Me.TabControlPanel2.TabIndex = 5
        Me.TabControlPanel2.TabItem = Me.TabDataInput
        '
        'TabPayAdd
        '
        '
        '
        '
        Me.TabPayAdd.ControlBox.CloseBox.Name = ""
        '
        '
        '
        Me.TabPayAdd.ControlBox.MenuBox.Name = ""
        Me.TabPayAdd.ControlBox.Name = ""
        Me.TabPayAdd.ControlBox.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.TabPayAdd.ControlBox.MenuBox, Me.TabPayAdd.ControlBox.CloseBox})
        Me.TabPayAdd.Controls.Add(Me.SuperTabControlPanel1)
        Me.TabPayAdd.Controls.Add(Me.SuperTabControlPanel2)
        Me.TabPayAdd.Controls.Add(Me.LabelX24)
        Me.TabPayAdd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabPayAdd.Location = New System.Drawing.Point(1, 1)
        Me.TabPayAdd.Name = "TabPayAdd"
        Me.TabPayAdd.ReorderTabsEnabled = True
        Me.TabPayAdd.SelectedTabFont = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TabPayAdd.SelectedTabIndex = 0
        Me.TabPayAdd.Size = New System.Drawing.Size(1004, 696)
        Me.TabPayAdd.TabFont = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.TabPayAdd.TabIndex = 0
        Me.TabPayAdd.Tabs.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.SuperTabItem1, Me.SuperTabItem2})
        Me.TabPayAdd.Text = "SuperTabControl1"
        '
        'SuperTabControlPanel1
        '
        '
        '
        '
        Me.SuperTabControlPanel1.CanvasColor = System.Drawing.Color.Transparent
        Me.SuperTabControlPanel1.Controls.Add(Me.SplitContainer2)
        Me.SuperTabControlPanel1.Controls.Add(Me.PanelEx5)
        Me.SuperTabControlPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel1.Location = New System.Drawing.Point(0, 28)
        Me.SuperTabControlPanel1.Name = "SuperTabControlPanel1"
        SuperTabLinearGradientColorTable5.GradientAngle = 0
        SuperTabPanelItemColorTable5.Background = SuperTabLinearGradientColorTable5
        SuperTabPanelColorTable8.Bottom = SuperTabPanelItemColorTable5
        SuperTabLinearGradientColorTable6.Colors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(221, Byte), Integer))}
        SuperTabPanelItemColorTable6.Background = SuperTabLinearGradientColorTable6
        SuperTabPanelColorTable8.Default = SuperTabPanelItemColorTable6
        Me.SuperTabControlPanel1.PanelColor = SuperTabPanelColorTable8
        Me.SuperTabControlPanel1.Size = New System.Drawing.Size(1004, 668)
        Me.SuperTabControlPanel1.TabIndex = 1
        Me.SuperTabControlPanel1.TabItem = Me.SuperTabItem1
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 36)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.sprPaySList)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.sprPaySubmit)
        Me.SplitContainer2.Size = New System.Drawing.Size(1004, 632)
        Me.SplitContainer2.SplitterDistance = 287
        Me.SplitContainer2.TabIndex = 8
        '
        'sprPaySList
        '
        Me.sprPaySList.AccessibleDescription = "sprPaySList, Sheet1, Row 0, Column 0, "
        Me.sprPaySList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprPaySList.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprPaySList.HorizontalScrollBar.Name = ""
        FlatScrollBarRenderer5.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        FlatScrollBarRenderer5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        FlatScrollBarRenderer5.BorderActiveColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        FlatScrollBarRenderer5.TrackBarBackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.sprPaySList.HorizontalScrollBar.Renderer = FlatScrollBarRenderer5
        Me.sprPaySList.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprPaySList.Location = New System.Drawing.Point(0, 0)
        Me.sprPaySList.Name = "sprPaySList"
        Me.sprPaySList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprPaySList_Sheet1})
        Me.sprPaySList.Size = New System.Drawing.Size(287, 632)
        Me.sprPaySList.TabIndex = 0
        Me.sprPaySList.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprPaySList.VerticalScrollBar.Name = ""
        FlatScrollBarRenderer6.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        FlatScrollBarRenderer6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        FlatScrollBarRenderer6.BorderActiveColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        FlatScrollBarRenderer6.TrackBarBackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.sprPaySList.VerticalScrollBar.Renderer = FlatScrollBarRenderer6
        '
        'sprPaySList_Sheet1
        '
        Me.sprPaySList_Sheet1.Reset()
        Me.sprPaySList_Sheet1.SheetName = "Sheet1"
        Me.sprPaySList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprPaySList_Sheet1.ColumnCount = 3
        Me.sprPaySList_Sheet1.RowCount = 0
        Me.sprPaySList_Sheet1.ActiveColumnIndex = -1
        Me.sprPaySList_Sheet1.ActiveRowIndex = -1
        Me.sprPaySList_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprPaySList_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprPaySList_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprPaySList_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprPaySList_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprPaySList_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprPaySList_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "사업"
        Me.sprPaySList_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "년도"
        Me.sprPaySList_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "수납일자"
        Me.sprPaySList_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprPaySList_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprPaySList_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprPaySList_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPaySList_Sheet1.Columns.Get(0).Label = "사업"
        Me.sprPaySList_Sheet1.Columns.Get(0).Locked = True
        Me.sprPaySList_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPaySList_Sheet1.Columns.Get(0).Width = 44.0!
        Me.sprPaySList_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPaySList_Sheet1.Columns.Get(1).Label = "년도"
        Me.sprPaySList_Sheet1.Columns.Get(1).Locked = True
        Me.sprPaySList_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPaySList_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPaySList_Sheet1.Columns.Get(2).Label = "수납일자"
        Me.sprPaySList_Sheet1.Columns.Get(2).Locked = True
        Me.sprPaySList_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPaySList_Sheet1.Columns.Get(2).Width = 129.0!
        Me.sprPaySList_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprPaySList_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprPaySList_Sheet1.DefaultStyle.Locked = False
        Me.sprPaySList_Sheet1.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPaySList_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprPaySList_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprPaySList_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprPaySList_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprPaySList_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprPaySList_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprPaySList_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprPaySList_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.RowMode
        Me.sprPaySList_Sheet1.Protect = True
        Me.sprPaySList_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprPaySList_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprPaySList_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprPaySList_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprPaySList_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.Single
        Me.sprPaySList_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.sprPaySList_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprPaySList_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprPaySList_Sheet1.SheetCornerStyle.Locked = False
        Me.sprPaySList_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPaySList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'sprPaySubmit
        '
        Me.sprPaySubmit.AccessibleDescription = "sprPaySubmit, Sheet1, Row 0, Column 0, "
        Me.sprPaySubmit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprPaySubmit.EditModeReplace = True
        Me.sprPaySubmit.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprPaySubmit.HorizontalScrollBar.Name = ""
        FlatScrollBarRenderer1.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        FlatScrollBarRenderer1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        FlatScrollBarRenderer1.BorderActiveColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        FlatScrollBarRenderer1.TrackBarBackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.sprPaySubmit.HorizontalScrollBar.Renderer = FlatScrollBarRenderer1
        Me.sprPaySubmit.Location = New System.Drawing.Point(0, 0)
        Me.sprPaySubmit.Name = "sprPaySubmit"
        Me.sprPaySubmit.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprPaySubmit_Sheet1})
        Me.sprPaySubmit.Size = New System.Drawing.Size(713, 632)
        Me.sprPaySubmit.TabIndex = 33
        Me.sprPaySubmit.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprPaySubmit.VerticalScrollBar.Name = ""
        FlatScrollBarRenderer2.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        FlatScrollBarRenderer2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        FlatScrollBarRenderer2.BorderActiveColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        FlatScrollBarRenderer2.TrackBarBackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.sprPaySubmit.VerticalScrollBar.Renderer = FlatScrollBarRenderer2
        '
        'sprPaySubmit_Sheet1
        '
        Me.sprPaySubmit_Sheet1.Reset()
        Me.sprPaySubmit_Sheet1.SheetName = "Sheet1"
        Me.sprPaySubmit_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprPaySubmit_Sheet1.ColumnCount = 9
        Me.sprPaySubmit_Sheet1.RowCount = 0
        Me.sprPaySubmit_Sheet1.ActiveColumnIndex = -1
        Me.sprPaySubmit_Sheet1.ActiveRowIndex = -1
        Me.sprPaySubmit_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprPaySubmit_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprPaySubmit_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprPaySubmit_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprPaySubmit_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprPaySubmit_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprPaySubmit_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "차트번호"
        Me.sprPaySubmit_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "수진자명"
        Me.sprPaySubmit_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "생년월일/성별"
        Me.sprPaySubmit_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "지역"
        Me.sprPaySubmit_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "보험의료비"
        Me.sprPaySubmit_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "비급여"
        Me.sprPaySubmit_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "추가"
        Me.sprPaySubmit_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "NO"
        Me.sprPaySubmit_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "jm"
        Me.sprPaySubmit_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprPaySubmit_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprPaySubmit_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprPaySubmit_Sheet1.ColumnHeader.Rows.Get(0).Height = 18.0!
        TextCellType1.CharacterSet = FarPoint.Win.Spread.CellType.CharacterSet.Numeric
        TextCellType1.StringTrim = System.Drawing.StringTrimming.Character
        Me.sprPaySubmit_Sheet1.Columns.Get(0).CellType = TextCellType1
        Me.sprPaySubmit_Sheet1.Columns.Get(0).Label = "차트번호"
        Me.sprPaySubmit_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPaySubmit_Sheet1.Columns.Get(0).Width = 95.0!
        Me.sprPaySubmit_Sheet1.Columns.Get(1).Label = "수진자명"
        Me.sprPaySubmit_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPaySubmit_Sheet1.Columns.Get(1).Width = 121.0!
        GeneralCellType1.ReadOnly = True
        Me.sprPaySubmit_Sheet1.Columns.Get(2).CellType = GeneralCellType1
        Me.sprPaySubmit_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPaySubmit_Sheet1.Columns.Get(2).Label = "생년월일/성별"
        Me.sprPaySubmit_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPaySubmit_Sheet1.Columns.Get(2).Width = 112.0!
        Me.sprPaySubmit_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPaySubmit_Sheet1.Columns.Get(3).Label = "지역"
        Me.sprPaySubmit_Sheet1.Columns.Get(3).Locked = True
        Me.sprPaySubmit_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPaySubmit_Sheet1.Columns.Get(3).Width = 31.0!
        CurrencyCellType1.MaximumValue = New Decimal(New Integer() {1410065407, 2, 0, 131072})
        CurrencyCellType1.MinimumValue = New Decimal(New Integer() {1410065407, 2, 0, -2147352576})
        CurrencyCellType1.Separator = ","
        CurrencyCellType1.ShowCurrencySymbol = False
        CurrencyCellType1.ShowSeparator = True
        CurrencyCellType1.StringTrim = System.Drawing.StringTrimming.Character
        Me.sprPaySubmit_Sheet1.Columns.Get(4).CellType = CurrencyCellType1
        Me.sprPaySubmit_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprPaySubmit_Sheet1.Columns.Get(4).Label = "보험의료비"
        Me.sprPaySubmit_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPaySubmit_Sheet1.Columns.Get(4).Width = 109.0!
        CurrencyCellType2.MaximumValue = New Decimal(New Integer() {1410065407, 2, 0, 131072})
        CurrencyCellType2.MinimumValue = New Decimal(New Integer() {1410065407, 2, 0, -2147352576})
        CurrencyCellType2.Separator = ","
        CurrencyCellType2.ShowCurrencySymbol = False
        CurrencyCellType2.ShowSeparator = True
        CurrencyCellType2.StringTrim = System.Drawing.StringTrimming.Character
        Me.sprPaySubmit_Sheet1.Columns.Get(5).CellType = CurrencyCellType2
        Me.sprPaySubmit_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprPaySubmit_Sheet1.Columns.Get(5).Label = "비급여"
        Me.sprPaySubmit_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPaySubmit_Sheet1.Columns.Get(5).Width = 106.0!
        Me.sprPaySubmit_Sheet1.Columns.Get(6).Label = "추가"
        Me.sprPaySubmit_Sheet1.Columns.Get(6).Width = 0.0!
        Me.sprPaySubmit_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPaySubmit_Sheet1.Columns.Get(7).Label = "NO"
        Me.sprPaySubmit_Sheet1.Columns.Get(7).Locked = True
        Me.sprPaySubmit_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPaySubmit_Sheet1.Columns.Get(7).Width = 74.0!
        Me.sprPaySubmit_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPaySubmit_Sheet1.Columns.Get(8).Label = "jm"
        Me.sprPaySubmit_Sheet1.Columns.Get(8).Locked = True
        Me.sprPaySubmit_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPaySubmit_Sheet1.Columns.Get(8).Visible = False
        Me.sprPaySubmit_Sheet1.Columns.Get(8).Width = 177.0!
        Me.sprPaySubmit_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprPaySubmit_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprPaySubmit_Sheet1.DefaultStyle.Locked = False
        Me.sprPaySubmit_Sheet1.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPaySubmit_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprPaySubmit_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprPaySubmit_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprPaySubmit_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprPaySubmit_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprPaySubmit_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprPaySubmit_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprPaySubmit_Sheet1.Protect = True
        Me.sprPaySubmit_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprPaySubmit_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprPaySubmit_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprPaySubmit_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprPaySubmit_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprPaySubmit_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprPaySubmit_Sheet1.SheetCornerStyle.Locked = False
        Me.sprPaySubmit_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPaySubmit_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'PanelEx5
        '
        Me.PanelEx5.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx5.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.OfficeMobile2014
        Me.PanelEx5.Controls.Add(Me.nextNext)
        Me.PanelEx5.Controls.Add(Me.nextTest)
        Me.PanelEx5.Controls.Add(Me.AddData0)
        Me.PanelEx5.Controls.Add(Me.dtpYmd)
        Me.PanelEx5.Controls.Add(Me.LabelX18)
        Me.PanelEx5.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx5.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelEx5.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx5.Name = "PanelEx5"
        Me.PanelEx5.Size = New System.Drawing.Size(1004, 36)
        Me.PanelEx5.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx5.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PanelEx5.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PanelEx5.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx5.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx5.Style.BorderWidth = 0
        Me.PanelEx5.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx5.Style.GradientAngle = 90
        Me.PanelEx5.TabIndex = 4
        '
        'nextNext
        '
        Me.nextNext.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.nextNext.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.nextNext.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.nextNext.CustomColorName = "MyColors1"
        Me.nextNext.ImagePosition = DevComponents.DotNetBar.eImagePosition.Right
        Me.nextNext.Location = New System.Drawing.Point(364, 4)
        Me.nextNext.Name = "nextNext"
        Me.nextNext.Size = New System.Drawing.Size(64, 30)
        Me.nextNext.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.nextNext.Symbol = ChrW(&HF054)
        Me.nextNext.TabIndex = 31
        Me.nextNext.Text = "다음"
        '
        'nextTest
        '
        Me.nextTest.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.nextTest.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.nextTest.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.nextTest.CustomColorName = "MyColors1"
        Me.nextTest.Location = New System.Drawing.Point(292, 4)
        Me.nextTest.Name = "nextTest"
        Me.nextTest.Size = New System.Drawing.Size(66, 30)
        Me.nextTest.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.nextTest.Symbol = ChrW(&HF053)
        Me.nextTest.TabIndex = 30
        Me.nextTest.Text = "이전"
        '
        'AddData0
        '
        Me.AddData0.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.AddData0.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.AddData0.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.AddData0.ImageTextSpacing = -4
        Me.AddData0.Location = New System.Drawing.Point(913, 7)
        Me.AddData0.Name = "AddData0"
        Me.AddData0.Size = New System.Drawing.Size(80, 23)
        Me.AddData0.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.AddData0.Symbol = "57403"
        Me.AddData0.SymbolSet = DevComponents.DotNetBar.eSymbolSet.Material
        Me.AddData0.TabIndex = 32
        Me.AddData0.Text = "추가"
        Me.AddData0.TextColor = System.Drawing.Color.Blue
        '
        'dtpYmd
        '
        '
        '
        '
        Me.dtpYmd.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.dtpYmd.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpYmd.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.dtpYmd.ButtonDropDown.Visible = True
        Me.dtpYmd.IsPopupCalendarOpen = False
        Me.dtpYmd.Location = New System.Drawing.Point(112, 8)
        '
        '
        '
        Me.dtpYmd.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpYmd.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.dtpYmd.MonthCalendar.ClearButtonVisible = True
        Me.dtpYmd.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.dtpYmd.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.dtpYmd.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.dtpYmd.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.dtpYmd.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.dtpYmd.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.dtpYmd.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpYmd.MonthCalendar.DisplayMonth = New Date(2018, 10, 1, 0, 0, 0, 0)
        Me.dtpYmd.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.CalendarBackground
        Me.dtpYmd.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.dtpYmd.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.CalendarTitleBackground
        Me.dtpYmd.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpYmd.MonthCalendar.TodayButtonVisible = True
        Me.dtpYmd.Name = "dtpYmd"
        Me.dtpYmd.Size = New System.Drawing.Size(125, 21)
        Me.dtpYmd.Style = DevComponents.DotNetBar.eDotNetBarStyle.OfficeMobile2014
        Me.dtpYmd.TabIndex = 29
        '
        'LabelX18
        '
        Me.LabelX18.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX18.FontBold = True
        Me.LabelX18.Location = New System.Drawing.Point(36, 9)
        Me.LabelX18.Name = "LabelX18"
        Me.LabelX18.Size = New System.Drawing.Size(69, 23)
        Me.LabelX18.TabIndex = 140
        Me.LabelX18.Text = "수납일자"
        '
        'SuperTabItem1
        '
        Me.SuperTabItem1.AttachedControl = Me.SuperTabControlPanel1
        Me.SuperTabItem1.GlobalItem = False
        Me.SuperTabItem1.Name = "SuperTabItem1"
        Me.SuperTabItem1.Text = "수납일자별"
        '
        'SuperTabControlPanel2
        '
        Me.SuperTabControlPanel2.Controls.Add(Me.SplitContainer3)
        Me.SuperTabControlPanel2.Controls.Add(Me.PanelEx9)
        Me.SuperTabControlPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel2.Location = New System.Drawing.Point(0, 28)
        Me.SuperTabControlPanel2.Name = "SuperTabControlPanel2"
        SuperTabLinearGradientColorTable7.Colors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(221, Byte), Integer))}
        SuperTabPanelItemColorTable7.Background = SuperTabLinearGradientColorTable7
        SuperTabPanelColorTable9.Default = SuperTabPanelItemColorTable7
        Me.SuperTabControlPanel2.PanelColor = SuperTabPanelColorTable9
        Me.SuperTabControlPanel2.Size = New System.Drawing.Size(1004, 668)
        Me.SuperTabControlPanel2.TabIndex = 0
        Me.SuperTabControlPanel2.TabItem = Me.SuperTabItem2
        '
        'SplitContainer3
        '
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.Location = New System.Drawing.Point(0, 36)
        Me.SplitContainer3.Name = "SplitContainer3"
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.sprChartList)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.sprPayYmd)
        Me.SplitContainer3.Size = New System.Drawing.Size(1004, 632)
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub
End Class
