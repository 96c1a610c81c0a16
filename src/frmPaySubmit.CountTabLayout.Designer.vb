Partial Class frmPaySubmit
    Inherits DevComponents.DotNetBar.OfficeForm

    '참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용하십시오.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()

        Dim renderer1 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim renderer2 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim renderer3 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim renderer4 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim BigupDataCellType1 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType()
        Dim BigupDataCellType2 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType()
        Dim renderer5 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim renderer6 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Me.TabDataSend.Text = "자료제출"
        '
        'TabControlPanel3
        '
        Me.TabControlPanel3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.TabControlPanel3.Controls.Add(Me.SplitContainer5)
        Me.TabControlPanel3.Controls.Add(Me.PanelEx10)
        Me.TabControlPanel3.Controls.Add(Me.Bar1)
        Me.TabControlPanel3.DisabledBackColor = System.Drawing.Color.Empty
        Me.TabControlPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel3.Location = New System.Drawing.Point(0, 26)
        Me.TabControlPanel3.Name = "TabControlPanel3"
        Me.TabControlPanel3.Padding = New System.Windows.Forms.Padding(1)
        Me.TabControlPanel3.Size = New System.Drawing.Size(1006, 721)
        Me.TabControlPanel3.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.TabControlPanel3.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.TabControlPanel3.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel3.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.TabControlPanel3.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left _
            Or DevComponents.DotNetBar.eBorderSide.Right) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel3.Style.GradientAngle = -90
        Me.TabControlPanel3.TabIndex = 9
        Me.TabControlPanel3.TabItem = Me.TabDataCount
        '
        'SplitContainer5
        '
        Me.SplitContainer5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer5.Location = New System.Drawing.Point(1, 62)
        Me.SplitContainer5.Name = "SplitContainer5"
        '
        'SplitContainer5.Panel1
        '
        Me.SplitContainer5.Panel1.Controls.Add(Me.sprPaySList1)
        '
        'SplitContainer5.Panel2
        '
        Me.SplitContainer5.Panel2.Controls.Add(Me.gbDetail)
        Me.SplitContainer5.Panel2.Controls.Add(Me.sprPaySubmit1)
        Me.SplitContainer5.Size = New System.Drawing.Size(1004, 635)
        Me.SplitContainer5.SplitterDistance = 391
        Me.SplitContainer5.TabIndex = 9
        '
        'sprPaySList1
        '
        Me.sprPaySList1.AccessibleDescription = "sprPaySList1, Sheet1, Row 0, Column 0, "
        Me.sprPaySList1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprPaySList1.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprPaySList1.HorizontalScrollBar.Name = ""
        renderer1.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        renderer1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        renderer1.BorderActiveColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        renderer1.TrackBarBackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.sprPaySList1.HorizontalScrollBar.Renderer = renderer1
        Me.sprPaySList1.Location = New System.Drawing.Point(0, 0)
        Me.sprPaySList1.Name = "sprPaySList1"
        Me.sprPaySList1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprPaySList1_Sheet1})
        Me.sprPaySList1.Size = New System.Drawing.Size(391, 635)
        Me.sprPaySList1.TabIndex = 4
        Me.sprPaySList1.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprPaySList1.VerticalScrollBar.Name = ""
        renderer2.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        renderer2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        renderer2.BorderActiveColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        renderer2.TrackBarBackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.sprPaySList1.VerticalScrollBar.Renderer = renderer2
        '
        'sprPaySList1_Sheet1
        '
        Me.sprPaySList1_Sheet1.Reset()
        Me.sprPaySList1_Sheet1.SheetName = "Sheet1"
        Me.sprPaySList1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprPaySList1_Sheet1.ColumnCount = 26
        Me.sprPaySList1_Sheet1.RowCount = 0
        Me.sprPaySList1_Sheet1.ActiveColumnIndex = -1
        Me.sprPaySList1_Sheet1.ActiveRowIndex = -1
        Me.sprPaySList1_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprPaySList1_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprPaySList1_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprPaySList1_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprPaySList1_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprPaySList1_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprPaySList1_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "년도"
        Me.sprPaySList1_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "차수"
        Me.sprPaySList1_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "순번"
        Me.sprPaySList1_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "추가"
        Me.sprPaySList1_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "제출일자"
        Me.sprPaySList1_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "시작일자"
        Me.sprPaySList1_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "종료일자"
        Me.sprPaySList1_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "사업기호"
        Me.sprPaySList1_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "요양기호"
        Me.sprPaySList1_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "상호"
        Me.sprPaySList1_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "대표자"
        Me.sprPaySList1_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "사업"
        Me.sprPaySList1_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "번호"
        Me.sprPaySList1_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "전화번호"
        Me.sprPaySList1_Sheet1.ColumnHeader.Cells.Get(0, 14).Value = "부서"
        Me.sprPaySList1_Sheet1.ColumnHeader.Cells.Get(0, 15).Value = "담당"
        Me.sprPaySList1_Sheet1.ColumnHeader.Cells.Get(0, 16).Value = "담당연락처"
        Me.sprPaySList1_Sheet1.ColumnHeader.Cells.Get(0, 17).Value = "건수"
        Me.sprPaySList1_Sheet1.ColumnHeader.Cells.Get(0, 18).Value = "수납금액합계"
        Me.sprPaySList1_Sheet1.ColumnHeader.Cells.Get(0, 19).Value = "해당년도"
        Me.sprPaySList1_Sheet1.ColumnHeader.Cells.Get(0, 20).Value = "최초일자"
        Me.sprPaySList1_Sheet1.ColumnHeader.Cells.Get(0, 21).Value = "최종일자"
        Me.sprPaySList1_Sheet1.ColumnHeader.Cells.Get(0, 22).Value = "대상자료"
        Me.sprPaySList1_Sheet1.ColumnHeader.Cells.Get(0, 23).Value = "지역포함"
        Me.sprPaySList1_Sheet1.ColumnHeader.Cells.Get(0, 24).Value = "비급여만 있는경우 제외"
        Me.sprPaySList1_Sheet1.ColumnHeader.Cells.Get(0, 25).Value = "비급여 총액"
        Me.sprPaySList1_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprPaySList1_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprPaySList1_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprPaySList1_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPaySList1_Sheet1.Columns.Get(0).Label = "년도"
        Me.sprPaySList1_Sheet1.Columns.Get(0).Locked = True
        Me.sprPaySList1_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPaySList1_Sheet1.Columns.Get(0).Width = 53.0!
        Me.sprPaySList1_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPaySList1_Sheet1.Columns.Get(1).Label = "차수"
        Me.sprPaySList1_Sheet1.Columns.Get(1).Locked = True
        Me.sprPaySList1_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPaySList1_Sheet1.Columns.Get(1).Width = 35.0!
        Me.sprPaySList1_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPaySList1_Sheet1.Columns.Get(2).Label = "순번"
        Me.sprPaySList1_Sheet1.Columns.Get(2).Locked = True
        Me.sprPaySList1_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPaySList1_Sheet1.Columns.Get(2).Width = 35.0!
        Me.sprPaySList1_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPaySList1_Sheet1.Columns.Get(3).Label = "추가"
        Me.sprPaySList1_Sheet1.Columns.Get(3).Locked = True
        Me.sprPaySList1_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPaySList1_Sheet1.Columns.Get(3).Width = 35.0!
        Me.sprPaySList1_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPaySList1_Sheet1.Columns.Get(4).Label = "제출일자"
        Me.sprPaySList1_Sheet1.Columns.Get(4).Locked = True
        Me.sprPaySList1_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPaySList1_Sheet1.Columns.Get(4).Width = 88.0!
        Me.sprPaySList1_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPaySList1_Sheet1.Columns.Get(5).Label = "시작일자"
        Me.sprPaySList1_Sheet1.Columns.Get(5).Locked = True
        Me.sprPaySList1_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPaySList1_Sheet1.Columns.Get(5).Width = 88.0!
        Me.sprPaySList1_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPaySList1_Sheet1.Columns.Get(6).Label = "종료일자"
        Me.sprPaySList1_Sheet1.Columns.Get(6).Locked = True
        Me.sprPaySList1_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPaySList1_Sheet1.Columns.Get(6).Width = 88.0!
        Me.sprPaySList1_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPaySList1_Sheet1.Columns.Get(7).Label = "사업기호"
        Me.sprPaySList1_Sheet1.Columns.Get(7).Locked = True
        Me.sprPaySList1_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPaySList1_Sheet1.Columns.Get(7).Width = 99.0!
        Me.sprPaySList1_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPaySList1_Sheet1.Columns.Get(8).Label = "요양기호"
        Me.sprPaySList1_Sheet1.Columns.Get(8).Locked = True
        Me.sprPaySList1_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPaySList1_Sheet1.Columns.Get(8).Width = 96.0!
        Me.sprPaySList1_Sheet1.Columns.Get(9).Label = "상호"
        Me.sprPaySList1_Sheet1.Columns.Get(9).Locked = True
        Me.sprPaySList1_Sheet1.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPaySList1_Sheet1.Columns.Get(9).Width = 167.0!
        Me.sprPaySList1_Sheet1.Columns.Get(10).Label = "대표자"
        Me.sprPaySList1_Sheet1.Columns.Get(10).Locked = True
        Me.sprPaySList1_Sheet1.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPaySList1_Sheet1.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPaySList1_Sheet1.Columns.Get(11).Label = "사업"
        Me.sprPaySList1_Sheet1.Columns.Get(11).Locked = True
        Me.sprPaySList1_Sheet1.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPaySList1_Sheet1.Columns.Get(11).Width = 43.0!
        Me.sprPaySList1_Sheet1.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPaySList1_Sheet1.Columns.Get(12).Label = "번호"
        Me.sprPaySList1_Sheet1.Columns.Get(12).Locked = True
        Me.sprPaySList1_Sheet1.Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPaySList1_Sheet1.Columns.Get(13).Label = "전화번호"
        Me.sprPaySList1_Sheet1.Columns.Get(13).Locked = True
        Me.sprPaySList1_Sheet1.Columns.Get(13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPaySList1_Sheet1.Columns.Get(13).Width = 98.0!
        Me.sprPaySList1_Sheet1.Columns.Get(14).Label = "부서"
        Me.sprPaySList1_Sheet1.Columns.Get(14).Locked = True
        Me.sprPaySList1_Sheet1.Columns.Get(14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPaySList1_Sheet1.Columns.Get(14).Width = 86.0!
        Me.sprPaySList1_Sheet1.Columns.Get(15).Label = "담당"
        Me.sprPaySList1_Sheet1.Columns.Get(15).Locked = True
        Me.sprPaySList1_Sheet1.Columns.Get(15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPaySList1_Sheet1.Columns.Get(15).Width = 68.0!
        Me.sprPaySList1_Sheet1.Columns.Get(16).Label = "담당연락처"
        Me.sprPaySList1_Sheet1.Columns.Get(16).Locked = True
        Me.sprPaySList1_Sheet1.Columns.Get(16).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPaySList1_Sheet1.Columns.Get(16).Width = 110.0!
        Me.sprPaySList1_Sheet1.Columns.Get(17).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPaySList1_Sheet1.Columns.Get(17).Label = "건수"
        Me.sprPaySList1_Sheet1.Columns.Get(17).Locked = True
        Me.sprPaySList1_Sheet1.Columns.Get(17).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPaySList1_Sheet1.Columns.Get(18).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPaySList1_Sheet1.Columns.Get(18).Label = "수납금액합계"
        Me.sprPaySList1_Sheet1.Columns.Get(18).Locked = True
        Me.sprPaySList1_Sheet1.Columns.Get(18).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPaySList1_Sheet1.Columns.Get(18).Width = 107.0!
        Me.sprPaySList1_Sheet1.Columns.Get(19).Label = "해당년도"
        Me.sprPaySList1_Sheet1.Columns.Get(19).Locked = True
        Me.sprPaySList1_Sheet1.Columns.Get(19).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPaySList1_Sheet1.Columns.Get(20).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPaySList1_Sheet1.Columns.Get(20).Label = "최초일자"
        Me.sprPaySList1_Sheet1.Columns.Get(20).Locked = True
        Me.sprPaySList1_Sheet1.Columns.Get(20).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPaySList1_Sheet1.Columns.Get(20).Width = 101.0!
        Me.sprPaySList1_Sheet1.Columns.Get(21).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPaySList1_Sheet1.Columns.Get(21).Label = "최종일자"
        Me.sprPaySList1_Sheet1.Columns.Get(21).Locked = True
        Me.sprPaySList1_Sheet1.Columns.Get(21).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPaySList1_Sheet1.Columns.Get(21).Width = 99.0!
        Me.sprPaySList1_Sheet1.Columns.Get(22).Label = "대상자료"
        Me.sprPaySList1_Sheet1.Columns.Get(22).Locked = True
        Me.sprPaySList1_Sheet1.Columns.Get(22).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPaySList1_Sheet1.Columns.Get(22).Width = 79.0!
        Me.sprPaySList1_Sheet1.Columns.Get(23).Label = "지역포함"
        Me.sprPaySList1_Sheet1.Columns.Get(23).Locked = True
        Me.sprPaySList1_Sheet1.Columns.Get(23).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPaySList1_Sheet1.Columns.Get(24).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPaySList1_Sheet1.Columns.Get(24).Label = "비급여만 있는경우 제외"
        Me.sprPaySList1_Sheet1.Columns.Get(24).Locked = True
        Me.sprPaySList1_Sheet1.Columns.Get(24).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPaySList1_Sheet1.Columns.Get(24).Width = 138.0!
        Me.sprPaySList1_Sheet1.Columns.Get(25).Label = "비급여 총액"
        Me.sprPaySList1_Sheet1.Columns.Get(25).Locked = True
        Me.sprPaySList1_Sheet1.Columns.Get(25).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPaySList1_Sheet1.Columns.Get(25).Width = 74.0!
        Me.sprPaySList1_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprPaySList1_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprPaySList1_Sheet1.DefaultStyle.Locked = False
        Me.sprPaySList1_Sheet1.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPaySList1_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprPaySList1_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprPaySList1_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprPaySList1_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprPaySList1_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprPaySList1_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprPaySList1_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprPaySList1_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Me.sprPaySList1_Sheet1.Protect = True
        Me.sprPaySList1_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprPaySList1_Sheet1.RowHeader.Columns.Get(0).Width = 22.0!
        Me.sprPaySList1_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprPaySList1_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprPaySList1_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprPaySList1_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.Single
        Me.sprPaySList1_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.sprPaySList1_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprPaySList1_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprPaySList1_Sheet1.SheetCornerStyle.Locked = False
        Me.sprPaySList1_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPaySList1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'gbDetail
        '
        Me.gbDetail.CanvasColor = System.Drawing.SystemColors.Control
        Me.gbDetail.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.gbDetail.Controls.Add(Me.PanelEx14)
        Me.gbDetail.Controls.Add(Me.sprDetail)
        Me.gbDetail.Controls.Add(Me.PanelEx13)
        Me.gbDetail.DisabledBackColor = System.Drawing.Color.Empty
        Me.gbDetail.Location = New System.Drawing.Point(36, 144)
        Me.gbDetail.Name = "gbDetail"
        Me.gbDetail.Size = New System.Drawing.Size(526, 208)
        Me.gbDetail.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.gbDetail.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.gbDetail.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.gbDetail.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.gbDetail.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.gbDetail.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.gbDetail.Style.GradientAngle = 90
        Me.gbDetail.TabIndex = 1
        Me.gbDetail.Text = "PanelEx12"
        Me.gbDetail.Visible = False
        '
        'PanelEx14
        '
        Me.PanelEx14.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx14.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx14.Controls.Add(Me.lblRow)
        Me.PanelEx14.Controls.Add(Me.lblPsNo)
        Me.PanelEx14.Controls.Add(Me.lblPslNo)
        Me.PanelEx14.Controls.Add(Me.cmbDCancel)
        Me.PanelEx14.Controls.Add(Me.cmbDInsert)
        Me.PanelEx14.Controls.Add(Me.lblDChart)
        Me.PanelEx14.Controls.Add(Me.txtDSuname)
        Me.PanelEx14.Controls.Add(Me.LabelX38)
        Me.PanelEx14.Controls.Add(Me.LabelX39)
        Me.PanelEx14.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx14.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelEx14.Location = New System.Drawing.Point(0, 23)
        Me.PanelEx14.Name = "PanelEx14"
        Me.PanelEx14.Size = New System.Drawing.Size(526, 44)
        Me.PanelEx14.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx14.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx14.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PanelEx14.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx14.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx14.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.PanelEx14.Style.GradientAngle = 90
        Me.PanelEx14.TabIndex = 13
        '
        'lblRow
        '
        Me.lblRow.AutoSize = True
        Me.lblRow.Location = New System.Drawing.Point(329, 10)
        Me.lblRow.Name = "lblRow"
        Me.lblRow.Size = New System.Drawing.Size(0, 12)
        Me.lblRow.TabIndex = 139
        Me.lblRow.Visible = False
        '
        'lblPsNo
        '
        Me.lblPsNo.AutoSize = True
        Me.lblPsNo.Location = New System.Drawing.Point(323, 10)
        Me.lblPsNo.Name = "lblPsNo"
        Me.lblPsNo.Size = New System.Drawing.Size(0, 12)
        Me.lblPsNo.TabIndex = 138
        Me.lblPsNo.Visible = False
        '
        'lblPslNo
        '
        Me.lblPslNo.AutoSize = True
        Me.lblPslNo.Location = New System.Drawing.Point(317, 10)
        Me.lblPslNo.Name = "lblPslNo"
        Me.lblPslNo.Size = New System.Drawing.Size(0, 12)
        Me.lblPslNo.TabIndex = 137
        Me.lblPslNo.Visible = False
        '
        'cmbDCancel
        '
        Me.cmbDCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmbDCancel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.cmbDCancel.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.cmbDCancel.Location = New System.Drawing.Point(453, 10)
        Me.cmbDCancel.Name = "cmbDCancel"
        Me.cmbDCancel.Size = New System.Drawing.Size(55, 24)
        Me.cmbDCancel.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.cmbDCancel.TabIndex = 136
        Me.cmbDCancel.Text = "취소"
        '
        'cmbDInsert
        '
        Me.cmbDInsert.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmbDInsert.BackColor = System.Drawing.Color.LightSteelBlue
        Me.cmbDInsert.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.cmbDInsert.Location = New System.Drawing.Point(397, 10)
        Me.cmbDInsert.Name = "cmbDInsert"
        Me.cmbDInsert.Size = New System.Drawing.Size(55, 24)
        Me.cmbDInsert.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.cmbDInsert.TabIndex = 135
        Me.cmbDInsert.Text = "적용"
        '
        'lblDChart
        '
        Me.lblDChart.BackColor = System.Drawing.Color.White
        Me.lblDChart.Border.Class = "TextBoxBorder"
        Me.lblDChart.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblDChart.Location = New System.Drawing.Point(84, 11)
        Me.lblDChart.Name = "lblDChart"
        Me.lblDChart.PreventEnterBeep = True
        Me.lblDChart.ReadOnly = True
        Me.lblDChart.Size = New System.Drawing.Size(95, 21)
        Me.lblDChart.TabIndex = 27
        '
        'txtDSuname
        '
        Me.txtDSuname.BackColor = System.Drawing.Color.White
        Me.txtDSuname.Border.Class = "TextBoxBorder"
        Me.txtDSuname.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtDSuname.Location = New System.Drawing.Point(233, 11)
        Me.txtDSuname.Name = "txtDSuname"
        Me.txtDSuname.PreventEnterBeep = True
        Me.txtDSuname.ReadOnly = True
        Me.txtDSuname.Size = New System.Drawing.Size(77, 21)
        Me.txtDSuname.TabIndex = 25
        '
        'LabelX38
        '
        Me.LabelX38.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX38.FontBold = True
        Me.LabelX38.Location = New System.Drawing.Point(23, 12)
        Me.LabelX38.Name = "LabelX38"
        Me.LabelX38.Size = New System.Drawing.Size(62, 23)
        Me.LabelX38.TabIndex = 26
        Me.LabelX38.Text = "차트번호"
        '
        'LabelX39
        '
        Me.LabelX39.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX39.FontBold = True
        Me.LabelX39.Location = New System.Drawing.Point(196, 12)
        Me.LabelX39.Name = "LabelX39"
        Me.LabelX39.Size = New System.Drawing.Size(38, 23)
        Me.LabelX39.TabIndex = 24
        Me.LabelX39.Text = "이름"
        '
        'sprDetail
        '
        Me.sprDetail.AccessibleDescription = "sprDetail, Sheet1, Row 0, Column 0, "
        Me.sprDetail.EditModeReplace = True
        Me.sprDetail.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprDetail.HorizontalScrollBar.Name = ""
        renderer3.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        renderer3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        renderer3.BorderActiveColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        renderer3.TrackBarBackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.sprDetail.HorizontalScrollBar.Renderer = renderer3
        Me.sprDetail.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprDetail.Location = New System.Drawing.Point(3, 71)
        Me.sprDetail.Name = "sprDetail"
        Me.sprDetail.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprDetail_Sheet1})
        Me.sprDetail.Size = New System.Drawing.Size(520, 130)
        Me.sprDetail.TabIndex = 9
        Me.sprDetail.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprDetail.VerticalScrollBar.Name = ""
        renderer4.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        renderer4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        renderer4.BorderActiveColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        renderer4.TrackBarBackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.sprDetail.VerticalScrollBar.Renderer = renderer4
        '
        'sprDetail_Sheet1
        '
        Me.sprDetail_Sheet1.Reset()
        Me.sprDetail_Sheet1.SheetName = "Sheet1"
        Me.sprDetail_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprDetail_Sheet1.ColumnCount = 4
        Me.sprDetail_Sheet1.RowCount = 1
        Me.sprDetail_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprDetail_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprDetail_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprDetail_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprDetail_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprDetail_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprDetail_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "수납일자"
        Me.sprDetail_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "의료보험비"
        Me.sprDetail_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "비급여"
        Me.sprDetail_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "paNo"
        Me.sprDetail_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprDetail_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprDetail_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprDetail_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprDetail_Sheet1.Columns.Get(0).Label = "수납일자"
        Me.sprDetail_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprDetail_Sheet1.Columns.Get(0).Width = 146.0!
        BigupDataCellType1.MaximumValue = New Decimal(New Integer() {1410065407, 2, 0, 131072})
        BigupDataCellType1.MinimumValue = New Decimal(New Integer() {1410065407, 2, 0, -2147352576})
        BigupDataCellType1.Separator = ","
        BigupDataCellType1.ShowCurrencySymbol = False
        BigupDataCellType1.ShowSeparator = True
        BigupDataCellType1.StringTrim = System.Drawing.StringTrimming.Character
        Me.sprDetail_Sheet1.Columns.Get(1).CellType = BigupDataCellType1
        Me.sprDetail_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprDetail_Sheet1.Columns.Get(1).Label = "의료보험비"
        Me.sprDetail_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprDetail_Sheet1.Columns.Get(1).Width = 159.0!
        BigupDataCellType2.MaximumValue = New Decimal(New Integer() {1410065407, 2, 0, 131072})
        BigupDataCellType2.MinimumValue = New Decimal(New Integer() {1410065407, 2, 0, -2147352576})
        BigupDataCellType2.Separator = ","
        BigupDataCellType2.ShowCurrencySymbol = False
        BigupDataCellType2.ShowSeparator = True
        BigupDataCellType2.StringTrim = System.Drawing.StringTrimming.Character
        Me.sprDetail_Sheet1.Columns.Get(2).CellType = BigupDataCellType2
        Me.sprDetail_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprDetail_Sheet1.Columns.Get(2).Label = "비급여"
        Me.sprDetail_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprDetail_Sheet1.Columns.Get(2).Width = 159.0!
        Me.sprDetail_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprDetail_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprDetail_Sheet1.DefaultStyle.Locked = False
        Me.sprDetail_Sheet1.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprDetail_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprDetail_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprDetail_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprDetail_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprDetail_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprDetail_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprDetail_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprDetail_Sheet1.Protect = True
        Me.sprDetail_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprDetail_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprDetail_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprDetail_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprDetail_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprDetail_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprDetail_Sheet1.SheetCornerStyle.Locked = False
        Me.sprDetail_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprDetail_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'PanelEx13
        '
        Me.PanelEx13.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx13.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx13.Controls.Add(Me.LabelX36)
        Me.PanelEx13.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx13.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelEx13.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx13.Name = "PanelEx13"
        Me.PanelEx13.Size = New System.Drawing.Size(526, 23)
        Me.PanelEx13.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx13.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PanelEx13.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PanelEx13.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx13.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx13.Style.BorderWidth = 0
        Me.PanelEx13.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.PanelEx13.Style.GradientAngle = 90
        Me.PanelEx13.StyleMouseDown.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PanelEx13.TabIndex = 8
        '
        'LabelX36
        '
        Me.LabelX36.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX36.FontBold = True
        Me.LabelX36.ForeColor = System.Drawing.Color.White
        Me.LabelX36.Location = New System.Drawing.Point(6, 2)
        Me.LabelX36.Name = "LabelX36"
        Me.LabelX36.Size = New System.Drawing.Size(211, 23)
        Me.LabelX36.TabIndex = 26
        Me.LabelX36.Text = "집 계 세 부 내 역"
        '
        'sprPaySubmit1
        '
        Me.sprPaySubmit1.AccessibleDescription = "sprPaySubmit1, Sheet1, Row 0, Column 0, "
        Me.sprPaySubmit1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprPaySubmit1.EditModeReplace = True
        Me.sprPaySubmit1.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprPaySubmit1.HorizontalScrollBar.Name = ""
        renderer5.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        renderer5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        renderer5.BorderActiveColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        renderer5.TrackBarBackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.sprPaySubmit1.HorizontalScrollBar.Renderer = renderer5
        Me.sprPaySubmit1.Location = New System.Drawing.Point(0, 0)
        Me.sprPaySubmit1.Name = "sprPaySubmit1"
        Me.sprPaySubmit1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprPaySubmit1_Sheet1})
        Me.sprPaySubmit1.Size = New System.Drawing.Size(609, 635)
        Me.sprPaySubmit1.TabIndex = 5
        Me.sprPaySubmit1.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprPaySubmit1.VerticalScrollBar.Name = ""
        renderer6.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        renderer6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        renderer6.BorderActiveColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        renderer6.TrackBarBackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.sprPaySubmit1.VerticalScrollBar.Renderer = renderer6
        '
        'sprPaySubmit1_Sheet1
        '
        Me.sprPaySubmit1_Sheet1.Reset()
        Me.sprPaySubmit1_Sheet1.SheetName = "Sheet1"
        Me.sprPaySubmit1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprPaySubmit1_Sheet1.ColumnCount = 11
        Me.sprPaySubmit1_Sheet1.RowCount = 0
        Me.sprPaySubmit1_Sheet1.ActiveColumnIndex = -1
        Me.sprPaySubmit1_Sheet1.ActiveRowIndex = -1
        Me.sprPaySubmit1_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprPaySubmit1_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprPaySubmit1_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprPaySubmit1_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprPaySubmit1_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprPaySubmit1_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprPaySubmit1_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "수납일자"
        Me.sprPaySubmit1_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "차트번호"
        Me.sprPaySubmit1_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "수진자명"
        Me.sprPaySubmit1_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "생년월일/성별"
        Me.sprPaySubmit1_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "지역"
        Me.sprPaySubmit1_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "보험의료비"
        Me.sprPaySubmit1_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "비급여"
        Me.sprPaySubmit1_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "ilyun"
        Me.sprPaySubmit1_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "psNo"
        Me.sprPaySubmit1_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "psIno"
        Me.sprPaySubmit1_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "jm"
        Me.sprPaySubmit1_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprPaySubmit1_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprPaySubmit1_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprPaySubmit1_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPaySubmit1_Sheet1.Columns.Get(0).Label = "수납일자"
        Me.sprPaySubmit1_Sheet1.Columns.Get(0).Locked = True
        Me.sprPaySubmit1_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPaySubmit1_Sheet1.Columns.Get(0).Width = 72.0!
        Me.sprPaySubmit1_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPaySubmit1_Sheet1.Columns.Get(1).Label = "차트번호"
        Me.sprPaySubmit1_Sheet1.Columns.Get(1).Locked = True
        Me.sprPaySubmit1_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPaySubmit1_Sheet1.Columns.Get(1).Width = 63.0!
        Me.sprPaySubmit1_Sheet1.Columns.Get(2).Label = "수진자명"
        Me.sprPaySubmit1_Sheet1.Columns.Get(2).Locked = True
        Me.sprPaySubmit1_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPaySubmit1_Sheet1.Columns.Get(2).Width = 77.0!
        Me.sprPaySubmit1_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPaySubmit1_Sheet1.Columns.Get(3).Label = "생년월일/성별"
        Me.sprPaySubmit1_Sheet1.Columns.Get(3).Locked = True
        Me.sprPaySubmit1_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPaySubmit1_Sheet1.Columns.Get(3).Width = 112.0!
        Me.sprPaySubmit1_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPaySubmit1_Sheet1.Columns.Get(4).Label = "지역"
        Me.sprPaySubmit1_Sheet1.Columns.Get(4).Locked = True
        Me.sprPaySubmit1_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPaySubmit1_Sheet1.Columns.Get(4).Width = 31.0!
        Me.sprPaySubmit1_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprPaySubmit1_Sheet1.Columns.Get(5).Label = "보험의료비"
        Me.sprPaySubmit1_Sheet1.Columns.Get(5).Locked = True
        Me.sprPaySubmit1_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPaySubmit1_Sheet1.Columns.Get(5).Width = 107.0!
        Me.sprPaySubmit1_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprPaySubmit1_Sheet1.Columns.Get(6).Label = "비급여"
        Me.sprPaySubmit1_Sheet1.Columns.Get(6).Locked = True
        Me.sprPaySubmit1_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPaySubmit1_Sheet1.Columns.Get(6).Width = 84.0!
        Me.sprPaySubmit1_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprPaySubmit1_Sheet1.Columns.Get(7).Label = "ilyun"
        Me.sprPaySubmit1_Sheet1.Columns.Get(7).Locked = True
        Me.sprPaySubmit1_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPaySubmit1_Sheet1.Columns.Get(7).Width = 51.0!
        Me.sprPaySubmit1_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprPaySubmit1_Sheet1.Columns.Get(8).Label = "psNo"
        Me.sprPaySubmit1_Sheet1.Columns.Get(8).Locked = True
        Me.sprPaySubmit1_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPaySubmit1_Sheet1.Columns.Get(9).Label = "psIno"
        Me.sprPaySubmit1_Sheet1.Columns.Get(9).Locked = True
        Me.sprPaySubmit1_Sheet1.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPaySubmit1_Sheet1.Columns.Get(10).Label = "jm"
        Me.sprPaySubmit1_Sheet1.Columns.Get(10).Locked = True
        Me.sprPaySubmit1_Sheet1.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPaySubmit1_Sheet1.Columns.Get(10).Visible = False
        Me.sprPaySubmit1_Sheet1.Columns.Get(10).Width = 210.0!
        Me.sprPaySubmit1_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprPaySubmit1_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprPaySubmit1_Sheet1.DefaultStyle.Locked = False
        Me.sprPaySubmit1_Sheet1.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPaySubmit1_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprPaySubmit1_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprPaySubmit1_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprPaySubmit1_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprPaySubmit1_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprPaySubmit1_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprPaySubmit1_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprPaySubmit1_Sheet1.Protect = True
        Me.sprPaySubmit1_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprPaySubmit1_Sheet1.RowHeader.Columns.Get(0).Width = 34.0!
        Me.sprPaySubmit1_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprPaySubmit1_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprPaySubmit1_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprPaySubmit1_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprPaySubmit1_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprPaySubmit1_Sheet1.SheetCornerStyle.Locked = False
        Me.sprPaySubmit1_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPaySubmit1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'PanelEx10
        '
        Me.PanelEx10.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx10.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx10.Controls.Add(Me.LabelX37)
        Me.PanelEx10.Controls.Add(Me.LabelX33)
        Me.PanelEx10.Controls.Add(Me.chkJumin)
        Me.PanelEx10.Controls.Add(Me.LabelX31)
        Me.PanelEx10.Controls.Add(Me.ErrPan)
        Me.PanelEx10.Controls.Add(Me.PaymentDatePicker)
        Me.PanelEx10.Controls.Add(Me.IncludeRegionalCheck)
        Me.PanelEx10.Controls.Add(Me.chkNotBigup)
        Me.PanelEx10.Controls.Add(Me.EndDatePicker)
        Me.PanelEx10.Controls.Add(Me.LabelX30)
        Me.PanelEx10.Controls.Add(Me.StartDatePicker)
        Me.PanelEx10.Controls.Add(Me.LabelX27)
        Me.PanelEx10.Controls.Add(Me.cmbChasu)
        Me.PanelEx10.Controls.Add(Me.LabelX29)
        Me.PanelEx10.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx10.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelEx10.Location = New System.Drawing.Point(1, 1)
        Me.PanelEx10.Name = "PanelEx10"
        Me.PanelEx10.Size = New System.Drawing.Size(1004, 61)
        Me.PanelEx10.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx10.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PanelEx10.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PanelEx10.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx10.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx10.Style.BorderWidth = 0
        Me.PanelEx10.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.PanelEx10.Style.GradientAngle = 90
        Me.PanelEx10.TabIndex = 8
        '
        'LabelX37
        '
        Me.LabelX37.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabelX37.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX37.Location = New System.Drawing.Point(798, 31)
        Me.LabelX37.Name = "LabelX37"
        Me.LabelX37.SingleLineColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.LabelX37.Size = New System.Drawing.Size(196, 20)
        Me.LabelX37.TabIndex = 160
        Me.LabelX37.Text = "△ : 일반, 산재, 자보, 보험 100%        "
        Me.LabelX37.WordWrap = True
        '
        'LabelX33
        '
        Me.LabelX33.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabelX33.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX33.Location = New System.Drawing.Point(798, 12)
        Me.LabelX33.Name = "LabelX33"
        Me.LabelX33.SingleLineColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.LabelX33.Size = New System.Drawing.Size(196, 20)
        Me.LabelX33.TabIndex = 160
        Me.LabelX33.Text = "○ : 지역가입자            "
    End Sub

End Class
