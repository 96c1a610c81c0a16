Partial Class FrmRenraTia
    Inherits DevComponents.DotNetBar.OfficeForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim EnhancedFocusIndicatorRenderer1 As FarPoint.Win.Spread.EnhancedFocusIndicatorRenderer = New FarPoint.Win.Spread.EnhancedFocusIndicatorRenderer()
        Dim EnhancedScrollBarRenderer1 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer()
        Dim EnhancedScrollBarRenderer2 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer()
        Me.cmdStart1 = New pelnodexControls.ButtonXP()
        Me.cmdPrint = New DevComponents.DotNetBar.ButtonX()
        Me.cmdPrinter = New DevComponents.DotNetBar.ButtonX()
        Me.cmdExit = New DevComponents.DotNetBar.ButtonX()
        Me.chkBlack = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.GroupPanel3 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.optSaup = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.optJinchal = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.cmbGubun = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.cmbYuhyung = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.cmbSex = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.cmbGongsang = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.dtpEymd = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.StartDateInput = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX8 = New DevComponents.DotNetBar.LabelX()
        Me.txtSi1 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtBun1 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtBun2 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtSi2 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX9 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX10 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX11 = New DevComponents.DotNetBar.LabelX()
        Me.lblNum = New DevComponents.DotNetBar.LabelX()
        Me.LabelX13 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX14 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX15 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX16 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX17 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX18 = New DevComponents.DotNetBar.LabelX()
        Me.chkSkCode = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.AdmissionDateCheck = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkNotDuplicate = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkEr = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.TabList = New DevComponents.DotNetBar.TabControl()
        Me.TabControlPanel1 = New DevComponents.DotNetBar.TabControlPanel()
        Me.txtSuname = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtChart = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.sprList = New FarPoint.Win.Spread.FpSpread()
        Me.sprList_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.TabItem1 = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabControlPanel2 = New DevComponents.DotNetBar.TabControlPanel()
        Me.sprList1 = New FarPoint.Win.Spread.FpSpread()
        Me.sprList1_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.TabItem2 = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabControlPanel6 = New DevComponents.DotNetBar.TabControlPanel()
        Me.pnlBDlist = New DevComponents.DotNetBar.PanelEx()
        Me.TabItem6 = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabControlPanel5 = New DevComponents.DotNetBar.TabControlPanel()
        Me.sprList4 = New FarPoint.Win.Spread.FpSpread()
        Me.sprList4_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.TabItem5 = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabControlPanel4 = New DevComponents.DotNetBar.TabControlPanel()
        Me.sprList3 = New FarPoint.Win.Spread.FpSpread()
        Me.sprList3_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.TabItem4 = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabControlPanel3 = New DevComponents.DotNetBar.TabControlPanel()
        Me.sprList2 = New FarPoint.Win.Spread.FpSpread()
        Me.sprList2_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.TabItem3 = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.Bar = New DevComponents.DotNetBar.Controls.ProgressBarX()
        Me.chkExcel2003 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.cmdExcel = New DevComponents.DotNetBar.ButtonX()
        Me.DischargedCheck = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.lblBohum = New DevComponents.DotNetBar.LabelX()
        Me.lblBoho = New DevComponents.DotNetBar.LabelX()
        Me.lblIlban = New DevComponents.DotNetBar.LabelX()
        Me.lblJabo = New DevComponents.DotNetBar.LabelX()
        Me.lblSanjae = New DevComponents.DotNetBar.LabelX()
        Me.Percent100Label = New DevComponents.DotNetBar.LabelX()
        Me.cdlgPrint = New System.Windows.Forms.PrintDialog()
        Me.sdlgExcel = New System.Windows.Forms.SaveFileDialog()
        Me.chkJabo = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.chkJuso = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.cmbWard = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.cmbBungi = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.chkIbYuhyung = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkJumin = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.grpWardCount = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.chkTerm = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.dtpQEymd = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.dtpQSymd = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.LabelX20 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX19 = New DevComponents.DotNetBar.LabelX()
        Me.pnlTop = New DevComponents.DotNetBar.PanelEx()
        Me.StackPanel1 = New DevExpress.Utils.Layout.StackPanel()
        Me.cmdStart = New DevComponents.DotNetBar.ButtonX()
        Me.dayRangeCtrl = New welvaVik.DayRangeToColor()
        Me.cmbBohun = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.pnlTop2 = New DevComponents.DotNetBar.PanelEx()
        Me.pnlTop3 = New DevComponents.DotNetBar.PanelEx()
        Me.chkYuhyungChange = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.pnlCenter = New DevComponents.DotNetBar.PanelEx()
        Me.lblBohun = New DevComponents.DotNetBar.LabelX()
        Me.dtpYear = New System.Windows.Forms.DateTimePicker()
        Me.GroupPanel3.SuspendLayout()
        CType(Me.dtpEymd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StartDateInput, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabList.SuspendLayout()
        Me.TabControlPanel1.SuspendLayout()
        CType(Me.sprList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControlPanel2.SuspendLayout()
        CType(Me.sprList1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprList1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControlPanel6.SuspendLayout()
        Me.TabControlPanel5.SuspendLayout()
        CType(Me.sprList4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprList4_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControlPanel4.SuspendLayout()
        CType(Me.sprList3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprList3_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControlPanel3.SuspendLayout()
        CType(Me.sprList2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprList2_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpWardCount.SuspendLayout()
        CType(Me.dtpQEymd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtpQSymd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTop.SuspendLayout()
        CType(Me.StackPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StackPanel1.SuspendLayout()
        Me.pnlTop2.SuspendLayout()
        Me.pnlTop3.SuspendLayout()
        Me.pnlCenter.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdStart1
        '
        Me.cmdStart1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdStart1.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.cmdStart1.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cmdStart1.Location = New System.Drawing.Point(451, 6)
        Me.cmdStart1.Margin = New System.Windows.Forms.Padding(1)
        Me.cmdStart1.Name = "cmdStart1"
        Me.cmdStart1.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(8)
        Me.cmdStart1.Size = New System.Drawing.Size(75, 35)
        Me.cmdStart1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.cmdStart1.Symbol = ChrW(&HF01D)
        Me.cmdStart1.SymbolSize = 15.0!
        Me.cmdStart1.TabIndex = 2
        Me.cmdStart1.Text = "안씀"
        Me.cmdStart1.Visible = False
        '
        'cmdPrint
        '
        Me.cmdPrint.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdPrint.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.cmdPrint.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cmdPrint.Location = New System.Drawing.Point(857, 6)
        Me.cmdPrint.Margin = New System.Windows.Forms.Padding(1)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(8)
        Me.cmdPrint.Size = New System.Drawing.Size(75, 35)
        Me.cmdPrint.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.cmdPrint.Symbol = ChrW(&HF02F)
        Me.cmdPrint.SymbolSize = 15.0!
        Me.cmdPrint.TabIndex = 3
        Me.cmdPrint.Text = "출력"
        '
        'cmdPrinter
        '
        Me.cmdPrinter.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdPrinter.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.cmdPrinter.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cmdPrinter.Location = New System.Drawing.Point(934, 6)
        Me.cmdPrinter.Margin = New System.Windows.Forms.Padding(1)
        Me.cmdPrinter.Name = "cmdPrinter"
        Me.cmdPrinter.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(8)
        Me.cmdPrinter.Size = New System.Drawing.Size(75, 35)
        Me.cmdPrinter.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.cmdPrinter.Symbol = ChrW(&HF013)
        Me.cmdPrinter.SymbolSize = 15.0!
        Me.cmdPrinter.TabIndex = 4
        Me.cmdPrinter.Text = "프린터"
        '
        'cmdExit
        '
        Me.cmdExit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdExit.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.cmdExit.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cmdExit.Location = New System.Drawing.Point(1088, 6)
        Me.cmdExit.Margin = New System.Windows.Forms.Padding(1)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(8)
        Me.cmdExit.Size = New System.Drawing.Size(75, 35)
        Me.cmdExit.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.cmdExit.Symbol = ChrW(&HF011)
        Me.cmdExit.SymbolColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdExit.SymbolSize = 15.0!
        Me.cmdExit.TabIndex = 5
        Me.cmdExit.Text = "종료"
        '
        'chkBlack
        '
        Me.chkBlack.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkBlack.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkBlack.Location = New System.Drawing.Point(688, 12)
        Me.chkBlack.Name = "chkBlack"
        Me.chkBlack.Size = New System.Drawing.Size(88, 23)
        Me.chkBlack.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.chkBlack.TabIndex = 6
        Me.chkBlack.Text = "체크리스트"
        '
        'GroupPanel3
        '
        Me.GroupPanel3.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupPanel3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel3.Controls.Add(Me.optSaup)
        Me.GroupPanel3.Controls.Add(Me.optJinchal)
        Me.GroupPanel3.DisabledBackColor = System.Drawing.Color.Empty
        Me.GroupPanel3.Location = New System.Drawing.Point(12, 8)
        Me.GroupPanel3.Name = "GroupPanel3"
        Me.GroupPanel3.Size = New System.Drawing.Size(139, 35)
        '
        '
        '
        Me.GroupPanel3.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.GroupPanel3.Style.BackColorGradientAngle = 90
        Me.GroupPanel3.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.GroupPanel3.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel3.Style.BorderBottomWidth = 1
        Me.GroupPanel3.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.GroupPanel3.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel3.Style.BorderLeftWidth = 1
        Me.GroupPanel3.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel3.Style.BorderRightWidth = 1
        Me.GroupPanel3.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel3.Style.BorderTopWidth = 1
        Me.GroupPanel3.Style.CornerDiameter = 4
        Me.GroupPanel3.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GroupPanel3.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel3.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.GroupPanel3.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GroupPanel3.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GroupPanel3.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel3.TabIndex = 10
        '
        'optSaup
        '
        Me.optSaup.BackColor = System.Drawing.Color.Transparent
        Me.optSaup.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.optSaup.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.optSaup.Checked = True
        Me.optSaup.CheckState = System.Windows.Forms.CheckState.Checked
        Me.optSaup.CheckValue = "Y"
        Me.optSaup.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.optSaup.Location = New System.Drawing.Point(2, 3)
        Me.optSaup.Name = "optSaup"
        Me.optSaup.Size = New System.Drawing.Size(64, 23)
        Me.optSaup.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.optSaup.TabIndex = 11
        Me.optSaup.Text = "사업자"
        '
        'optJinchal
        '
        Me.optJinchal.BackColor = System.Drawing.Color.Transparent
        Me.optJinchal.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.optJinchal.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.optJinchal.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.optJinchal.Location = New System.Drawing.Point(71, 3)
        Me.optJinchal.Name = "optJinchal"
        Me.optJinchal.Size = New System.Drawing.Size(62, 23)
        Me.optJinchal.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.optJinchal.TabIndex = 12
        Me.optJinchal.Text = "진료실"
        '
        'cmbGubun
        '
        Me.cmbGubun.DisplayMember = "Text"
        Me.cmbGubun.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbGubun.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cmbGubun.FormattingEnabled = True
        Me.cmbGubun.ItemHeight = 16
        Me.cmbGubun.Location = New System.Drawing.Point(155, 3)
        Me.cmbGubun.Name = "cmbGubun"
        Me.cmbGubun.Size = New System.Drawing.Size(121, 22)
        Me.cmbGubun.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.cmbGubun.TabIndex = 11
        '
        'LabelX4
        '
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX4.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX4.Location = New System.Drawing.Point(283, 4)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(36, 21)
        Me.LabelX4.TabIndex = 12
        Me.LabelX4.Text = "유형"
        Me.LabelX4.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'cmbYuhyung
        '
        Me.cmbYuhyung.DisplayMember = "Text"
        Me.cmbYuhyung.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbYuhyung.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cmbYuhyung.FormattingEnabled = True
        Me.cmbYuhyung.ItemHeight = 16
        Me.cmbYuhyung.Location = New System.Drawing.Point(322, 3)
        Me.cmbYuhyung.Name = "cmbYuhyung"
        Me.cmbYuhyung.Size = New System.Drawing.Size(134, 22)
        Me.cmbYuhyung.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.cmbYuhyung.TabIndex = 13
        '
        'cmbSex
        '
        Me.cmbSex.DisplayMember = "Text"
        Me.cmbSex.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbSex.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cmbSex.FormattingEnabled = True
        Me.cmbSex.ItemHeight = 16
        Me.cmbSex.Location = New System.Drawing.Point(503, 3)
        Me.cmbSex.Name = "cmbSex"
        Me.cmbSex.Size = New System.Drawing.Size(134, 22)
        Me.cmbSex.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.cmbSex.TabIndex = 15
        '
        'LabelX5
        '
        Me.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX5.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX5.Location = New System.Drawing.Point(463, 3)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(34, 22)
        Me.LabelX5.TabIndex = 14
        Me.LabelX5.Text = "성별"
        Me.LabelX5.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'cmbGongsang
        '
        Me.cmbGongsang.DisplayMember = "Text"
        Me.cmbGongsang.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbGongsang.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cmbGongsang.FormattingEnabled = True
        Me.cmbGongsang.ItemHeight = 16
        Me.cmbGongsang.Location = New System.Drawing.Point(322, 27)
        Me.cmbGongsang.Name = "cmbGongsang"
        Me.cmbGongsang.Size = New System.Drawing.Size(134, 22)
        Me.cmbGongsang.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.cmbGongsang.TabIndex = 17
        '
        'LabelX6
        '
        Me.LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX6.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX6.Location = New System.Drawing.Point(284, 27)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(35, 22)
        Me.LabelX6.TabIndex = 16
        Me.LabelX6.Text = "공상"
        Me.LabelX6.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'dtpEymd
        '
        '
        '
        '
        Me.dtpEymd.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.dtpEymd.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpEymd.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.dtpEymd.ButtonDropDown.Visible = True
        Me.dtpEymd.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.dtpEymd.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Near
        Me.dtpEymd.IsPopupCalendarOpen = False
        Me.dtpEymd.Location = New System.Drawing.Point(1075, 16)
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
        Me.dtpEymd.MonthCalendar.DisplayMonth = New Date(2016, 12, 1, 0, 0, 0, 0)
        '
        '
        '
        Me.dtpEymd.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.dtpEymd.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.dtpEymd.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.dtpEymd.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpEymd.MonthCalendar.TodayButtonVisible = True
        Me.dtpEymd.Name = "dtpEymd"
        Me.dtpEymd.Size = New System.Drawing.Size(119, 21)
        Me.dtpEymd.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.dtpEymd.TabIndex = 24
        Me.dtpEymd.Value = New Date(2016, 12, 20, 14, 47, 17, 0)
        '
        'StartDateInput
        '
        '
        '
        '
        Me.StartDateInput.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.StartDateInput.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.StartDateInput.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.StartDateInput.ButtonDropDown.Visible = True
        Me.StartDateInput.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.StartDateInput.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Near
        Me.StartDateInput.IsPopupCalendarOpen = False
        Me.StartDateInput.Location = New System.Drawing.Point(862, 16)
        '
        '
        '
        Me.StartDateInput.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.StartDateInput.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.StartDateInput.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.StartDateInput.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.StartDateInput.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.StartDateInput.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.StartDateInput.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.StartDateInput.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.StartDateInput.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.StartDateInput.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.StartDateInput.MonthCalendar.DisplayMonth = New Date(2016, 12, 1, 0, 0, 0, 0)
        '
        '
        '
        Me.StartDateInput.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.StartDateInput.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.StartDateInput.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.StartDateInput.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.StartDateInput.MonthCalendar.TodayButtonVisible = True
        Me.StartDateInput.Name = "StartDateInput"
        Me.StartDateInput.Size = New System.Drawing.Size(119, 21)
        Me.StartDateInput.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.StartDateInput.TabIndex = 19
        Me.StartDateInput.Value = New Date(2016, 12, 20, 14, 47, 17, 0)
        '
        'LabelX7
        '
        Me.LabelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX7.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX7.Location = New System.Drawing.Point(814, 15)
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.Size = New System.Drawing.Size(42, 22)
        Me.LabelX7.TabIndex = 20
        Me.LabelX7.Text = "기 간"
        Me.LabelX7.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'LabelX8
        '
        Me.LabelX8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX8.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX8.Location = New System.Drawing.Point(1016, 16)
        Me.LabelX8.Name = "LabelX8"
        Me.LabelX8.Size = New System.Drawing.Size(9, 21)
        Me.LabelX8.TabIndex = 21
        Me.LabelX8.Text = ":"
        Me.LabelX8.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'txtSi1
        '
        '
        '
        '
        Me.txtSi1.Border.Class = "TextBoxBorder"
        Me.txtSi1.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtSi1.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtSi1.Location = New System.Drawing.Point(985, 16)
        Me.txtSi1.Name = "txtSi1"
        Me.txtSi1.PreventEnterBeep = True
        Me.txtSi1.Size = New System.Drawing.Size(30, 21)
        Me.txtSi1.TabIndex = 22
        '
        'txtBun1
        '
        '
        '
        '
        Me.txtBun1.Border.Class = "TextBoxBorder"
        Me.txtBun1.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtBun1.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtBun1.Location = New System.Drawing.Point(1025, 16)
        Me.txtBun1.Name = "txtBun1"
        Me.txtBun1.PreventEnterBeep = True
        Me.txtBun1.Size = New System.Drawing.Size(30, 21)
        Me.txtBun1.TabIndex = 23
        '
        'txtBun2
        '
        '
        '
        '
        Me.txtBun2.Border.Class = "TextBoxBorder"
        Me.txtBun2.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtBun2.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtBun2.Location = New System.Drawing.Point(1239, 16)
        Me.txtBun2.Name = "txtBun2"
        Me.txtBun2.PreventEnterBeep = True
        Me.txtBun2.Size = New System.Drawing.Size(30, 21)
        Me.txtBun2.TabIndex = 26
        '
        'txtSi2
        '
        '
        '
        '
        Me.txtSi2.Border.Class = "TextBoxBorder"
        Me.txtSi2.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtSi2.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtSi2.Location = New System.Drawing.Point(1198, 16)
        Me.txtSi2.Name = "txtSi2"
        Me.txtSi2.PreventEnterBeep = True
        Me.txtSi2.Size = New System.Drawing.Size(30, 21)
        Me.txtSi2.TabIndex = 25
        '
        'LabelX9
        '
        Me.LabelX9.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX9.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX9.Location = New System.Drawing.Point(1230, 16)
        Me.LabelX9.Name = "LabelX9"
        Me.LabelX9.Size = New System.Drawing.Size(9, 21)
        Me.LabelX9.TabIndex = 24
        Me.LabelX9.Text = ":"
        Me.LabelX9.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'LabelX10
        '
        Me.LabelX10.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX10.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX10.Location = New System.Drawing.Point(1060, 16)
        Me.LabelX10.Name = "LabelX10"
        Me.LabelX10.Size = New System.Drawing.Size(10, 21)
        Me.LabelX10.TabIndex = 27
        Me.LabelX10.Text = "~"
        Me.LabelX10.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'LabelX11
        '
        Me.LabelX11.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX11.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX11.Location = New System.Drawing.Point(16, 6)
        Me.LabelX11.Name = "LabelX11"
        Me.LabelX11.Size = New System.Drawing.Size(75, 23)
        Me.LabelX11.TabIndex = 28
        Me.LabelX11.Text = "재원환자수:"
        Me.LabelX11.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'lblNum
        '
        Me.lblNum.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblNum.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblNum.ForeColor = System.Drawing.Color.Maroon
        Me.lblNum.Location = New System.Drawing.Point(97, 6)
        Me.lblNum.Name = "lblNum"
        Me.lblNum.Size = New System.Drawing.Size(54, 23)
        Me.lblNum.TabIndex = 29
        Me.lblNum.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX13
        '
        Me.LabelX13.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX13.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX13.Location = New System.Drawing.Point(157, 6)
        Me.LabelX13.Name = "LabelX13"
        Me.LabelX13.Size = New System.Drawing.Size(35, 23)
        Me.LabelX13.TabIndex = 30
        Me.LabelX13.Text = "보험:"
        Me.LabelX13.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'LabelX14
        '
        Me.LabelX14.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX14.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX14.Location = New System.Drawing.Point(258, 6)
        Me.LabelX14.Name = "LabelX14"
        Me.LabelX14.Size = New System.Drawing.Size(35, 23)
        Me.LabelX14.TabIndex = 31
        Me.LabelX14.Text = "의급:"
        Me.LabelX14.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'LabelX15
        '
        Me.LabelX15.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX15.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX15.Location = New System.Drawing.Point(359, 6)
        Me.LabelX15.Name = "LabelX15"
        Me.LabelX15.Size = New System.Drawing.Size(35, 23)
        Me.LabelX15.TabIndex = 32
        Me.LabelX15.Text = "일반:"
        Me.LabelX15.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'LabelX16
        '
        Me.LabelX16.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX16.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX16.Location = New System.Drawing.Point(460, 6)
        Me.LabelX16.Name = "LabelX16"
        Me.LabelX16.Size = New System.Drawing.Size(35, 23)
        Me.LabelX16.TabIndex = 33
        Me.LabelX16.Text = "자보:"
        Me.LabelX16.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'LabelX17
        '
        Me.LabelX17.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX17.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX17.Location = New System.Drawing.Point(561, 6)
        Me.LabelX17.Name = "LabelX17"
        Me.LabelX17.Size = New System.Drawing.Size(35, 23)
        Me.LabelX17.TabIndex = 34
        Me.LabelX17.Text = "산재:"
        Me.LabelX17.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'LabelX18
        '
        Me.LabelX18.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX18.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX18.Location = New System.Drawing.Point(662, 6)
        Me.LabelX18.Name = "LabelX18"
        Me.LabelX18.Size = New System.Drawing.Size(50, 23)
        Me.LabelX18.TabIndex = 35
        Me.LabelX18.Text = "100%:"
        Me.LabelX18.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'chkSkCode
        '
        Me.chkSkCode.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkSkCode.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkSkCode.Location = New System.Drawing.Point(929, 4)
        Me.chkSkCode.Name = "chkSkCode"
        Me.chkSkCode.Size = New System.Drawing.Size(64, 25)
        Me.chkSkCode.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.chkSkCode.TabIndex = 37
        Me.chkSkCode.Text = "주상병"
        Me.chkSkCode.TextColor = System.Drawing.Color.Blue
        '
        'AdmissionDateCheck
        '
        Me.AdmissionDateCheck.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.AdmissionDateCheck.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.AdmissionDateCheck.Location = New System.Drawing.Point(999, 4)
        Me.AdmissionDateCheck.Name = "AdmissionDateCheck"
        Me.AdmissionDateCheck.Size = New System.Drawing.Size(75, 25)
        Me.AdmissionDateCheck.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.AdmissionDateCheck.TabIndex = 38
        Me.AdmissionDateCheck.Text = "당일입원"
        Me.AdmissionDateCheck.TextColor = System.Drawing.Color.Blue
        '
        'chkNotDuplicate
        '
        Me.chkNotDuplicate.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkNotDuplicate.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkNotDuplicate.Location = New System.Drawing.Point(1080, 4)
        Me.chkNotDuplicate.Name = "chkNotDuplicate"
        Me.chkNotDuplicate.Size = New System.Drawing.Size(75, 25)
        Me.chkNotDuplicate.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.chkNotDuplicate.TabIndex = 39
        Me.chkNotDuplicate.Text = "중복체크"
        Me.chkNotDuplicate.TextColor = System.Drawing.Color.Blue
        '
        'chkEr
        '
        Me.chkEr.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkEr.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkEr.Location = New System.Drawing.Point(1161, 4)
        Me.chkEr.Name = "chkEr"
        Me.chkEr.Size = New System.Drawing.Size(62, 25)
        Me.chkEr.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.chkEr.TabIndex = 40
        Me.chkEr.Text = "응급실"
        Me.chkEr.TextColor = System.Drawing.Color.Blue
        '
        'TabList
        '
        Me.TabList.BackColor = System.Drawing.Color.FromArgb(CType(CType(182, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.TabList.CanReorderTabs = False
        '
        '
        '
        Me.TabList.ColorScheme.TabBackground = System.Drawing.Color.Transparent
        Me.TabList.ColorScheme.TabBackground2 = System.Drawing.Color.Transparent
        Me.TabList.Controls.Add(Me.TabControlPanel1)
        Me.TabList.Controls.Add(Me.TabControlPanel6)
        Me.TabList.Controls.Add(Me.TabControlPanel2)
        Me.TabList.Controls.Add(Me.TabControlPanel5)
        Me.TabList.Controls.Add(Me.TabControlPanel4)
        Me.TabList.Controls.Add(Me.TabControlPanel3)
        Me.TabList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabList.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.TabList.Location = New System.Drawing.Point(0, 0)
        Me.TabList.Name = "TabList"
        Me.TabList.SelectedTabFont = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.TabList.SelectedTabIndex = 3
        Me.TabList.Size = New System.Drawing.Size(1280, 749)
        Me.TabList.TabIndex = 41
        Me.TabList.TabLayoutType = DevComponents.DotNetBar.eTabLayoutType.FixedWithNavigationBox
        Me.TabList.Tabs.Add(Me.TabItem1)
        Me.TabList.Tabs.Add(Me.TabItem2)
        Me.TabList.Tabs.Add(Me.TabItem3)
        Me.TabList.Tabs.Add(Me.TabItem4)
        Me.TabList.Tabs.Add(Me.TabItem5)
        Me.TabList.Tabs.Add(Me.TabItem6)
        Me.TabList.Text = "TabControl1"
        '
        'TabControlPanel1
        '
        Me.TabControlPanel1.Controls.Add(Me.txtSuname)
        Me.TabControlPanel1.Controls.Add(Me.txtChart)
        Me.TabControlPanel1.Controls.Add(Me.sprList)
        Me.TabControlPanel1.DisabledBackColor = System.Drawing.Color.Empty
        Me.TabControlPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel1.Location = New System.Drawing.Point(0, 26)
        Me.TabControlPanel1.Name = "TabControlPanel1"
        Me.TabControlPanel1.Padding = New System.Windows.Forms.Padding(1)
        Me.TabControlPanel1.Size = New System.Drawing.Size(1280, 723)
        '
        '
        '
        Me.TabControlPanel1.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(142, Byte), Integer), CType(CType(179, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.TabControlPanel1.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.TabControlPanel1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel1.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.TabControlPanel1.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel1.Style.GradientAngle = 90
        Me.TabControlPanel1.TabIndex = 1
        Me.TabControlPanel1.TabItem = Me.TabItem1
        '
        'txtSuname
        '
        '
        '
        '
        Me.txtSuname.Border.Class = "TextBoxBorder"
        Me.txtSuname.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtSuname.Location = New System.Drawing.Point(165, 3)
        Me.txtSuname.Name = "txtSuname"
        Me.txtSuname.PreventEnterBeep = True
        Me.txtSuname.Size = New System.Drawing.Size(56, 21)
        Me.txtSuname.TabIndex = 2
        Me.txtSuname.Visible = False
        '
        'txtChart
        '
        '
        '
        '
        Me.txtChart.Border.Class = "TextBoxBorder"
        Me.txtChart.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtChart.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtChart.Location = New System.Drawing.Point(37, 3)
        Me.txtChart.Name = "txtChart"
        Me.txtChart.PreventEnterBeep = True
        Me.txtChart.Size = New System.Drawing.Size(66, 21)
        Me.txtChart.TabIndex = 1
        Me.txtChart.Visible = False
        '
        'sprList
        '
        Me.sprList.AccessibleDescription = "sprList, Sheet1, Row 0, Column 0"
        Me.sprList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprList.EditModeReplace = True
        Me.sprList.FocusRenderer = EnhancedFocusIndicatorRenderer1
        Me.sprList.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprList.HorizontalScrollBar.Name = ""
        Me.sprList.HorizontalScrollBar.Renderer = EnhancedScrollBarRenderer1
        Me.sprList.Location = New System.Drawing.Point(1, 1)
        Me.sprList.Name = "sprList"
        Me.sprList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprList_Sheet1})
        Me.sprList.Size = New System.Drawing.Size(1278, 721)
        Me.sprList.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2007
        Me.sprList.TabIndex = 0
        Me.sprList.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprList.VerticalScrollBar.Name = ""
        Me.sprList.VerticalScrollBar.Renderer = EnhancedScrollBarRenderer2
        '
        'sprList_Sheet1
        '
        Me.sprList_Sheet1.Reset()
        Me.sprList_Sheet1.SheetName = "Sheet1"
        'Formulas and custom names must be loaded with R1C1 reference style
        Me.sprList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprList_Sheet1.ColumnCount = 40
        Me.sprList_Sheet1.ColumnHeader.RowCount = 2
        Me.sprList_Sheet1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
        Me.sprList_Sheet1.Cells.Get(0, 39).Value = ""
        Me.sprList_Sheet1.Cells.Get(1, 39).Value = ""
        Me.sprList_Sheet1.Cells.Get(2, 39).Value = ""
        Me.sprList_Sheet1.Cells.Get(3, 39).Value = ""
        Me.sprList_Sheet1.Cells.Get(4, 39).Value = ""
        Me.sprList_Sheet1.Cells.Get(5, 39).Value = ""
        Me.sprList_Sheet1.Cells.Get(6, 39).Value = ""
        Me.sprList_Sheet1.Cells.Get(7, 39).Value = ""
        Me.sprList_Sheet1.Cells.Get(8, 39).Value = ""
        Me.sprList_Sheet1.Cells.Get(9, 39).Value = ""
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
    End Sub

End Class
