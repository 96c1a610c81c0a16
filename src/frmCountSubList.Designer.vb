<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCountSubList
    Inherits System.Windows.Forms.Form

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
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType8 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType10 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType11 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType12 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType13 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType14 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType15 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType16 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim FlatScrollBarRenderer1 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim FlatScrollBarRenderer2 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim TextCellType21 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType22 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType23 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType24 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType25 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType26 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType27 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType28 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType29 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType30 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType31 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType32 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType33 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim FlatScrollBarRenderer3 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim FlatScrollBarRenderer4 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim TextCellType42 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType43 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType44 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType45 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType46 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType47 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType48 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType49 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType50 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType51 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType52 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType53 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType54 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCountSubList))
        Me.pnlTop = New DevComponents.DotNetBar.PanelEx()
        Me.cmdSeek = New DevComponents.DotNetBar.ButtonX()
        Me.cmbYuhyung = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.유형 = New DevComponents.DotNetBar.LabelX()
        Me.기준일자 = New DevComponents.DotNetBar.LabelX()
        Me.dtpYmd = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.cmdExit = New DevComponents.DotNetBar.ButtonX()
        Me.pnlTop2 = New DevComponents.DotNetBar.PanelEx()
        Me.lblYmd1 = New DevComponents.DotNetBar.LabelX()
        Me.sprCount1 = New FarPoint.Win.Spread.FpSpread()
        Me.sprCount1_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.lblYmd0 = New DevComponents.DotNetBar.LabelX()
        Me.sprCount0 = New FarPoint.Win.Spread.FpSpread()
        Me.sprCount0_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.pnlBottom = New DevComponents.DotNetBar.PanelEx()
        Me.Bar = New DevComponents.DotNetBar.Controls.ProgressBarX()
        Me.pnlCenter = New DevComponents.DotNetBar.PanelEx()
        Me.sprList1 = New FarPoint.Win.Spread.FpSpread()
        Me.sprList1_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprList0 = New FarPoint.Win.Spread.FpSpread()
        Me.sprList0_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.pnlTop.SuspendLayout()
        CType(Me.dtpYmd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTop2.SuspendLayout()
        CType(Me.sprCount1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprCount1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprCount0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprCount0_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlBottom.SuspendLayout()
        Me.pnlCenter.SuspendLayout()
        CType(Me.sprList1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprList1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprList0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprList0_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlTop.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlTop.Controls.Add(Me.cmdSeek)
        Me.pnlTop.Controls.Add(Me.cmbYuhyung)
        Me.pnlTop.Controls.Add(Me.유형)
        Me.pnlTop.Controls.Add(Me.기준일자)
        Me.pnlTop.Controls.Add(Me.dtpYmd)
        Me.pnlTop.Controls.Add(Me.cmdExit)
        Me.pnlTop.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(1084, 44)
        Me.pnlTop.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlTop.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.pnlTop.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.pnlTop.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlTop.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.pnlTop.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.pnlTop.Style.GradientAngle = 90
        Me.pnlTop.TabIndex = 0
        '
        'cmdSeek
        '
        Me.cmdSeek.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdSeek.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.cmdSeek.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cmdSeek.Location = New System.Drawing.Point(934, 7)
        Me.cmdSeek.Name = "cmdSeek"
        Me.cmdSeek.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.cmdSeek.Size = New System.Drawing.Size(70, 30)
        Me.cmdSeek.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdSeek.Symbol = ChrW(&HF01D)
        Me.cmdSeek.SymbolColor = System.Drawing.Color.Blue
        Me.cmdSeek.SymbolSize = 15.0!
        Me.cmdSeek.TabIndex = 111
        Me.cmdSeek.Text = "조회&S"
        '
        'cmbYuhyung
        '
        Me.cmbYuhyung.DisplayMember = "Text"
        Me.cmbYuhyung.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbYuhyung.FormattingEnabled = True
        Me.cmbYuhyung.ItemHeight = 15
        Me.cmbYuhyung.Location = New System.Drawing.Point(561, 12)
        Me.cmbYuhyung.Name = "cmbYuhyung"
        Me.cmbYuhyung.Size = New System.Drawing.Size(102, 21)
        Me.cmbYuhyung.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmbYuhyung.TabIndex = 110
        '
        '유형
        '
        Me.유형.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.유형.Location = New System.Drawing.Point(511, 11)
        Me.유형.Name = "유형"
        Me.유형.Size = New System.Drawing.Size(47, 23)
        Me.유형.TabIndex = 109
        Me.유형.Text = "유형"
        Me.유형.TextAlignment = System.Drawing.StringAlignment.Far
        '
        '기준일자
        '
        Me.기준일자.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.기준일자.Location = New System.Drawing.Point(302, 11)
        Me.기준일자.Name = "기준일자"
        Me.기준일자.Size = New System.Drawing.Size(75, 23)
        Me.기준일자.TabIndex = 108
        Me.기준일자.Text = "기준일자"
        Me.기준일자.TextAlignment = System.Drawing.StringAlignment.Far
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
        Me.dtpYmd.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.dtpYmd.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Right
        '
        '
        '
        Me.dtpYmd.IsPopupCalendarOpen = False
        Me.dtpYmd.Location = New System.Drawing.Point(382, 12)
        '
        '
        '
        '
        '
        '
        Me.dtpYmd.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpYmd.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.dtpYmd.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.dtpYmd.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.dtpYmd.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.dtpYmd.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.dtpYmd.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.dtpYmd.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.dtpYmd.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.dtpYmd.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpYmd.MonthCalendar.DisplayMonth = New Date(2016, 12, 1, 0, 0, 0, 0)
        '
        '
        '
        Me.dtpYmd.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.dtpYmd.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.dtpYmd.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.dtpYmd.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpYmd.MonthCalendar.TodayButtonVisible = True
        Me.dtpYmd.Name = "dtpYmd"
        Me.dtpYmd.Size = New System.Drawing.Size(119, 21)
        Me.dtpYmd.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.dtpYmd.TabIndex = 107
        Me.dtpYmd.Value = New Date(2016, 12, 20, 14, 47, 17, 0)
        '
        'cmdExit
        '
        Me.cmdExit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdExit.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.cmdExit.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cmdExit.Location = New System.Drawing.Point(1007, 7)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.cmdExit.Size = New System.Drawing.Size(70, 30)
        Me.cmdExit.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdExit.Symbol = ChrW(&HF011)
        Me.cmdExit.SymbolColor = System.Drawing.Color.Red
        Me.cmdExit.SymbolSize = 15.0!
        Me.cmdExit.TabIndex = 106
        Me.cmdExit.Text = "종료&X"
        '
        'pnlTop2
        '
        Me.pnlTop2.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlTop2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlTop2.Controls.Add(Me.lblYmd1)
        Me.pnlTop2.Controls.Add(Me.sprCount1)
        Me.pnlTop2.Controls.Add(Me.lblYmd0)
        Me.pnlTop2.Controls.Add(Me.sprCount0)
        Me.pnlTop2.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlTop2.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop2.Location = New System.Drawing.Point(0, 44)
        Me.pnlTop2.Name = "pnlTop2"
        Me.pnlTop2.Size = New System.Drawing.Size(1084, 47)
        Me.pnlTop2.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlTop2.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.pnlTop2.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.pnlTop2.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlTop2.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.pnlTop2.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.pnlTop2.Style.GradientAngle = 90
        Me.pnlTop2.TabIndex = 7
        '
        'lblYmd1
        '
        Me.lblYmd1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblYmd1.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblYmd1.Location = New System.Drawing.Point(549, 12)
        Me.lblYmd1.Name = "lblYmd1"
        Me.lblYmd1.Size = New System.Drawing.Size(121, 23)
        Me.lblYmd1.TabIndex = 4
        Me.lblYmd1.Text = "LabelX1"
        '
        'sprCount1
        '
        Me.sprCount1.AccessibleDescription = "sprCount1, Sheet1, Row 0, Column 0, "
        Me.sprCount1.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.sprCount1.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprCount1.Location = New System.Drawing.Point(680, 2)
        Me.sprCount1.Name = "sprCount1"
        Me.sprCount1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprCount1_Sheet1})
        Me.sprCount1.Size = New System.Drawing.Size(402, 43)
        Me.sprCount1.TabIndex = 3
        Me.sprCount1.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'sprCount1_Sheet1
        '
        Me.sprCount1_Sheet1.Reset()
        Me.sprCount1_Sheet1.SheetName = "Sheet1"
        'Formulas and corresponding labels for column footers
        Me.sprCount1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprCount1_Sheet1.ColumnCount = 6
        Me.sprCount1_Sheet1.RowCount = 1
        Me.sprCount1_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprCount1_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprCount1_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprCount1_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprCount1_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprCount1_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprCount1_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprCount1_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerFooterDefaultEnhanced"
        Me.sprCount1_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprCount1_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "재원"
        Me.sprCount1_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "낮병동"
        Me.sprCount1_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "퇴원"
        Me.sprCount1_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "입원"
        Me.sprCount1_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "제외"
        Me.sprCount1_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "계"
        Me.sprCount1_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprCount1_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprCount1_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprCount1_Sheet1.Columns.Get(0).CellType = TextCellType5
        Me.sprCount1_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCount1_Sheet1.Columns.Get(0).Label = "재원"
        Me.sprCount1_Sheet1.Columns.Get(0).Locked = True
        Me.sprCount1_Sheet1.Columns.Get(0).Tag = "재원"
        Me.sprCount1_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCount1_Sheet1.Columns.Get(0).Width = 61.0!
        Me.sprCount1_Sheet1.Columns.Get(1).CellType = TextCellType6
        Me.sprCount1_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCount1_Sheet1.Columns.Get(1).Label = "낮병동"
        Me.sprCount1_Sheet1.Columns.Get(1).Locked = True
        Me.sprCount1_Sheet1.Columns.Get(1).Tag = "낮병동"
        Me.sprCount1_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCount1_Sheet1.Columns.Get(1).Width = 61.0!
        Me.sprCount1_Sheet1.Columns.Get(2).CellType = TextCellType7
        Me.sprCount1_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCount1_Sheet1.Columns.Get(2).Label = "퇴원"
        Me.sprCount1_Sheet1.Columns.Get(2).Locked = True
        Me.sprCount1_Sheet1.Columns.Get(2).Tag = "퇴원"
        Me.sprCount1_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCount1_Sheet1.Columns.Get(2).Width = 61.0!
        Me.sprCount1_Sheet1.Columns.Get(3).CellType = TextCellType8
        Me.sprCount1_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCount1_Sheet1.Columns.Get(3).Label = "입원"
        Me.sprCount1_Sheet1.Columns.Get(3).Locked = True
        Me.sprCount1_Sheet1.Columns.Get(3).Tag = "입원"
        Me.sprCount1_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCount1_Sheet1.Columns.Get(3).Width = 61.0!
        Me.sprCount1_Sheet1.Columns.Get(4).CellType = TextCellType9
        Me.sprCount1_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCount1_Sheet1.Columns.Get(4).Label = "제외"
        Me.sprCount1_Sheet1.Columns.Get(4).Locked = True
        Me.sprCount1_Sheet1.Columns.Get(4).Tag = "제외"
        Me.sprCount1_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCount1_Sheet1.Columns.Get(4).Width = 61.0!
        Me.sprCount1_Sheet1.Columns.Get(5).CellType = TextCellType10
        Me.sprCount1_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCount1_Sheet1.Columns.Get(5).Label = "계"
        Me.sprCount1_Sheet1.Columns.Get(5).Locked = True
        Me.sprCount1_Sheet1.Columns.Get(5).Tag = "계"
        Me.sprCount1_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCount1_Sheet1.Columns.Get(5).Width = 61.0!
        Me.sprCount1_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprCount1_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprCount1_Sheet1.DefaultStyle.Locked = False
        Me.sprCount1_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprCount1_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprCount1_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprCount1_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprCount1_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprCount1_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprCount1_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprCount1_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderDefaultEnhanced"
        Me.sprCount1_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprCount1_Sheet1.RowHeader.Cells.Get(0, 0).Value = "구분"
        Me.sprCount1_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprCount1_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprCount1_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprCount1_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprCount1_Sheet1.RowHeader.Rows.Get(0).Label = "구분"
        Me.sprCount1_Sheet1.RowHeader.Rows.Get(0).Tag = "구분"
        Me.sprCount1_Sheet1.Rows.Get(0).Label = "구분"
        Me.sprCount1_Sheet1.Rows.Get(0).Tag = "구분"
        Me.sprCount1_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprCount1_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprCount1_Sheet1.SheetCornerStyle.Locked = False
        Me.sprCount1_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCount1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'lblYmd0
        '
        Me.lblYmd0.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblYmd0.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblYmd0.Location = New System.Drawing.Point(10, 12)
        Me.lblYmd0.Name = "lblYmd0"
        Me.lblYmd0.Size = New System.Drawing.Size(121, 23)
        Me.lblYmd0.TabIndex = 2
        Me.lblYmd0.Text = "LabelX1"
        '
        'sprCount0
        '
        Me.sprCount0.AccessibleDescription = "sprCount0, Sheet1, Row 0, Column 0, "
        Me.sprCount0.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.sprCount0.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprCount0.Location = New System.Drawing.Point(141, 2)
        Me.sprCount0.Name = "sprCount0"
        Me.sprCount0.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprCount0_Sheet1})
        Me.sprCount0.Size = New System.Drawing.Size(402, 43)
        Me.sprCount0.TabIndex = 1
        Me.sprCount0.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'sprCount0_Sheet1
        '
        Me.sprCount0_Sheet1.Reset()
        Me.sprCount0_Sheet1.SheetName = "Sheet1"
        'Formulas and corresponding labels for column footers
        Me.sprCount0_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprCount0_Sheet1.ColumnCount = 6
        Me.sprCount0_Sheet1.RowCount = 1
        Me.sprCount0_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprCount0_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprCount0_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprCount0_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprCount0_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprCount0_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprCount0_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprCount0_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerFooterDefaultEnhanced"
        Me.sprCount0_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprCount0_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "재원"
        Me.sprCount0_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "낮병동"
        Me.sprCount0_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "퇴원"
        Me.sprCount0_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "입원"
        Me.sprCount0_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "제외"
        Me.sprCount0_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "계"
        Me.sprCount0_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprCount0_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprCount0_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprCount0_Sheet1.Columns.Get(0).CellType = TextCellType11
        Me.sprCount0_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCount0_Sheet1.Columns.Get(0).Label = "재원"
        Me.sprCount0_Sheet1.Columns.Get(0).Locked = True
        Me.sprCount0_Sheet1.Columns.Get(0).Tag = "재원"
        Me.sprCount0_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCount0_Sheet1.Columns.Get(0).Width = 61.0!
        Me.sprCount0_Sheet1.Columns.Get(1).CellType = TextCellType12
        Me.sprCount0_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCount0_Sheet1.Columns.Get(1).Label = "낮병동"
        Me.sprCount0_Sheet1.Columns.Get(1).Locked = True
        Me.sprCount0_Sheet1.Columns.Get(1).Tag = "낮병동"
        Me.sprCount0_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCount0_Sheet1.Columns.Get(1).Width = 61.0!
        Me.sprCount0_Sheet1.Columns.Get(2).CellType = TextCellType13
        Me.sprCount0_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCount0_Sheet1.Columns.Get(2).Label = "퇴원"
        Me.sprCount0_Sheet1.Columns.Get(2).Locked = True
        Me.sprCount0_Sheet1.Columns.Get(2).Tag = "퇴원"
        Me.sprCount0_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCount0_Sheet1.Columns.Get(2).Width = 61.0!
        Me.sprCount0_Sheet1.Columns.Get(3).CellType = TextCellType14
        Me.sprCount0_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCount0_Sheet1.Columns.Get(3).Label = "입원"
        Me.sprCount0_Sheet1.Columns.Get(3).Locked = True
        Me.sprCount0_Sheet1.Columns.Get(3).Tag = "입원"
        Me.sprCount0_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCount0_Sheet1.Columns.Get(3).Width = 61.0!
        Me.sprCount0_Sheet1.Columns.Get(4).CellType = TextCellType15
        Me.sprCount0_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCount0_Sheet1.Columns.Get(4).Label = "제외"
        Me.sprCount0_Sheet1.Columns.Get(4).Locked = True
        Me.sprCount0_Sheet1.Columns.Get(4).Tag = "제외"
        Me.sprCount0_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCount0_Sheet1.Columns.Get(4).Width = 61.0!
        Me.sprCount0_Sheet1.Columns.Get(5).CellType = TextCellType16
        Me.sprCount0_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCount0_Sheet1.Columns.Get(5).Label = "계"
        Me.sprCount0_Sheet1.Columns.Get(5).Locked = True
        Me.sprCount0_Sheet1.Columns.Get(5).Tag = "계"
        Me.sprCount0_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCount0_Sheet1.Columns.Get(5).Width = 61.0!
        Me.sprCount0_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprCount0_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprCount0_Sheet1.DefaultStyle.Locked = False
        Me.sprCount0_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprCount0_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprCount0_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprCount0_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprCount0_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprCount0_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprCount0_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprCount0_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderDefaultEnhanced"
        Me.sprCount0_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprCount0_Sheet1.RowHeader.Cells.Get(0, 0).Value = "구분"
        Me.sprCount0_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprCount0_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprCount0_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprCount0_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprCount0_Sheet1.RowHeader.Rows.Get(0).Label = "구분"
        Me.sprCount0_Sheet1.RowHeader.Rows.Get(0).Tag = "구분"
        Me.sprCount0_Sheet1.Rows.Get(0).Label = "구분"
        Me.sprCount0_Sheet1.Rows.Get(0).Tag = "구분"
        Me.sprCount0_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprCount0_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprCount0_Sheet1.SheetCornerStyle.Locked = False
        Me.sprCount0_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCount0_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'pnlBottom
        '
        Me.pnlBottom.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlBottom.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlBottom.Controls.Add(Me.Bar)
        Me.pnlBottom.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 573)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(1084, 18)
        Me.pnlBottom.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlBottom.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.pnlBottom.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.pnlBottom.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlBottom.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.pnlBottom.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.pnlBottom.Style.GradientAngle = 90
        Me.pnlBottom.TabIndex = 11
        '
        'Bar
        '
        Me.Bar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.Bar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Bar.Location = New System.Drawing.Point(0, 0)
        Me.Bar.Name = "Bar"
        Me.Bar.Size = New System.Drawing.Size(1084, 18)
        Me.Bar.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.Bar.TabIndex = 0
        '
        'pnlCenter
        '
        Me.pnlCenter.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlCenter.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlCenter.Controls.Add(Me.sprList1)
        Me.pnlCenter.Controls.Add(Me.sprList0)
        Me.pnlCenter.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlCenter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCenter.Location = New System.Drawing.Point(0, 91)
        Me.pnlCenter.Name = "pnlCenter"
        Me.pnlCenter.Size = New System.Drawing.Size(1084, 482)
        Me.pnlCenter.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlCenter.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.pnlCenter.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.pnlCenter.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlCenter.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.pnlCenter.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.pnlCenter.Style.GradientAngle = 90
        Me.pnlCenter.TabIndex = 15
        '
        'sprList1
        '
        Me.sprList1.AccessibleDescription = "sprList1, Sheet1, Row 0, Column 0"
        Me.sprList1.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.sprList1.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprList1.HorizontalScrollBar.Name = ""
        FlatScrollBarRenderer1.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        FlatScrollBarRenderer1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        FlatScrollBarRenderer1.BorderActiveColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        FlatScrollBarRenderer1.TrackBarBackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.sprList1.HorizontalScrollBar.Renderer = FlatScrollBarRenderer1
        Me.sprList1.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprList1.Location = New System.Drawing.Point(543, 3)
        Me.sprList1.Name = "sprList1"
        Me.sprList1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprList1_Sheet1})
        Me.sprList1.Size = New System.Drawing.Size(538, 476)
        Me.sprList1.TabIndex = 1
        Me.sprList1.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprList1.VerticalScrollBar.Name = ""
        FlatScrollBarRenderer2.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        FlatScrollBarRenderer2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        FlatScrollBarRenderer2.BorderActiveColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        FlatScrollBarRenderer2.TrackBarBackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.sprList1.VerticalScrollBar.Renderer = FlatScrollBarRenderer2
        '
        'sprList1_Sheet1
        '
        Me.sprList1_Sheet1.Reset()
        Me.sprList1_Sheet1.SheetName = "Sheet1"
        'Formulas and corresponding labels for column footers
        Me.sprList1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprList1_Sheet1.ColumnCount = 13
        Me.sprList1_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList1_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList1_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprList1_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList1_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList1_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList1_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprList1_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerFooterDefaultEnhanced"
        Me.sprList1_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList1_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "차트번호"
        Me.sprList1_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "유형"
        Me.sprList1_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "수진자명"
        Me.sprList1_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "입원일자"
        Me.sprList1_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "병실"
        Me.sprList1_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "재원"
        Me.sprList1_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "낮병동"
        Me.sprList1_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "퇴원"
        Me.sprList1_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "입원"
        Me.sprList1_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "제외"
        Me.sprList1_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "퇴원여부"
        Me.sprList1_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "입원구분"
        Me.sprList1_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "퇴원구분"
        Me.sprList1_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList1_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList1_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprList1_Sheet1.Columns.Get(0).CellType = TextCellType21
        Me.sprList1_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList1_Sheet1.Columns.Get(0).Label = "차트번호"
        Me.sprList1_Sheet1.Columns.Get(0).Locked = True
        Me.sprList1_Sheet1.Columns.Get(0).Tag = "차트번호"
        Me.sprList1_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList1_Sheet1.Columns.Get(0).Width = 64.0!
        Me.sprList1_Sheet1.Columns.Get(1).CellType = TextCellType22
        Me.sprList1_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList1_Sheet1.Columns.Get(1).Label = "유형"
        Me.sprList1_Sheet1.Columns.Get(1).Locked = True
        Me.sprList1_Sheet1.Columns.Get(1).Tag = "유형"
        Me.sprList1_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList1_Sheet1.Columns.Get(1).Width = 35.0!
        Me.sprList1_Sheet1.Columns.Get(2).CellType = TextCellType23
        Me.sprList1_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList1_Sheet1.Columns.Get(2).Label = "수진자명"
        Me.sprList1_Sheet1.Columns.Get(2).Locked = True
        Me.sprList1_Sheet1.Columns.Get(2).Tag = "수진자명"
        Me.sprList1_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList1_Sheet1.Columns.Get(2).Width = 74.0!
        Me.sprList1_Sheet1.Columns.Get(3).CellType = TextCellType24
        Me.sprList1_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList1_Sheet1.Columns.Get(3).Label = "입원일자"
        Me.sprList1_Sheet1.Columns.Get(3).Locked = True
        Me.sprList1_Sheet1.Columns.Get(3).Tag = "입원일자"
        Me.sprList1_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList1_Sheet1.Columns.Get(3).Width = 75.0!
        Me.sprList1_Sheet1.Columns.Get(4).CellType = TextCellType25
        Me.sprList1_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList1_Sheet1.Columns.Get(4).Label = "병실"
        Me.sprList1_Sheet1.Columns.Get(4).Locked = True
        Me.sprList1_Sheet1.Columns.Get(4).Tag = "병실"
        Me.sprList1_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList1_Sheet1.Columns.Get(4).Width = 79.0!
        Me.sprList1_Sheet1.Columns.Get(5).CellType = TextCellType26
        Me.sprList1_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList1_Sheet1.Columns.Get(5).Label = "재원"
        Me.sprList1_Sheet1.Columns.Get(5).Locked = True
        Me.sprList1_Sheet1.Columns.Get(5).Tag = "재원"
        Me.sprList1_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList1_Sheet1.Columns.Get(5).Width = 31.0!
        Me.sprList1_Sheet1.Columns.Get(6).CellType = TextCellType27
        Me.sprList1_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList1_Sheet1.Columns.Get(6).Label = "낮병동"
        Me.sprList1_Sheet1.Columns.Get(6).Locked = True
        Me.sprList1_Sheet1.Columns.Get(6).Tag = "낮병동"
        Me.sprList1_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList1_Sheet1.Columns.Get(6).Width = 31.0!
        Me.sprList1_Sheet1.Columns.Get(7).CellType = TextCellType28
        Me.sprList1_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList1_Sheet1.Columns.Get(7).Label = "퇴원"
        Me.sprList1_Sheet1.Columns.Get(7).Locked = True
        Me.sprList1_Sheet1.Columns.Get(7).Tag = "퇴원"
        Me.sprList1_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList1_Sheet1.Columns.Get(7).Width = 31.0!
        Me.sprList1_Sheet1.Columns.Get(8).CellType = TextCellType29
        Me.sprList1_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList1_Sheet1.Columns.Get(8).Label = "입원"
        Me.sprList1_Sheet1.Columns.Get(8).Locked = True
        Me.sprList1_Sheet1.Columns.Get(8).Tag = "입원"
        Me.sprList1_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList1_Sheet1.Columns.Get(8).Width = 31.0!
        Me.sprList1_Sheet1.Columns.Get(9).CellType = TextCellType30
        Me.sprList1_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList1_Sheet1.Columns.Get(9).Label = "제외"
        Me.sprList1_Sheet1.Columns.Get(9).Locked = True
        Me.sprList1_Sheet1.Columns.Get(9).Tag = "제외"
        Me.sprList1_Sheet1.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList1_Sheet1.Columns.Get(9).Width = 31.0!
        Me.sprList1_Sheet1.Columns.Get(10).CellType = TextCellType31
        Me.sprList1_Sheet1.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList1_Sheet1.Columns.Get(10).Label = "퇴원여부"
        Me.sprList1_Sheet1.Columns.Get(10).Tag = "퇴원여부"
        Me.sprList1_Sheet1.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList1_Sheet1.Columns.Get(10).Width = 31.0!
        Me.sprList1_Sheet1.Columns.Get(11).CellType = TextCellType32
        Me.sprList1_Sheet1.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList1_Sheet1.Columns.Get(11).Label = "입원구분"
        Me.sprList1_Sheet1.Columns.Get(11).Tag = "입원구분"
        Me.sprList1_Sheet1.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList1_Sheet1.Columns.Get(11).Width = 31.0!
        Me.sprList1_Sheet1.Columns.Get(12).CellType = TextCellType33
        Me.sprList1_Sheet1.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList1_Sheet1.Columns.Get(12).Label = "퇴원구분"
        Me.sprList1_Sheet1.Columns.Get(12).Tag = "퇴원구분"
        Me.sprList1_Sheet1.Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList1_Sheet1.Columns.Get(12).Width = 31.0!
        Me.sprList1_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList1_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList1_Sheet1.DefaultStyle.Locked = False
        Me.sprList1_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList1_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList1_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprList1_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList1_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList1_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprList1_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprList1_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderDefaultEnhanced"
        Me.sprList1_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprList1_Sheet1.Protect = True
        Me.sprList1_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprList1_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList1_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList1_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprList1_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList1_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList1_Sheet1.SheetCornerStyle.Locked = False
        Me.sprList1_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'sprList0
        '
        Me.sprList0.AccessibleDescription = "sprList0, Sheet1, Row 0, Column 0"
        Me.sprList0.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.sprList0.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprList0.HorizontalScrollBar.Name = ""
        FlatScrollBarRenderer3.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        FlatScrollBarRenderer3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        FlatScrollBarRenderer3.BorderActiveColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        FlatScrollBarRenderer3.TrackBarBackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.sprList0.HorizontalScrollBar.Renderer = FlatScrollBarRenderer3
        Me.sprList0.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprList0.Location = New System.Drawing.Point(3, 3)
        Me.sprList0.Name = "sprList0"
        Me.sprList0.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprList0_Sheet1})
        Me.sprList0.Size = New System.Drawing.Size(538, 476)
        Me.sprList0.TabIndex = 0
        Me.sprList0.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprList0.VerticalScrollBar.Name = ""
        FlatScrollBarRenderer4.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        FlatScrollBarRenderer4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        FlatScrollBarRenderer4.BorderActiveColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        FlatScrollBarRenderer4.TrackBarBackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.sprList0.VerticalScrollBar.Renderer = FlatScrollBarRenderer4
        '
        'sprList0_Sheet1
        '
        Me.sprList0_Sheet1.Reset()
        Me.sprList0_Sheet1.SheetName = "Sheet1"
        'Formulas and corresponding labels for column footers
        Me.sprList0_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprList0_Sheet1.ColumnCount = 13
        Me.sprList0_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList0_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList0_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprList0_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList0_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList0_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprList0_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "차트번호"
        Me.sprList0_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "유형"
        Me.sprList0_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "수진자명"
        Me.sprList0_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "입원일자"
        Me.sprList0_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "병실"
        Me.sprList0_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "재원"
        Me.sprList0_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "낮병동"
        Me.sprList0_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "퇴원"
        Me.sprList0_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "입원"
        Me.sprList0_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "제외"
        Me.sprList0_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "퇴원여부"
        Me.sprList0_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "입원구분"
        Me.sprList0_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "퇴원구분"
        Me.sprList0_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList0_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList0_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprList0_Sheet1.Columns.Get(0).CellType = TextCellType42
        Me.sprList0_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList0_Sheet1.Columns.Get(0).Label = "차트번호"
        Me.sprList0_Sheet1.Columns.Get(0).Locked = True
        Me.sprList0_Sheet1.Columns.Get(0).Tag = "차트번호"
        Me.sprList0_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList0_Sheet1.Columns.Get(0).Width = 64.0!
        Me.sprList0_Sheet1.Columns.Get(1).CellType = TextCellType43
        Me.sprList0_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList0_Sheet1.Columns.Get(1).Label = "유형"
        Me.sprList0_Sheet1.Columns.Get(1).Locked = True
        Me.sprList0_Sheet1.Columns.Get(1).Tag = "유형"
        Me.sprList0_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList0_Sheet1.Columns.Get(1).Width = 35.0!
        Me.sprList0_Sheet1.Columns.Get(2).CellType = TextCellType44
        Me.sprList0_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprList0_Sheet1.Columns.Get(2).Label = "수진자명"
        Me.sprList0_Sheet1.Columns.Get(2).Locked = True
        Me.sprList0_Sheet1.Columns.Get(2).Tag = "수진자명"
        Me.sprList0_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList0_Sheet1.Columns.Get(2).Width = 74.0!
        Me.sprList0_Sheet1.Columns.Get(3).CellType = TextCellType45
        Me.sprList0_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList0_Sheet1.Columns.Get(3).Label = "입원일자"
        Me.sprList0_Sheet1.Columns.Get(3).Locked = True
        Me.sprList0_Sheet1.Columns.Get(3).Tag = "입원일자"
        Me.sprList0_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList0_Sheet1.Columns.Get(3).Width = 75.0!
        Me.sprList0_Sheet1.Columns.Get(4).CellType = TextCellType46
        Me.sprList0_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList0_Sheet1.Columns.Get(4).Label = "병실"
        Me.sprList0_Sheet1.Columns.Get(4).Locked = True
        Me.sprList0_Sheet1.Columns.Get(4).Tag = "병실"
        Me.sprList0_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList0_Sheet1.Columns.Get(4).Width = 79.0!
        Me.sprList0_Sheet1.Columns.Get(5).CellType = TextCellType47
        Me.sprList0_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList0_Sheet1.Columns.Get(5).Label = "재원"
        Me.sprList0_Sheet1.Columns.Get(5).Locked = True
        Me.sprList0_Sheet1.Columns.Get(5).Tag = "재원"
        Me.sprList0_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList0_Sheet1.Columns.Get(5).Width = 31.0!
        Me.sprList0_Sheet1.Columns.Get(6).CellType = TextCellType48
        Me.sprList0_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList0_Sheet1.Columns.Get(6).Label = "낮병동"
        Me.sprList0_Sheet1.Columns.Get(6).Locked = True
        Me.sprList0_Sheet1.Columns.Get(6).Tag = "낮병동"
        Me.sprList0_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList0_Sheet1.Columns.Get(6).Width = 31.0!
        Me.sprList0_Sheet1.Columns.Get(7).CellType = TextCellType49
        Me.sprList0_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList0_Sheet1.Columns.Get(7).Label = "퇴원"
        Me.sprList0_Sheet1.Columns.Get(7).Locked = True
        Me.sprList0_Sheet1.Columns.Get(7).Tag = "퇴원"
        Me.sprList0_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList0_Sheet1.Columns.Get(7).Width = 31.0!
        Me.sprList0_Sheet1.Columns.Get(8).CellType = TextCellType50
        Me.sprList0_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList0_Sheet1.Columns.Get(8).Label = "입원"
        Me.sprList0_Sheet1.Columns.Get(8).Locked = True
        Me.sprList0_Sheet1.Columns.Get(8).Tag = "입원"
        Me.sprList0_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList0_Sheet1.Columns.Get(8).Width = 31.0!
        Me.sprList0_Sheet1.Columns.Get(9).CellType = TextCellType51
        Me.sprList0_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList0_Sheet1.Columns.Get(9).Label = "제외"
        Me.sprList0_Sheet1.Columns.Get(9).Locked = True
        Me.sprList0_Sheet1.Columns.Get(9).Tag = "제외"
        Me.sprList0_Sheet1.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList0_Sheet1.Columns.Get(9).Width = 31.0!
        Me.sprList0_Sheet1.Columns.Get(10).CellType = TextCellType52
        Me.sprList0_Sheet1.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList0_Sheet1.Columns.Get(10).Label = "퇴원여부"
        Me.sprList0_Sheet1.Columns.Get(10).Tag = "퇴원여부"
        Me.sprList0_Sheet1.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList0_Sheet1.Columns.Get(10).Width = 31.0!
        Me.sprList0_Sheet1.Columns.Get(11).CellType = TextCellType53
        Me.sprList0_Sheet1.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList0_Sheet1.Columns.Get(11).Label = "입원구분"
        Me.sprList0_Sheet1.Columns.Get(11).Tag = "입원구분"
        Me.sprList0_Sheet1.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList0_Sheet1.Columns.Get(11).Width = 31.0!
        Me.sprList0_Sheet1.Columns.Get(12).CellType = TextCellType54
        Me.sprList0_Sheet1.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprList0_Sheet1.Columns.Get(12).Label = "퇴원구분"
        Me.sprList0_Sheet1.Columns.Get(12).Tag = "퇴원구분"
        Me.sprList0_Sheet1.Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList0_Sheet1.Columns.Get(12).Width = 31.0!
        Me.sprList0_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList0_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList0_Sheet1.DefaultStyle.Locked = False
        Me.sprList0_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList0_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList0_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprList0_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList0_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList0_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprList0_Sheet1.Protect = True
        Me.sprList0_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprList0_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList0_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList0_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprList0_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprList0_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprList0_Sheet1.SheetCornerStyle.Locked = False
        Me.sprList0_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprList0_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'frmCountSubList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 591)
        Me.Controls.Add(Me.pnlCenter)
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.pnlTop2)
        Me.Controls.Add(Me.pnlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmCountSubList"
        Me.Text = "건수세부리스트"
        Me.pnlTop.ResumeLayout(False)
        CType(Me.dtpYmd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTop2.ResumeLayout(False)
        CType(Me.sprCount1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprCount1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprCount0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprCount0_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlCenter.ResumeLayout(False)
        CType(Me.sprList1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprList1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprList0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprList0_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pnlTop As DevComponents.DotNetBar.PanelEx
    Friend WithEvents pnlTop2 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents lblYmd1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents sprCount1 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprCount1_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents lblYmd0 As DevComponents.DotNetBar.LabelX
    Friend WithEvents sprCount0 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprCount0_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents pnlBottom As DevComponents.DotNetBar.PanelEx
    Friend WithEvents Bar As DevComponents.DotNetBar.Controls.ProgressBarX
    Friend WithEvents pnlCenter As DevComponents.DotNetBar.PanelEx
    Friend WithEvents sprList1 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprList1_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprList0 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprList0_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents cmdExit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents dtpYmd As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents cmbYuhyung As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents 유형 As DevComponents.DotNetBar.LabelX
    Friend WithEvents 기준일자 As DevComponents.DotNetBar.LabelX
    Friend WithEvents cmdSeek As DevComponents.DotNetBar.ButtonX
End Class
