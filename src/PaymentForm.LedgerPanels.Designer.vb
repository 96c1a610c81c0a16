Imports DevComponents.DotNetBar

Partial Class PaymentForm
    Inherits OfficeForm

    '참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용하십시오.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart6()
        '
        'lblMisuBalKum
        '
        Me.lblMisuBalKum.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblMisuBalKum.Location = New System.Drawing.Point(125, 9)
        Me.lblMisuBalKum.Name = "lblMisuBalKum"
        Me.lblMisuBalKum.Size = New System.Drawing.Size(135, 21)
        Me.lblMisuBalKum.TabIndex = 61
        Me.lblMisuBalKum.Tag = "-a"
        Me.lblMisuBalKum.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX23
        '
        Me.LabelX23.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX23.Font = New System.Drawing.Font("돋움", 10.0!, System.Drawing.FontStyle.Bold)
        Me.LabelX23.ForeColor = System.Drawing.Color.Navy
        Me.LabelX23.Location = New System.Drawing.Point(762, 33)
        Me.LabelX23.Name = "LabelX23"
        Me.LabelX23.Size = New System.Drawing.Size(116, 21)
        Me.LabelX23.TabIndex = 44
        Me.LabelX23.Tag = "-a"
        Me.LabelX23.Text = "☞ 미수수납건수 :"
        Me.LabelX23.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'LabelX24
        '
        Me.LabelX24.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX24.Font = New System.Drawing.Font("돋움", 10.0!, System.Drawing.FontStyle.Bold)
        Me.LabelX24.ForeColor = System.Drawing.Color.Navy
        Me.LabelX24.Location = New System.Drawing.Point(762, 9)
        Me.LabelX24.Name = "LabelX24"
        Me.LabelX24.Size = New System.Drawing.Size(116, 21)
        Me.LabelX24.TabIndex = 43
        Me.LabelX24.Tag = "-a"
        Me.LabelX24.Text = "☞ 미수발생건수 :"
        Me.LabelX24.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'LabelX20
        '
        Me.LabelX20.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX20.Font = New System.Drawing.Font("돋움", 10.0!, System.Drawing.FontStyle.Bold)
        Me.LabelX20.ForeColor = System.Drawing.Color.Navy
        Me.LabelX20.Location = New System.Drawing.Point(514, 33)
        Me.LabelX20.Name = "LabelX20"
        Me.LabelX20.Size = New System.Drawing.Size(106, 21)
        Me.LabelX20.TabIndex = 40
        Me.LabelX20.Tag = "-a"
        Me.LabelX20.Text = "☞ 통장수납금 :"
        Me.LabelX20.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'LabelX22
        '
        Me.LabelX22.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX22.Font = New System.Drawing.Font("돋움", 10.0!, System.Drawing.FontStyle.Bold)
        Me.LabelX22.ForeColor = System.Drawing.Color.Navy
        Me.LabelX22.Location = New System.Drawing.Point(514, 9)
        Me.LabelX22.Name = "LabelX22"
        Me.LabelX22.Size = New System.Drawing.Size(106, 21)
        Me.LabelX22.TabIndex = 39
        Me.LabelX22.Tag = "-a"
        Me.LabelX22.Text = "☞ 현금영수증 :"
        Me.LabelX22.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'LabelX16
        '
        Me.LabelX16.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX16.Font = New System.Drawing.Font("돋움", 10.0!, System.Drawing.FontStyle.Bold)
        Me.LabelX16.ForeColor = System.Drawing.Color.Navy
        Me.LabelX16.Location = New System.Drawing.Point(266, 33)
        Me.LabelX16.Name = "LabelX16"
        Me.LabelX16.Size = New System.Drawing.Size(106, 21)
        Me.LabelX16.TabIndex = 36
        Me.LabelX16.Tag = "-a"
        Me.LabelX16.Text = "☞ 카드수납금 :"
        Me.LabelX16.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'LabelX19
        '
        Me.LabelX19.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX19.Font = New System.Drawing.Font("돋움", 10.0!, System.Drawing.FontStyle.Bold)
        Me.LabelX19.ForeColor = System.Drawing.Color.Navy
        Me.LabelX19.Location = New System.Drawing.Point(266, 9)
        Me.LabelX19.Name = "LabelX19"
        Me.LabelX19.Size = New System.Drawing.Size(106, 21)
        Me.LabelX19.TabIndex = 35
        Me.LabelX19.Tag = "-a"
        Me.LabelX19.Text = "☞ 현금수납금 :"
        Me.LabelX19.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'LabelX15
        '
        Me.LabelX15.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX15.Font = New System.Drawing.Font("돋움", 10.0!, System.Drawing.FontStyle.Bold)
        Me.LabelX15.ForeColor = System.Drawing.Color.Navy
        Me.LabelX15.Location = New System.Drawing.Point(18, 33)
        Me.LabelX15.Name = "LabelX15"
        Me.LabelX15.Size = New System.Drawing.Size(106, 21)
        Me.LabelX15.TabIndex = 32
        Me.LabelX15.Tag = "-a"
        Me.LabelX15.Text = "☞ 미수수납금 :"
        Me.LabelX15.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'LabelX12
        '
        Me.LabelX12.BackgroundStyle.BorderBottomWidth = 1
        Me.LabelX12.BackgroundStyle.BorderColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(132, Byte), Integer))
        Me.LabelX12.BackgroundStyle.BorderLeftWidth = 1
        Me.LabelX12.BackgroundStyle.BorderRightWidth = 1
        Me.LabelX12.BackgroundStyle.BorderTopWidth = 1
        Me.LabelX12.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX12.Font = New System.Drawing.Font("돋움", 10.0!, System.Drawing.FontStyle.Bold)
        Me.LabelX12.ForeColor = System.Drawing.Color.Navy
        Me.LabelX12.Location = New System.Drawing.Point(18, 9)
        Me.LabelX12.Name = "LabelX12"
        Me.LabelX12.Size = New System.Drawing.Size(106, 21)
        Me.LabelX12.TabIndex = 31
        Me.LabelX12.Tag = "-a"
        Me.LabelX12.Text = "☞ 미수발생금 :"
        Me.LabelX12.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'pnlYuhyung
        '
        Me.pnlYuhyung.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlYuhyung.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlYuhyung.Controls.Add(Me.lnkChk2)
        Me.pnlYuhyung.Controls.Add(Me.chkPrint2n6)
        Me.pnlYuhyung.Controls.Add(Me.chkPrint2n10)
        Me.pnlYuhyung.Controls.Add(Me.chkPrint2n9)
        Me.pnlYuhyung.Controls.Add(Me.chkPrint2n8)
        Me.pnlYuhyung.Controls.Add(Me.chkPrint2n7)
        Me.pnlYuhyung.Controls.Add(Me.chkPrint2n5)
        Me.pnlYuhyung.Controls.Add(Me.chkPrint2n4)
        Me.pnlYuhyung.Controls.Add(Me.chkPrint2n3)
        Me.pnlYuhyung.Controls.Add(Me.chkPrint2n2)
        Me.pnlYuhyung.Controls.Add(Me.chkPrint2n1)
        Me.pnlYuhyung.Controls.Add(Me.chkPrint2n0)
        Me.pnlYuhyung.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlYuhyung.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlYuhyung.Location = New System.Drawing.Point(0, 78)
        Me.pnlYuhyung.Name = "pnlYuhyung"
        Me.pnlYuhyung.Size = New System.Drawing.Size(1280, 48)
        Me.pnlYuhyung.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlYuhyung.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.pnlYuhyung.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.pnlYuhyung.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlYuhyung.Style.GradientAngle = 90
        Me.pnlYuhyung.TabIndex = 15
        Me.pnlYuhyung.Tag = "-a"
        '
        'lnkChk2
        '
        Me.lnkChk2.AutoSize = True
        Me.lnkChk2.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lnkChk2.Location = New System.Drawing.Point(15, 6)
        Me.lnkChk2.Name = "lnkChk2"
        Me.lnkChk2.Size = New System.Drawing.Size(63, 13)
        Me.lnkChk2.TabIndex = 62
        Me.lnkChk2.TabStop = True
        Me.lnkChk2.Text = "출력구분"
        '
        'chkPrint2n6
        '
        Me.chkPrint2n6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkPrint2n6.Checked = True
        Me.chkPrint2n6.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPrint2n6.CheckValue = "Y"
        Me.chkPrint2n6.Font = New System.Drawing.Font("굴림", 9.0!)
        Me.chkPrint2n6.Location = New System.Drawing.Point(471, 26)
        Me.chkPrint2n6.Name = "chkPrint2n6"
        Me.chkPrint2n6.Size = New System.Drawing.Size(187, 14)
        Me.chkPrint2n6.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkPrint2n6.TabIndex = 57
        Me.chkPrint2n6.Tag = "-a"
        Me.chkPrint2n6.Text = "장애인기금/생활유지비청구액"
        '
        'chkPrint2n10
        '
        Me.chkPrint2n10.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkPrint2n10.Checked = True
        Me.chkPrint2n10.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPrint2n10.CheckValue = "Y"
        Me.chkPrint2n10.Font = New System.Drawing.Font("굴림", 9.0!)
        Me.chkPrint2n10.Location = New System.Drawing.Point(382, 26)
        Me.chkPrint2n10.Name = "chkPrint2n10"
        Me.chkPrint2n10.Size = New System.Drawing.Size(83, 14)
        Me.chkPrint2n10.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkPrint2n10.TabIndex = 56
        Me.chkPrint2n10.Tag = "-a"
        Me.chkPrint2n10.Text = "상한초과금"
        '
        'chkPrint2n9
        '
        Me.chkPrint2n9.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkPrint2n9.Checked = True
        Me.chkPrint2n9.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPrint2n9.CheckValue = "Y"
        Me.chkPrint2n9.Font = New System.Drawing.Font("굴림", 9.0!)
        Me.chkPrint2n9.Location = New System.Drawing.Point(280, 26)
        Me.chkPrint2n9.Name = "chkPrint2n9"
        Me.chkPrint2n9.Size = New System.Drawing.Size(83, 14)
        Me.chkPrint2n9.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkPrint2n9.TabIndex = 55
        Me.chkPrint2n9.Tag = "-a"
        Me.chkPrint2n9.Text = "보훈청구액"
        '
        'chkPrint2n8
        '
        Me.chkPrint2n8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkPrint2n8.Checked = True
        Me.chkPrint2n8.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPrint2n8.CheckValue = "Y"
        Me.chkPrint2n8.Font = New System.Drawing.Font("굴림", 9.0!)
        Me.chkPrint2n8.Location = New System.Drawing.Point(191, 26)
        Me.chkPrint2n8.Name = "chkPrint2n8"
        Me.chkPrint2n8.Size = New System.Drawing.Size(83, 14)
        Me.chkPrint2n8.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkPrint2n8.TabIndex = 54
        Me.chkPrint2n8.Tag = "-a"
        Me.chkPrint2n8.Text = "산전지원금"
        '
        'chkPrint2n7
        '
        Me.chkPrint2n7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkPrint2n7.Checked = True
        Me.chkPrint2n7.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPrint2n7.CheckValue = "Y"
        Me.chkPrint2n7.Font = New System.Drawing.Font("굴림", 9.0!)
        Me.chkPrint2n7.Location = New System.Drawing.Point(89, 26)
        Me.chkPrint2n7.Name = "chkPrint2n7"
        Me.chkPrint2n7.Size = New System.Drawing.Size(59, 14)
        Me.chkPrint2n7.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkPrint2n7.TabIndex = 53
        Me.chkPrint2n7.Tag = "-a"
        Me.chkPrint2n7.Text = "지원금"
        '
        'chkPrint2n5
        '
        Me.chkPrint2n5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkPrint2n5.Checked = True
        Me.chkPrint2n5.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPrint2n5.CheckValue = "Y"
        Me.chkPrint2n5.Font = New System.Drawing.Font("굴림", 9.0!)
        Me.chkPrint2n5.Location = New System.Drawing.Point(566, 6)
        Me.chkPrint2n5.Name = "chkPrint2n5"
        Me.chkPrint2n5.Size = New System.Drawing.Size(59, 14)
        Me.chkPrint2n5.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkPrint2n5.TabIndex = 52
        Me.chkPrint2n5.Tag = "-a"
        Me.chkPrint2n5.Text = "비급여"
        '
        'chkPrint2n4
        '
        Me.chkPrint2n4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkPrint2n4.Checked = True
        Me.chkPrint2n4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPrint2n4.CheckValue = "Y"
        Me.chkPrint2n4.Font = New System.Drawing.Font("굴림", 9.0!)
        Me.chkPrint2n4.Location = New System.Drawing.Point(471, 6)
        Me.chkPrint2n4.Name = "chkPrint2n4"
        Me.chkPrint2n4.Size = New System.Drawing.Size(83, 14)
        Me.chkPrint2n4.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkPrint2n4.TabIndex = 51
        Me.chkPrint2n4.Tag = "-a"
        Me.chkPrint2n4.Text = "본인부담금"
        '
        'chkPrint2n3
        '
        Me.chkPrint2n3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkPrint2n3.Checked = True
        Me.chkPrint2n3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPrint2n3.CheckValue = "Y"
        Me.chkPrint2n3.Font = New System.Drawing.Font("굴림", 9.0!)
        Me.chkPrint2n3.Location = New System.Drawing.Point(382, 6)
        Me.chkPrint2n3.Name = "chkPrint2n3"
        Me.chkPrint2n3.Size = New System.Drawing.Size(59, 14)
        Me.chkPrint2n3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkPrint2n3.TabIndex = 50
        Me.chkPrint2n3.Tag = "-a"
        Me.chkPrint2n3.Text = "청구액"
        '
        'chkPrint2n2
        '
        Me.chkPrint2n2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkPrint2n2.Checked = True
        Me.chkPrint2n2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPrint2n2.CheckValue = "Y"
        Me.chkPrint2n2.Font = New System.Drawing.Font("굴림", 9.0!)
        Me.chkPrint2n2.Location = New System.Drawing.Point(280, 6)
        Me.chkPrint2n2.Name = "chkPrint2n2"
        Me.chkPrint2n2.Size = New System.Drawing.Size(96, 14)
        Me.chkPrint2n2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkPrint2n2.TabIndex = 49
        Me.chkPrint2n2.Tag = "-a"
        Me.chkPrint2n2.Text = "요양비용총액"
        '
        'chkPrint2n1
        '
        Me.chkPrint2n1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkPrint2n1.Checked = True
        Me.chkPrint2n1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPrint2n1.CheckValue = "Y"
        Me.chkPrint2n1.Font = New System.Drawing.Font("굴림", 9.0!)
        Me.chkPrint2n1.Location = New System.Drawing.Point(191, 6)
        Me.chkPrint2n1.Name = "chkPrint2n1"
        Me.chkPrint2n1.Size = New System.Drawing.Size(83, 14)
        Me.chkPrint2n1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkPrint2n1.TabIndex = 48
        Me.chkPrint2n1.Tag = "-a"
        Me.chkPrint2n1.Text = "수진자총액"
        '
        'chkPrint2n0
        '
        Me.chkPrint2n0.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkPrint2n0.Checked = True
        Me.chkPrint2n0.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPrint2n0.CheckValue = "Y"
        Me.chkPrint2n0.Font = New System.Drawing.Font("굴림", 9.0!)
        Me.chkPrint2n0.Location = New System.Drawing.Point(89, 6)
        Me.chkPrint2n0.Name = "chkPrint2n0"
        Me.chkPrint2n0.Size = New System.Drawing.Size(96, 14)
        Me.chkPrint2n0.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkPrint2n0.TabIndex = 47
        Me.chkPrint2n0.Tag = "-a"
        Me.chkPrint2n0.Text = "약제상한차액"
        '
        'pnlSunap
        '
        Me.pnlSunap.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlSunap.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlSunap.Controls.Add(Me.chkExTotal)
        Me.pnlSunap.Controls.Add(Me.chkPrint1n14)
        Me.pnlSunap.Controls.Add(Me.chkPrint1nTongjang)
        Me.pnlSunap.Controls.Add(Me.chkDuplicate)
        Me.pnlSunap.Controls.Add(Me.lnkChk1)
        Me.pnlSunap.Controls.Add(Me.lblChongCash)
        Me.pnlSunap.Controls.Add(Me.chkAllList)
        Me.pnlSunap.Controls.Add(Me.chkJunggan)
        Me.pnlSunap.Controls.Add(Me.chkPrint1n13)
        Me.pnlSunap.Controls.Add(Me.chkPrint1n12)
        Me.pnlSunap.Controls.Add(Me.chkPrint1n11)
        Me.pnlSunap.Controls.Add(Me.chkPrint1n6)
        Me.pnlSunap.Controls.Add(Me.chkPrint1n10)
        Me.pnlSunap.Controls.Add(Me.chkPrint1n9)
        Me.pnlSunap.Controls.Add(Me.chkPrint1n8)
        Me.pnlSunap.Controls.Add(Me.chkPrint1n7)
        Me.pnlSunap.Controls.Add(Me.chkPrint1n5)
        Me.pnlSunap.Controls.Add(Me.chkPrint1n4)
        Me.pnlSunap.Controls.Add(Me.chkPrint1n3)
        Me.pnlSunap.Controls.Add(Me.chkPrint1n2)
        Me.pnlSunap.Controls.Add(Me.chkPrint1n1)
        Me.pnlSunap.Controls.Add(Me.chkPrint1n0)
        Me.pnlSunap.Controls.Add(Me.lblCount1)
        Me.pnlSunap.Controls.Add(Me.lblChongSunapKumak)
        Me.pnlSunap.Controls.Add(Me.LabelX17)
        Me.pnlSunap.Controls.Add(Me.LabelX18)
        Me.pnlSunap.Controls.Add(Me.lblChongTong)
        Me.pnlSunap.Controls.Add(Me.lblChongCard)
        Me.pnlSunap.Controls.Add(Me.LabelX14)
        Me.pnlSunap.Controls.Add(Me.LabelX13)
        Me.pnlSunap.Controls.Add(Me.lblChongCashYong)
        Me.pnlSunap.Controls.Add(Me.LabelX10)
        Me.pnlSunap.Controls.Add(Me.LabelX9)
        Me.pnlSunap.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlSunap.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlSunap.Location = New System.Drawing.Point(0, 0)
        Me.pnlSunap.Name = "pnlSunap"
        Me.pnlSunap.Size = New System.Drawing.Size(1280, 78)
        Me.pnlSunap.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlSunap.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.pnlSunap.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.pnlSunap.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlSunap.Style.GradientAngle = 90
        Me.pnlSunap.TabIndex = 11
        Me.pnlSunap.Tag = "-a"
        '
        'chkExTotal
        '
        Me.chkExTotal.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkExTotal.Font = New System.Drawing.Font("굴림", 9.0!)
        Me.chkExTotal.Location = New System.Drawing.Point(207, 60)
        Me.chkExTotal.Name = "chkExTotal"
        Me.chkExTotal.Size = New System.Drawing.Size(135, 14)
        Me.chkExTotal.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkExTotal.TabIndex = 65
        Me.chkExTotal.Tag = "-a"
        Me.chkExTotal.Text = "일계,월계,년계 제외"
        '
        'chkPrint1n14
        '
        Me.chkPrint1n14.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkPrint1n14.Checked = True
        Me.chkPrint1n14.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPrint1n14.CheckValue = "Y"
        Me.chkPrint1n14.Font = New System.Drawing.Font("굴림", 9.0!)
        Me.chkPrint1n14.Location = New System.Drawing.Point(840, 26)
        Me.chkPrint1n14.Name = "chkPrint1n14"
        Me.chkPrint1n14.Size = New System.Drawing.Size(95, 14)
        Me.chkPrint1n14.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkPrint1n14.TabIndex = 64
        Me.chkPrint1n14.Tag = "-a"
        Me.chkPrint1n14.Text = "보험본인부담"
        '
        'chkPrint1nTongjang
        '
        Me.chkPrint1nTongjang.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkPrint1nTongjang.Font = New System.Drawing.Font("굴림", 9.0!)
        Me.chkPrint1nTongjang.Location = New System.Drawing.Point(1186, 9)
        Me.chkPrint1nTongjang.Name = "chkPrint1nTongjang"
        Me.chkPrint1nTongjang.Size = New System.Drawing.Size(56, 14)
        Me.chkPrint1nTongjang.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkPrint1nTongjang.TabIndex = 63
        Me.chkPrint1nTongjang.Tag = "-a"
        Me.chkPrint1nTongjang.Text = "통장"
        '
        'chkDuplicate
        '
        Me.chkDuplicate.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkDuplicate.Font = New System.Drawing.Font("굴림", 9.0!)
        Me.chkDuplicate.Location = New System.Drawing.Point(135, 60)
        Me.chkDuplicate.Name = "chkDuplicate"
        Me.chkDuplicate.Size = New System.Drawing.Size(96, 14)
        Me.chkDuplicate.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkDuplicate.TabIndex = 62
        Me.chkDuplicate.Tag = "-a"
        Me.chkDuplicate.Text = "중복표시"
        '
        'lnkChk1
        '
        Me.lnkChk1.AutoSize = True
        Me.lnkChk1.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lnkChk1.Location = New System.Drawing.Point(771, 10)
        Me.lnkChk1.Name = "lnkChk1"
        Me.lnkChk1.Size = New System.Drawing.Size(63, 13)
        Me.lnkChk1.TabIndex = 61
        Me.lnkChk1.TabStop = True
        Me.lnkChk1.Text = "출력구분"
        '
        'lblChongCash
        '
        Me.lblChongCash.BackColor = System.Drawing.Color.White
        Me.lblChongCash.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblChongCash.BackgroundStyle.BorderBottomWidth = 1
        Me.lblChongCash.BackgroundStyle.BorderColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(132, Byte), Integer))
        Me.lblChongCash.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblChongCash.BackgroundStyle.BorderLeftWidth = 1
        Me.lblChongCash.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblChongCash.BackgroundStyle.BorderRightWidth = 1
        Me.lblChongCash.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblChongCash.BackgroundStyle.BorderTopWidth = 1
        Me.lblChongCash.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblChongCash.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblChongCash.Location = New System.Drawing.Point(110, 10)
        Me.lblChongCash.Name = "lblChongCash"
        Me.lblChongCash.Size = New System.Drawing.Size(150, 21)
        Me.lblChongCash.TabIndex = 60
        Me.lblChongCash.Tag = "-a"
        Me.lblChongCash.TextAlignment = System.Drawing.StringAlignment.Far
        Me.lblChongCash.WordWrap = True
        '
        'chkAllList
        '
        Me.chkAllList.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkAllList.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkAllList.Location = New System.Drawing.Point(7, 60)
        Me.chkAllList.Name = "chkAllList"
        Me.chkAllList.Size = New System.Drawing.Size(117, 14)
        Me.chkAllList.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkAllList.TabIndex = 59
        Me.chkAllList.Tag = "-a"
        Me.chkAllList.Text = "리스트 펼쳐보기"
        Me.chkAllList.TextColor = System.Drawing.Color.Green
        '
        'chkJunggan
        '
        Me.chkJunggan.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkJunggan.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkJunggan.Location = New System.Drawing.Point(1112, 58)
        Me.chkJunggan.Name = "chkJunggan"
        Me.chkJunggan.Size = New System.Drawing.Size(133, 14)
        Me.chkJunggan.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkJunggan.TabIndex = 58
        Me.chkJunggan.Tag = "-a"
        Me.chkJunggan.Text = "중간수납총금액표기"
        Me.chkJunggan.TextColor = System.Drawing.Color.Maroon
        '
        'chkPrint1n13
        '
        Me.chkPrint1n13.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkPrint1n13.Font = New System.Drawing.Font("굴림", 9.0!)
        Me.chkPrint1n13.Location = New System.Drawing.Point(1017, 58)
        Me.chkPrint1n13.Name = "chkPrint1n13"
        Me.chkPrint1n13.Size = New System.Drawing.Size(71, 14)
        Me.chkPrint1n13.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkPrint1n13.TabIndex = 57
        Me.chkPrint1n13.Tag = "-a"
        Me.chkPrint1n13.Text = "진료기간"
        '
        'chkPrint1n12
        '
        Me.chkPrint1n12.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkPrint1n12.Font = New System.Drawing.Font("굴림", 9.0!)
        Me.chkPrint1n12.Location = New System.Drawing.Point(935, 58)
        Me.chkPrint1n12.Name = "chkPrint1n12"
        Me.chkPrint1n12.Size = New System.Drawing.Size(59, 14)
        Me.chkPrint1n12.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkPrint1n12.TabIndex = 56
        Me.chkPrint1n12.Tag = "-a"
        Me.chkPrint1n12.Text = "부가세"
        '
        'chkPrint1n11
        '
        Me.chkPrint1n11.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkPrint1n11.Font = New System.Drawing.Font("굴림", 9.0!)
        Me.chkPrint1n11.Location = New System.Drawing.Point(840, 58)
        Me.chkPrint1n11.Name = "chkPrint1n11"
        Me.chkPrint1n11.Size = New System.Drawing.Size(71, 14)
        Me.chkPrint1n11.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkPrint1n11.TabIndex = 55
        Me.chkPrint1n11.Tag = "-a"
        Me.chkPrint1n11.Text = "공급가액"
        '
        'chkPrint1n6
        '
        Me.chkPrint1n6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkPrint1n6.Checked = True
        Me.chkPrint1n6.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPrint1n6.CheckValue = "Y"
        Me.chkPrint1n6.Font = New System.Drawing.Font("굴림", 9.0!)
        Me.chkPrint1n6.Location = New System.Drawing.Point(1017, 42)
        Me.chkPrint1n6.Name = "chkPrint1n6"
        Me.chkPrint1n6.Size = New System.Drawing.Size(187, 14)
        Me.chkPrint1n6.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkPrint1n6.TabIndex = 53
        Me.chkPrint1n6.Tag = "-a"
        Me.chkPrint1n6.Text = "장애인기금/생활유지비청구액"
        '
        'chkPrint1n10
        '
        Me.chkPrint1n10.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkPrint1n10.Checked = True
        Me.chkPrint1n10.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPrint1n10.CheckValue = "Y"
        Me.chkPrint1n10.Font = New System.Drawing.Font("굴림", 9.0!)
        Me.chkPrint1n10.Location = New System.Drawing.Point(935, 42)
        Me.chkPrint1n10.Name = "chkPrint1n10"
        Me.chkPrint1n10.Size = New System.Drawing.Size(83, 14)
        Me.chkPrint1n10.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkPrint1n10.TabIndex = 52
        Me.chkPrint1n10.Tag = "-a"
        Me.chkPrint1n10.Text = "상한초과액"
        '
        'chkPrint1n9
        '
        Me.chkPrint1n9.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkPrint1n9.Checked = True
        Me.chkPrint1n9.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPrint1n9.CheckValue = "Y"
        Me.chkPrint1n9.Font = New System.Drawing.Font("굴림", 9.0!)
        Me.chkPrint1n9.Location = New System.Drawing.Point(840, 42)
        Me.chkPrint1n9.Name = "chkPrint1n9"
        Me.chkPrint1n9.Size = New System.Drawing.Size(83, 14)
        Me.chkPrint1n9.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkPrint1n9.TabIndex = 51
        Me.chkPrint1n9.Tag = "-a"
        Me.chkPrint1n9.Text = "보훈청구액"
        '
        'chkPrint1n8
        '
        Me.chkPrint1n8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkPrint1n8.Checked = True
        Me.chkPrint1n8.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPrint1n8.CheckValue = "Y"
        Me.chkPrint1n8.Font = New System.Drawing.Font("굴림", 9.0!)
        Me.chkPrint1n8.Location = New System.Drawing.Point(1186, 26)
        Me.chkPrint1n8.Name = "chkPrint1n8"
        Me.chkPrint1n8.Size = New System.Drawing.Size(83, 14)
        Me.chkPrint1n8.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkPrint1n8.TabIndex = 50
        Me.chkPrint1n8.Tag = "-a"
        Me.chkPrint1n8.Text = "산전지원금"
        '
        'chkPrint1n7
        '
        Me.chkPrint1n7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkPrint1n7.Checked = True
        Me.chkPrint1n7.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPrint1n7.CheckValue = "Y"
        Me.chkPrint1n7.Font = New System.Drawing.Font("굴림", 9.0!)
        Me.chkPrint1n7.Location = New System.Drawing.Point(1112, 26)
        Me.chkPrint1n7.Name = "chkPrint1n7"
        Me.chkPrint1n7.Size = New System.Drawing.Size(59, 14)
        Me.chkPrint1n7.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkPrint1n7.TabIndex = 49
        Me.chkPrint1n7.Tag = "-a"
        Me.chkPrint1n7.Text = "지원금"
        '
        'chkPrint1n5
        '
        Me.chkPrint1n5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkPrint1n5.Checked = True
        Me.chkPrint1n5.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPrint1n5.CheckValue = "Y"
        Me.chkPrint1n5.Font = New System.Drawing.Font("굴림", 9.0!)
        Me.chkPrint1n5.Location = New System.Drawing.Point(1017, 26)
        Me.chkPrint1n5.Name = "chkPrint1n5"
        Me.chkPrint1n5.Size = New System.Drawing.Size(59, 14)
        Me.chkPrint1n5.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkPrint1n5.TabIndex = 48
        Me.chkPrint1n5.Tag = "-a"
        Me.chkPrint1n5.Text = "비급여"
        '
        'chkPrint1n4
        '
        Me.chkPrint1n4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkPrint1n4.Checked = True
        Me.chkPrint1n4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPrint1n4.CheckValue = "Y"
        Me.chkPrint1n4.Font = New System.Drawing.Font("굴림", 9.0!)
        Me.chkPrint1n4.Location = New System.Drawing.Point(935, 26)
        Me.chkPrint1n4.Name = "chkPrint1n4"
        Me.chkPrint1n4.Size = New System.Drawing.Size(83, 14)
        Me.chkPrint1n4.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkPrint1n4.TabIndex = 47
        Me.chkPrint1n4.Tag = "-a"
        Me.chkPrint1n4.Text = "본인부담"
        '
        'chkPrint1n3
        '
        Me.chkPrint1n3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkPrint1n3.Checked = True
        Me.chkPrint1n3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPrint1n3.CheckValue = "Y"
        Me.chkPrint1n3.Font = New System.Drawing.Font("굴림", 9.0!)
        Me.chkPrint1n3.Location = New System.Drawing.Point(1112, 10)
        Me.chkPrint1n3.Name = "chkPrint1n3"
        Me.chkPrint1n3.Size = New System.Drawing.Size(59, 14)
        Me.chkPrint1n3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkPrint1n3.TabIndex = 46
        Me.chkPrint1n3.Tag = "-a"
        Me.chkPrint1n3.Text = "청구액"
        '
        'chkPrint1n2
        '
        Me.chkPrint1n2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkPrint1n2.Checked = True
        Me.chkPrint1n2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPrint1n2.CheckValue = "Y"
        Me.chkPrint1n2.Font = New System.Drawing.Font("굴림", 9.0!)
        Me.chkPrint1n2.Location = New System.Drawing.Point(1017, 10)
        Me.chkPrint1n2.Name = "chkPrint1n2"
        Me.chkPrint1n2.Size = New System.Drawing.Size(96, 14)
        Me.chkPrint1n2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkPrint1n2.TabIndex = 45
        Me.chkPrint1n2.Tag = "-a"
        Me.chkPrint1n2.Text = "요양비용총액"
        '
        'chkPrint1n1
        '
        Me.chkPrint1n1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkPrint1n1.Checked = True
        Me.chkPrint1n1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPrint1n1.CheckValue = "Y"
        Me.chkPrint1n1.Font = New System.Drawing.Font("굴림", 9.0!)
        Me.chkPrint1n1.Location = New System.Drawing.Point(935, 10)
        Me.chkPrint1n1.Name = "chkPrint1n1"
        Me.chkPrint1n1.Size = New System.Drawing.Size(83, 14)
        Me.chkPrint1n1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkPrint1n1.TabIndex = 44
        Me.chkPrint1n1.Tag = "-a"
        Me.chkPrint1n1.Text = "수진자총액"
        '
        'chkPrint1n0
        '
        Me.chkPrint1n0.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkPrint1n0.Font = New System.Drawing.Font("굴림", 9.0!)
        Me.chkPrint1n0.Location = New System.Drawing.Point(840, 10)
        Me.chkPrint1n0.Name = "chkPrint1n0"
        Me.chkPrint1n0.Size = New System.Drawing.Size(96, 14)
        Me.chkPrint1n0.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkPrint1n0.TabIndex = 43
        Me.chkPrint1n0.Tag = "-a"
        Me.chkPrint1n0.Text = "약제상한차액"
        '
        'lblCount1
        '
        Me.lblCount1.BackColor = System.Drawing.Color.White
        Me.lblCount1.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblCount1.BackgroundStyle.BorderBottomWidth = 1
        Me.lblCount1.BackgroundStyle.BorderColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(132, Byte), Integer))
        Me.lblCount1.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblCount1.BackgroundStyle.BorderLeftWidth = 1
        Me.lblCount1.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblCount1.BackgroundStyle.BorderRightWidth = 1
        Me.lblCount1.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblCount1.BackgroundStyle.BorderTopWidth = 1
        Me.lblCount1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblCount1.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblCount1.Location = New System.Drawing.Point(613, 37)
        Me.lblCount1.Name = "lblCount1"
        Me.lblCount1.Size = New System.Drawing.Size(135, 21)
        Me.lblCount1.TabIndex = 41
        Me.lblCount1.Tag = "-a"
        Me.lblCount1.TextAlignment = System.Drawing.StringAlignment.Far
        Me.lblCount1.WordWrap = True
        '
        'lblChongSunapKumak
        '
        Me.lblChongSunapKumak.BackColor = System.Drawing.Color.White
        Me.lblChongSunapKumak.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblChongSunapKumak.BackgroundStyle.BorderBottomWidth = 1
        Me.lblChongSunapKumak.BackgroundStyle.BorderColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(132, Byte), Integer))
        Me.lblChongSunapKumak.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblChongSunapKumak.BackgroundStyle.BorderLeftWidth = 1
        Me.lblChongSunapKumak.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblChongSunapKumak.BackgroundStyle.BorderRightWidth = 1
        Me.lblChongSunapKumak.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblChongSunapKumak.BackgroundStyle.BorderTopWidth = 1
        Me.lblChongSunapKumak.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblChongSunapKumak.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblChongSunapKumak.Location = New System.Drawing.Point(613, 10)
        Me.lblChongSunapKumak.Name = "lblChongSunapKumak"
        Me.lblChongSunapKumak.Size = New System.Drawing.Size(135, 21)
        Me.lblChongSunapKumak.TabIndex = 40
        Me.lblChongSunapKumak.Tag = "-a"
        Me.lblChongSunapKumak.TextAlignment = System.Drawing.StringAlignment.Far
        Me.lblChongSunapKumak.WordWrap = True
        '
        'LabelX17
        '
        Me.LabelX17.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX17.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX17.ForeColor = System.Drawing.Color.Navy
        Me.LabelX17.Location = New System.Drawing.Point(529, 37)
        Me.LabelX17.Name = "LabelX17"
        Me.LabelX17.Size = New System.Drawing.Size(90, 21)
        Me.LabelX17.TabIndex = 39
        Me.LabelX17.Tag = "-a"
        Me.LabelX17.Text = "총      건  수:"
        Me.LabelX17.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'LabelX18
        '
        Me.LabelX18.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX18.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX18.ForeColor = System.Drawing.Color.Navy
        Me.LabelX18.Location = New System.Drawing.Point(529, 10)
        Me.LabelX18.Name = "LabelX18"
    End Sub

End Class
