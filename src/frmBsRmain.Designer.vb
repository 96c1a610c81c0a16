Partial Class frmBsRmain
    Inherits DevComponents.DotNetBar.OfficeForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBsRmain))
        Dim FlatScrollBarRenderer1 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer
        Dim FlatScrollBarRenderer2 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer
        Dim PercentCellType1 As FarPoint.Win.Spread.CellType.PercentCellType = New FarPoint.Win.Spread.CellType.PercentCellType
        Me.pnlTop = New DevComponents.DotNetBar.PanelEx
        Me.cmbSearchGubun = New DevComponents.DotNetBar.Controls.ComboBoxEx
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX
        Me.cmbSearchWay = New DevComponents.DotNetBar.Controls.ComboBoxEx
        Me.cmbbsGubun = New DevComponents.DotNetBar.Controls.ComboBoxEx
        Me.chkAll = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX
        Me.clbBox = New System.Windows.Forms.CheckedListBox
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX
        Me.dtpEYmd = New DevComponents.Editors.DateTimeAdv.DateTimeInput
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX
        Me.dtpSYmd = New DevComponents.Editors.DateTimeAdv.DateTimeInput
        Me.pnlRight = New DevComponents.DotNetBar.PanelEx
        Me.btnExcel = New DevComponents.DotNetBar.ButtonX
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.btnPrint = New DevComponents.DotNetBar.ButtonX
        Me.btnExit = New DevComponents.DotNetBar.ButtonX
        Me.btnReset = New DevComponents.DotNetBar.ButtonX
        Me.btnGraph = New DevComponents.DotNetBar.ButtonX
        Me.btnSearch = New DevComponents.DotNetBar.ButtonX
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.pnlMain = New DevComponents.DotNetBar.PanelEx
        Me.PB_1 = New System.Windows.Forms.PictureBox
        Me.sprBs = New FarPoint.Win.Spread.FpSpread
        Me.sprBs_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.sprBs_Sheet2 = New FarPoint.Win.Spread.SheetView
        Me.sprBs_Sheet3 = New FarPoint.Win.Spread.SheetView
        Me.sprBs_Sheet4 = New FarPoint.Win.Spread.SheetView
        Me.sprBs_Sheet5 = New FarPoint.Win.Spread.SheetView
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx
        Me.lblsprTitle = New System.Windows.Forms.Label
        Me.pnlBottom = New DevComponents.DotNetBar.PanelEx
        Me.ProBar = New DevComponents.DotNetBar.Controls.ProgressBarX
        Me.pnlTop.SuspendLayout()
        CType(Me.dtpEYmd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtpSYmd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlRight.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMain.SuspendLayout()
        CType(Me.PB_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprBs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprBs_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprBs_Sheet2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprBs_Sheet3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprBs_Sheet4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprBs_Sheet5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelEx1.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlTop.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.OfficeMobile2014
        Me.pnlTop.Controls.Add(Me.cmbSearchGubun)
        Me.pnlTop.Controls.Add(Me.LabelX5)
        Me.pnlTop.Controls.Add(Me.LabelX2)
        Me.pnlTop.Controls.Add(Me.cmbSearchWay)
        Me.pnlTop.Controls.Add(Me.cmbbsGubun)
        Me.pnlTop.Controls.Add(Me.chkAll)
        Me.pnlTop.Controls.Add(Me.LabelX1)
        Me.pnlTop.Controls.Add(Me.clbBox)
        Me.pnlTop.Controls.Add(Me.LabelX4)
        Me.pnlTop.Controls.Add(Me.dtpEYmd)
        Me.pnlTop.Controls.Add(Me.LabelX3)
        Me.pnlTop.Controls.Add(Me.dtpSYmd)
        Me.pnlTop.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(1108, 75)
        Me.pnlTop.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlTop.Style.BackColor1.Color = System.Drawing.SystemColors.ControlLightLight
        Me.pnlTop.Style.BackColor2.Color = System.Drawing.SystemColors.ControlLightLight
        Me.pnlTop.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlTop.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlTop.Style.GradientAngle = 90
        Me.pnlTop.TabIndex = 0
        '
        'cmbSearchGubun
        '
        Me.cmbSearchGubun.DisplayMember = "Text"
        Me.cmbSearchGubun.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbSearchGubun.FormattingEnabled = True
        Me.cmbSearchGubun.ItemHeight = 15
        Me.cmbSearchGubun.Location = New System.Drawing.Point(98, 12)
        Me.cmbSearchGubun.Name = "cmbSearchGubun"
        Me.cmbSearchGubun.Size = New System.Drawing.Size(115, 21)
        Me.cmbSearchGubun.Style = DevComponents.DotNetBar.eDotNetBarStyle.OfficeMobile2014
        Me.cmbSearchGubun.TabIndex = 0
        '
        'LabelX5
        '
        Me.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX5.ForeColor = System.Drawing.Color.Red
        Me.LabelX5.Location = New System.Drawing.Point(346, 46)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(124, 23)
        Me.LabelX5.TabIndex = 102
        Me.LabelX5.Text = "(기본조회기간 30일)"
        '
        'LabelX2
        '
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.Location = New System.Drawing.Point(317, 12)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(75, 23)
        Me.LabelX2.TabIndex = 2
        Me.LabelX2.Text = "▶ 조회방법"
        '
        'cmbSearchWay
        '
        Me.cmbSearchWay.DisplayMember = "Text"
        Me.cmbSearchWay.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbSearchWay.FormattingEnabled = True
        Me.cmbSearchWay.ItemHeight = 15
        Me.cmbSearchWay.Location = New System.Drawing.Point(395, 12)
        Me.cmbSearchWay.Name = "cmbSearchWay"
        Me.cmbSearchWay.Size = New System.Drawing.Size(93, 21)
        Me.cmbSearchWay.Style = DevComponents.DotNetBar.eDotNetBarStyle.OfficeMobile2014
        Me.cmbSearchWay.TabIndex = 3
        '
        'cmbbsGubun
        '
        Me.cmbbsGubun.DisplayMember = "Text"
        Me.cmbbsGubun.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbbsGubun.Enabled = False
        Me.cmbbsGubun.FormattingEnabled = True
        Me.cmbbsGubun.ItemHeight = 15
        Me.cmbbsGubun.Location = New System.Drawing.Point(219, 12)
        Me.cmbbsGubun.Name = "cmbbsGubun"
        Me.cmbbsGubun.Size = New System.Drawing.Size(91, 21)
        Me.cmbbsGubun.Style = DevComponents.DotNetBar.eDotNetBarStyle.OfficeMobile2014
        Me.cmbbsGubun.TabIndex = 101
        '
        'chkAll
        '
        Me.chkAll.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkAll.Location = New System.Drawing.Point(528, 37)
        Me.chkAll.Name = "chkAll"
        Me.chkAll.Size = New System.Drawing.Size(54, 23)
        Me.chkAll.Style = DevComponents.DotNetBar.eDotNetBarStyle.OfficeMobile2014
        Me.chkAll.TabIndex = 100
        Me.chkAll.Text = "전체"
        '
        'LabelX1
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Location = New System.Drawing.Point(17, 12)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(75, 23)
        Me.LabelX1.TabIndex = 1
        Me.LabelX1.Text = "▶ 조회구분"
        '
        'clbBox
        '
        Me.clbBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.clbBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.clbBox.ColumnWidth = 70
        Me.clbBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.clbBox.FormattingEnabled = True
        Me.clbBox.Location = New System.Drawing.Point(585, 12)
        Me.clbBox.MultiColumn = True
        Me.clbBox.Name = "clbBox"
        Me.clbBox.Size = New System.Drawing.Size(508, 48)
        Me.clbBox.TabIndex = 99
        '
        'LabelX4
        '
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX4.Location = New System.Drawing.Point(504, 12)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(75, 23)
        Me.LabelX4.TabIndex = 98
        Me.LabelX4.Text = "▶ 조회선택"
        '
        'dtpEYmd
        '
        Me.dtpEYmd.AutoAdvance = True
        Me.dtpEYmd.AutoSelectDate = True
        '
        '
        '
        Me.dtpEYmd.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.dtpEYmd.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.dtpEYmd.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.dtpEYmd.ButtonDropDown.Visible = True
        Me.dtpEYmd.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Center
        Me.dtpEYmd.IsPopupCalendarOpen = False
        Me.dtpEYmd.Location = New System.Drawing.Point(222, 46)
        '
        '
        '
        '
        '
        '
        Me.dtpEYmd.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpEYmd.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.dtpEYmd.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.dtpEYmd.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.dtpEYmd.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.dtpEYmd.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.dtpEYmd.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.dtpEYmd.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.dtpEYmd.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.dtpEYmd.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpEYmd.MonthCalendar.DisplayMonth = New Date(2018, 6, 1, 0, 0, 0, 0)
        '
        '
        '
        Me.dtpEYmd.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.dtpEYmd.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.dtpEYmd.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.dtpEYmd.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpEYmd.MonthCalendar.TodayButtonVisible = True
        Me.dtpEYmd.Name = "dtpEYmd"
        Me.dtpEYmd.Size = New System.Drawing.Size(118, 21)
        Me.dtpEYmd.Style = DevComponents.DotNetBar.eDotNetBarStyle.OfficeMobile2014
        Me.dtpEYmd.TabIndex = 96
        Me.dtpEYmd.Value = New Date(2018, 6, 19, 15, 13, 45, 0)
        '
        'LabelX3
        '
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX3.Location = New System.Drawing.Point(17, 46)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(75, 23)
        Me.LabelX3.TabIndex = 95
        Me.LabelX3.Text = "▶ 조회기간"
        '
        'dtpSYmd
        '
        Me.dtpSYmd.AutoAdvance = True
        Me.dtpSYmd.AutoSelectDate = True
        '
        '
        '
        Me.dtpSYmd.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.dtpSYmd.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.dtpSYmd.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.dtpSYmd.ButtonDropDown.Visible = True
        Me.dtpSYmd.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Center
        Me.dtpSYmd.IsPopupCalendarOpen = False
        Me.dtpSYmd.Location = New System.Drawing.Point(98, 46)
        '
        '
        '
        '
        '
        '
        Me.dtpSYmd.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpSYmd.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.dtpSYmd.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.dtpSYmd.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.dtpSYmd.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.dtpSYmd.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.dtpSYmd.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.dtpSYmd.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.dtpSYmd.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.dtpSYmd.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpSYmd.MonthCalendar.DisplayMonth = New Date(2019, 10, 2, 0, 0, 0, 0)
        '
        '
        '
        Me.dtpSYmd.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.dtpSYmd.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.dtpSYmd.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.dtpSYmd.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpSYmd.MonthCalendar.TodayButtonVisible = True
        Me.dtpSYmd.Name = "dtpSYmd"
        Me.dtpSYmd.Size = New System.Drawing.Size(118, 21)
        Me.dtpSYmd.Style = DevComponents.DotNetBar.eDotNetBarStyle.OfficeMobile2014
        Me.dtpSYmd.TabIndex = 94
        Me.dtpSYmd.Value = New Date(2018, 6, 19, 15, 13, 45, 0)
        '
        'pnlRight
        '
        Me.pnlRight.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlRight.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.OfficeMobile2014
        Me.pnlRight.Controls.Add(Me.btnExcel)
        Me.pnlRight.Controls.Add(Me.PictureBox1)
        Me.pnlRight.Controls.Add(Me.btnPrint)
        Me.pnlRight.Controls.Add(Me.btnExit)
        Me.pnlRight.Controls.Add(Me.btnReset)
        Me.pnlRight.Controls.Add(Me.btnGraph)
        Me.pnlRight.Controls.Add(Me.btnSearch)
        Me.pnlRight.Controls.Add(Me.PictureBox2)
        Me.pnlRight.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlRight.Location = New System.Drawing.Point(1108, 0)
        Me.pnlRight.Name = "pnlRight"
        Me.pnlRight.Size = New System.Drawing.Size(156, 837)
        Me.pnlRight.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlRight.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.pnlRight.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.pnlRight.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlRight.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(167, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.pnlRight.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Left
        Me.pnlRight.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlRight.Style.GradientAngle = 90
        Me.pnlRight.TabIndex = 7
        '
        'btnExcel
        '
        Me.btnExcel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnExcel.BackColor = System.Drawing.SystemColors.HotTrack
        Me.btnExcel.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.btnExcel.CustomColorName = "MyColors1"
        Me.btnExcel.DisabledImage = CType(resources.GetObject("btnExcel.DisabledImage"), System.Drawing.Image)
        Me.btnExcel.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnExcel.Image = CType(resources.GetObject("btnExcel.Image"), System.Drawing.Image)
        Me.btnExcel.Location = New System.Drawing.Point(23, 309)
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Size = New System.Drawing.Size(111, 37)
        Me.btnExcel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnExcel.SymbolColor = System.Drawing.Color.White
        Me.btnExcel.TabIndex = 10
        Me.btnExcel.TabStop = False
        Me.btnExcel.Text = "엑셀"
        Me.btnExcel.TextColor = System.Drawing.Color.White
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(23, 10)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(112, 108)
        Me.PictureBox1.TabIndex = 8
        Me.PictureBox1.TabStop = False
        '
        'btnPrint
        '
        Me.btnPrint.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnPrint.BackColor = System.Drawing.SystemColors.HotTrack
        Me.btnPrint.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.btnPrint.CustomColorName = "MyColors1"
        Me.btnPrint.DisabledImage = CType(resources.GetObject("btnPrint.DisabledImage"), System.Drawing.Image)
        Me.btnPrint.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnPrint.Image = CType(resources.GetObject("btnPrint.Image"), System.Drawing.Image)
        Me.btnPrint.Location = New System.Drawing.Point(23, 266)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(111, 37)
        Me.btnPrint.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnPrint.SymbolColor = System.Drawing.Color.White
        Me.btnPrint.TabIndex = 7
        Me.btnPrint.TabStop = False
        Me.btnPrint.Text = "프린트"
        Me.btnPrint.TextColor = System.Drawing.Color.White
        '
        'btnExit
        '
        Me.btnExit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnExit.BackColor = System.Drawing.SystemColors.HotTrack
        Me.btnExit.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.btnExit.CustomColorName = "MyColors1"
        Me.btnExit.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnExit.Image = CType(resources.GetObject("btnExit.Image"), System.Drawing.Image)
        Me.btnExit.Location = New System.Drawing.Point(23, 358)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(111, 37)
        Me.btnExit.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnExit.SymbolColor = System.Drawing.Color.Transparent
        Me.btnExit.TabIndex = 6
        Me.btnExit.TabStop = False
        Me.btnExit.Text = "종료"
        Me.btnExit.TextColor = System.Drawing.Color.White
        '
        'btnReset
        '
        Me.btnReset.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnReset.BackColor = System.Drawing.SystemColors.HotTrack
        Me.btnReset.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.btnReset.CustomColorName = "MyColors1"
        Me.btnReset.DisabledImage = CType(resources.GetObject("btnReset.DisabledImage"), System.Drawing.Image)
        Me.btnReset.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnReset.Image = CType(resources.GetObject("btnReset.Image"), System.Drawing.Image)
        Me.btnReset.Location = New System.Drawing.Point(24, 180)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(111, 37)
        Me.btnReset.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnReset.SymbolColor = System.Drawing.Color.White
        Me.btnReset.TabIndex = 5
        Me.btnReset.TabStop = False
        Me.btnReset.Text = "리셋"
        Me.btnReset.TextColor = System.Drawing.Color.White
        '
        'btnGraph
        '
        Me.btnGraph.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnGraph.BackColor = System.Drawing.SystemColors.HotTrack
        Me.btnGraph.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.btnGraph.CustomColorName = "MyColors1"
        Me.btnGraph.DisabledImage = CType(resources.GetObject("btnGraph.DisabledImage"), System.Drawing.Image)
        Me.btnGraph.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnGraph.Image = CType(resources.GetObject("btnGraph.Image"), System.Drawing.Image)
        Me.btnGraph.Location = New System.Drawing.Point(24, 223)
        Me.btnGraph.Name = "btnGraph"
        Me.btnGraph.Size = New System.Drawing.Size(111, 37)
        Me.btnGraph.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnGraph.SymbolColor = System.Drawing.Color.White
        Me.btnGraph.TabIndex = 4
        Me.btnGraph.TabStop = False
        Me.btnGraph.Text = "그래프"
        Me.btnGraph.TextColor = System.Drawing.Color.White
        '
        'btnSearch
        '
        Me.btnSearch.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnSearch.BackColor = System.Drawing.SystemColors.HotTrack
        Me.btnSearch.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.btnSearch.CustomColorName = "MyColors1"
        Me.btnSearch.DisabledImage = CType(resources.GetObject("btnSearch.DisabledImage"), System.Drawing.Image)
        Me.btnSearch.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnSearch.Image = CType(resources.GetObject("btnSearch.Image"), System.Drawing.Image)
        Me.btnSearch.Location = New System.Drawing.Point(24, 137)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(111, 37)
        Me.btnSearch.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnSearch.SymbolColor = System.Drawing.Color.White
        Me.btnSearch.TabIndex = 3
        Me.btnSearch.TabStop = False
        Me.btnSearch.Text = "조회"
        Me.btnSearch.TextColor = System.Drawing.Color.White
        '
        'PictureBox2
        '
        Me.PictureBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(121, 802)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(35, 35)
        Me.PictureBox2.TabIndex = 9
        Me.PictureBox2.TabStop = False
        '
        'pnlMain
        '
        Me.pnlMain.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlMain.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.OfficeMobile2014
        Me.pnlMain.Controls.Add(Me.PB_1)
        Me.pnlMain.Controls.Add(Me.sprBs)
        Me.pnlMain.Controls.Add(Me.PanelEx1)
        Me.pnlMain.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Location = New System.Drawing.Point(0, 75)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(1108, 762)
        Me.pnlMain.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlMain.Style.BackColor1.Color = System.Drawing.Color.White
        Me.pnlMain.Style.BackColor2.Color = System.Drawing.Color.White
        Me.pnlMain.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlMain.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlMain.Style.GradientAngle = 90
        Me.pnlMain.TabIndex = 11
        '
        'PB_1
        '
        Me.PB_1.Image = CType(resources.GetObject("PB_1.Image"), System.Drawing.Image)
        Me.PB_1.Location = New System.Drawing.Point(2, 64)
        Me.PB_1.Name = "PB_1"
        Me.PB_1.Size = New System.Drawing.Size(18, 18)
        Me.PB_1.TabIndex = 10
        Me.PB_1.TabStop = False
        Me.PB_1.Visible = False
        '
        'sprBs
        '
        Me.sprBs.AccessibleDescription = "sprBs, 운영형태별, Row 0, Column 0, "
        Me.sprBs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprBs.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprBs.HorizontalScrollBar.Name = ""
        FlatScrollBarRenderer1.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        FlatScrollBarRenderer1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        FlatScrollBarRenderer1.BorderActiveColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        FlatScrollBarRenderer1.TrackBarBackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.sprBs.HorizontalScrollBar.Renderer = FlatScrollBarRenderer1
        Me.sprBs.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprBs.Location = New System.Drawing.Point(0, 62)
        Me.sprBs.Name = "sprBs"
        Me.sprBs.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprBs_Sheet1, Me.sprBs_Sheet2, Me.sprBs_Sheet3, Me.sprBs_Sheet4, Me.sprBs_Sheet5})
        Me.sprBs.Size = New System.Drawing.Size(1108, 700)
        Me.sprBs.TabIndex = 0
        Me.sprBs.TabStrip.ButtonPolicy = FarPoint.Win.Spread.TabStripButtonPolicy.Always
        Me.sprBs.TabStripInsertTab = False
        Me.sprBs.TabStripPolicy = FarPoint.Win.Spread.TabStripPolicy.Always
        Me.sprBs.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprBs.VerticalScrollBar.Name = ""
        FlatScrollBarRenderer2.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        FlatScrollBarRenderer2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        FlatScrollBarRenderer2.BorderActiveColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        FlatScrollBarRenderer2.TrackBarBackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.sprBs.VerticalScrollBar.Renderer = FlatScrollBarRenderer2
        Me.sprBs.Visible = False
        Me.sprBs.SetViewportLeftColumn(0, 0, 1)
        Me.sprBs.SetActiveViewport(0, 1, 0)
        Me.sprBs.SetActiveViewport(1, -1, -1)
        Me.sprBs.SetActiveViewport(2, -1, -1)
        Me.sprBs.SetViewportLeftColumn(3, 0, 1)
        Me.sprBs.SetActiveViewport(3, -1, -1)
        '
        'sprBs_Sheet1
        '
        Me.sprBs_Sheet1.Reset()
        Me.sprBs_Sheet1.SheetName = "병실별"
        Me.sprBs_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprBs_Sheet1.ColumnCount = 6
        Me.sprBs_Sheet1.RowCount = 0
        Me.sprBs_Sheet1.RowHeader.ColumnCount = 0
        Me.sprBs_Sheet1.ActiveColumnIndex = -1
        Me.sprBs_Sheet1.ActiveRowIndex = -1
        Me.sprBs_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprBs_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprBs_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "날짜"
        Me.sprBs_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "가동가능 병상"
        Me.sprBs_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "가동중 병상"
        Me.sprBs_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "병상 가동률"
        Me.sprBs_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprBs_Sheet1.Columns.Get(0).Visible = False
        Me.sprBs_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprBs_Sheet1.Columns.Get(1).Label = "날짜"
        Me.sprBs_Sheet1.Columns.Get(1).Locked = True
        Me.sprBs_Sheet1.Columns.Get(1).Tag = "날짜"
        Me.sprBs_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprBs_Sheet1.Columns.Get(1).Width = 140.0!
        Me.sprBs_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprBs_Sheet1.Columns.Get(2).Label = "가동가능 병상"
        Me.sprBs_Sheet1.Columns.Get(2).Locked = True
        Me.sprBs_Sheet1.Columns.Get(2).Tag = "가동가능병상"
        Me.sprBs_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprBs_Sheet1.Columns.Get(2).Width = 140.0!
        Me.sprBs_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprBs_Sheet1.Columns.Get(3).Label = "가동중 병상"
        Me.sprBs_Sheet1.Columns.Get(3).Locked = True
        Me.sprBs_Sheet1.Columns.Get(3).Tag = "가동중병상"
        Me.sprBs_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprBs_Sheet1.Columns.Get(3).Width = 140.0!
        Me.sprBs_Sheet1.Columns.Get(4).CellType = PercentCellType1
        Me.sprBs_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprBs_Sheet1.Columns.Get(4).Label = "병상 가동률"
        Me.sprBs_Sheet1.Columns.Get(4).Locked = True
        Me.sprBs_Sheet1.Columns.Get(4).Tag = "병상가동률"
        Me.sprBs_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprBs_Sheet1.Columns.Get(4).Width = 140.0!
        Me.sprBs_Sheet1.Columns.Get(5).Tag = "F"
        Me.sprBs_Sheet1.Columns.Get(5).Visible = False
        Me.sprBs_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet1.DefaultStyle.Locked = False
        Me.sprBs_Sheet1.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprBs_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprBs_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprBs_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprBs_Sheet1.Protect = True
        Me.sprBs_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprBs_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprBs_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet1.SheetCornerStyle.Locked = False
        Me.sprBs_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprBs_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'sprBs_Sheet2
        '
        Me.sprBs_Sheet2.Reset()
        Me.sprBs_Sheet2.SheetName = "병동별"
        Me.sprBs_Sheet2.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprBs_Sheet2.ColumnCount = 6
        Me.sprBs_Sheet2.RowCount = 0
        Me.sprBs_Sheet2.RowHeader.ColumnCount = 0
        Me.sprBs_Sheet2.ActiveColumnIndex = -1
        Me.sprBs_Sheet2.ActiveRowIndex = -1
        Me.sprBs_Sheet2.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet2.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet2.ColumnFooter.DefaultStyle.Locked = False
        Me.sprBs_Sheet2.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet2.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet2.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprBs_Sheet2.ColumnHeader.Cells.Get(0, 1).Value = "날짜"
        Me.sprBs_Sheet2.ColumnHeader.Cells.Get(0, 2).Value = "병동"
        Me.sprBs_Sheet2.ColumnHeader.Cells.Get(0, 3).Value = "가동가능 병상"
        Me.sprBs_Sheet2.ColumnHeader.Cells.Get(0, 4).Value = "가동중 병상"
        Me.sprBs_Sheet2.ColumnHeader.Cells.Get(0, 5).Value = "병상 가동률"
        Me.sprBs_Sheet2.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet2.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet2.ColumnHeader.DefaultStyle.Locked = False
        Me.sprBs_Sheet2.Columns.Get(0).Visible = False
        Me.sprBs_Sheet2.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprBs_Sheet2.Columns.Get(1).Label = "날짜"
        Me.sprBs_Sheet2.Columns.Get(1).Locked = True
        Me.sprBs_Sheet2.Columns.Get(1).Tag = "날짜"
        Me.sprBs_Sheet2.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprBs_Sheet2.Columns.Get(1).Width = 94.0!
        Me.sprBs_Sheet2.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprBs_Sheet2.Columns.Get(2).Label = "병동"
        Me.sprBs_Sheet2.Columns.Get(2).Locked = True
        Me.sprBs_Sheet2.Columns.Get(2).Tag = "병동"
        Me.sprBs_Sheet2.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprBs_Sheet2.Columns.Get(2).Width = 54.0!
        Me.sprBs_Sheet2.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprBs_Sheet2.Columns.Get(3).Label = "가동가능 병상"
        Me.sprBs_Sheet2.Columns.Get(3).Locked = True
        Me.sprBs_Sheet2.Columns.Get(3).Tag = "가동가능병상"
        Me.sprBs_Sheet2.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprBs_Sheet2.Columns.Get(3).Width = 105.0!
        Me.sprBs_Sheet2.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprBs_Sheet2.Columns.Get(4).Label = "가동중 병상"
        Me.sprBs_Sheet2.Columns.Get(4).Locked = True
        Me.sprBs_Sheet2.Columns.Get(4).Tag = "가동중병상"
        Me.sprBs_Sheet2.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprBs_Sheet2.Columns.Get(4).Width = 85.0!
        Me.sprBs_Sheet2.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprBs_Sheet2.Columns.Get(5).Label = "병상 가동률"
        Me.sprBs_Sheet2.Columns.Get(5).Locked = True
        Me.sprBs_Sheet2.Columns.Get(5).Tag = "병상가동률"
        Me.sprBs_Sheet2.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprBs_Sheet2.Columns.Get(5).Width = 91.0!
        Me.sprBs_Sheet2.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet2.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet2.DefaultStyle.Locked = False
        Me.sprBs_Sheet2.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprBs_Sheet2.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet2.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet2.FilterBar.DefaultStyle.Locked = False
        Me.sprBs_Sheet2.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet2.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet2.FilterBarHeaderStyle.Locked = False
        Me.sprBs_Sheet2.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprBs_Sheet2.Protect = True
        Me.sprBs_Sheet2.RowHeader.Columns.Default.Resizable = False
        Me.sprBs_Sheet2.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet2.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet2.RowHeader.DefaultStyle.Locked = False
        Me.sprBs_Sheet2.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet2.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet2.SheetCornerStyle.Locked = False
        Me.sprBs_Sheet2.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprBs_Sheet2.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'sprBs_Sheet3
        '
        Me.sprBs_Sheet3.Reset()
        Me.sprBs_Sheet3.SheetName = "스테이션별"
        Me.sprBs_Sheet3.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprBs_Sheet3.ColumnCount = 6
        Me.sprBs_Sheet3.RowCount = 0
        Me.sprBs_Sheet3.RowHeader.ColumnCount = 0
        Me.sprBs_Sheet3.ActiveColumnIndex = -1
        Me.sprBs_Sheet3.ActiveRowIndex = -1
        Me.sprBs_Sheet3.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet3.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet3.ColumnFooter.DefaultStyle.Locked = False
        Me.sprBs_Sheet3.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet3.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet3.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprBs_Sheet3.ColumnHeader.Cells.Get(0, 1).Value = "날짜"
        Me.sprBs_Sheet3.ColumnHeader.Cells.Get(0, 2).Value = "스테이션"
        Me.sprBs_Sheet3.ColumnHeader.Cells.Get(0, 3).Value = "가동가능 병상"
        Me.sprBs_Sheet3.ColumnHeader.Cells.Get(0, 4).Value = "가동중 병상"
        Me.sprBs_Sheet3.ColumnHeader.Cells.Get(0, 5).Value = "병상 가동률"
        Me.sprBs_Sheet3.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet3.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet3.ColumnHeader.DefaultStyle.Locked = False
        Me.sprBs_Sheet3.Columns.Get(0).Visible = False
        Me.sprBs_Sheet3.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprBs_Sheet3.Columns.Get(1).Label = "날짜"
        Me.sprBs_Sheet3.Columns.Get(1).Locked = True
        Me.sprBs_Sheet3.Columns.Get(1).Tag = "날짜"
        Me.sprBs_Sheet3.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprBs_Sheet3.Columns.Get(1).Width = 94.0!
        Me.sprBs_Sheet3.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprBs_Sheet3.Columns.Get(2).Label = "스테이션"
        Me.sprBs_Sheet3.Columns.Get(2).Locked = True
        Me.sprBs_Sheet3.Columns.Get(2).Tag = "스테이션"
        Me.sprBs_Sheet3.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprBs_Sheet3.Columns.Get(2).Width = 55.0!
        Me.sprBs_Sheet3.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprBs_Sheet3.Columns.Get(3).Label = "가동가능 병상"
        Me.sprBs_Sheet3.Columns.Get(3).Locked = True
        Me.sprBs_Sheet3.Columns.Get(3).Tag = "가동가능병상"
        Me.sprBs_Sheet3.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprBs_Sheet3.Columns.Get(3).Width = 105.0!
        Me.sprBs_Sheet3.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprBs_Sheet3.Columns.Get(4).Label = "가동중 병상"
        Me.sprBs_Sheet3.Columns.Get(4).Locked = True
        Me.sprBs_Sheet3.Columns.Get(4).Tag = "가동중병상"
        Me.sprBs_Sheet3.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprBs_Sheet3.Columns.Get(4).Width = 85.0!
        Me.sprBs_Sheet3.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprBs_Sheet3.Columns.Get(5).Label = "병상 가동률"
        Me.sprBs_Sheet3.Columns.Get(5).Locked = True
        Me.sprBs_Sheet3.Columns.Get(5).Tag = "병상가동률"
        Me.sprBs_Sheet3.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprBs_Sheet3.Columns.Get(5).Width = 91.0!
        Me.sprBs_Sheet3.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet3.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet3.DefaultStyle.Locked = False
        Me.sprBs_Sheet3.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprBs_Sheet3.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet3.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet3.FilterBar.DefaultStyle.Locked = False
        Me.sprBs_Sheet3.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet3.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet3.FilterBarHeaderStyle.Locked = False
        Me.sprBs_Sheet3.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprBs_Sheet3.Protect = True
        Me.sprBs_Sheet3.RowHeader.Columns.Default.Resizable = False
        Me.sprBs_Sheet3.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet3.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet3.RowHeader.DefaultStyle.Locked = False
        Me.sprBs_Sheet3.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet3.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet3.SheetCornerStyle.Locked = False
        Me.sprBs_Sheet3.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprBs_Sheet3.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'sprBs_Sheet4
        '
        Me.sprBs_Sheet4.Reset()
        Me.sprBs_Sheet4.SheetName = "스테이션별(상세)"
        Me.sprBs_Sheet4.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprBs_Sheet4.ColumnCount = 8
        Me.sprBs_Sheet4.RowCount = 0
        Me.sprBs_Sheet4.RowHeader.ColumnCount = 0
        Me.sprBs_Sheet4.ActiveColumnIndex = -1
        Me.sprBs_Sheet4.ActiveRowIndex = -1
        Me.sprBs_Sheet4.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet4.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet4.ColumnFooter.DefaultStyle.Locked = False
        Me.sprBs_Sheet4.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet4.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet4.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprBs_Sheet4.ColumnHeader.Cells.Get(0, 1).Value = "날짜"
        Me.sprBs_Sheet4.ColumnHeader.Cells.Get(0, 2).Value = "스테이션"
        Me.sprBs_Sheet4.ColumnHeader.Cells.Get(0, 3).Value = "병동"
        Me.sprBs_Sheet4.ColumnHeader.Cells.Get(0, 4).Value = "병실"
        Me.sprBs_Sheet4.ColumnHeader.Cells.Get(0, 5).Value = "가동가능 병상"
        Me.sprBs_Sheet4.ColumnHeader.Cells.Get(0, 6).Value = "가동중 병상"
        Me.sprBs_Sheet4.ColumnHeader.Cells.Get(0, 7).Value = "병상 가동률"
        Me.sprBs_Sheet4.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet4.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet4.ColumnHeader.DefaultStyle.Locked = False
        Me.sprBs_Sheet4.Columns.Get(0).Visible = False
        Me.sprBs_Sheet4.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprBs_Sheet4.Columns.Get(1).Label = "날짜"
        Me.sprBs_Sheet4.Columns.Get(1).Locked = True
        Me.sprBs_Sheet4.Columns.Get(1).Tag = "날짜"
        Me.sprBs_Sheet4.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprBs_Sheet4.Columns.Get(1).Width = 94.0!
        Me.sprBs_Sheet4.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprBs_Sheet4.Columns.Get(2).Label = "스테이션"
        Me.sprBs_Sheet4.Columns.Get(2).Locked = True
        Me.sprBs_Sheet4.Columns.Get(2).Tag = "스테이션"
        Me.sprBs_Sheet4.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprBs_Sheet4.Columns.Get(2).Width = 55.0!
        Me.sprBs_Sheet4.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprBs_Sheet4.Columns.Get(3).Label = "병동"
        Me.sprBs_Sheet4.Columns.Get(3).Locked = True
        Me.sprBs_Sheet4.Columns.Get(3).Tag = "병동"
        Me.sprBs_Sheet4.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprBs_Sheet4.Columns.Get(3).Width = 54.0!
        Me.sprBs_Sheet4.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprBs_Sheet4.Columns.Get(4).Label = "병실"
        Me.sprBs_Sheet4.Columns.Get(4).Locked = True
        Me.sprBs_Sheet4.Columns.Get(4).Tag = "병실"
        Me.sprBs_Sheet4.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprBs_Sheet4.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprBs_Sheet4.Columns.Get(5).Label = "가동가능 병상"
        Me.sprBs_Sheet4.Columns.Get(5).Locked = True
        Me.sprBs_Sheet4.Columns.Get(5).Tag = "가동가능병상"
        Me.sprBs_Sheet4.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprBs_Sheet4.Columns.Get(5).Width = 105.0!
        Me.sprBs_Sheet4.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprBs_Sheet4.Columns.Get(6).Label = "가동중 병상"
        Me.sprBs_Sheet4.Columns.Get(6).Locked = True
        Me.sprBs_Sheet4.Columns.Get(6).Tag = "가동중병상"
        Me.sprBs_Sheet4.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprBs_Sheet4.Columns.Get(6).Width = 85.0!
        Me.sprBs_Sheet4.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprBs_Sheet4.Columns.Get(7).Label = "병상 가동률"
        Me.sprBs_Sheet4.Columns.Get(7).Locked = True
        Me.sprBs_Sheet4.Columns.Get(7).Tag = "병상가동률"
        Me.sprBs_Sheet4.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprBs_Sheet4.Columns.Get(7).Width = 91.0!
        Me.sprBs_Sheet4.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet4.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet4.DefaultStyle.Locked = False
        Me.sprBs_Sheet4.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprBs_Sheet4.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet4.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet4.FilterBar.DefaultStyle.Locked = False
        Me.sprBs_Sheet4.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet4.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet4.FilterBarHeaderStyle.Locked = False
        Me.sprBs_Sheet4.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprBs_Sheet4.Protect = True
        Me.sprBs_Sheet4.RowHeader.Columns.Default.Resizable = False
        Me.sprBs_Sheet4.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet4.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet4.RowHeader.DefaultStyle.Locked = False
        Me.sprBs_Sheet4.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet4.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet4.SheetCornerStyle.Locked = False
        Me.sprBs_Sheet4.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprBs_Sheet4.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'sprBs_Sheet5
        '
        Me.sprBs_Sheet5.Reset()
        Me.sprBs_Sheet5.SheetName = "운영형태별"
        Me.sprBs_Sheet5.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprBs_Sheet5.ColumnCount = 6
        Me.sprBs_Sheet5.RowCount = 7
        Me.sprBs_Sheet5.RowHeader.ColumnCount = 0
        Me.sprBs_Sheet5.Cells.Get(0, 1).RowSpan = 7
        Me.sprBs_Sheet5.Cells.Get(0, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprBs_Sheet5.Cells.Get(0, 2).Tag = "일반병실"
        Me.sprBs_Sheet5.Cells.Get(0, 2).Value = "일반병실"
        Me.sprBs_Sheet5.Cells.Get(0, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprBs_Sheet5.Cells.Get(1, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprBs_Sheet5.Cells.Get(1, 2).Tag = "1인실"
        Me.sprBs_Sheet5.Cells.Get(1, 2).Value = "1인실"
        Me.sprBs_Sheet5.Cells.Get(1, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprBs_Sheet5.Cells.Get(2, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprBs_Sheet5.Cells.Get(2, 2).Tag = "2인실"
        Me.sprBs_Sheet5.Cells.Get(2, 2).Value = "2인실"
        Me.sprBs_Sheet5.Cells.Get(2, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprBs_Sheet5.Cells.Get(3, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprBs_Sheet5.Cells.Get(3, 2).Tag = "3인실"
        Me.sprBs_Sheet5.Cells.Get(3, 2).Value = "3인실"
        Me.sprBs_Sheet5.Cells.Get(3, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprBs_Sheet5.Cells.Get(4, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprBs_Sheet5.Cells.Get(4, 2).Tag = "4인실"
        Me.sprBs_Sheet5.Cells.Get(4, 2).Value = "4인실"
        Me.sprBs_Sheet5.Cells.Get(4, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprBs_Sheet5.Cells.Get(5, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprBs_Sheet5.Cells.Get(5, 2).Tag = "5인이상"
        Me.sprBs_Sheet5.Cells.Get(5, 2).Value = "5인이상"
        Me.sprBs_Sheet5.Cells.Get(5, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprBs_Sheet5.Cells.Get(6, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprBs_Sheet5.Cells.Get(6, 2).Tag = "특실"
        Me.sprBs_Sheet5.Cells.Get(6, 2).Value = "특실"
        Me.sprBs_Sheet5.Cells.Get(6, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprBs_Sheet5.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet5.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet5.ColumnFooter.DefaultStyle.Locked = False
        Me.sprBs_Sheet5.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet5.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet5.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprBs_Sheet5.ColumnHeader.Cells.Get(0, 1).Value = "날짜"
        Me.sprBs_Sheet5.ColumnHeader.Cells.Get(0, 2).Value = "운영형태"
        Me.sprBs_Sheet5.ColumnHeader.Cells.Get(0, 3).Value = "가동가능 병상"
        Me.sprBs_Sheet5.ColumnHeader.Cells.Get(0, 4).Value = "가동중 병상"
        Me.sprBs_Sheet5.ColumnHeader.Cells.Get(0, 5).Value = "병상 가동률"
        Me.sprBs_Sheet5.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet5.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet5.ColumnHeader.DefaultStyle.Locked = False
        Me.sprBs_Sheet5.Columns.Get(0).Visible = False
        Me.sprBs_Sheet5.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprBs_Sheet5.Columns.Get(1).Label = "날짜"
        Me.sprBs_Sheet5.Columns.Get(1).Locked = True
        Me.sprBs_Sheet5.Columns.Get(1).Tag = "날짜"
        Me.sprBs_Sheet5.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprBs_Sheet5.Columns.Get(1).Width = 140.0!
        Me.sprBs_Sheet5.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprBs_Sheet5.Columns.Get(2).Label = "운영형태"
        Me.sprBs_Sheet5.Columns.Get(2).Locked = True
        Me.sprBs_Sheet5.Columns.Get(2).Tag = "운영형태"
        Me.sprBs_Sheet5.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprBs_Sheet5.Columns.Get(2).Width = 76.0!
        Me.sprBs_Sheet5.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprBs_Sheet5.Columns.Get(3).Label = "가동가능 병상"
        Me.sprBs_Sheet5.Columns.Get(3).Locked = True
        Me.sprBs_Sheet5.Columns.Get(3).Tag = "가동가능병상"
        Me.sprBs_Sheet5.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprBs_Sheet5.Columns.Get(3).Width = 140.0!
        Me.sprBs_Sheet5.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprBs_Sheet5.Columns.Get(4).Label = "가동중 병상"
        Me.sprBs_Sheet5.Columns.Get(4).Locked = True
        Me.sprBs_Sheet5.Columns.Get(4).Tag = "가동중병상"
        Me.sprBs_Sheet5.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprBs_Sheet5.Columns.Get(4).Width = 140.0!
        Me.sprBs_Sheet5.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprBs_Sheet5.Columns.Get(5).Label = "병상 가동률"
        Me.sprBs_Sheet5.Columns.Get(5).Locked = True
        Me.sprBs_Sheet5.Columns.Get(5).Tag = "병상가동률"
        Me.sprBs_Sheet5.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprBs_Sheet5.Columns.Get(5).Width = 140.0!
        Me.sprBs_Sheet5.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet5.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet5.DefaultStyle.Locked = False
        Me.sprBs_Sheet5.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprBs_Sheet5.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet5.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet5.FilterBar.DefaultStyle.Locked = False
        Me.sprBs_Sheet5.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet5.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet5.FilterBarHeaderStyle.Locked = False
        Me.sprBs_Sheet5.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprBs_Sheet5.Protect = True
        Me.sprBs_Sheet5.RowHeader.Columns.Default.Resizable = False
        Me.sprBs_Sheet5.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet5.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet5.RowHeader.DefaultStyle.Locked = False
        Me.sprBs_Sheet5.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet5.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprBs_Sheet5.SheetCornerStyle.Locked = False
        Me.sprBs_Sheet5.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprBs_Sheet5.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'PanelEx1
        '
        Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.OfficeMobile2014
        Me.PanelEx1.Controls.Add(Me.lblsprTitle)
        Me.PanelEx1.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelEx1.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Size = New System.Drawing.Size(1108, 62)
        Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx1.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx1.Style.GradientAngle = 90
        Me.PanelEx1.TabIndex = 1
        '
        'lblsprTitle
        '
        Me.lblsprTitle.Font = New System.Drawing.Font("맑은 고딕", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblsprTitle.Location = New System.Drawing.Point(12, 19)
        Me.lblsprTitle.Name = "lblsprTitle"
        Me.lblsprTitle.Size = New System.Drawing.Size(1009, 37)
        Me.lblsprTitle.TabIndex = 0
        Me.lblsprTitle.Text = "텍스트"
        Me.lblsprTitle.Visible = False
        '
        'pnlBottom
        '
        Me.pnlBottom.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlBottom.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.OfficeMobile2014
        Me.pnlBottom.Controls.Add(Me.ProBar)
        Me.pnlBottom.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 837)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(1264, 24)
        Me.pnlBottom.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlBottom.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlBottom.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pnlBottom.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlBottom.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlBottom.Style.GradientAngle = 90
        Me.pnlBottom.TabIndex = 15
        '
        'ProBar
        '
        Me.ProBar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ProBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.ProBar.Location = New System.Drawing.Point(0, 0)
        Me.ProBar.Name = "ProBar"
        Me.ProBar.Size = New System.Drawing.Size(1264, 23)
        Me.ProBar.TabIndex = 0
        Me.ProBar.Text = "ProgressBarX1"
        Me.ProBar.Visible = False
        '
        'frmBsRmain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1264, 861)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.pnlTop)
        Me.Controls.Add(Me.pnlRight)
        Me.Controls.Add(Me.pnlBottom)
        Me.DoubleBuffered = True
        Me.EnableGlass = False
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmBsRmain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "병상가동률"
        Me.pnlTop.ResumeLayout(False)
        CType(Me.dtpEYmd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtpSYmd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlRight.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMain.ResumeLayout(False)
        CType(Me.PB_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprBs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprBs_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprBs_Sheet2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprBs_Sheet3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprBs_Sheet4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprBs_Sheet5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelEx1.ResumeLayout(False)
        Me.pnlBottom.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
