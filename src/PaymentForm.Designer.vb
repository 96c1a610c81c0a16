Partial Class PaymentForm
    Inherits DevComponents.DotNetBar.OfficeForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.pnlTitle = New DevComponents.DotNetBar.PanelEx()
        Me.pnlMisuSelect = New System.Windows.Forms.Panel()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.optTe = New System.Windows.Forms.RadioButton()
        Me.optJae = New System.Windows.Forms.RadioButton()
        Me.btnBigup = New DevComponents.DotNetBar.ButtonX()
        Me.ContextMenuBar1 = New DevComponents.DotNetBar.ContextMenuBar()
        Me.btnMisu = New DevComponents.DotNetBar.ButtonItem()
        Me.미수발생삭제 = New DevComponents.DotNetBar.ButtonItem()
        Me.미수수납삭제 = New DevComponents.DotNetBar.ButtonItem()
        Me.cmdPrinter = New DevComponents.DotNetBar.ButtonX()
        Me.cmdExcel = New DevComponents.DotNetBar.ButtonX()
        Me.cmdOK = New DevComponents.DotNetBar.ButtonX()
        Me.cmdPrint = New DevComponents.DotNetBar.ButtonX()
        Me.cmdExit = New DevComponents.DotNetBar.ButtonX()
        Me.cmbItem = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.ComboItem1 = New DevComponents.Editors.ComboItem()
        Me.ComboItem2 = New DevComponents.Editors.ComboItem()
        Me.ComboItem3 = New DevComponents.Editors.ComboItem()
        Me.ComboItem4 = New DevComponents.Editors.ComboItem()
        Me.ComboItem5 = New DevComponents.Editors.ComboItem()
        Me.ComboItem6 = New DevComponents.Editors.ComboItem()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.ChkAuto = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.cmbAlign = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.lblAlign = New DevComponents.DotNetBar.LabelX()
        Me.pnlBase = New DevComponents.DotNetBar.PanelEx()
        Me.SubCategoryCombo = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.cmbIbWesnGu = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.cmbGubun = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.cmbJinchal = New pelnodexControls.ComboCheckList()
        Me.txtSuname = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtChart = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.cmdSearch = New DevComponents.DotNetBar.ButtonX()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.optWe = New System.Windows.Forms.RadioButton()
        Me.optIb = New System.Windows.Forms.RadioButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.optJinchal = New System.Windows.Forms.RadioButton()
        Me.optSaup = New System.Windows.Forms.RadioButton()
        Me.ChkChartFilter = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.cmbDuty = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.cmbEMagam = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.EndDate = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.LabelX8 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX()
        Me.cmbSMagam = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.dtiSymd = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.cmbUser = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.CategoryCombo = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.pnlBody = New DevComponents.DotNetBar.PanelEx()
        Me.ResultSheet = New FarPoint.Win.Spread.FpSpread()
        Me.SprSn_수납대장 = New FarPoint.Win.Spread.SheetView()
        Me.SprSn_유형별수납현황 = New FarPoint.Win.Spread.SheetView()
        Me.SprSn_미수발생일별 = New FarPoint.Win.Spread.SheetView()
        Me.SprSn_미수수납일별 = New FarPoint.Win.Spread.SheetView()
        Me.SprSn_현미수금 = New FarPoint.Win.Spread.SheetView()
        Me.SprSn_사유별 = New FarPoint.Win.Spread.SheetView()
        Me.SprSn_통장수납대장 = New FarPoint.Win.Spread.SheetView()
        Me.Bar = New DevComponents.DotNetBar.Controls.ProgressBarX()
        Me.SayuPanel = New DevComponents.DotNetBar.PanelEx()
        Me.lnkChk3 = New System.Windows.Forms.LinkLabel()
        Me.ReasonCombo = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.LabelX26 = New DevComponents.DotNetBar.LabelX()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.optDcSayu = New System.Windows.Forms.RadioButton()
        Me.optMisuSayu = New System.Windows.Forms.RadioButton()
        Me.chkPrint3n6 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkPrint3n10 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkPrint3n9 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkPrint3n8 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkPrint3n7 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkPrint3n5 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkPrint3n4 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkPrint3n3 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkPrint3n2 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkPrint3n1 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkPrint3n0 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.pnlMisu = New DevComponents.DotNetBar.PanelEx()
        Me.lblMsCount = New DevComponents.DotNetBar.LabelX()
        Me.lblMsSunapCount = New DevComponents.DotNetBar.LabelX()
        Me.lblMsTong = New DevComponents.DotNetBar.LabelX()
        Me.lblMsCashyong = New DevComponents.DotNetBar.LabelX()
        Me.lblMsCard = New DevComponents.DotNetBar.LabelX()
        Me.lblMsCash = New DevComponents.DotNetBar.LabelX()
        Me.lblMsSunap = New DevComponents.DotNetBar.LabelX()
        Me.lblMisuBalKum = New DevComponents.DotNetBar.LabelX()
        Me.LabelX23 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX24 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX20 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX22 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX16 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX19 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX15 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX12 = New DevComponents.DotNetBar.LabelX()
        Me.pnlYuhyung = New DevComponents.DotNetBar.PanelEx()
        Me.lnkChk2 = New System.Windows.Forms.LinkLabel()
        Me.chkPrint2n6 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkPrint2n10 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkPrint2n9 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkPrint2n8 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkPrint2n7 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkPrint2n5 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkPrint2n4 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkPrint2n3 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkPrint2n2 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkPrint2n1 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkPrint2n0 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.pnlSunap = New DevComponents.DotNetBar.PanelEx()
        Me.chkExTotal = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkPrint1n14 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkPrint1nTongjang = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkDuplicate = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.lnkChk1 = New System.Windows.Forms.LinkLabel()
        Me.lblChongCash = New DevComponents.DotNetBar.LabelX()
        Me.chkAllList = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkJunggan = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkPrint1n13 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkPrint1n12 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkPrint1n11 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkPrint1n6 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkPrint1n10 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkPrint1n9 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkPrint1n8 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkPrint1n7 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkPrint1n5 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkPrint1n4 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkPrint1n3 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkPrint1n2 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkPrint1n1 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkPrint1n0 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.lblCount1 = New DevComponents.DotNetBar.LabelX()
        Me.lblChongSunapKumak = New DevComponents.DotNetBar.LabelX()
        Me.LabelX17 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX18 = New DevComponents.DotNetBar.LabelX()
        Me.lblChongTong = New DevComponents.DotNetBar.LabelX()
        Me.lblChongCard = New DevComponents.DotNetBar.LabelX()
        Me.LabelX14 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX13 = New DevComponents.DotNetBar.LabelX()
        Me.lblChongCashYong = New DevComponents.DotNetBar.LabelX()
        Me.LabelX10 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX9 = New DevComponents.DotNetBar.LabelX()
        Me.btn화면저장 = New DevComponents.DotNetBar.ButtonItem()
        Me.btn화면초기화 = New DevComponents.DotNetBar.ButtonItem()
        Me.pnlTitle.SuspendLayout()
        Me.pnlMisuSelect.SuspendLayout()
        CType(Me.ContextMenuBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlBase.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.EndDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtiSymd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlBody.SuspendLayout()
        CType(Me.ResultSheet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SprSn_수납대장, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SprSn_유형별수납현황, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SprSn_미수발생일별, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SprSn_미수수납일별, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SprSn_현미수금, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SprSn_사유별, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SprSn_통장수납대장, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SayuPanel.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.pnlMisu.SuspendLayout()
        Me.pnlYuhyung.SuspendLayout()
        Me.pnlSunap.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTitle
        '
        Me.pnlTitle.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlTitle.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlTitle.Controls.Add(Me.pnlMisuSelect)
        Me.pnlTitle.Controls.Add(Me.btnBigup)
        Me.pnlTitle.Controls.Add(Me.ContextMenuBar1)
        Me.pnlTitle.Controls.Add(Me.cmdPrinter)
        Me.pnlTitle.Controls.Add(Me.cmdExcel)
        Me.pnlTitle.Controls.Add(Me.cmdOK)
        Me.pnlTitle.Controls.Add(Me.cmdPrint)
        Me.pnlTitle.Controls.Add(Me.cmdExit)
        Me.pnlTitle.Controls.Add(Me.cmbItem)
        Me.pnlTitle.Controls.Add(Me.LabelX1)
        Me.pnlTitle.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTitle.Location = New System.Drawing.Point(0, 0)
        Me.pnlTitle.Name = "pnlTitle"
        Me.pnlTitle.Size = New System.Drawing.Size(1280, 41)
        Me.pnlTitle.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlTitle.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnlTitle.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlTitle.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlTitle.Style.Font = New System.Drawing.Font("굴림", 17.75!)
        Me.pnlTitle.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlTitle.Style.GradientAngle = 90
        Me.pnlTitle.TabIndex = 2
        '
        'pnlMisuSelect
        '
        Me.pnlMisuSelect.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlMisuSelect.Controls.Add(Me.RadioButton1)
        Me.pnlMisuSelect.Controls.Add(Me.optTe)
        Me.pnlMisuSelect.Controls.Add(Me.optJae)
        Me.pnlMisuSelect.Location = New System.Drawing.Point(572, 10)
        Me.pnlMisuSelect.Name = "pnlMisuSelect"
        Me.pnlMisuSelect.Size = New System.Drawing.Size(156, 21)
        Me.pnlMisuSelect.TabIndex = 52
        Me.pnlMisuSelect.Tag = "-t-h"
        Me.pnlMisuSelect.Visible = False
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(100, 1)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(47, 16)
        Me.RadioButton1.TabIndex = 4
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Tag = ""
        Me.RadioButton1.Text = "전체"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'optTe
        '
        Me.optTe.AutoSize = True
        Me.optTe.Location = New System.Drawing.Point(51, 1)
        Me.optTe.Name = "optTe"
        Me.optTe.Size = New System.Drawing.Size(47, 16)
        Me.optTe.TabIndex = 3
        Me.optTe.Tag = ""
        Me.optTe.Text = "퇴원"
        Me.optTe.UseVisualStyleBackColor = True
        '
        'optJae
        '
        Me.optJae.AutoSize = True
        Me.optJae.Location = New System.Drawing.Point(5, 1)
        Me.optJae.Name = "optJae"
        Me.optJae.Size = New System.Drawing.Size(47, 16)
        Me.optJae.TabIndex = 2
        Me.optJae.Tag = ""
        Me.optJae.Text = "재원"
        Me.optJae.UseVisualStyleBackColor = True
        '
        'btnBigup
        '
        Me.btnBigup.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnBigup.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnBigup.Location = New System.Drawing.Point(278, 9)
        Me.btnBigup.Name = "btnBigup"
        Me.btnBigup.Size = New System.Drawing.Size(118, 22)
        Me.btnBigup.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnBigup.TabIndex = 51
        Me.btnBigup.Text = "수납코드리스트"
        '
        'ContextMenuBar1
        '
        Me.ContextMenuBar1.AntiAlias = True
        Me.ContextMenuBar1.DockSide = DevComponents.DotNetBar.eDockSide.Top
        Me.ContextMenuBar1.Font = New System.Drawing.Font("맑은 고딕", 9.0!)
        Me.ContextMenuBar1.IsMaximized = False
        Me.ContextMenuBar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnMisu})
        Me.ContextMenuBar1.Location = New System.Drawing.Point(436, 6)
        Me.ContextMenuBar1.Name = "ContextMenuBar1"
        Me.ContextMenuBar1.Size = New System.Drawing.Size(118, 27)
        Me.ContextMenuBar1.Stretch = True
        Me.ContextMenuBar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ContextMenuBar1.TabIndex = 50
        Me.ContextMenuBar1.TabStop = False
        Me.ContextMenuBar1.Text = "ContextMenuBar1"
        '
        'btnMisu
        '
        Me.btnMisu.AutoExpandOnClick = True
        Me.btnMisu.Name = "btnMisu"
        Me.btnMisu.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.미수발생삭제, Me.미수수납삭제})
        Me.btnMisu.Text = "미수"
        '
        '미수발생삭제
        '
        Me.미수발생삭제.Name = "미수발생삭제"
        Me.미수발생삭제.Text = "미수발생삭제"
        '
        '미수수납삭제
        '
        Me.미수수납삭제.Name = "미수수납삭제"
        Me.미수수납삭제.Text = "미수수납삭제"
        '
        'cmdPrinter
        '
        Me.cmdPrinter.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdPrinter.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdPrinter.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.cmdPrinter.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cmdPrinter.Location = New System.Drawing.Point(1106, 3)
        Me.cmdPrinter.Name = "cmdPrinter"
        Me.cmdPrinter.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(8)
        Me.cmdPrinter.Size = New System.Drawing.Size(84, 35)
        Me.cmdPrinter.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdPrinter.Symbol = ChrW(&HF013)
        Me.cmdPrinter.SymbolSize = 15.0!
        Me.cmdPrinter.TabIndex = 49
        Me.cmdPrinter.Text = "프린터 &Q"
        '
        'cmdExcel
        '
        Me.cmdExcel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdExcel.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.cmdExcel.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cmdExcel.Location = New System.Drawing.Point(1029, 3)
        Me.cmdExcel.Name = "cmdExcel"
        Me.cmdExcel.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(8)
        Me.cmdExcel.Size = New System.Drawing.Size(75, 35)
        Me.cmdExcel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdExcel.Symbol = ChrW(&HF022)
        Me.cmdExcel.SymbolSize = 15.0!
        Me.cmdExcel.TabIndex = 48
        Me.cmdExcel.Text = "엑셀 &E"
        '
        'cmdOK
        '
        Me.cmdOK.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.AutoCheckOnClick = True
        Me.cmdOK.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.cmdOK.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cmdOK.Location = New System.Drawing.Point(874, 3)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(8)
        Me.cmdOK.Size = New System.Drawing.Size(75, 35)
        Me.cmdOK.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdOK.Symbol = ChrW(&HF01D)
        Me.cmdOK.SymbolSize = 15.0!
        Me.cmdOK.TabIndex = 45
        Me.cmdOK.Text = "시작 &S"
        '
        'cmdPrint
        '
        Me.cmdPrint.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdPrint.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.cmdPrint.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cmdPrint.Location = New System.Drawing.Point(952, 3)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(8)
        Me.cmdPrint.Size = New System.Drawing.Size(75, 35)
        Me.cmdPrint.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdPrint.Symbol = ChrW(&HF02F)
        Me.cmdPrint.SymbolSize = 15.0!
        Me.cmdPrint.TabIndex = 46
        Me.cmdPrint.Text = "출력 &P"
        '
        'cmdExit
        '
        Me.cmdExit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdExit.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.cmdExit.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cmdExit.Location = New System.Drawing.Point(1192, 3)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(8)
        Me.cmdExit.Size = New System.Drawing.Size(85, 35)
        Me.cmdExit.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdExit.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btn화면저장, Me.btn화면초기화})
        Me.cmdExit.Symbol = ChrW(&HF011)
        Me.cmdExit.SymbolColor = System.Drawing.Color.Red
        Me.cmdExit.SymbolSize = 15.0!
        Me.cmdExit.TabIndex = 47
        Me.cmdExit.Text = "종료 &X"
        '
        'cmbItem
        '
        Me.cmbItem.DisplayMember = "Text"
        Me.cmbItem.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbItem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbItem.FormattingEnabled = True
        Me.cmbItem.ItemHeight = 16
        Me.cmbItem.Items.AddRange(New Object() {Me.ComboItem1, Me.ComboItem2, Me.ComboItem3, Me.ComboItem4, Me.ComboItem5, Me.ComboItem6})
        Me.cmbItem.Location = New System.Drawing.Point(72, 9)
        Me.cmbItem.Name = "cmbItem"
        Me.cmbItem.Size = New System.Drawing.Size(200, 22)
        Me.cmbItem.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmbItem.TabIndex = 1
        '
        'ComboItem1
        '
        Me.ComboItem1.Text = "수납대장"
        '
        'ComboItem2
        '
        Me.ComboItem2.Text = "유형별현황"
        '
        'ComboItem3
        '
        Me.ComboItem3.Text = "미수금대장"
        '
        'ComboItem4
        '
        Me.ComboItem4.Text = "현미수금"
        '
        'ComboItem5
        '
        Me.ComboItem5.Text = "사유별"
        '
        'ComboItem6
        '
        Me.ComboItem6.Text = "통장수납대장"
        '
        'LabelX1
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Font = New System.Drawing.Font("굴림", 12.0!, System.Drawing.FontStyle.Bold)
        Me.LabelX1.Location = New System.Drawing.Point(3, 3)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(63, 35)
        Me.LabelX1.TabIndex = 0
        Me.LabelX1.Text = "구분"
        Me.LabelX1.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'ChkAuto
        '
        Me.ChkAuto.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ChkAuto.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.ChkAuto.Location = New System.Drawing.Point(338, 31)
        Me.ChkAuto.Name = "ChkAuto"
        Me.ChkAuto.Size = New System.Drawing.Size(115, 21)
        Me.ChkAuto.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ChkAuto.TabIndex = 4
        Me.ChkAuto.Tag = "-t-h"
        Me.ChkAuto.Text = "유형별 출력여부"
        '
        'cmbAlign
        '
        Me.cmbAlign.DisplayMember = "Text"
        Me.cmbAlign.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbAlign.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAlign.FormattingEnabled = True
        Me.cmbAlign.ItemHeight = 16
        Me.cmbAlign.Location = New System.Drawing.Point(394, 6)
        Me.cmbAlign.Name = "cmbAlign"
        Me.cmbAlign.Size = New System.Drawing.Size(97, 22)
        Me.cmbAlign.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmbAlign.TabIndex = 3
        Me.cmbAlign.Tag = "-t-h"
        '
        'lblAlign
        '
        Me.lblAlign.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblAlign.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblAlign.Location = New System.Drawing.Point(326, 6)
        Me.lblAlign.Name = "lblAlign"
        Me.lblAlign.Size = New System.Drawing.Size(70, 22)
        Me.lblAlign.TabIndex = 2
        Me.lblAlign.Tag = "-t-h"
        Me.lblAlign.Text = "정렬기준"
        Me.lblAlign.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'pnlBase
        '
        Me.pnlBase.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlBase.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlBase.Controls.Add(Me.SubCategoryCombo)
        Me.pnlBase.Controls.Add(Me.cmbIbWesnGu)
        Me.pnlBase.Controls.Add(Me.cmbGubun)
        Me.pnlBase.Controls.Add(Me.cmbJinchal)
        Me.pnlBase.Controls.Add(Me.txtSuname)
        Me.pnlBase.Controls.Add(Me.txtChart)
        Me.pnlBase.Controls.Add(Me.cmdSearch)
        Me.pnlBase.Controls.Add(Me.Panel3)
        Me.pnlBase.Controls.Add(Me.Panel2)
        Me.pnlBase.Controls.Add(Me.ChkChartFilter)
        Me.pnlBase.Controls.Add(Me.ChkAuto)
        Me.pnlBase.Controls.Add(Me.cmbDuty)
        Me.pnlBase.Controls.Add(Me.cmbAlign)
        Me.pnlBase.Controls.Add(Me.cmbEMagam)
        Me.pnlBase.Controls.Add(Me.lblAlign)
        Me.pnlBase.Controls.Add(Me.EndDate)
        Me.pnlBase.Controls.Add(Me.LabelX8)
        Me.pnlBase.Controls.Add(Me.LabelX7)
        Me.pnlBase.Controls.Add(Me.cmbSMagam)
        Me.pnlBase.Controls.Add(Me.dtiSymd)
        Me.pnlBase.Controls.Add(Me.LabelX6)
        Me.pnlBase.Controls.Add(Me.LabelX5)
        Me.pnlBase.Controls.Add(Me.cmbUser)
        Me.pnlBase.Controls.Add(Me.LabelX4)
        Me.pnlBase.Controls.Add(Me.CategoryCombo)
        Me.pnlBase.Controls.Add(Me.LabelX3)
        Me.pnlBase.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlBase.Location = New System.Drawing.Point(0, 41)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(1280, 57)
        Me.pnlBase.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlBase.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlBase.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnlBase.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlBase.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlBase.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlBase.Style.GradientAngle = 90
        Me.pnlBase.TabIndex = 6
        Me.pnlBase.Tag = "-t-h"
        '
        'SubCategoryCombo
        '
        Me.SubCategoryCombo.DisplayMember = "Text"
        Me.SubCategoryCombo.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.SubCategoryCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SubCategoryCombo.DropDownWidth = 120
        Me.SubCategoryCombo.FormattingEnabled = True
        Me.SubCategoryCombo.ItemHeight = 16
        Me.SubCategoryCombo.Location = New System.Drawing.Point(654, 6)
        Me.SubCategoryCombo.Name = "cmbSYuhyung"
        Me.SubCategoryCombo.Size = New System.Drawing.Size(67, 22)
        Me.SubCategoryCombo.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.SubCategoryCombo.TabIndex = 36
        Me.SubCategoryCombo.Tag = "-t-h"
        Me.SubCategoryCombo.Visible = False
        '
        'cmbIbWesnGu
        '
        Me.cmbIbWesnGu.DisplayMember = "Text"
        Me.cmbIbWesnGu.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbIbWesnGu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIbWesnGu.FormattingEnabled = True
        Me.cmbIbWesnGu.ItemHeight = 16
        Me.cmbIbWesnGu.Location = New System.Drawing.Point(203, 31)
        Me.cmbIbWesnGu.Name = "cmbIbWesnGu"
        Me.cmbIbWesnGu.Size = New System.Drawing.Size(117, 22)
        Me.cmbIbWesnGu.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmbIbWesnGu.TabIndex = 35
        Me.cmbIbWesnGu.Tag = "-t-h"
        Me.cmbIbWesnGu.Visible = False
        '
        'cmbGubun
        '
        Me.cmbGubun.DisplayMember = "Text"
        Me.cmbGubun.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbGubun.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGubun.FormattingEnabled = True
        Me.cmbGubun.ItemHeight = 16
        Me.cmbGubun.Location = New System.Drawing.Point(203, 6)
        Me.cmbGubun.Name = "cmbGubun"
        Me.cmbGubun.Size = New System.Drawing.Size(117, 22)
        Me.cmbGubun.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmbGubun.TabIndex = 8
        Me.cmbGubun.Tag = "-t-h"
        '
        'cmbJinchal
        '
        Me.cmbJinchal.BackColor = System.Drawing.Color.White
        Me.cmbJinchal.BackgroundStyle.Class = "TextBoxBorder"
        Me.cmbJinchal.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.cmbJinchal.ButtonDropDown.Visible = True
        Me.cmbJinchal.Location = New System.Drawing.Point(203, 6)
        Me.cmbJinchal.Name = "cmbJinchal"
        Me.cmbJinchal.ReadOnly = True
        Me.cmbJinchal.Set_AutoText = pelnodexControls.ComboCheckList.Set_AutoTextValues.[Nothing]
        Me.cmbJinchal.Size = New System.Drawing.Size(117, 20)
        Me.cmbJinchal.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmbJinchal.TabIndex = 34
        Me.cmbJinchal.Text = ""
        Me.cmbJinchal.Visible = False
        '
        'txtSuname
        '
        Me.txtSuname.Border.Class = "TextBoxBorder"
        Me.txtSuname.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtSuname.Location = New System.Drawing.Point(1139, 31)
        Me.txtSuname.Name = "txtSuname"
        Me.txtSuname.PreventEnterBeep = True
        Me.txtSuname.Size = New System.Drawing.Size(133, 21)
        Me.txtSuname.TabIndex = 33
        Me.txtSuname.Tag = "-t-h"
        Me.txtSuname.Visible = False
        '
        'txtChart
        '
        Me.txtChart.Border.Class = "TextBoxBorder"
        Me.txtChart.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtChart.Location = New System.Drawing.Point(1073, 31)
        Me.txtChart.Name = "txtChart"
        Me.txtChart.PreventEnterBeep = True
        Me.txtChart.Size = New System.Drawing.Size(60, 21)
        Me.txtChart.TabIndex = 32
        Me.txtChart.Tag = "-t-h"
        Me.txtChart.Visible = False
        '
        'cmdSearch
        '
        Me.cmdSearch.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdSearch.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.cmdSearch.Location = New System.Drawing.Point(1006, 31)
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.Size = New System.Drawing.Size(64, 21)
        Me.cmdSearch.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdSearch.TabIndex = 31
        Me.cmdSearch.Tag = "-t-h"
        Me.cmdSearch.Text = "차트번호&V"
        Me.cmdSearch.Visible = False
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.optWe)
        Me.Panel3.Controls.Add(Me.optIb)
        Me.Panel3.Location = New System.Drawing.Point(12, 31)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(185, 21)
        Me.Panel3.TabIndex = 30
        Me.Panel3.Tag = "-t-h"
        '
        'optWe
        '
        Me.optWe.AutoSize = True
        Me.optWe.Location = New System.Drawing.Point(105, 1)
        Me.optWe.Name = "optWe"
        Me.optWe.Size = New System.Drawing.Size(67, 16)
        Me.optWe.TabIndex = 3
        Me.optWe.TabStop = True
        Me.optWe.Tag = "-t-h"
        Me.optWe.Text = "외     래"
        Me.optWe.UseVisualStyleBackColor = True
        '
        'optIb
        '
        Me.optIb.AutoSize = True
        Me.optIb.Location = New System.Drawing.Point(6, 1)
        Me.optIb.Name = "optIb"
        Me.optIb.Size = New System.Drawing.Size(67, 16)
        Me.optIb.TabIndex = 2
        Me.optIb.TabStop = True
        Me.optIb.Tag = "-t-h"
        Me.optIb.Text = "입     원"
        Me.optIb.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.optJinchal)
        Me.Panel2.Controls.Add(Me.optSaup)
        Me.Panel2.Location = New System.Drawing.Point(12, 6)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(185, 21)
        Me.Panel2.TabIndex = 0
        Me.Panel2.Tag = "-t-h"
        '
        'optJinchal
        '
        Me.optJinchal.AutoSize = True
        Me.optJinchal.Location = New System.Drawing.Point(105, 1)
        Me.optJinchal.Name = "optJinchal"
        Me.optJinchal.Size = New System.Drawing.Size(71, 16)
        Me.optJinchal.TabIndex = 3
        Me.optJinchal.TabStop = True
        Me.optJinchal.Tag = "-t-h"
        Me.optJinchal.Text = "진료실별"
        Me.optJinchal.UseVisualStyleBackColor = True
        '
        'optSaup
        '
        Me.optSaup.AutoSize = True
        Me.optSaup.Location = New System.Drawing.Point(6, 1)
        Me.optSaup.Name = "optSaup"
        Me.optSaup.Size = New System.Drawing.Size(93, 16)
        Me.optSaup.TabIndex = 2
        Me.optSaup.TabStop = True
        Me.optSaup.Tag = "-t-h"
        Me.optSaup.Text = "과(사업자)별"
        Me.optSaup.UseVisualStyleBackColor = True
        '
        'ChkChartFilter
        '
        Me.ChkChartFilter.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ChkChartFilter.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.ChkChartFilter.Location = New System.Drawing.Point(935, 31)
        Me.ChkChartFilter.Name = "chkWj"
        Me.ChkChartFilter.Size = New System.Drawing.Size(66, 21)
        Me.ChkChartFilter.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ChkChartFilter.TabIndex = 22
        Me.ChkChartFilter.Tag = "-t-h"
        Me.ChkChartFilter.Text = "개인별"
        Me.ChkChartFilter.TextColor = System.Drawing.Color.Green
        '
        'cmbDuty
        '
        Me.cmbDuty.DisplayMember = "Text"
        Me.cmbDuty.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbDuty.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDuty.FormattingEnabled = True
        Me.cmbDuty.ItemHeight = 16
        Me.cmbDuty.Location = New System.Drawing.Point(790, 31)
        Me.cmbDuty.Name = "cmbDuty"
        Me.cmbDuty.Size = New System.Drawing.Size(114, 22)
        Me.cmbDuty.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmbDuty.TabIndex = 21
        Me.cmbDuty.Tag = "-t-h"
        '
        'cmbEMagam
        '
        Me.cmbEMagam.DisplayMember = "Text"
        Me.cmbEMagam.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbEMagam.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEMagam.FormattingEnabled = True
        Me.cmbEMagam.ItemHeight = 16
        Me.cmbEMagam.Location = New System.Drawing.Point(1188, 6)
        Me.cmbEMagam.Name = "cmbEMagam"
        Me.cmbEMagam.Size = New System.Drawing.Size(84, 22)
        Me.cmbEMagam.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmbEMagam.TabIndex = 20
        Me.cmbEMagam.Tag = "-t-h"
        '
        'EndDate
        '
        Me.EndDate.AllowEmptyState = False
        Me.EndDate.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.EndDate.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.EndDate.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.EndDate.ButtonDropDown.Visible = True
        Me.EndDate.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Left
        Me.EndDate.IsPopupCalendarOpen = False
        Me.EndDate.Location = New System.Drawing.Point(1073, 6)
        Me.EndDate.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.EndDate.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.EndDate.MonthCalendar.ClearButtonVisible = True
        Me.EndDate.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.EndDate.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.EndDate.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.EndDate.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.EndDate.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.EndDate.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.EndDate.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.EndDate.MonthCalendar.DisplayMonth = New Date(2017, 4, 1, 0, 0, 0, 0)
        Me.EndDate.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.EndDate.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.EndDate.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.EndDate.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.EndDate.MonthCalendar.TodayButtonVisible = True
        Me.EndDate.Name = "dtiEymd"
        Me.EndDate.Size = New System.Drawing.Size(114, 21)
        Me.EndDate.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.EndDate.TabIndex = 19
        Me.EndDate.Tag = "-t-h"
        Me.EndDate.Value = New Date(2017, 12, 7, 0, 0, 0, 0)
        '
        'LabelX8
        '
        Me.LabelX8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX8.Font = New System.Drawing.Font("굴림", 9.0!)
        Me.LabelX8.Location = New System.Drawing.Point(1009, 6)
        Me.LabelX8.Name = "LabelX8"
        Me.LabelX8.Size = New System.Drawing.Size(64, 21)
        Me.LabelX8.TabIndex = 18
        Me.LabelX8.Tag = "-t-h"
        Me.LabelX8.Text = "종료일자"
        Me.LabelX8.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'LabelX7
        '
        Me.LabelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX7.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX7.Location = New System.Drawing.Point(993, 6)
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.Size = New System.Drawing.Size(23, 21)
        Me.LabelX7.TabIndex = 17
        Me.LabelX7.Tag = "-t-h"
        Me.LabelX7.Text = "~"
        Me.LabelX7.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'cmbSMagam
        '
        Me.cmbSMagam.DisplayMember = "Text"
        Me.cmbSMagam.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbSMagam.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSMagam.FormattingEnabled = True
        Me.cmbSMagam.ItemHeight = 16
        Me.cmbSMagam.Location = New System.Drawing.Point(905, 6)
        Me.cmbSMagam.Name = "cmbSMagam"
        Me.cmbSMagam.Size = New System.Drawing.Size(84, 22)
        Me.cmbSMagam.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmbSMagam.TabIndex = 16
        Me.cmbSMagam.Tag = "-t-h"
        '
        'dtiSymd
        '
        Me.dtiSymd.AllowEmptyState = False
        Me.dtiSymd.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.dtiSymd.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtiSymd.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.dtiSymd.ButtonDropDown.Visible = True
        Me.dtiSymd.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Left
        Me.dtiSymd.IsPopupCalendarOpen = False
        Me.dtiSymd.Location = New System.Drawing.Point(790, 6)
        Me.dtiSymd.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtiSymd.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.dtiSymd.MonthCalendar.ClearButtonVisible = True
        Me.dtiSymd.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.dtiSymd.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.dtiSymd.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.dtiSymd.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.dtiSymd.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.dtiSymd.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.dtiSymd.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtiSymd.MonthCalendar.DisplayMonth = New Date(2017, 4, 1, 0, 0, 0, 0)
        Me.dtiSymd.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.dtiSymd.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.dtiSymd.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.dtiSymd.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtiSymd.MonthCalendar.TodayButtonVisible = True
        Me.dtiSymd.Name = "dtiSymd"
        Me.dtiSymd.Size = New System.Drawing.Size(114, 21)
        Me.dtiSymd.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.dtiSymd.TabIndex = 15
        Me.dtiSymd.Tag = "-t-h"
        Me.dtiSymd.Value = New Date(2017, 12, 7, 0, 0, 0, 0)
        '
        'LabelX6
        '
        Me.LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX6.Font = New System.Drawing.Font("굴림", 9.0!)
        Me.LabelX6.Location = New System.Drawing.Point(725, 31)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(64, 22)
        Me.LabelX6.TabIndex = 14
        Me.LabelX6.Tag = "-t-h"
        Me.LabelX6.Text = "과세여부"
        Me.LabelX6.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'LabelX5
        '
        Me.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX5.Font = New System.Drawing.Font("굴림", 9.0!)
        Me.LabelX5.Location = New System.Drawing.Point(725, 6)
        Me.LabelX5.Name = "LabelX5"
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
        InitializeComponentPart7()
    End Sub

End Class
