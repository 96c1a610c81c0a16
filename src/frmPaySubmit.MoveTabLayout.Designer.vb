Partial Class frmPaySubmit
	Inherits DevComponents.DotNetBar.OfficeForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Me.LabelX33.WordWrap = True
        '
        '
        '
        Me.chkJumin.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkJumin.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkJumin.Location = New System.Drawing.Point(647, 30)
        Me.chkJumin.Name = "chkJumin"
        Me.chkJumin.Size = New System.Drawing.Size(138, 23)
        Me.chkJumin.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.chkJumin.TabIndex = 10
        Me.chkJumin.Text = "주민번호 체크안함"
        Me.chkJumin.TextColor = System.Drawing.Color.Black
        '
        'LabelX31
        '
        Me.LabelX31.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX31.FontBold = True
        Me.LabelX31.Location = New System.Drawing.Point(-1, 7)
        Me.LabelX31.Name = "LabelX31"
        Me.LabelX31.Size = New System.Drawing.Size(69, 23)
        Me.LabelX31.TabIndex = 151
        Me.LabelX31.Text = "작성일자"
        Me.LabelX31.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'ErrPan
        '
        Me.ErrPan.CanvasColor = System.Drawing.SystemColors.Control
        Me.ErrPan.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ErrPan.Controls.Add(Me.comError)
        Me.ErrPan.Controls.Add(Me.LabelX34)
        Me.ErrPan.Controls.Add(Me.lblError)
        Me.ErrPan.Controls.Add(Me.LabelX32)
        Me.ErrPan.DisabledBackColor = System.Drawing.Color.Empty
        Me.ErrPan.Enabled = False
        Me.ErrPan.Location = New System.Drawing.Point(429, 30)
        Me.ErrPan.Name = "ErrPan"
        Me.ErrPan.Size = New System.Drawing.Size(194, 25)
        Me.ErrPan.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ErrPan.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ErrPan.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ErrPan.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ErrPan.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ErrPan.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ErrPan.Style.GradientAngle = 90
        Me.ErrPan.TabIndex = 155
        '
        'comError
        '
        Me.comError.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.comError.BackColor = System.Drawing.Color.LightSteelBlue
        Me.comError.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.comError.Location = New System.Drawing.Point(135, 2)
        Me.comError.Name = "comError"
        Me.comError.Size = New System.Drawing.Size(55, 21)
        Me.comError.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.comError.TabIndex = 134
        Me.comError.Text = "오류확인"
        '
        'LabelX34
        '
        Me.LabelX34.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX34.Location = New System.Drawing.Point(106, 1)
        Me.LabelX34.Name = "LabelX34"
        Me.LabelX34.Size = New System.Drawing.Size(20, 23)
        Me.LabelX34.TabIndex = 2
        Me.LabelX34.Text = "건"
        '
        'lblError
        '
        Me.lblError.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblError.Location = New System.Drawing.Point(73, 1)
        Me.lblError.Name = "lblError"
        Me.lblError.Size = New System.Drawing.Size(27, 23)
        Me.lblError.TabIndex = 1
        '
        'LabelX32
        '
        Me.LabelX32.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX32.Location = New System.Drawing.Point(7, 1)
        Me.LabelX32.Name = "LabelX32"
        Me.LabelX32.Size = New System.Drawing.Size(68, 23)
        Me.LabelX32.TabIndex = 0
        Me.LabelX32.Text = "오류건수 :"
        '
        'PaymentDatePicker
        '
        '
        '
        '
        Me.PaymentDatePicker.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.PaymentDatePicker.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.PaymentDatePicker.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.PaymentDatePicker.ButtonDropDown.Visible = True
        Me.PaymentDatePicker.IsPopupCalendarOpen = False
        Me.PaymentDatePicker.Location = New System.Drawing.Point(73, 6)
        '
        '
        '
        Me.PaymentDatePicker.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.PaymentDatePicker.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.PaymentDatePicker.MonthCalendar.ClearButtonVisible = True
        Me.PaymentDatePicker.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.PaymentDatePicker.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.PaymentDatePicker.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.PaymentDatePicker.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.PaymentDatePicker.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.PaymentDatePicker.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.PaymentDatePicker.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.PaymentDatePicker.MonthCalendar.DisplayMonth = New Date(2018, 10, 1, 0, 0, 0, 0)
        Me.PaymentDatePicker.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PaymentDatePicker.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.PaymentDatePicker.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PaymentDatePicker.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.PaymentDatePicker.MonthCalendar.TodayButtonVisible = True
        Me.PaymentDatePicker.Name = "PaymentDatePicker"
        Me.PaymentDatePicker.Size = New System.Drawing.Size(120, 21)
        Me.PaymentDatePicker.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.PaymentDatePicker.TabIndex = 3
        '
        'IncludeRegionalCheck
        '
        Me.IncludeRegionalCheck.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.IncludeRegionalCheck.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.IncludeRegionalCheck.Location = New System.Drawing.Point(647, 6)
        Me.IncludeRegionalCheck.Name = "IncludeRegionalCheck"
        Me.IncludeRegionalCheck.Size = New System.Drawing.Size(121, 23)
        Me.IncludeRegionalCheck.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.IncludeRegionalCheck.TabIndex = 8
        Me.IncludeRegionalCheck.Text = "지역가입자 포함"
        Me.IncludeRegionalCheck.TextColor = System.Drawing.Color.Black
        '
        'chkNotBigup
        '
        Me.chkNotBigup.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkNotBigup.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkNotBigup.Location = New System.Drawing.Point(429, 6)
        Me.chkNotBigup.Name = "chkNotBigup"
        Me.chkNotBigup.Size = New System.Drawing.Size(163, 23)
        Me.chkNotBigup.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.chkNotBigup.TabIndex = 9
        Me.chkNotBigup.Text = "비급여만있는경우 제외"
        Me.chkNotBigup.TextColor = System.Drawing.Color.Red
        '
        'EndDatePicker
        '
        '
        '
        '
        Me.EndDatePicker.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.EndDatePicker.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.EndDatePicker.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.EndDatePicker.ButtonDropDown.Visible = True
        Me.EndDatePicker.IsPopupCalendarOpen = False
        Me.EndDatePicker.Location = New System.Drawing.Point(272, 33)
        '
        '
        '
        Me.EndDatePicker.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.EndDatePicker.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.EndDatePicker.MonthCalendar.ClearButtonVisible = True
        Me.EndDatePicker.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.EndDatePicker.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.EndDatePicker.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.EndDatePicker.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.EndDatePicker.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.EndDatePicker.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.EndDatePicker.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.EndDatePicker.MonthCalendar.DisplayMonth = New Date(2018, 10, 1, 0, 0, 0, 0)
        Me.EndDatePicker.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.EndDatePicker.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.EndDatePicker.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.EndDatePicker.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.EndDatePicker.MonthCalendar.TodayButtonVisible = True
        Me.EndDatePicker.Name = "EndDatePicker"
        Me.EndDatePicker.Size = New System.Drawing.Size(120, 21)
        Me.EndDatePicker.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.EndDatePicker.TabIndex = 1
        '
        'LabelX30
        '
        Me.LabelX30.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX30.FontBold = True
        Me.LabelX30.Location = New System.Drawing.Point(210, 33)
        Me.LabelX30.Name = "LabelX30"
        Me.LabelX30.Size = New System.Drawing.Size(56, 23)
        Me.LabelX30.TabIndex = 149
        Me.LabelX30.Text = "종료일자"
        Me.LabelX30.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'StartDatePicker
        '
        '
        '
        '
        Me.StartDatePicker.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.StartDatePicker.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.StartDatePicker.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.StartDatePicker.ButtonDropDown.Visible = True
        Me.StartDatePicker.IsPopupCalendarOpen = False
        Me.StartDatePicker.Location = New System.Drawing.Point(272, 6)
        '
        '
        '
        Me.StartDatePicker.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.StartDatePicker.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.StartDatePicker.MonthCalendar.ClearButtonVisible = True
        Me.StartDatePicker.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.StartDatePicker.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.StartDatePicker.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.StartDatePicker.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.StartDatePicker.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.StartDatePicker.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.StartDatePicker.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.StartDatePicker.MonthCalendar.DisplayMonth = New Date(2018, 10, 1, 0, 0, 0, 0)
        Me.StartDatePicker.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.StartDatePicker.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.StartDatePicker.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.StartDatePicker.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.StartDatePicker.MonthCalendar.TodayButtonVisible = True
        Me.StartDatePicker.Name = "StartDatePicker"
        Me.StartDatePicker.Size = New System.Drawing.Size(120, 21)
        Me.StartDatePicker.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.StartDatePicker.TabIndex = 0
        '
        'LabelX27
        '
        Me.LabelX27.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX27.FontBold = True
        Me.LabelX27.Location = New System.Drawing.Point(204, 6)
        Me.LabelX27.Name = "LabelX27"
        Me.LabelX27.Size = New System.Drawing.Size(63, 23)
        Me.LabelX27.TabIndex = 140
        Me.LabelX27.Text = "시작일자"
        Me.LabelX27.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'cmbChasu
        '
        Me.cmbChasu.DisplayMember = "Text"
        Me.cmbChasu.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbChasu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbChasu.FormattingEnabled = True
        Me.cmbChasu.ItemHeight = 16
        Me.cmbChasu.Location = New System.Drawing.Point(73, 33)
        Me.cmbChasu.Name = "cmbChasu"
        Me.cmbChasu.Size = New System.Drawing.Size(53, 22)
        Me.cmbChasu.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.cmbChasu.TabIndex = 2
        '
        'LabelX29
        '
        Me.LabelX29.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX29.FontBold = True
        Me.LabelX29.Location = New System.Drawing.Point(29, 34)
        Me.LabelX29.Name = "LabelX29"
        Me.LabelX29.Size = New System.Drawing.Size(39, 23)
        Me.LabelX29.TabIndex = 147
        Me.LabelX29.Text = "차수"
        Me.LabelX29.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'Bar1
        '
        Me.Bar1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.Bar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Bar1.Location = New System.Drawing.Point(1, 697)
        Me.Bar1.Name = "Bar1"
        Me.Bar1.Size = New System.Drawing.Size(1004, 23)
        Me.Bar1.TabIndex = 13
        Me.Bar1.Text = "ProgressBarX1"
        Me.Bar1.Visible = False
        '
        'TabDataCount
        '
        Me.TabDataCount.AttachedControl = Me.TabControlPanel3
        Me.TabDataCount.BackColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.TabDataCount.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.TabDataCount.Name = "TabDataCount"
        Me.TabDataCount.Text = "자료집계"
        '
        'TabControlPanel1
        '
        Me.TabControlPanel1.CanvasColor = System.Drawing.Color.Transparent
        Me.TabControlPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.TabControlPanel1.Controls.Add(Me.lblInfo)
        Me.TabControlPanel1.Controls.Add(Me.Bar)
        Me.TabControlPanel1.Controls.Add(Me.cmdButton)
        Me.TabControlPanel1.Controls.Add(Me.PanelEx8)
        Me.TabControlPanel1.Controls.Add(Me.PanelEx7)
        Me.TabControlPanel1.DisabledBackColor = System.Drawing.Color.Empty
        Me.TabControlPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel1.Location = New System.Drawing.Point(0, 26)
        Me.TabControlPanel1.Name = "TabControlPanel1"
        Me.TabControlPanel1.Padding = New System.Windows.Forms.Padding(1)
        Me.TabControlPanel1.Size = New System.Drawing.Size(1006, 721)
        Me.TabControlPanel1.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.TabControlPanel1.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.TabControlPanel1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel1.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.TabControlPanel1.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Top) _
            Or DevComponents.DotNetBar.eBorderSide.Right), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel1.Style.GradientAngle = -90
        Me.TabControlPanel1.TabIndex = 1
        Me.TabControlPanel1.TabItem = Me.TabDataMove
        '
        'lblInfo
        '
        Me.lblInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.lblInfo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblInfo.ForeColor = System.Drawing.Color.White
        Me.lblInfo.Location = New System.Drawing.Point(37, 177)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.SingleLineColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.lblInfo.Size = New System.Drawing.Size(932, 38)
        Me.lblInfo.TabIndex = 138
        '
        'Bar
        '
        Me.Bar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.Bar.Location = New System.Drawing.Point(37, 136)
        Me.Bar.Name = "Bar"
        Me.Bar.Size = New System.Drawing.Size(932, 30)
        Me.Bar.TabIndex = 137
        Me.Bar.Text = "ProgressBarX1"
        Me.Bar.Visible = False
        '
        'cmdButton
        '
        Me.cmdButton.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.cmdButton.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.cmdButton.CustomColorName = "MyColors1"
        Me.cmdButton.ImageTextSpacing = -4
        Me.cmdButton.Location = New System.Drawing.Point(828, 20)
        Me.cmdButton.Name = "cmdButton"
        Me.cmdButton.Size = New System.Drawing.Size(141, 39)
        Me.cmdButton.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdButton.TabIndex = 28
        Me.cmdButton.Text = "시작"
        '
        'PanelEx8
        '
        Me.PanelEx8.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx8.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.PanelEx8.Controls.Add(Me.dtpEymd)
        Me.PanelEx8.Controls.Add(Me.LabelX16)
        Me.PanelEx8.Controls.Add(Me.dtpSymd)
        Me.PanelEx8.Controls.Add(Me.LabelX15)
        Me.PanelEx8.Controls.Add(Me.comJo)
        Me.PanelEx8.Controls.Add(Me.txtName)
        Me.PanelEx8.Controls.Add(Me.optGain)
        Me.PanelEx8.Controls.Add(Me.optAll)
        Me.PanelEx8.Controls.Add(Me.txtChart)
        Me.PanelEx8.Controls.Add(Me.LabelX22)
        Me.PanelEx8.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx8.Location = New System.Drawing.Point(37, 66)
        Me.PanelEx8.Name = "PanelEx8"
        Me.PanelEx8.Size = New System.Drawing.Size(932, 57)
        Me.PanelEx8.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx8.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx8.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PanelEx8.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx8.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx8.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx8.Style.GradientAngle = 90
        Me.PanelEx8.TabIndex = 133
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
        Me.dtpEymd.IsPopupCalendarOpen = False
        Me.dtpEymd.Location = New System.Drawing.Point(275, 18)
        '
        '
        '
        Me.dtpEymd.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpEymd.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.dtpEymd.MonthCalendar.ClearButtonVisible = True
        Me.dtpEymd.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.dtpEymd.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.dtpEymd.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.dtpEymd.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.dtpEymd.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.dtpEymd.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.dtpEymd.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpEymd.MonthCalendar.DisplayMonth = New Date(2018, 10, 1, 0, 0, 0, 0)
        Me.dtpEymd.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.dtpEymd.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.dtpEymd.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.dtpEymd.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpEymd.MonthCalendar.TodayButtonVisible = True
        Me.dtpEymd.Name = "dtpEymd"
        Me.dtpEymd.Size = New System.Drawing.Size(125, 21)
        Me.dtpEymd.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.dtpEymd.TabIndex = 22
        '
        'LabelX16
        '
        Me.LabelX16.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX16.Location = New System.Drawing.Point(215, 18)
        Me.LabelX16.Name = "LabelX16"
        Me.LabelX16.Size = New System.Drawing.Size(69, 23)
        Me.LabelX16.TabIndex = 140
        Me.LabelX16.Text = "종료일자"
        '
        'dtpSymd
        '
        '
        '
        '
        Me.dtpSymd.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.dtpSymd.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpSymd.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.dtpSymd.ButtonDropDown.Visible = True
        Me.dtpSymd.IsPopupCalendarOpen = False
        Me.dtpSymd.Location = New System.Drawing.Point(74, 18)
        '
        '
        '
        Me.dtpSymd.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpSymd.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.dtpSymd.MonthCalendar.ClearButtonVisible = True
        Me.dtpSymd.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.dtpSymd.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.dtpSymd.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.dtpSymd.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.dtpSymd.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.dtpSymd.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.dtpSymd.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpSymd.MonthCalendar.DisplayMonth = New Date(2018, 10, 1, 0, 0, 0, 0)
        Me.dtpSymd.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.dtpSymd.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.dtpSymd.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.dtpSymd.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpSymd.MonthCalendar.TodayButtonVisible = True
        Me.dtpSymd.Name = "dtpSymd"
        Me.dtpSymd.Size = New System.Drawing.Size(125, 21)
        Me.dtpSymd.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.dtpSymd.TabIndex = 21
        '
        'LabelX15
        '
        Me.LabelX15.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX15.Location = New System.Drawing.Point(14, 18)
        Me.LabelX15.Name = "LabelX15"
        Me.LabelX15.Size = New System.Drawing.Size(69, 23)
        Me.LabelX15.TabIndex = 134
        Me.LabelX15.Text = "시작일자"
        '
        'comJo
        '
        Me.comJo.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.comJo.BackColor = System.Drawing.Color.LightSteelBlue
        Me.comJo.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.comJo.Location = New System.Drawing.Point(835, 16)
        Me.comJo.Name = "comJo"
        Me.comJo.Size = New System.Drawing.Size(72, 21)
        Me.comJo.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.comJo.TabIndex = 27
        Me.comJo.Text = "조회"
        '
        'txtName
        '
        Me.txtName.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.txtName.Border.Class = "TextBoxBorder"
        Me.txtName.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtName.DisabledBackColor = System.Drawing.Color.White
        Me.txtName.ForeColor = System.Drawing.Color.Black
        Me.txtName.Location = New System.Drawing.Point(746, 16)
        Me.txtName.Name = "txtName"
        Me.txtName.PreventEnterBeep = True
        Me.txtName.Size = New System.Drawing.Size(77, 21)
        Me.txtName.TabIndex = 26
        '
        'optGain
        '
        Me.optGain.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.optGain.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.optGain.Location = New System.Drawing.Point(556, 16)
        Me.optGain.Name = "optGain"
        Me.optGain.Size = New System.Drawing.Size(66, 23)
        Me.optGain.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.optGain.TabIndex = 24
        Me.optGain.Text = "개인별"
        '
        'optAll
        '
        Me.optAll.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.optAll.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.optAll.Checked = True
        Me.optAll.CheckState = System.Windows.Forms.CheckState.Checked
        Me.optAll.CheckValue = "Y"
        Me.optAll.Location = New System.Drawing.Point(494, 16)
        Me.optAll.Name = "optAll"
        Me.optAll.Size = New System.Drawing.Size(56, 23)
        Me.optAll.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.optAll.TabIndex = 23
        Me.optAll.Text = "전 체"
        '
        'txtChart
        '
        Me.txtChart.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.txtChart.Border.Class = "TextBoxBorder"
        Me.txtChart.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtChart.DisabledBackColor = System.Drawing.Color.White
        Me.txtChart.ForeColor = System.Drawing.Color.Black
        Me.txtChart.Location = New System.Drawing.Point(641, 16)
        Me.txtChart.Name = "txtChart"
        Me.txtChart.PreventEnterBeep = True
        Me.txtChart.Size = New System.Drawing.Size(100, 21)
        Me.txtChart.TabIndex = 25
        '
        'LabelX22
        '
        Me.LabelX22.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX22.FontBold = True
        Me.LabelX22.Location = New System.Drawing.Point(419, 18)
        Me.LabelX22.Name = "LabelX22"
        Me.LabelX22.Size = New System.Drawing.Size(69, 23)
        Me.LabelX22.TabIndex = 0
        Me.LabelX22.Text = "이동자료 :"
        '
        'PanelEx7
        '
        Me.PanelEx7.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx7.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.PanelEx7.Controls.Add(Me.chkDuty)
        Me.PanelEx7.Controls.Add(Me.cmbSaup1)
        Me.PanelEx7.Controls.Add(Me.LabelX20)
        Me.PanelEx7.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx7.Location = New System.Drawing.Point(37, 19)
        Me.PanelEx7.Name = "PanelEx7"
        Me.PanelEx7.Size = New System.Drawing.Size(785, 41)
        Me.PanelEx7.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx7.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx7.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PanelEx7.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx7.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx7.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx7.Style.GradientAngle = 90
        Me.PanelEx7.TabIndex = 129
        '
        'chkDuty
        '
        Me.chkDuty.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkDuty.Checked = True
        Me.chkDuty.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDuty.CheckValue = "Y"
        Me.chkDuty.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkDuty.Location = New System.Drawing.Point(215, 9)
        Me.chkDuty.Name = "chkDuty"
        Me.chkDuty.Size = New System.Drawing.Size(131, 23)
        Me.chkDuty.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.chkDuty.TabIndex = 142
        Me.chkDuty.Text = "과세전송 안함"
        Me.chkDuty.TextColor = System.Drawing.Color.Red
        '
        'cmbSaup1
        '
        Me.cmbSaup1.DisplayMember = "Text"
        Me.cmbSaup1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbSaup1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSaup1.FormattingEnabled = True
        Me.cmbSaup1.ItemHeight = 16
        Me.cmbSaup1.Location = New System.Drawing.Point(74, 9)
        Me.cmbSaup1.Name = "cmbSaup1"
        Me.cmbSaup1.Size = New System.Drawing.Size(120, 22)
        Me.cmbSaup1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.cmbSaup1.TabIndex = 20
        '
        'LabelX20
        '
        Me.LabelX20.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX20.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX20.FontBold = True
        Me.LabelX20.Location = New System.Drawing.Point(14, 9)
        Me.LabelX20.Name = "LabelX20"
        Me.LabelX20.Size = New System.Drawing.Size(53, 23)
        Me.LabelX20.TabIndex = 134
        Me.LabelX20.Text = "사업자"
        '
        'TabDataMove
        '
        Me.TabDataMove.AttachedControl = Me.TabControlPanel1
        Me.TabDataMove.BackColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.TabDataMove.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.TabDataMove.Name = "TabDataMove"
        Me.TabDataMove.Text = "수납이동"
        '
        'PanelEx4
        '
        Me.PanelEx4.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx4.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.PanelEx4.Controls.Add(Me.YearSelector)
        Me.PanelEx4.Controls.Add(Me.LabelX25)
        Me.PanelEx4.Controls.Add(Me.cmbSaup)
        Me.PanelEx4.Controls.Add(Me.LabelX11)
        Me.PanelEx4.Controls.Add(Me.PanelEx2)
        Me.PanelEx4.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx4.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelEx4.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx4.Name = "PanelEx4"
        Me.PanelEx4.Size = New System.Drawing.Size(1006, 40)
        Me.PanelEx4.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx4.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.PanelEx4.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.PanelEx4.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx4.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx4.Style.GradientAngle = 90
        Me.PanelEx4.TabIndex = 125
        '
        'YearSelector
        '
        Me.YearSelector.DisplayMember = "Text"
        Me.YearSelector.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.YearSelector.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.YearSelector.FormattingEnabled = True
        Me.YearSelector.ItemHeight = 16
        Me.YearSelector.Location = New System.Drawing.Point(395, 10)
        Me.YearSelector.Name = "YearSelector"
        Me.YearSelector.Size = New System.Drawing.Size(78, 22)
        Me.YearSelector.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.YearSelector.TabIndex = 6
        '
        'LabelX25
        '
        Me.LabelX25.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX25.Location = New System.Drawing.Point(339, 11)
        Me.LabelX25.Name = "LabelX25"
        Me.LabelX25.Size = New System.Drawing.Size(64, 23)
        Me.LabelX25.TabIndex = 143
        Me.LabelX25.Text = "해당년도"
        '
        'cmbSaup
        '
        Me.cmbSaup.DisplayMember = "Text"
        Me.cmbSaup.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbSaup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSaup.FormattingEnabled = True
        Me.cmbSaup.ItemHeight = 16
        Me.cmbSaup.Location = New System.Drawing.Point(120, 10)
        Me.cmbSaup.Name = "cmbSaup"
        Me.cmbSaup.Size = New System.Drawing.Size(210, 22)
        Me.cmbSaup.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.cmbSaup.TabIndex = 7
        '
        'LabelX11
        '
        Me.LabelX11.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX11.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX11.FontBold = True
        Me.LabelX11.Location = New System.Drawing.Point(7, 11)
        Me.LabelX11.Name = "LabelX11"
        Me.LabelX11.Size = New System.Drawing.Size(107, 23)
        Me.LabelX11.TabIndex = 0
        Me.LabelX11.Text = "사업자/요양기호"
        '
        'PanelEx2
        '
        Me.PanelEx2.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.PanelEx2.Controls.Add(Me.lblReTotal)
        Me.PanelEx2.Controls.Add(Me.lblGunsu)
        Me.PanelEx2.Controls.Add(Me.lblBigupChong)
        Me.PanelEx2.Controls.Add(Me.LabelX10)
        Me.PanelEx2.Controls.Add(Me.lblSunap)
        Me.PanelEx2.Controls.Add(Me.LabelX12)
        Me.PanelEx2.Controls.Add(Me.LabelX14)
        Me.PanelEx2.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx2.Location = New System.Drawing.Point(481, 4)
        Me.PanelEx2.Name = "PanelEx2"
        Me.PanelEx2.Size = New System.Drawing.Size(520, 36)
        Me.PanelEx2.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx2.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx2.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PanelEx2.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx2.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx2.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx2.Style.GradientAngle = 90
        Me.PanelEx2.TabIndex = 129
        '
        'lblReTotal
        '
        Me.lblReTotal.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblReTotal.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblReTotal.FontBold = True
        Me.lblReTotal.ForeColor = System.Drawing.Color.White
        Me.lblReTotal.Location = New System.Drawing.Point(0, 0)
        Me.lblReTotal.Name = "lblReTotal"
        Me.lblReTotal.Size = New System.Drawing.Size(520, 35)
        Me.lblReTotal.TabIndex = 124
        Me.lblReTotal.Text = "집계 내역이 변경되었습니다.    자료집계를 다시하세요!!"
        Me.lblReTotal.TextAlignment = System.Drawing.StringAlignment.Center
        Me.lblReTotal.Visible = False
        Me.lblReTotal.WordWrap = True
        '
        'lblGunsu
        '
        Me.lblGunsu.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblGunsu.Border.Class = "TextBoxBorder"
        Me.lblGunsu.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblGunsu.DisabledBackColor = System.Drawing.Color.White
        Me.lblGunsu.Font = New System.Drawing.Font("굴림", 10.0!)
        Me.lblGunsu.ForeColor = System.Drawing.Color.Black
        Me.lblGunsu.Location = New System.Drawing.Point(64, 6)
        Me.lblGunsu.Name = "lblGunsu"
        Me.lblGunsu.PreventEnterBeep = True
        Me.lblGunsu.ReadOnly = True
        Me.lblGunsu.Size = New System.Drawing.Size(65, 23)
        Me.lblGunsu.TabIndex = 118
        Me.lblGunsu.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblBigupChong
        '
        Me.lblBigupChong.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblBigupChong.Border.Class = "TextBoxBorder"
        Me.lblBigupChong.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblBigupChong.DisabledBackColor = System.Drawing.Color.White
        Me.lblBigupChong.Font = New System.Drawing.Font("굴림", 10.0!)
        Me.lblBigupChong.ForeColor = System.Drawing.Color.Black
        Me.lblBigupChong.Location = New System.Drawing.Point(406, 7)
        Me.lblBigupChong.Name = "lblBigupChong"
        Me.lblBigupChong.PreventEnterBeep = True
        Me.lblBigupChong.ReadOnly = True
        Me.lblBigupChong.Size = New System.Drawing.Size(107, 23)
        Me.lblBigupChong.TabIndex = 122
        Me.lblBigupChong.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelX10
        '
        Me.LabelX10.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX10.FontBold = True
        Me.LabelX10.Location = New System.Drawing.Point(335, 7)
        Me.LabelX10.Name = "LabelX10"
        Me.LabelX10.Size = New System.Drawing.Size(82, 23)
        Me.LabelX10.TabIndex = 123
        Me.LabelX10.Text = "비급여합계 "
        '
        'lblSunap
        '
        Me.lblSunap.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblSunap.Border.Class = "TextBoxBorder"
        Me.lblSunap.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblSunap.DisabledBackColor = System.Drawing.Color.White
        Me.lblSunap.Font = New System.Drawing.Font("굴림", 10.0!)
        Me.lblSunap.ForeColor = System.Drawing.Color.Black
        Me.lblSunap.Location = New System.Drawing.Point(219, 7)
        Me.lblSunap.Name = "lblSunap"
        Me.lblSunap.PreventEnterBeep = True
        Me.lblSunap.ReadOnly = True
        Me.lblSunap.Size = New System.Drawing.Size(107, 23)
        Me.lblSunap.TabIndex = 120
        Me.lblSunap.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelX12
        '
        Me.LabelX12.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX12.FontBold = True
        Me.LabelX12.Location = New System.Drawing.Point(135, 7)
        Me.LabelX12.Name = "LabelX12"
        Me.LabelX12.Size = New System.Drawing.Size(94, 23)
        Me.LabelX12.TabIndex = 121
        Me.LabelX12.Text = "수납금액합계 "
        '
        'LabelX14
        '
        Me.LabelX14.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX14.FontBold = True
        Me.LabelX14.Location = New System.Drawing.Point(5, 7)
        Me.LabelX14.Name = "LabelX14"
        Me.LabelX14.Size = New System.Drawing.Size(55, 23)
        Me.LabelX14.TabIndex = 119
        Me.LabelX14.Text = "수납건수"
        '
        'PanelEx1
        '
        Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.PanelEx1.Controls.Add(Me.LabelX1)
        Me.PanelEx1.Controls.Add(Me.txtChasuIlyun)
        Me.PanelEx1.Controls.Add(Me.PanelEx11)
        Me.PanelEx1.Controls.Add(Me.BtnGoHomeTex)
        Me.PanelEx1.Controls.Add(Me.cmbAddChasu)
        Me.PanelEx1.Controls.Add(Me.BtnHelpSend)
        Me.PanelEx1.Controls.Add(Me.BtnCountMake)
        Me.PanelEx1.Controls.Add(Me.chkBoHeom)
        Me.PanelEx1.Controls.Add(Me.BtnHelpMake)
        Me.PanelEx1.Controls.Add(Me.LabelX35)
        Me.PanelEx1.Controls.Add(Me.BtnCancel)
        Me.PanelEx1.Controls.Add(Me.BtnDelete)
        Me.PanelEx1.Controls.Add(Me.LabelX17)
        Me.PanelEx1.Controls.Add(Me.BtnDataCount)
        Me.PanelEx1.Controls.Add(Me.BtnSave)
        Me.PanelEx1.Controls.Add(Me.PanelEx3)
        Me.PanelEx1.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelEx1.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Size = New System.Drawing.Size(209, 787)
        Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx1.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.PanelEx1.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.PanelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx1.Style.GradientAngle = 90
        Me.PanelEx1.TabIndex = 0
        '
        'LabelX1
        '
        Me.LabelX1.BackColor = System.Drawing.Color.White
        Me.LabelX1.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.LabelX1.BackgroundStyle.BorderBottomWidth = 1
        Me.LabelX1.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarCaptionInactiveText
        Me.LabelX1.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.LabelX1.BackgroundStyle.BorderLeftWidth = 1
        Me.LabelX1.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.LabelX1.BackgroundStyle.BorderRightWidth = 1
        '
    End Sub

End Class
