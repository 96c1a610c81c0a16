Partial Class frmPaySubmit
    Inherits DevComponents.DotNetBar.OfficeForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim FlatScrollBarRenderer21 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim FlatScrollBarRenderer22 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim FlatScrollBarRenderer23 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim FlatScrollBarRenderer24 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim CurrencyCellType9 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType()
        Dim CurrencyCellType10 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType()
        Dim FlatScrollBarRenderer25 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim FlatScrollBarRenderer26 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim GeneralCellType11 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType12 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType13 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType14 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType15 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType16 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType17 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Me.SplitContainer3.SplitterDistance = 379
        Me.SplitContainer3.TabIndex = 9
        '
        'sprChartList
        '
        Me.sprChartList.AccessibleDescription = "FpSpread3, Sheet1, Row 0, Column 0, "
        Me.sprChartList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprChartList.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprChartList.HorizontalScrollBar.Name = ""
        FlatScrollBarRenderer21.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        FlatScrollBarRenderer21.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        FlatScrollBarRenderer21.BorderActiveColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        FlatScrollBarRenderer21.TrackBarBackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.sprChartList.HorizontalScrollBar.Renderer = FlatScrollBarRenderer21
        Me.sprChartList.Location = New System.Drawing.Point(0, 0)
        Me.sprChartList.Name = "sprChartList"
        Me.sprChartList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprChartList_Sheet1})
        Me.sprChartList.Size = New System.Drawing.Size(379, 632)
        Me.sprChartList.TabIndex = 0
        Me.sprChartList.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprChartList.VerticalScrollBar.Name = ""
        FlatScrollBarRenderer22.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        FlatScrollBarRenderer22.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        FlatScrollBarRenderer22.BorderActiveColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        FlatScrollBarRenderer22.TrackBarBackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.sprChartList.VerticalScrollBar.Renderer = FlatScrollBarRenderer22
        '
        'sprChartList_Sheet1
        '
        Me.sprChartList_Sheet1.Reset()
        Me.sprChartList_Sheet1.SheetName = "Sheet1"
        Me.sprChartList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprChartList_Sheet1.ColumnCount = 5
        Me.sprChartList_Sheet1.RowCount = 0
        Me.sprChartList_Sheet1.ActiveColumnIndex = -1
        Me.sprChartList_Sheet1.ActiveRowIndex = -1
        Me.sprChartList_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprChartList_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprChartList_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprChartList_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprChartList_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprChartList_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprChartList_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "차트번호"
        Me.sprChartList_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "수진자명"
        Me.sprChartList_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "생년월일/성별"
        Me.sprChartList_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "사업"
        Me.sprChartList_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "년도"
        Me.sprChartList_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprChartList_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprChartList_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprChartList_Sheet1.ColumnHeader.Rows.Get(0).Height = 18.0!
        Me.sprChartList_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChartList_Sheet1.Columns.Get(0).Label = "차트번호"
        Me.sprChartList_Sheet1.Columns.Get(0).Locked = True
        Me.sprChartList_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChartList_Sheet1.Columns.Get(0).Width = 72.0!
        Me.sprChartList_Sheet1.Columns.Get(1).Label = "수진자명"
        Me.sprChartList_Sheet1.Columns.Get(1).Locked = True
        Me.sprChartList_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChartList_Sheet1.Columns.Get(1).Width = 75.0!
        Me.sprChartList_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChartList_Sheet1.Columns.Get(2).Label = "생년월일/성별"
        Me.sprChartList_Sheet1.Columns.Get(2).Locked = True
        Me.sprChartList_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChartList_Sheet1.Columns.Get(2).Width = 105.0!
        Me.sprChartList_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChartList_Sheet1.Columns.Get(3).Label = "사업"
        Me.sprChartList_Sheet1.Columns.Get(3).Locked = True
        Me.sprChartList_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChartList_Sheet1.Columns.Get(3).Width = 41.0!
        Me.sprChartList_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChartList_Sheet1.Columns.Get(4).Label = "년도"
        Me.sprChartList_Sheet1.Columns.Get(4).Locked = True
        Me.sprChartList_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChartList_Sheet1.Columns.Get(4).Width = 105.0!
        Me.sprChartList_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprChartList_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprChartList_Sheet1.DefaultStyle.Locked = False
        Me.sprChartList_Sheet1.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChartList_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprChartList_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprChartList_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprChartList_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprChartList_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprChartList_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprChartList_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprChartList_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Me.sprChartList_Sheet1.Protect = True
        Me.sprChartList_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprChartList_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprChartList_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprChartList_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprChartList_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.Single
        Me.sprChartList_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.sprChartList_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprChartList_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprChartList_Sheet1.SheetCornerStyle.Locked = False
        Me.sprChartList_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChartList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'sprPayYmd
        '
        Me.sprPayYmd.AccessibleDescription = "sprPayYmd, Sheet1, Row 0, Column 0, "
        Me.sprPayYmd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprPayYmd.EditModeReplace = True
        Me.sprPayYmd.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprPayYmd.HorizontalScrollBar.Name = ""
        FlatScrollBarRenderer23.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        FlatScrollBarRenderer23.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        FlatScrollBarRenderer23.BorderActiveColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        FlatScrollBarRenderer23.TrackBarBackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.sprPayYmd.HorizontalScrollBar.Renderer = FlatScrollBarRenderer23
        Me.sprPayYmd.Location = New System.Drawing.Point(0, 0)
        Me.sprPayYmd.Name = "sprPayYmd"
        Me.sprPayYmd.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprPayYmd_Sheet1})
        Me.sprPayYmd.Size = New System.Drawing.Size(621, 632)
        Me.sprPayYmd.TabIndex = 0
        Me.sprPayYmd.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprPayYmd.VerticalScrollBar.Name = ""
        FlatScrollBarRenderer24.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        FlatScrollBarRenderer24.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        FlatScrollBarRenderer24.BorderActiveColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        FlatScrollBarRenderer24.TrackBarBackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.sprPayYmd.VerticalScrollBar.Renderer = FlatScrollBarRenderer24
        '
        'sprPayYmd_Sheet1
        '
        Me.sprPayYmd_Sheet1.Reset()
        Me.sprPayYmd_Sheet1.SheetName = "Sheet1"
        Me.sprPayYmd_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprPayYmd_Sheet1.ColumnCount = 6
        Me.sprPayYmd_Sheet1.RowCount = 0
        Me.sprPayYmd_Sheet1.ActiveColumnIndex = -1
        Me.sprPayYmd_Sheet1.ActiveRowIndex = -1
        Me.sprPayYmd_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprPayYmd_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprPayYmd_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprPayYmd_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprPayYmd_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprPayYmd_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprPayYmd_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "수납일자"
        Me.sprPayYmd_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "지역"
        Me.sprPayYmd_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "보험의료비"
        Me.sprPayYmd_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "비급여"
        Me.sprPayYmd_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "추가"
        Me.sprPayYmd_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "NO"
        Me.sprPayYmd_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprPayYmd_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprPayYmd_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprPayYmd_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPayYmd_Sheet1.Columns.Get(0).Label = "수납일자"
        Me.sprPayYmd_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPayYmd_Sheet1.Columns.Get(0).Width = 102.0!
        Me.sprPayYmd_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPayYmd_Sheet1.Columns.Get(1).Label = "지역"
        Me.sprPayYmd_Sheet1.Columns.Get(1).Locked = True
        Me.sprPayYmd_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPayYmd_Sheet1.Columns.Get(1).Width = 40.0!
        CurrencyCellType9.MaximumValue = New Decimal(New Integer() {1410065407, 2, 0, 131072})
        CurrencyCellType9.MinimumValue = New Decimal(New Integer() {1410065407, 2, 0, -2147352576})
        CurrencyCellType9.Separator = ","
        CurrencyCellType9.ShowCurrencySymbol = False
        CurrencyCellType9.ShowSeparator = True
        CurrencyCellType9.StringTrim = System.Drawing.StringTrimming.Character
        Me.sprPayYmd_Sheet1.Columns.Get(2).CellType = CurrencyCellType9
        Me.sprPayYmd_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprPayYmd_Sheet1.Columns.Get(2).Label = "보험의료비"
        Me.sprPayYmd_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPayYmd_Sheet1.Columns.Get(2).Width = 133.0!
        CurrencyCellType10.MaximumValue = New Decimal(New Integer() {1410065407, 2, 0, 131072})
        CurrencyCellType10.MinimumValue = New Decimal(New Integer() {1410065407, 2, 0, -2147352576})
        CurrencyCellType10.Separator = ","
        CurrencyCellType10.ShowCurrencySymbol = False
        CurrencyCellType10.ShowSeparator = True
        CurrencyCellType10.StringTrim = System.Drawing.StringTrimming.Character
        Me.sprPayYmd_Sheet1.Columns.Get(3).CellType = CurrencyCellType10
        Me.sprPayYmd_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprPayYmd_Sheet1.Columns.Get(3).Label = "비급여"
        Me.sprPayYmd_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPayYmd_Sheet1.Columns.Get(3).Width = 120.0!
        Me.sprPayYmd_Sheet1.Columns.Get(4).Label = "추가"
        Me.sprPayYmd_Sheet1.Columns.Get(4).Visible = False
        Me.sprPayYmd_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPayYmd_Sheet1.Columns.Get(5).Label = "NO"
        Me.sprPayYmd_Sheet1.Columns.Get(5).Locked = True
        Me.sprPayYmd_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPayYmd_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprPayYmd_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprPayYmd_Sheet1.DefaultStyle.Locked = False
        Me.sprPayYmd_Sheet1.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPayYmd_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprPayYmd_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprPayYmd_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprPayYmd_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprPayYmd_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprPayYmd_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprPayYmd_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprPayYmd_Sheet1.Protect = True
        Me.sprPayYmd_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprPayYmd_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprPayYmd_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprPayYmd_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprPayYmd_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprPayYmd_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprPayYmd_Sheet1.SheetCornerStyle.Locked = False
        Me.sprPayYmd_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPayYmd_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'PanelEx9
        '
        Me.PanelEx9.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx9.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.PanelEx9.Controls.Add(Me.SplitContainer4)
        Me.PanelEx9.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx9.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelEx9.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx9.Name = "PanelEx9"
        Me.PanelEx9.Size = New System.Drawing.Size(1004, 36)
        Me.PanelEx9.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx9.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.PanelEx9.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.PanelEx9.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx9.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx9.Style.BorderWidth = 0
        Me.PanelEx9.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx9.Style.GradientAngle = 90
        Me.PanelEx9.TabIndex = 8
        '
        'SplitContainer4
        '
        Me.SplitContainer4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer4.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer4.Name = "SplitContainer4"
        '
        'SplitContainer4.Panel1
        '
        Me.SplitContainer4.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.SplitContainer4.Panel1.Controls.Add(Me.txtSeekCode)
        Me.SplitContainer4.Panel1.Controls.Add(Me.optChart)
        Me.SplitContainer4.Panel1.Controls.Add(Me.optSuname)
        '
        'SplitContainer4.Panel2
        '
        Me.SplitContainer4.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.SplitContainer4.Panel2.Controls.Add(Me.AddData1)
        Me.SplitContainer4.Panel2.Controls.Add(Me.lblChart)
        Me.SplitContainer4.Panel2.Controls.Add(Me.txtSuname)
        Me.SplitContainer4.Panel2.Controls.Add(Me.LabelX23)
        Me.SplitContainer4.Panel2.Controls.Add(Me.LabelX19)
        Me.SplitContainer4.Panel2.Controls.Add(Me.LabelX21)
        Me.SplitContainer4.Panel2.Controls.Add(Me.txtJumin)
        Me.SplitContainer4.Size = New System.Drawing.Size(1004, 36)
        Me.SplitContainer4.SplitterDistance = 379
        Me.SplitContainer4.TabIndex = 0
        '
        'txtSeekCode
        '
        '
        '
        '
        Me.txtSeekCode.Border.Class = "TextBoxBorder"
        Me.txtSeekCode.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtSeekCode.Location = New System.Drawing.Point(227, 7)
        Me.txtSeekCode.Name = "txtSeekCode"
        Me.txtSeekCode.PreventEnterBeep = True
        Me.txtSeekCode.Size = New System.Drawing.Size(100, 21)
        Me.txtSeekCode.TabIndex = 35
        '
        'optChart
        '
        '
        '
        '
        Me.optChart.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.optChart.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.optChart.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.optChart.Location = New System.Drawing.Point(53, 6)
        Me.optChart.Name = "optChart"
        Me.optChart.Size = New System.Drawing.Size(81, 23)
        Me.optChart.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.optChart.TabIndex = 33
        Me.optChart.Text = "차트번호"
        '
        'optSuname
        '
        '
        '
        '
        Me.optSuname.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.optSuname.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.optSuname.Checked = True
        Me.optSuname.CheckState = System.Windows.Forms.CheckState.Checked
        Me.optSuname.CheckValue = "Y"
        Me.optSuname.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.optSuname.Location = New System.Drawing.Point(140, 6)
        Me.optSuname.Name = "optSuname"
        Me.optSuname.Size = New System.Drawing.Size(80, 23)
        Me.optSuname.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.optSuname.TabIndex = 34
        Me.optSuname.Text = "수진자명"
        '
        'AddData1
        '
        Me.AddData1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.AddData1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.AddData1.ColorTable = DevComponents.DotNetBar.eButtonColor.Magenta
        Me.AddData1.ImageTextSpacing = -4
        Me.AddData1.Location = New System.Drawing.Point(529, 7)
        Me.AddData1.Name = "AddData1"
        Me.AddData1.Size = New System.Drawing.Size(80, 23)
        Me.AddData1.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.AddData1.Symbol = "57403"
        Me.AddData1.SymbolSet = DevComponents.DotNetBar.eSymbolSet.Material
        Me.AddData1.TabIndex = 39
        Me.AddData1.Text = "추가"
        Me.AddData1.TextColor = System.Drawing.Color.Blue
        '
        'lblChart
        '
        '
        '
        '
        Me.lblChart.Border.Class = "TextBoxBorder"
        Me.lblChart.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblChart.Enabled = False
        Me.lblChart.Location = New System.Drawing.Point(68, 7)
        Me.lblChart.Name = "lblChart"
        Me.lblChart.PreventEnterBeep = True
        Me.lblChart.ReadOnly = True
        Me.lblChart.Size = New System.Drawing.Size(95, 21)
        Me.lblChart.TabIndex = 36
        '
        'txtSuname
        '
        '
        '
        '
        Me.txtSuname.Border.Class = "TextBoxBorder"
        Me.txtSuname.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtSuname.Enabled = False
        Me.txtSuname.Location = New System.Drawing.Point(217, 7)
        Me.txtSuname.Name = "txtSuname"
        Me.txtSuname.PreventEnterBeep = True
        Me.txtSuname.ReadOnly = True
        Me.txtSuname.Size = New System.Drawing.Size(77, 21)
        Me.txtSuname.TabIndex = 37
        '
        'LabelX23
        '
        '
        '
        '
        Me.LabelX23.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX23.FontBold = True
        Me.LabelX23.Location = New System.Drawing.Point(7, 8)
        Me.LabelX23.Name = "LabelX23"
        Me.LabelX23.Size = New System.Drawing.Size(62, 23)
        Me.LabelX23.TabIndex = 22
        Me.LabelX23.Text = "차트번호"
        '
        'LabelX19
        '
        '
        '
        '
        Me.LabelX19.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX19.FontBold = True
        Me.LabelX19.Location = New System.Drawing.Point(180, 8)
        Me.LabelX19.Name = "LabelX19"
        Me.LabelX19.Size = New System.Drawing.Size(38, 23)
        Me.LabelX19.TabIndex = 18
        Me.LabelX19.Text = "이름"
        '
        'LabelX21
        '
        '
        '
        '
        Me.LabelX21.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX21.FontBold = True
        Me.LabelX21.Location = New System.Drawing.Point(308, 7)
        Me.LabelX21.Name = "LabelX21"
        Me.LabelX21.Size = New System.Drawing.Size(58, 23)
        Me.LabelX21.TabIndex = 20
        Me.LabelX21.Text = "주민번호"
        Me.LabelX21.Visible = False
        '
        'txtJumin
        '
        '
        '
        '
        Me.txtJumin.Border.Class = "TextBoxBorder"
        Me.txtJumin.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtJumin.Enabled = False
        Me.txtJumin.Location = New System.Drawing.Point(372, 7)
        Me.txtJumin.Name = "txtJumin"
        Me.txtJumin.PreventEnterBeep = True
        Me.txtJumin.ReadOnly = True
        Me.txtJumin.Size = New System.Drawing.Size(141, 21)
        Me.txtJumin.TabIndex = 38
        Me.txtJumin.Visible = False
        '
        'SuperTabItem2
        '
        Me.SuperTabItem2.AttachedControl = Me.SuperTabControlPanel2
        Me.SuperTabItem2.GlobalItem = False
        Me.SuperTabItem2.Name = "SuperTabItem2"
        Me.SuperTabItem2.Text = "차트번호별"
        '
        'LabelX24
        '
        Me.LabelX24.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        '
        '
        '
        Me.LabelX24.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX24.Location = New System.Drawing.Point(696, 2)
        Me.LabelX24.Name = "LabelX24"
        Me.LabelX24.SingleLineColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabelX24.Size = New System.Drawing.Size(287, 23)
        Me.LabelX24.TabIndex = 2
        Me.LabelX24.Text = "○ : 지역가입자  △ : 일반, 산재, 자보, 보험 100%"
        '
        'PapBar
        '
        '
        '
        '
        Me.PapBar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.PapBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PapBar.Location = New System.Drawing.Point(1, 697)
        Me.PapBar.Name = "PapBar"
        Me.PapBar.Size = New System.Drawing.Size(1004, 23)
        Me.PapBar.TabIndex = 1
        Me.PapBar.Text = "ProgressBarX1"
        Me.PapBar.Visible = False
        '
        'TabDataInput
        '
        Me.TabDataInput.AttachedControl = Me.TabControlPanel2
        Me.TabDataInput.Name = "TabDataInput"
        Me.TabDataInput.Text = "자료입력"
        '
        'TabControlPanel4
        '
        Me.TabControlPanel4.Controls.Add(Me.sprPaySubmit2)
        Me.TabControlPanel4.Controls.Add(Me.Bar2)
        Me.TabControlPanel4.Controls.Add(Me.PanelEx12)
        Me.TabControlPanel4.DisabledBackColor = System.Drawing.Color.Empty
        Me.TabControlPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel4.Location = New System.Drawing.Point(0, 26)
        Me.TabControlPanel4.Name = "TabControlPanel4"
        Me.TabControlPanel4.Padding = New System.Windows.Forms.Padding(1)
        Me.TabControlPanel4.Size = New System.Drawing.Size(1006, 721)
        Me.TabControlPanel4.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.TabControlPanel4.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.TabControlPanel4.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel4.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.TabControlPanel4.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel4.Style.GradientAngle = -90
        Me.TabControlPanel4.TabIndex = 13
        Me.TabControlPanel4.TabItem = Me.TabDataSend
        '
        'sprPaySubmit2
        '
        Me.sprPaySubmit2.AccessibleDescription = "sprPaySubmit2, Sheet1, Row 0, Column 0, "
        Me.sprPaySubmit2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprPaySubmit2.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprPaySubmit2.HorizontalScrollBar.Name = ""
        FlatScrollBarRenderer25.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        FlatScrollBarRenderer25.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        FlatScrollBarRenderer25.BorderActiveColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        FlatScrollBarRenderer25.TrackBarBackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.sprPaySubmit2.HorizontalScrollBar.Renderer = FlatScrollBarRenderer25
        Me.sprPaySubmit2.Location = New System.Drawing.Point(1, 50)
        Me.sprPaySubmit2.Name = "sprPaySubmit2"
        Me.sprPaySubmit2.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprPaySubmit2_Sheet1})
        Me.sprPaySubmit2.Size = New System.Drawing.Size(1004, 647)
        Me.sprPaySubmit2.TabIndex = 0
        Me.sprPaySubmit2.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprPaySubmit2.VerticalScrollBar.Name = ""
        FlatScrollBarRenderer26.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        FlatScrollBarRenderer26.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        FlatScrollBarRenderer26.BorderActiveColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        FlatScrollBarRenderer26.TrackBarBackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.sprPaySubmit2.VerticalScrollBar.Renderer = FlatScrollBarRenderer26
        '
        'sprPaySubmit2_Sheet1
        '
        Me.sprPaySubmit2_Sheet1.Reset()
        Me.sprPaySubmit2_Sheet1.SheetName = "Sheet1"
        Me.sprPaySubmit2_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprPaySubmit2_Sheet1.ColumnCount = 7
        Me.sprPaySubmit2_Sheet1.RowCount = 0
        Me.sprPaySubmit2_Sheet1.ActiveColumnIndex = -1
        Me.sprPaySubmit2_Sheet1.ActiveRowIndex = -1
        Me.sprPaySubmit2_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprPaySubmit2_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprPaySubmit2_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprPaySubmit2_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprPaySubmit2_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprPaySubmit2_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprPaySubmit2_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "일련번호"
        Me.sprPaySubmit2_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "요양기호"
        Me.sprPaySubmit2_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "차트번호"
        Me.sprPaySubmit2_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "수진자명"
        Me.sprPaySubmit2_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "생년월일/성별"
        Me.sprPaySubmit2_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "수납일자"
        Me.sprPaySubmit2_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "수납금액"
        Me.sprPaySubmit2_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprPaySubmit2_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprPaySubmit2_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        GeneralCellType11.ReadOnly = True
        Me.sprPaySubmit2_Sheet1.Columns.Get(0).CellType = GeneralCellType11
        Me.sprPaySubmit2_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPaySubmit2_Sheet1.Columns.Get(0).Label = "일련번호"
        Me.sprPaySubmit2_Sheet1.Columns.Get(0).Locked = True
        Me.sprPaySubmit2_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPaySubmit2_Sheet1.Columns.Get(0).Width = 114.0!
        GeneralCellType12.ReadOnly = True
        Me.sprPaySubmit2_Sheet1.Columns.Get(1).CellType = GeneralCellType12
        Me.sprPaySubmit2_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPaySubmit2_Sheet1.Columns.Get(1).Label = "요양기호"
        Me.sprPaySubmit2_Sheet1.Columns.Get(1).Locked = True
        Me.sprPaySubmit2_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPaySubmit2_Sheet1.Columns.Get(1).Width = 135.0!
        GeneralCellType13.ReadOnly = True
        Me.sprPaySubmit2_Sheet1.Columns.Get(2).CellType = GeneralCellType13
        Me.sprPaySubmit2_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPaySubmit2_Sheet1.Columns.Get(2).Label = "차트번호"
        Me.sprPaySubmit2_Sheet1.Columns.Get(2).Locked = True
        Me.sprPaySubmit2_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPaySubmit2_Sheet1.Columns.Get(2).Width = 119.0!
        GeneralCellType14.ReadOnly = True
        Me.sprPaySubmit2_Sheet1.Columns.Get(3).CellType = GeneralCellType14
        Me.sprPaySubmit2_Sheet1.Columns.Get(3).Label = "수진자명"
        Me.sprPaySubmit2_Sheet1.Columns.Get(3).Locked = True
        Me.sprPaySubmit2_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPaySubmit2_Sheet1.Columns.Get(3).Width = 163.0!
        GeneralCellType15.ReadOnly = True
        Me.sprPaySubmit2_Sheet1.Columns.Get(4).CellType = GeneralCellType15
        Me.sprPaySubmit2_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPaySubmit2_Sheet1.Columns.Get(4).Label = "생년월일/성별"
        Me.sprPaySubmit2_Sheet1.Columns.Get(4).Locked = True
        Me.sprPaySubmit2_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPaySubmit2_Sheet1.Columns.Get(4).Width = 156.0!
        GeneralCellType16.ReadOnly = True
        Me.sprPaySubmit2_Sheet1.Columns.Get(5).CellType = GeneralCellType16
        Me.sprPaySubmit2_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPaySubmit2_Sheet1.Columns.Get(5).Label = "수납일자"
        Me.sprPaySubmit2_Sheet1.Columns.Get(5).Locked = True
        Me.sprPaySubmit2_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPaySubmit2_Sheet1.Columns.Get(5).Width = 115.0!
        GeneralCellType17.ReadOnly = True
        Me.sprPaySubmit2_Sheet1.Columns.Get(6).CellType = GeneralCellType17
        Me.sprPaySubmit2_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprPaySubmit2_Sheet1.Columns.Get(6).Label = "수납금액"
        Me.sprPaySubmit2_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPaySubmit2_Sheet1.Columns.Get(6).Width = 124.0!
        Me.sprPaySubmit2_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprPaySubmit2_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprPaySubmit2_Sheet1.DefaultStyle.Locked = False
        Me.sprPaySubmit2_Sheet1.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPaySubmit2_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprPaySubmit2_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprPaySubmit2_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprPaySubmit2_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprPaySubmit2_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprPaySubmit2_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprPaySubmit2_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprPaySubmit2_Sheet1.Protect = True
        Me.sprPaySubmit2_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprPaySubmit2_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprPaySubmit2_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprPaySubmit2_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprPaySubmit2_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprPaySubmit2_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprPaySubmit2_Sheet1.SheetCornerStyle.Locked = False
        Me.sprPaySubmit2_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPaySubmit2_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Bar2
        '
        '
        '
        '
        Me.Bar2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.Bar2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Bar2.Location = New System.Drawing.Point(1, 697)
        Me.Bar2.Name = "Bar2"
        Me.Bar2.Size = New System.Drawing.Size(1004, 23)
        Me.Bar2.TabIndex = 1
        Me.Bar2.Text = "ProgressBarX1"
        Me.Bar2.Visible = False
        '
        'PanelEx12
        '
        Me.PanelEx12.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx12.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.PanelEx12.Controls.Add(Me.optPrint1)
        Me.PanelEx12.Controls.Add(Me.optPrint0)
        Me.PanelEx12.Controls.Add(Me.cmbSmChasu)
        Me.PanelEx12.Controls.Add(Me.LabelX28)
        Me.PanelEx12.Controls.Add(Me.BtnSmPrint)
        Me.PanelEx12.Controls.Add(Me.BtnSmGoHtex)
        Me.PanelEx12.Controls.Add(Me.BtnSmCreate)
        Me.PanelEx12.Controls.Add(Me.BtnSmSetup)
        Me.PanelEx12.Controls.Add(Me.BtnSmExcel)
        Me.PanelEx12.Controls.Add(Me.BtnSubmit)
        Me.PanelEx12.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx12.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelEx12.Location = New System.Drawing.Point(1, 1)
        Me.PanelEx12.Name = "PanelEx12"
        Me.PanelEx12.Size = New System.Drawing.Size(1004, 49)
        Me.PanelEx12.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx12.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.PanelEx12.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.PanelEx12.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx12.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx12.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx12.Style.GradientAngle = 90
        Me.PanelEx12.TabIndex = 21
        '
        'optPrint1
        '
        '
        '
        '
        Me.optPrint1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.optPrint1.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.optPrint1.Location = New System.Drawing.Point(218, 13)
        Me.optPrint1.Name = "optPrint1"
        Me.optPrint1.Size = New System.Drawing.Size(55, 23)
        Me.optPrint1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.optPrint1.TabIndex = 42
        Me.optPrint1.Text = "라벨"
        Me.optPrint1.Visible = False
        '
        'optPrint0
        '
        '
        '
        '
        Me.optPrint0.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.optPrint0.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.optPrint0.Checked = True
        Me.optPrint0.CheckState = System.Windows.Forms.CheckState.Checked
        Me.optPrint0.CheckValue = "Y"
        Me.optPrint0.Location = New System.Drawing.Point(146, 13)
        Me.optPrint0.Name = "optPrint0"
        Me.optPrint0.Size = New System.Drawing.Size(66, 23)
        Me.optPrint0.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.optPrint0.TabIndex = 41
        Me.optPrint0.Text = "리스트"
        Me.optPrint0.Visible = False
        '
        'cmbSmChasu
        '
        Me.cmbSmChasu.DisplayMember = "Text"
        Me.cmbSmChasu.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbSmChasu.FormattingEnabled = True
        Me.cmbSmChasu.ItemHeight = 15
        Me.cmbSmChasu.Location = New System.Drawing.Point(58, 14)
        Me.cmbSmChasu.Name = "cmbSmChasu"
        Me.cmbSmChasu.Size = New System.Drawing.Size(68, 21)
        Me.cmbSmChasu.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.cmbSmChasu.TabIndex = 40
        '
        'LabelX28
        '
        '
        '
        '
        Me.LabelX28.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX28.FontBold = True
        Me.LabelX28.Location = New System.Drawing.Point(10, 15)
        Me.LabelX28.Name = "LabelX28"
        Me.LabelX28.Size = New System.Drawing.Size(39, 23)
        Me.LabelX28.TabIndex = 171
        Me.LabelX28.Text = "차수"
        Me.LabelX28.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'BtnSmPrint
        '
        Me.BtnSmPrint.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.BtnSmPrint.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.BtnSmPrint.ColorTable = DevComponents.DotNetBar.eButtonColor.Magenta
        Me.BtnSmPrint.CustomColorName = "MyColors1"
        Me.BtnSmPrint.Location = New System.Drawing.Point(764, 4)
        Me.BtnSmPrint.Name = "BtnSmPrint"
        Me.BtnSmPrint.Size = New System.Drawing.Size(75, 41)
        Me.BtnSmPrint.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.BtnSmPrint.Symbol = ChrW(&HF02F)
        Me.BtnSmPrint.TabIndex = 46
        Me.BtnSmPrint.Text = "출력"
        '
        'BtnSmGoHtex
        '
        Me.BtnSmGoHtex.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.BtnSmGoHtex.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.BtnSmGoHtex.ColorTable = DevComponents.DotNetBar.eButtonColor.Magenta
        Me.BtnSmGoHtex.CustomColorName = "MyColors1"
        Me.BtnSmGoHtex.Location = New System.Drawing.Point(684, 4)
        Me.BtnSmGoHtex.Name = "BtnSmGoHtex"
        Me.BtnSmGoHtex.Size = New System.Drawing.Size(75, 41)
        Me.BtnSmGoHtex.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.BtnSmGoHtex.TabIndex = 45
        Me.BtnSmGoHtex.Text = "홈텍스"
        '
        'BtnSmCreate
        '
        Me.BtnSmCreate.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.BtnSmCreate.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.BtnSmCreate.ColorTable = DevComponents.DotNetBar.eButtonColor.Magenta
        Me.BtnSmCreate.CustomColorName = "MyColors1"
        Me.BtnSmCreate.Location = New System.Drawing.Point(604, 4)
        Me.BtnSmCreate.Name = "BtnSmCreate"
        Me.BtnSmCreate.Size = New System.Drawing.Size(75, 41)
        Me.BtnSmCreate.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.BtnSmCreate.Symbol = ChrW(&HF0DA)
        Me.BtnSmCreate.TabIndex = 44
        Me.BtnSmCreate.Text = "생성"
        '
        'BtnSmSetup
        '
        Me.BtnSmSetup.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.BtnSmSetup.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.BtnSmSetup.ColorTable = DevComponents.DotNetBar.eButtonColor.Magenta
        Me.BtnSmSetup.CustomColorName = "MyColors1"
        Me.BtnSmSetup.Location = New System.Drawing.Point(924, 4)
        Me.BtnSmSetup.Name = "BtnSmSetup"
        Me.BtnSmSetup.Size = New System.Drawing.Size(75, 41)
        Me.BtnSmSetup.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.BtnSmSetup.Symbol = ChrW(&HF013)
        Me.BtnSmSetup.TabIndex = 48
        Me.BtnSmSetup.Text = "설정"
        '
        'BtnSmExcel
        '
        Me.BtnSmExcel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.BtnSmExcel.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.BtnSmExcel.ColorTable = DevComponents.DotNetBar.eButtonColor.Magenta
        Me.BtnSmExcel.CustomColorName = "MyColors1"
        Me.BtnSmExcel.Location = New System.Drawing.Point(844, 4)
        Me.BtnSmExcel.Name = "BtnSmExcel"
        Me.BtnSmExcel.Size = New System.Drawing.Size(75, 41)
        Me.BtnSmExcel.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.BtnSmExcel.Symbol = ChrW(&HF1C3)
        Me.BtnSmExcel.TabIndex = 47
        Me.BtnSmExcel.Text = "엑셀"
        '
        'BtnSubmit
        '
        Me.BtnSubmit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.BtnSubmit.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.BtnSubmit.ColorTable = DevComponents.DotNetBar.eButtonColor.Magenta
        Me.BtnSubmit.CustomColorName = "MyColors1"
        Me.BtnSubmit.Location = New System.Drawing.Point(524, 4)
        Me.BtnSubmit.Name = "BtnSubmit"
        Me.BtnSubmit.Size = New System.Drawing.Size(75, 41)
        Me.BtnSubmit.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.BtnSubmit.Symbol = ChrW(&HF090)
        Me.BtnSubmit.TabIndex = 43
        Me.BtnSubmit.Text = "제출"
        Me.BtnSubmit.Visible = False
        '
        'TabDataSend
        '
        Me.TabDataSend.AttachedControl = Me.TabControlPanel4
        Me.TabDataSend.BackColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.TabDataSend.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.TabDataSend.Name = "TabDataSend"
    End Sub

End Class
