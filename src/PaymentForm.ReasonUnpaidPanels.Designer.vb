Partial Class PaymentForm
    Inherits DevComponents.DotNetBar.OfficeForm


    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        SprSn_사유별.Columns.Get(20).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        SprSn_사유별.Columns.Get(21).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        SprSn_사유별.Columns.Get(21).Label = "산전지원금"
        SprSn_사유별.Columns.Get(21).Locked = True
        SprSn_사유별.Columns.Get(21).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        SprSn_사유별.Columns.Get(21).Width = 67.0!
        SprSn_사유별.Columns.Get(22).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        SprSn_사유별.Columns.Get(22).Label = "보훈청구액"
        SprSn_사유별.Columns.Get(22).Locked = True
        SprSn_사유별.Columns.Get(22).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        SprSn_사유별.Columns.Get(22).Width = 67.0!
        SprSn_사유별.Columns.Get(23).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        SprSn_사유별.Columns.Get(23).Label = "상한초과액"
        SprSn_사유별.Columns.Get(23).Locked = True
        SprSn_사유별.Columns.Get(23).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        SprSn_사유별.Columns.Get(23).Width = 67.0!
        SprSn_사유별.Columns.Get(24).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        SprSn_사유별.Columns.Get(24).Label = "담당자"
        SprSn_사유별.Columns.Get(24).Locked = True
        SprSn_사유별.Columns.Get(24).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        SprSn_사유별.Columns.Get(24).Width = 43.0!
        SprSn_사유별.DefaultStyle.BackColor = System.Drawing.Color.Empty
        SprSn_사유별.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        SprSn_사유별.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        SprSn_사유별.DefaultStyle.Locked = False
        SprSn_사유별.DefaultStyle.Parent = "DataAreaDefault"
        SprSn_사유별.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        SprSn_사유별.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        SprSn_사유별.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        SprSn_사유별.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        SprSn_사유별.FilterBar.DefaultStyle.Locked = False
        SprSn_사유별.FilterBar.DefaultStyle.Parent = "FilterBarFlatOffice2016White"
        SprSn_사유별.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        SprSn_사유별.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        SprSn_사유별.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        SprSn_사유별.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        SprSn_사유별.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        SprSn_사유별.FilterBarHeaderStyle.Locked = False
        SprSn_사유별.FilterBarHeaderStyle.Parent = "FilterBarHeaderFlatOffice2016White"
        SprSn_사유별.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        SprSn_사유별.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        SprSn_사유별.GrayAreaBackColor = System.Drawing.Color.White
        SprSn_사유별.OperationMode = FarPoint.Win.Spread.OperationMode.ExtendedSelect
        SprSn_사유별.Protect = True
        CType(SprSn_사유별.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = False
        CType(SprSn_사유별.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).VisualStyles = FarPoint.Win.VisualStyles.Off
        SprSn_사유별.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        SprSn_사유별.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        SprSn_사유별.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        SprSn_사유별.RowHeader.DefaultStyle.Locked = False
        SprSn_사유별.RowHeader.DefaultStyle.Parent = "RowHeaderFlatOffice2016White"
        SprSn_사유별.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        SprSn_사유별.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        CType(SprSn_사유별.RowHeader.Rows.Default, FarPoint.Win.Spread.Row).VisualStyles = FarPoint.Win.VisualStyles.Off
        CType(SprSn_사유별.Rows.Default, FarPoint.Win.Spread.Row).Height = 15.0!
        SprSn_사유별.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.MultiRange
        SprSn_사유별.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        SprSn_사유별.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        SprSn_사유별.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        SprSn_사유별.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        SprSn_사유별.SheetCornerStyle.Locked = False
        SprSn_사유별.SheetCornerStyle.Parent = "CornerHeaderFlatOffice2016White"
        SprSn_사유별.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        SprSn_사유별.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        SprSn_사유별.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        SprSn_통장수납대장.Reset()
        SprSn_통장수납대장.SheetName = "통장수납대장"
        SprSn_통장수납대장.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        SprSn_통장수납대장.ColumnCount = 10
        SprSn_통장수납대장.ActiveColumnIndex = 7
        SprSn_통장수납대장.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
        CType(SprSn_통장수납대장.ColumnFooter.Columns.Default, FarPoint.Win.Spread.Column).VisualStyles = FarPoint.Win.VisualStyles.Off
        SprSn_통장수납대장.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        SprSn_통장수납대장.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        SprSn_통장수납대장.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        SprSn_통장수납대장.ColumnFooter.DefaultStyle.Locked = False
        SprSn_통장수납대장.ColumnFooter.DefaultStyle.Parent = "ColumnFooterFlatOffice2016White"
        SprSn_통장수납대장.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        SprSn_통장수납대장.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        CType(SprSn_통장수납대장.ColumnFooter.Rows.Default, FarPoint.Win.Spread.Row).VisualStyles = FarPoint.Win.VisualStyles.Off
        SprSn_통장수납대장.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        SprSn_통장수납대장.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        SprSn_통장수납대장.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        SprSn_통장수납대장.ColumnFooterSheetCornerStyle.Locked = False
        SprSn_통장수납대장.ColumnFooterSheetCornerStyle.Parent = "CornerFooterFlatOffice2016White"
        SprSn_통장수납대장.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        SprSn_통장수납대장.ColumnFooterSheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        SprSn_통장수납대장.ColumnHeader.Cells.Get(0, 0).Value = "통장입금일"
        SprSn_통장수납대장.ColumnHeader.Cells.Get(0, 1).Value = "수납처리일"
        SprSn_통장수납대장.ColumnHeader.Cells.Get(0, 2).Value = "차트번호"
        SprSn_통장수납대장.ColumnHeader.Cells.Get(0, 3).Value = "수진자명"
        SprSn_통장수납대장.ColumnHeader.Cells.Get(0, 4).Value = "통장입금금액"
        SprSn_통장수납대장.ColumnHeader.Cells.Get(0, 5).Value = "입금자명"
        SprSn_통장수납대장.ColumnHeader.Cells.Get(0, 6).Value = "은행"
        SprSn_통장수납대장.ColumnHeader.Cells.Get(0, 7).Value = "계좌번호"
        SprSn_통장수납대장.ColumnHeader.Cells.Get(0, 8).Value = "예금주"
        SprSn_통장수납대장.ColumnHeader.Cells.Get(0, 9).Value = "영수번호"
        CType(SprSn_통장수납대장.ColumnHeader.Columns.Default, FarPoint.Win.Spread.Column).VisualStyles = FarPoint.Win.VisualStyles.Off
        SprSn_통장수납대장.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        SprSn_통장수납대장.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        SprSn_통장수납대장.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        SprSn_통장수납대장.ColumnHeader.DefaultStyle.Locked = False
        SprSn_통장수납대장.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderFlatOffice2016White"
        SprSn_통장수납대장.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        SprSn_통장수납대장.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        CType(SprSn_통장수납대장.ColumnHeader.Rows.Default, FarPoint.Win.Spread.Row).VisualStyles = FarPoint.Win.VisualStyles.Off
        SprSn_통장수납대장.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        SprSn_통장수납대장.Columns.Get(0).Label = "통장입금일"
        SprSn_통장수납대장.Columns.Get(0).Locked = True
        SprSn_통장수납대장.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        SprSn_통장수납대장.Columns.Get(0).Width = 115.0!
        SprSn_통장수납대장.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        SprSn_통장수납대장.Columns.Get(1).Label = "수납처리일"
        SprSn_통장수납대장.Columns.Get(1).Locked = True
        SprSn_통장수납대장.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        SprSn_통장수납대장.Columns.Get(1).Width = 115.0!
        SprSn_통장수납대장.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        SprSn_통장수납대장.Columns.Get(2).Label = "차트번호"
        SprSn_통장수납대장.Columns.Get(2).Locked = True
        SprSn_통장수납대장.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        SprSn_통장수납대장.Columns.Get(2).Width = 85.0!
        SprSn_통장수납대장.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        SprSn_통장수납대장.Columns.Get(3).Label = "수진자명"
        SprSn_통장수납대장.Columns.Get(3).Locked = True
        SprSn_통장수납대장.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        SprSn_통장수납대장.Columns.Get(3).Width = 85.0!
        SprSn_통장수납대장.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        SprSn_통장수납대장.Columns.Get(4).Label = "통장입금금액"
        SprSn_통장수납대장.Columns.Get(4).Locked = True
        SprSn_통장수납대장.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        SprSn_통장수납대장.Columns.Get(4).Width = 135.0!
        SprSn_통장수납대장.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        SprSn_통장수납대장.Columns.Get(5).Label = "입금자명"
        SprSn_통장수납대장.Columns.Get(5).Locked = True
        SprSn_통장수납대장.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        SprSn_통장수납대장.Columns.Get(5).Width = 95.0!
        SprSn_통장수납대장.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        SprSn_통장수납대장.Columns.Get(6).Label = "은행"
        SprSn_통장수납대장.Columns.Get(6).Locked = True
        SprSn_통장수납대장.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        SprSn_통장수납대장.Columns.Get(6).Width = 95.0!
        SprSn_통장수납대장.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        SprSn_통장수납대장.Columns.Get(7).Label = "계좌번호"
        SprSn_통장수납대장.Columns.Get(7).Locked = True
        SprSn_통장수납대장.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        SprSn_통장수납대장.Columns.Get(7).Width = 200.0!
        SprSn_통장수납대장.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        SprSn_통장수납대장.Columns.Get(8).Label = "예금주"
        SprSn_통장수납대장.Columns.Get(8).Locked = True
        SprSn_통장수납대장.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        SprSn_통장수납대장.Columns.Get(8).Width = 110.0!
        SprSn_통장수납대장.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        SprSn_통장수납대장.Columns.Get(9).Label = "영수번호"
        SprSn_통장수납대장.Columns.Get(9).Locked = True
        SprSn_통장수납대장.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        SprSn_통장수납대장.Columns.Get(9).Width = 120.0!
        SprSn_통장수납대장.DefaultStyle.BackColor = System.Drawing.Color.Empty
        SprSn_통장수납대장.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        SprSn_통장수납대장.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        SprSn_통장수납대장.DefaultStyle.Locked = False
        SprSn_통장수납대장.DefaultStyle.Parent = "DataAreaDefault"
        SprSn_통장수납대장.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        SprSn_통장수납대장.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        SprSn_통장수납대장.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        SprSn_통장수납대장.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        SprSn_통장수납대장.FilterBar.DefaultStyle.Locked = False
        SprSn_통장수납대장.FilterBar.DefaultStyle.Parent = "FilterBarFlatOffice2016White"
        SprSn_통장수납대장.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        SprSn_통장수납대장.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        SprSn_통장수납대장.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        SprSn_통장수납대장.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        SprSn_통장수납대장.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        SprSn_통장수납대장.FilterBarHeaderStyle.Locked = False
        SprSn_통장수납대장.FilterBarHeaderStyle.Parent = "FilterBarHeaderFlatOffice2016White"
        SprSn_통장수납대장.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        SprSn_통장수납대장.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        SprSn_통장수납대장.GrayAreaBackColor = System.Drawing.Color.White
        SprSn_통장수납대장.Protect = True
        CType(SprSn_통장수납대장.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = False
        CType(SprSn_통장수납대장.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).VisualStyles = FarPoint.Win.VisualStyles.Off
        SprSn_통장수납대장.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        SprSn_통장수납대장.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        SprSn_통장수납대장.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        SprSn_통장수납대장.RowHeader.DefaultStyle.Locked = False
        SprSn_통장수납대장.RowHeader.DefaultStyle.Parent = "RowHeaderFlatOffice2016White"
        SprSn_통장수납대장.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        SprSn_통장수납대장.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        CType(SprSn_통장수납대장.RowHeader.Rows.Default, FarPoint.Win.Spread.Row).VisualStyles = FarPoint.Win.VisualStyles.Off
        SprSn_통장수납대장.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        SprSn_통장수납대장.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        SprSn_통장수납대장.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        SprSn_통장수납대장.SheetCornerStyle.Locked = False
        SprSn_통장수납대장.SheetCornerStyle.Parent = "CornerHeaderFlatOffice2016White"
        SprSn_통장수납대장.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        SprSn_통장수납대장.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        SprSn_통장수납대장.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Bar
        '
        Me.Bar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.Bar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Bar.Location = New System.Drawing.Point(0, 779)
        Me.Bar.Name = "Bar"
        Me.Bar.Size = New System.Drawing.Size(1280, 23)
        Me.Bar.TabIndex = 50
        Me.Bar.TextVisible = True
        Me.Bar.Visible = False
        '
        'SayuPanel
        '
        Me.SayuPanel.CanvasColor = System.Drawing.SystemColors.Control
        Me.SayuPanel.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.SayuPanel.Controls.Add(Me.lnkChk3)
        Me.SayuPanel.Controls.Add(Me.ReasonCombo)
        Me.SayuPanel.Controls.Add(Me.LabelX26)
        Me.SayuPanel.Controls.Add(Me.Panel4)
        Me.SayuPanel.Controls.Add(Me.chkPrint3n6)
        Me.SayuPanel.Controls.Add(Me.chkPrint3n10)
        Me.SayuPanel.Controls.Add(Me.chkPrint3n9)
        Me.SayuPanel.Controls.Add(Me.chkPrint3n8)
        Me.SayuPanel.Controls.Add(Me.chkPrint3n7)
        Me.SayuPanel.Controls.Add(Me.chkPrint3n5)
        Me.SayuPanel.Controls.Add(Me.chkPrint3n4)
        Me.SayuPanel.Controls.Add(Me.chkPrint3n3)
        Me.SayuPanel.Controls.Add(Me.chkPrint3n2)
        Me.SayuPanel.Controls.Add(Me.chkPrint3n1)
        Me.SayuPanel.Controls.Add(Me.chkPrint3n0)
        Me.SayuPanel.DisabledBackColor = System.Drawing.Color.Empty
        Me.SayuPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.SayuPanel.Location = New System.Drawing.Point(0, 187)
        Me.SayuPanel.Name = "PnlSayu"
        Me.SayuPanel.Size = New System.Drawing.Size(1280, 48)
        Me.SayuPanel.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.SayuPanel.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.SayuPanel.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.SayuPanel.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.SayuPanel.Style.GradientAngle = 90
        Me.SayuPanel.TabIndex = 24
        Me.SayuPanel.Tag = "-a"
        '
        'lnkChk3
        '
        Me.lnkChk3.AutoSize = True
        Me.lnkChk3.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lnkChk3.Location = New System.Drawing.Point(604, 6)
        Me.lnkChk3.Name = "lnkChk3"
        Me.lnkChk3.Size = New System.Drawing.Size(63, 13)
        Me.lnkChk3.TabIndex = 62
        Me.lnkChk3.TabStop = True
        Me.lnkChk3.Text = "출력구분"
        '
        'ReasonCombo
        '
        Me.ReasonCombo.DisplayMember = "Text"
        Me.ReasonCombo.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ReasonCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ReasonCombo.FormattingEnabled = True
        Me.ReasonCombo.ItemHeight = 16
        Me.ReasonCombo.Location = New System.Drawing.Point(261, 19)
        Me.ReasonCombo.Name = "cmbSayu"
        Me.ReasonCombo.Size = New System.Drawing.Size(322, 22)
        Me.ReasonCombo.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ReasonCombo.TabIndex = 60
        Me.ReasonCombo.Tag = "-a"
        '
        'LabelX26
        '
        Me.LabelX26.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX26.Font = New System.Drawing.Font("굴림", 9.0!)
        Me.LabelX26.Location = New System.Drawing.Point(207, 19)
        Me.LabelX26.Name = "LabelX26"
        Me.LabelX26.Size = New System.Drawing.Size(48, 22)
        Me.LabelX26.TabIndex = 59
        Me.LabelX26.Text = "사   유"
        Me.LabelX26.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.optDcSayu)
        Me.Panel4.Controls.Add(Me.optMisuSayu)
        Me.Panel4.Location = New System.Drawing.Point(12, 19)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(185, 21)
        Me.Panel4.TabIndex = 58
        Me.Panel4.Tag = "-a"
        '
        'optDcSayu
        '
        Me.optDcSayu.AutoSize = True
        Me.optDcSayu.Location = New System.Drawing.Point(105, 1)
        Me.optDcSayu.Name = "optDcSayu"
        Me.optDcSayu.Size = New System.Drawing.Size(83, 16)
        Me.optDcSayu.TabIndex = 3
        Me.optDcSayu.Tag = "-a"
        Me.optDcSayu.Text = "할인사유별"
        Me.optDcSayu.UseVisualStyleBackColor = True
        '
        'optMisuSayu
        '
        Me.optMisuSayu.AutoSize = True
        Me.optMisuSayu.Checked = True
        Me.optMisuSayu.Location = New System.Drawing.Point(6, 1)
        Me.optMisuSayu.Name = "optMisuSayu"
        Me.optMisuSayu.Size = New System.Drawing.Size(83, 16)
        Me.optMisuSayu.TabIndex = 2
        Me.optMisuSayu.TabStop = True
        Me.optMisuSayu.Tag = "-a"
        Me.optMisuSayu.Text = "미수사유별"
        Me.optMisuSayu.UseVisualStyleBackColor = True
        '
        'chkPrint3n6
        '
        Me.chkPrint3n6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkPrint3n6.Checked = True
        Me.chkPrint3n6.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPrint3n6.CheckValue = "Y"
        Me.chkPrint3n6.Font = New System.Drawing.Font("굴림", 9.0!)
        Me.chkPrint3n6.Location = New System.Drawing.Point(1055, 26)
        Me.chkPrint3n6.Name = "chkPrint3n6"
        Me.chkPrint3n6.Size = New System.Drawing.Size(187, 14)
        Me.chkPrint3n6.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkPrint3n6.TabIndex = 57
        Me.chkPrint3n6.Tag = "-a"
        Me.chkPrint3n6.Text = "장애인기금/생활유지비청구액"
        '
        'chkPrint3n10
        '
        Me.chkPrint3n10.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkPrint3n10.Checked = True
        Me.chkPrint3n10.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPrint3n10.CheckValue = "Y"
        Me.chkPrint3n10.Font = New System.Drawing.Font("굴림", 9.0!)
        Me.chkPrint3n10.Location = New System.Drawing.Point(966, 26)
        Me.chkPrint3n10.Name = "chkPrint3n10"
        Me.chkPrint3n10.Size = New System.Drawing.Size(83, 14)
        Me.chkPrint3n10.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkPrint3n10.TabIndex = 56
        Me.chkPrint3n10.Tag = "-a"
        Me.chkPrint3n10.Text = "상한초과금"
        '
        'chkPrint3n9
        '
        Me.chkPrint3n9.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkPrint3n9.Checked = True
        Me.chkPrint3n9.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPrint3n9.CheckValue = "Y"
        Me.chkPrint3n9.Font = New System.Drawing.Font("굴림", 9.0!)
        Me.chkPrint3n9.Location = New System.Drawing.Point(864, 26)
        Me.chkPrint3n9.Name = "chkPrint3n9"
        Me.chkPrint3n9.Size = New System.Drawing.Size(83, 14)
        Me.chkPrint3n9.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkPrint3n9.TabIndex = 55
        Me.chkPrint3n9.Tag = "-a"
        Me.chkPrint3n9.Text = "보훈청구액"
        '
        'chkPrint3n8
        '
        Me.chkPrint3n8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkPrint3n8.Checked = True
        Me.chkPrint3n8.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPrint3n8.CheckValue = "Y"
        Me.chkPrint3n8.Font = New System.Drawing.Font("굴림", 9.0!)
        Me.chkPrint3n8.Location = New System.Drawing.Point(775, 26)
        Me.chkPrint3n8.Name = "chkPrint3n8"
        Me.chkPrint3n8.Size = New System.Drawing.Size(83, 14)
        Me.chkPrint3n8.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkPrint3n8.TabIndex = 54
        Me.chkPrint3n8.Tag = "-a"
        Me.chkPrint3n8.Text = "산전지원금"
        '
        'chkPrint3n7
        '
        Me.chkPrint3n7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkPrint3n7.Checked = True
        Me.chkPrint3n7.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPrint3n7.CheckValue = "Y"
        Me.chkPrint3n7.Font = New System.Drawing.Font("굴림", 9.0!)
        Me.chkPrint3n7.Location = New System.Drawing.Point(673, 26)
        Me.chkPrint3n7.Name = "chkPrint3n7"
        Me.chkPrint3n7.Size = New System.Drawing.Size(59, 14)
        Me.chkPrint3n7.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkPrint3n7.TabIndex = 53
        Me.chkPrint3n7.Tag = "-a"
        Me.chkPrint3n7.Text = "지원금"
        '
        'chkPrint3n5
        '
        Me.chkPrint3n5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkPrint3n5.Checked = True
        Me.chkPrint3n5.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPrint3n5.CheckValue = "Y"
        Me.chkPrint3n5.Font = New System.Drawing.Font("굴림", 9.0!)
        Me.chkPrint3n5.Location = New System.Drawing.Point(1150, 6)
        Me.chkPrint3n5.Name = "chkPrint3n5"
        Me.chkPrint3n5.Size = New System.Drawing.Size(59, 14)
        Me.chkPrint3n5.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkPrint3n5.TabIndex = 52
        Me.chkPrint3n5.Tag = "-a"
        Me.chkPrint3n5.Text = "비급여"
        '
        'chkPrint3n4
        '
        Me.chkPrint3n4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkPrint3n4.Checked = True
        Me.chkPrint3n4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPrint3n4.CheckValue = "Y"
        Me.chkPrint3n4.Font = New System.Drawing.Font("굴림", 9.0!)
        Me.chkPrint3n4.Location = New System.Drawing.Point(1055, 6)
        Me.chkPrint3n4.Name = "chkPrint3n4"
        Me.chkPrint3n4.Size = New System.Drawing.Size(83, 14)
        Me.chkPrint3n4.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkPrint3n4.TabIndex = 51
        Me.chkPrint3n4.Tag = "-a"
        Me.chkPrint3n4.Text = "본인부담금"
        '
        'chkPrint3n3
        '
        Me.chkPrint3n3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkPrint3n3.Checked = True
        Me.chkPrint3n3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPrint3n3.CheckValue = "Y"
        Me.chkPrint3n3.Font = New System.Drawing.Font("굴림", 9.0!)
        Me.chkPrint3n3.Location = New System.Drawing.Point(966, 6)
        Me.chkPrint3n3.Name = "chkPrint3n3"
        Me.chkPrint3n3.Size = New System.Drawing.Size(59, 14)
        Me.chkPrint3n3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkPrint3n3.TabIndex = 50
        Me.chkPrint3n3.Tag = "-a"
        Me.chkPrint3n3.Text = "청구액"
        '
        'chkPrint3n2
        '
        Me.chkPrint3n2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkPrint3n2.Checked = True
        Me.chkPrint3n2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPrint3n2.CheckValue = "Y"
        Me.chkPrint3n2.Font = New System.Drawing.Font("굴림", 9.0!)
        Me.chkPrint3n2.Location = New System.Drawing.Point(864, 6)
        Me.chkPrint3n2.Name = "chkPrint3n2"
        Me.chkPrint3n2.Size = New System.Drawing.Size(96, 14)
        Me.chkPrint3n2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkPrint3n2.TabIndex = 49
        Me.chkPrint3n2.Tag = "-a"
        Me.chkPrint3n2.Text = "요양비용총액"
        '
        'chkPrint3n1
        '
        Me.chkPrint3n1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkPrint3n1.Checked = True
        Me.chkPrint3n1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPrint3n1.CheckValue = "Y"
        Me.chkPrint3n1.Font = New System.Drawing.Font("굴림", 9.0!)
        Me.chkPrint3n1.Location = New System.Drawing.Point(775, 6)
        Me.chkPrint3n1.Name = "chkPrint3n1"
        Me.chkPrint3n1.Size = New System.Drawing.Size(83, 14)
        Me.chkPrint3n1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkPrint3n1.TabIndex = 48
        Me.chkPrint3n1.Tag = "-a"
        Me.chkPrint3n1.Text = "수진자총액"
        '
        'chkPrint3n0
        '
        Me.chkPrint3n0.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkPrint3n0.Checked = True
        Me.chkPrint3n0.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPrint3n0.CheckValue = "Y"
        Me.chkPrint3n0.Font = New System.Drawing.Font("굴림", 9.0!)
        Me.chkPrint3n0.Location = New System.Drawing.Point(673, 6)
        Me.chkPrint3n0.Name = "chkPrint3n0"
        Me.chkPrint3n0.Size = New System.Drawing.Size(96, 14)
        Me.chkPrint3n0.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkPrint3n0.TabIndex = 47
        Me.chkPrint3n0.Tag = "-a"
        Me.chkPrint3n0.Text = "약제상한차액"
        '
        'pnlMisu
        '
        Me.pnlMisu.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlMisu.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlMisu.Controls.Add(Me.lblMsCount)
        Me.pnlMisu.Controls.Add(Me.lblMsSunapCount)
        Me.pnlMisu.Controls.Add(Me.lblMsTong)
        Me.pnlMisu.Controls.Add(Me.lblMsCashyong)
        Me.pnlMisu.Controls.Add(Me.lblMsCard)
        Me.pnlMisu.Controls.Add(Me.lblMsCash)
        Me.pnlMisu.Controls.Add(Me.lblMsSunap)
        Me.pnlMisu.Controls.Add(Me.lblMisuBalKum)
        Me.pnlMisu.Controls.Add(Me.LabelX23)
        Me.pnlMisu.Controls.Add(Me.LabelX24)
        Me.pnlMisu.Controls.Add(Me.LabelX20)
        Me.pnlMisu.Controls.Add(Me.LabelX22)
        Me.pnlMisu.Controls.Add(Me.LabelX16)
        Me.pnlMisu.Controls.Add(Me.LabelX19)
        Me.pnlMisu.Controls.Add(Me.LabelX15)
        Me.pnlMisu.Controls.Add(Me.LabelX12)
        Me.pnlMisu.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlMisu.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMisu.Location = New System.Drawing.Point(0, 126)
        Me.pnlMisu.Name = "pnlMisu"
        Me.pnlMisu.Size = New System.Drawing.Size(1280, 61)
        Me.pnlMisu.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlMisu.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlMisu.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlMisu.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlMisu.Style.GradientAngle = 90
        Me.pnlMisu.TabIndex = 19
        Me.pnlMisu.Tag = "-a"
        '
        'lblMsCount
        '
        Me.lblMsCount.BackColor = System.Drawing.Color.White
        Me.lblMsCount.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblMsCount.BackgroundStyle.BorderBottomWidth = 1
        Me.lblMsCount.BackgroundStyle.BorderColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(132, Byte), Integer))
        Me.lblMsCount.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblMsCount.BackgroundStyle.BorderLeftWidth = 1
        Me.lblMsCount.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblMsCount.BackgroundStyle.BorderRightWidth = 1
        Me.lblMsCount.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblMsCount.BackgroundStyle.BorderTopWidth = 1
        Me.lblMsCount.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblMsCount.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblMsCount.Location = New System.Drawing.Point(881, 33)
        Me.lblMsCount.Name = "lblMsCount"
        Me.lblMsCount.Size = New System.Drawing.Size(135, 21)
        Me.lblMsCount.TabIndex = 68
        Me.lblMsCount.Tag = "-a"
        Me.lblMsCount.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'lblMsSunapCount
        '
        Me.lblMsSunapCount.BackColor = System.Drawing.Color.White
        Me.lblMsSunapCount.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblMsSunapCount.BackgroundStyle.BorderBottomWidth = 1
        Me.lblMsSunapCount.BackgroundStyle.BorderColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(132, Byte), Integer))
        Me.lblMsSunapCount.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblMsSunapCount.BackgroundStyle.BorderLeftWidth = 1
        Me.lblMsSunapCount.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblMsSunapCount.BackgroundStyle.BorderRightWidth = 1
        Me.lblMsSunapCount.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblMsSunapCount.BackgroundStyle.BorderTopWidth = 1
        Me.lblMsSunapCount.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblMsSunapCount.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblMsSunapCount.Location = New System.Drawing.Point(881, 9)
        Me.lblMsSunapCount.Name = "lblMsSunapCount"
        Me.lblMsSunapCount.Size = New System.Drawing.Size(135, 21)
        Me.lblMsSunapCount.TabIndex = 67
        Me.lblMsSunapCount.Tag = "-a"
        Me.lblMsSunapCount.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'lblMsTong
        '
        Me.lblMsTong.BackColor = System.Drawing.Color.White
        Me.lblMsTong.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblMsTong.BackgroundStyle.BorderBottomWidth = 1
        Me.lblMsTong.BackgroundStyle.BorderColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(132, Byte), Integer))
        Me.lblMsTong.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblMsTong.BackgroundStyle.BorderLeftWidth = 1
        Me.lblMsTong.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblMsTong.BackgroundStyle.BorderRightWidth = 1
        Me.lblMsTong.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblMsTong.BackgroundStyle.BorderTopWidth = 1
        Me.lblMsTong.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblMsTong.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblMsTong.Location = New System.Drawing.Point(621, 33)
        Me.lblMsTong.Name = "lblMsTong"
        Me.lblMsTong.Size = New System.Drawing.Size(135, 21)
        Me.lblMsTong.TabIndex = 66
        Me.lblMsTong.Tag = "-a"
        Me.lblMsTong.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'lblMsCashyong
        '
        Me.lblMsCashyong.BackColor = System.Drawing.Color.White
        Me.lblMsCashyong.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblMsCashyong.BackgroundStyle.BorderBottomWidth = 1
        Me.lblMsCashyong.BackgroundStyle.BorderColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(132, Byte), Integer))
        Me.lblMsCashyong.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblMsCashyong.BackgroundStyle.BorderLeftWidth = 1
        Me.lblMsCashyong.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblMsCashyong.BackgroundStyle.BorderRightWidth = 1
        Me.lblMsCashyong.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblMsCashyong.BackgroundStyle.BorderTopWidth = 1
        Me.lblMsCashyong.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblMsCashyong.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblMsCashyong.Location = New System.Drawing.Point(621, 9)
        Me.lblMsCashyong.Name = "lblMsCashyong"
        Me.lblMsCashyong.Size = New System.Drawing.Size(135, 21)
        Me.lblMsCashyong.TabIndex = 65
        Me.lblMsCashyong.Tag = "-a"
        Me.lblMsCashyong.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'lblMsCard
        '
        Me.lblMsCard.BackColor = System.Drawing.Color.White
        Me.lblMsCard.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblMsCard.BackgroundStyle.BorderBottomWidth = 1
        Me.lblMsCard.BackgroundStyle.BorderColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(132, Byte), Integer))
        Me.lblMsCard.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblMsCard.BackgroundStyle.BorderLeftWidth = 1
        Me.lblMsCard.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblMsCard.BackgroundStyle.BorderRightWidth = 1
        Me.lblMsCard.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblMsCard.BackgroundStyle.BorderTopWidth = 1
        Me.lblMsCard.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblMsCard.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblMsCard.Location = New System.Drawing.Point(373, 33)
        Me.lblMsCard.Name = "lblMsCard"
        Me.lblMsCard.Size = New System.Drawing.Size(135, 21)
        Me.lblMsCard.TabIndex = 64
        Me.lblMsCard.Tag = "-a"
        Me.lblMsCard.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'lblMsCash
        '
        Me.lblMsCash.BackColor = System.Drawing.Color.White
        Me.lblMsCash.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblMsCash.BackgroundStyle.BorderBottomWidth = 1
        Me.lblMsCash.BackgroundStyle.BorderColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(132, Byte), Integer))
        Me.lblMsCash.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblMsCash.BackgroundStyle.BorderLeftWidth = 1
        Me.lblMsCash.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblMsCash.BackgroundStyle.BorderRightWidth = 1
        Me.lblMsCash.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblMsCash.BackgroundStyle.BorderTopWidth = 1
        Me.lblMsCash.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblMsCash.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblMsCash.Location = New System.Drawing.Point(373, 9)
        Me.lblMsCash.Name = "lblMsCash"
        Me.lblMsCash.Size = New System.Drawing.Size(135, 21)
        Me.lblMsCash.TabIndex = 63
        Me.lblMsCash.Tag = "-a"
        Me.lblMsCash.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'lblMsSunap
        '
        Me.lblMsSunap.BackColor = System.Drawing.Color.White
        Me.lblMsSunap.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblMsSunap.BackgroundStyle.BorderBottomWidth = 1
        Me.lblMsSunap.BackgroundStyle.BorderColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(132, Byte), Integer))
        Me.lblMsSunap.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblMsSunap.BackgroundStyle.BorderLeftWidth = 1
        Me.lblMsSunap.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblMsSunap.BackgroundStyle.BorderRightWidth = 1
        Me.lblMsSunap.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblMsSunap.BackgroundStyle.BorderTopWidth = 1
        Me.lblMsSunap.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblMsSunap.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblMsSunap.Location = New System.Drawing.Point(125, 33)
        Me.lblMsSunap.Name = "lblMsSunap"
        Me.lblMsSunap.Size = New System.Drawing.Size(135, 21)
        Me.lblMsSunap.TabIndex = 62
        Me.lblMsSunap.Tag = "-a"
        Me.lblMsSunap.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'lblMisuBalKum
        '
        Me.lblMisuBalKum.BackColor = System.Drawing.Color.White
        Me.lblMisuBalKum.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblMisuBalKum.BackgroundStyle.BorderBottomWidth = 1
        Me.lblMisuBalKum.BackgroundStyle.BorderColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(132, Byte), Integer))
        Me.lblMisuBalKum.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblMisuBalKum.BackgroundStyle.BorderLeftWidth = 1
        Me.lblMisuBalKum.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblMisuBalKum.BackgroundStyle.BorderRightWidth = 1
        Me.lblMisuBalKum.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblMisuBalKum.BackgroundStyle.BorderTopWidth = 1
        Me.lblMisuBalKum.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    End Sub


End Class
