Partial Class frmPaySubmit
    Inherits DevComponents.DotNetBar.OfficeForm

    '참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용하십시오.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPaySubmit))
        Me.LabelX1.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.LabelX1.BackgroundStyle.BorderTopWidth = 1
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX1.FontBold = True
        Me.LabelX1.Location = New System.Drawing.Point(9, 191)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(115, 23)
        Me.LabelX1.TabIndex = 112
        Me.LabelX1.Text = "필수항목 입력사항"
        '
        'txtChasuIlyun
        '
        Me.txtChasuIlyun.Border.Class = "TextBoxBorder"
        Me.txtChasuIlyun.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtChasuIlyun.Location = New System.Drawing.Point(103, 706)
        Me.txtChasuIlyun.Name = "txtChasuIlyun"
        Me.txtChasuIlyun.PreventEnterBeep = True
        Me.txtChasuIlyun.Size = New System.Drawing.Size(53, 21)
        Me.txtChasuIlyun.TabIndex = 169
        Me.txtChasuIlyun.Visible = False
        '
        'PanelEx11
        '
        Me.PanelEx11.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx11.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx11.Controls.Add(Me.lblDamdangTel)
        Me.PanelEx11.Controls.Add(Me.LabelX6)
        Me.PanelEx11.Controls.Add(Me.LabelX8)
        Me.PanelEx11.Controls.Add(Me.LabelX9)
        Me.PanelEx11.Controls.Add(Me.lblDamdang)
        Me.PanelEx11.Controls.Add(Me.lblBuseo)
        Me.PanelEx11.Controls.Add(Me.LabelX7)
        Me.PanelEx11.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx11.Location = New System.Drawing.Point(11, 206)
        Me.PanelEx11.Name = "PanelEx11"
        Me.PanelEx11.Size = New System.Drawing.Size(188, 175)
        Me.PanelEx11.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx11.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx11.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PanelEx11.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx11.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx11.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx11.Style.GradientAngle = 90
        Me.PanelEx11.TabIndex = 129
        '
        'lblDamdangTel
        '
        Me.lblDamdangTel.BackColor = System.Drawing.Color.White
        Me.lblDamdangTel.Border.Class = "TextBoxBorder"
        Me.lblDamdangTel.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblDamdangTel.DisabledBackColor = System.Drawing.Color.White
        Me.lblDamdangTel.ForeColor = System.Drawing.Color.Black
        Me.lblDamdangTel.Location = New System.Drawing.Point(75, 77)
        Me.lblDamdangTel.Name = "lblDamdangTel"
        Me.lblDamdangTel.PreventEnterBeep = True
        Me.lblDamdangTel.Size = New System.Drawing.Size(104, 21)
        Me.lblDamdangTel.TabIndex = 13
        '
        'LabelX6
        '
        Me.LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX6.FontBold = True
        Me.LabelX6.Location = New System.Drawing.Point(14, 19)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(55, 23)
        Me.LabelX6.TabIndex = 119
        Me.LabelX6.Text = "담당부서"
        '
        'LabelX8
        '
        Me.LabelX8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX8.FontBold = True
        Me.LabelX8.Location = New System.Drawing.Point(14, 77)
        Me.LabelX8.Name = "LabelX8"
        Me.LabelX8.Size = New System.Drawing.Size(55, 23)
        Me.LabelX8.TabIndex = 123
        Me.LabelX8.Text = "연락처"
        '
        'LabelX9
        '
        Me.LabelX9.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX9.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(34, Byte), Integer))
        Me.LabelX9.Location = New System.Drawing.Point(7, 102)
        Me.LabelX9.Name = "LabelX9"
        Me.LabelX9.Size = New System.Drawing.Size(180, 69)
        Me.LabelX9.TabIndex = 130
        Me.LabelX9.Text = "※ 담당자 관련 정보를 수정하고 저장, 집계+제출하면 환경설정도 바뀝니다."
        Me.LabelX9.WordWrap = True
        '
        'lblDamdang
        '
        Me.lblDamdang.BackColor = System.Drawing.Color.White
        Me.lblDamdang.Border.Class = "TextBoxBorder"
        Me.lblDamdang.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblDamdang.DisabledBackColor = System.Drawing.Color.White
        Me.lblDamdang.ForeColor = System.Drawing.Color.Black
        Me.lblDamdang.Location = New System.Drawing.Point(75, 48)
        Me.lblDamdang.Name = "lblDamdang"
        Me.lblDamdang.PreventEnterBeep = True
        Me.lblDamdang.Size = New System.Drawing.Size(104, 21)
        Me.lblDamdang.TabIndex = 12
        '
        'lblBuseo
        '
        Me.lblBuseo.BackColor = System.Drawing.Color.White
        Me.lblBuseo.Border.Class = "TextBoxBorder"
        Me.lblBuseo.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblBuseo.DisabledBackColor = System.Drawing.Color.White
        Me.lblBuseo.ForeColor = System.Drawing.Color.Black
        Me.lblBuseo.Location = New System.Drawing.Point(75, 19)
        Me.lblBuseo.Name = "lblBuseo"
        Me.lblBuseo.PreventEnterBeep = True
        Me.lblBuseo.Size = New System.Drawing.Size(104, 21)
        Me.lblBuseo.TabIndex = 11
        '
        'LabelX7
        '
        Me.LabelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX7.FontBold = True
        Me.LabelX7.Location = New System.Drawing.Point(14, 48)
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.Size = New System.Drawing.Size(55, 23)
        Me.LabelX7.TabIndex = 121
        Me.LabelX7.Text = "담당자"
        '
        'BtnGoHomeTex
        '
        Me.BtnGoHomeTex.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.BtnGoHomeTex.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.BtnGoHomeTex.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.BtnGoHomeTex.CustomColorName = "MyColors1"
        Me.BtnGoHomeTex.Location = New System.Drawing.Point(11, 613)
        Me.BtnGoHomeTex.Name = "BtnGoHomeTex"
        Me.BtnGoHomeTex.Size = New System.Drawing.Size(187, 50)
        Me.BtnGoHomeTex.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.BtnGoHomeTex.Symbol = ChrW(&HF041)
        Me.BtnGoHomeTex.TabIndex = 51
        Me.BtnGoHomeTex.Text = "국세청홈텍스"
        '
        'cmbAddChasu
        '
        Me.cmbAddChasu.DisplayMember = "Text"
        Me.cmbAddChasu.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbAddChasu.FormattingEnabled = True
        Me.cmbAddChasu.ItemHeight = 15
        Me.cmbAddChasu.Location = New System.Drawing.Point(103, 733)
        Me.cmbAddChasu.Name = "cmbAddChasu"
        Me.cmbAddChasu.Size = New System.Drawing.Size(53, 21)
        Me.cmbAddChasu.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmbAddChasu.TabIndex = 168
        Me.cmbAddChasu.Visible = False
        '
        'BtnHelpSend
        '
        Me.BtnHelpSend.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.BtnHelpSend.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.BtnHelpSend.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.BtnHelpSend.CustomColorName = "MyColors1"
        Me.BtnHelpSend.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.BtnHelpSend.Location = New System.Drawing.Point(105, 562)
        Me.BtnHelpSend.Name = "BtnHelpSend"
        Me.BtnHelpSend.Size = New System.Drawing.Size(93, 50)
        Me.BtnHelpSend.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.BtnHelpSend.Symbol = ChrW(&HF045)
        Me.BtnHelpSend.TabIndex = 50
        Me.BtnHelpSend.Text = "제출방법"
        '
        'BtnCountMake
        '
        Me.BtnCountMake.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.BtnCountMake.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.BtnCountMake.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.BtnCountMake.CustomColorName = "MyColors1"
        Me.BtnCountMake.Location = New System.Drawing.Point(11, 123)
        Me.BtnCountMake.Name = "BtnCountMake"
        Me.BtnCountMake.Size = New System.Drawing.Size(187, 55)
        Me.BtnCountMake.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.BtnCountMake.Symbol = ChrW(&HF046)
        Me.BtnCountMake.TabIndex = 18
        Me.BtnCountMake.Text = "집계+생성"
        '
        'chkBoHeom
        '
        Me.chkBoHeom.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkBoHeom.Checked = True
        Me.chkBoHeom.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBoHeom.CheckValue = "Y"
        Me.chkBoHeom.Location = New System.Drawing.Point(44, 677)
        Me.chkBoHeom.Name = "chkBoHeom"
        Me.chkBoHeom.Size = New System.Drawing.Size(112, 23)
        Me.chkBoHeom.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkBoHeom.TabIndex = 149
        Me.chkBoHeom.Text = "보험의료비포함"
        Me.chkBoHeom.Visible = False
        '
        'BtnHelpMake
        '
        Me.BtnHelpMake.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.BtnHelpMake.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.BtnHelpMake.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.BtnHelpMake.CustomColorName = "MyColors1"
        Me.BtnHelpMake.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.BtnHelpMake.Location = New System.Drawing.Point(11, 562)
        Me.BtnHelpMake.Name = "BtnHelpMake"
        Me.BtnHelpMake.Size = New System.Drawing.Size(93, 50)
        Me.BtnHelpMake.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.BtnHelpMake.Symbol = ChrW(&HF044)
        Me.BtnHelpMake.TabIndex = 49
        Me.BtnHelpMake.Text = "작성방법"
        '
        'LabelX35
        '
        Me.LabelX35.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX35.FontBold = True
        Me.LabelX35.Location = New System.Drawing.Point(59, 734)
        Me.LabelX35.Name = "LabelX35"
        Me.LabelX35.Size = New System.Drawing.Size(39, 23)
        Me.LabelX35.TabIndex = 167
        Me.LabelX35.Text = "추가"
        Me.LabelX35.TextAlignment = System.Drawing.StringAlignment.Far
        Me.LabelX35.Visible = False
        '
        'BtnCancel
        '
        Me.BtnCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.BtnCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.BtnCancel.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.BtnCancel.CustomColorName = "MyColors1"
        Me.BtnCancel.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.BtnCancel.Location = New System.Drawing.Point(105, 67)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(93, 55)
        Me.BtnCancel.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.BtnCancel.Symbol = ChrW(&HF01E)
        Me.BtnCancel.TabIndex = 17
        Me.BtnCancel.Text = "취소"
        '
        'BtnDelete
        '
        Me.BtnDelete.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.BtnDelete.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.BtnDelete.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.BtnDelete.CustomColorName = "MyColors1"
        Me.BtnDelete.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.BtnDelete.Location = New System.Drawing.Point(105, 11)
        Me.BtnDelete.Name = "BtnDelete"
        Me.BtnDelete.Size = New System.Drawing.Size(93, 55)
        Me.BtnDelete.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.BtnDelete.Symbol = ChrW(&HF00D)
        Me.BtnDelete.TabIndex = 15
        Me.BtnDelete.Text = "삭제"
        '
        'LabelX17
        '
        Me.LabelX17.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX17.FontBold = True
        Me.LabelX17.Location = New System.Drawing.Point(42, 707)
        Me.LabelX17.Name = "LabelX17"
        Me.LabelX17.Size = New System.Drawing.Size(56, 23)
        Me.LabelX17.TabIndex = 165
        Me.LabelX17.Text = "일련번호"
        Me.LabelX17.TextAlignment = System.Drawing.StringAlignment.Far
        Me.LabelX17.Visible = False
        '
        'BtnDataCount
        '
        Me.BtnDataCount.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.BtnDataCount.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.BtnDataCount.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.BtnDataCount.CustomColorName = "MyColors1"
        Me.BtnDataCount.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.BtnDataCount.Location = New System.Drawing.Point(11, 67)
        Me.BtnDataCount.Name = "BtnDataCount"
        Me.BtnDataCount.Size = New System.Drawing.Size(93, 55)
        Me.BtnDataCount.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.BtnDataCount.Symbol = ChrW(&HF04B)
        Me.BtnDataCount.TabIndex = 16
        Me.BtnDataCount.Text = "자료집계"
        '
        'BtnSave
        '
        Me.BtnSave.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.BtnSave.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.BtnSave.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.BtnSave.CustomColorName = "MyColors1"
        Me.BtnSave.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.BtnSave.Location = New System.Drawing.Point(11, 11)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(93, 55)
        Me.BtnSave.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.BtnSave.Symbol = ChrW(&HF0C7)
        Me.BtnSave.TabIndex = 14
        Me.BtnSave.Text = "저장"
        '
        'PanelEx3
        '
        Me.PanelEx3.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx3.Controls.Add(Me.PhoneBox)
        Me.PanelEx3.Controls.Add(Me.LabelX5)
        Me.PanelEx3.Controls.Add(Me.RepresentativeBox)
        Me.PanelEx3.Controls.Add(Me.LabelX3)
        Me.PanelEx3.Controls.Add(Me.lblSangho)
        Me.PanelEx3.Controls.Add(Me.LabelX2)
        Me.PanelEx3.Controls.Add(Me.lblYoyangKiho)
        Me.PanelEx3.Controls.Add(Me.LabelX4)
        Me.PanelEx3.Controls.Add(Me.lblSaupNO)
        Me.PanelEx3.Controls.Add(Me.LabelX13)
        Me.PanelEx3.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx3.Location = New System.Drawing.Point(11, 387)
        Me.PanelEx3.Name = "PanelEx3"
        Me.PanelEx3.Size = New System.Drawing.Size(188, 160)
        Me.PanelEx3.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx3.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx3.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PanelEx3.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx3.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx3.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx3.Style.GradientAngle = 90
        Me.PanelEx3.TabIndex = 125
        '
        'PhoneBox
        '
        Me.PhoneBox.BackColor = System.Drawing.Color.White
        Me.PhoneBox.Border.Class = "TextBoxBorder"
        Me.PhoneBox.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.PhoneBox.DisabledBackColor = System.Drawing.Color.White
        Me.PhoneBox.ForeColor = System.Drawing.Color.Black
        Me.PhoneBox.Location = New System.Drawing.Point(73, 127)
        Me.PhoneBox.Name = "PhoneBox"
        Me.PhoneBox.PreventEnterBeep = True
        Me.PhoneBox.ReadOnly = True
        Me.PhoneBox.Size = New System.Drawing.Size(104, 21)
        Me.PhoneBox.TabIndex = 116
        '
        'LabelX5
        '
        Me.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX5.Location = New System.Drawing.Point(12, 127)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(55, 23)
        Me.LabelX5.TabIndex = 117
        Me.LabelX5.Text = "전화번호"
        '
        'RepresentativeBox
        '
        Me.RepresentativeBox.BackColor = System.Drawing.Color.White
        Me.RepresentativeBox.Border.Class = "TextBoxBorder"
        Me.RepresentativeBox.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RepresentativeBox.DisabledBackColor = System.Drawing.Color.White
        Me.RepresentativeBox.ForeColor = System.Drawing.Color.Black
        Me.RepresentativeBox.Location = New System.Drawing.Point(73, 98)
        Me.RepresentativeBox.Name = "RepresentativeBox"
        Me.RepresentativeBox.PreventEnterBeep = True
        Me.RepresentativeBox.ReadOnly = True
        Me.RepresentativeBox.Size = New System.Drawing.Size(104, 21)
        Me.RepresentativeBox.TabIndex = 114
        '
        'LabelX3
        '
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX3.Location = New System.Drawing.Point(12, 98)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(55, 23)
        Me.LabelX3.TabIndex = 115
        Me.LabelX3.Text = "대표자"
        '
        'lblSangho
        '
        Me.lblSangho.BackColor = System.Drawing.Color.White
        Me.lblSangho.Border.Class = "TextBoxBorder"
        Me.lblSangho.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblSangho.DisabledBackColor = System.Drawing.Color.White
        Me.lblSangho.ForeColor = System.Drawing.Color.Black
        Me.lblSangho.Location = New System.Drawing.Point(73, 69)
        Me.lblSangho.Name = "lblSangho"
        Me.lblSangho.PreventEnterBeep = True
        Me.lblSangho.ReadOnly = True
        Me.lblSangho.Size = New System.Drawing.Size(104, 21)
        Me.lblSangho.TabIndex = 112
        '
        'LabelX2
        '
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.Location = New System.Drawing.Point(12, 69)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(55, 23)
        Me.LabelX2.TabIndex = 113
        Me.LabelX2.Text = "상호"
        '
        'lblYoyangKiho
        '
        Me.lblYoyangKiho.BackColor = System.Drawing.Color.White
        Me.lblYoyangKiho.Border.Class = "TextBoxBorder"
        Me.lblYoyangKiho.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblYoyangKiho.DisabledBackColor = System.Drawing.Color.White
        Me.lblYoyangKiho.ForeColor = System.Drawing.Color.Black
        Me.lblYoyangKiho.Location = New System.Drawing.Point(73, 40)
        Me.lblYoyangKiho.Name = "lblYoyangKiho"
        Me.lblYoyangKiho.PreventEnterBeep = True
        Me.lblYoyangKiho.ReadOnly = True
        Me.lblYoyangKiho.Size = New System.Drawing.Size(104, 21)
        Me.lblYoyangKiho.TabIndex = 8
        '
        'LabelX4
        '
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX4.Location = New System.Drawing.Point(12, 40)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(55, 23)
        Me.LabelX4.TabIndex = 111
        Me.LabelX4.Text = "요양기호"
        '
        'lblSaupNO
        '
        Me.lblSaupNO.BackColor = System.Drawing.Color.White
        Me.lblSaupNO.Border.Class = "TextBoxBorder"
        Me.lblSaupNO.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblSaupNO.DisabledBackColor = System.Drawing.Color.White
        Me.lblSaupNO.ForeColor = System.Drawing.Color.Black
        Me.lblSaupNO.Location = New System.Drawing.Point(73, 11)
        Me.lblSaupNO.Name = "lblSaupNO"
        Me.lblSaupNO.PreventEnterBeep = True
        Me.lblSaupNO.ReadOnly = True
        Me.lblSaupNO.Size = New System.Drawing.Size(104, 21)
        Me.lblSaupNO.TabIndex = 7
        Me.lblSaupNO.WordWrap = False
        '
        'LabelX13
        '
        Me.LabelX13.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX13.Location = New System.Drawing.Point(12, 12)
        Me.LabelX13.Name = "LabelX13"
        Me.LabelX13.Size = New System.Drawing.Size(55, 23)
        Me.LabelX13.TabIndex = 0
        Me.LabelX13.Text = "등록번호"
        '
        'frmPaySubmit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1219, 787)
        Me.Controls.Add(Me.SplitContainer1)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPaySubmit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "의료비 소득공제 증빙자료 제출"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.PanelEx6.ResumeLayout(False)
        CType(Me.panelmain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelmain.ResumeLayout(False)
        Me.TabControlPanel2.ResumeLayout(False)
        CType(Me.TabPayAdd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPayAdd.ResumeLayout(False)
        Me.SuperTabControlPanel1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        CType(Me.sprPaySList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprPaySList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprPaySubmit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprPaySubmit_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelEx5.ResumeLayout(False)
        CType(Me.dtpYmd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SuperTabControlPanel2.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.ResumeLayout(False)
        CType(Me.sprChartList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprChartList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprPayYmd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprPayYmd_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelEx9.ResumeLayout(False)
        Me.SplitContainer4.Panel1.ResumeLayout(False)
        Me.SplitContainer4.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer4.ResumeLayout(False)
        Me.TabControlPanel4.ResumeLayout(False)
        CType(Me.sprPaySubmit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprPaySubmit2_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelEx12.ResumeLayout(False)
        Me.TabControlPanel3.ResumeLayout(False)
        Me.SplitContainer5.Panel1.ResumeLayout(False)
        Me.SplitContainer5.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer5.ResumeLayout(False)
        CType(Me.sprPaySList1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprPaySList1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbDetail.ResumeLayout(False)
        Me.PanelEx14.ResumeLayout(False)
        Me.PanelEx14.PerformLayout()
        CType(Me.sprDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprDetail_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelEx13.ResumeLayout(False)
        CType(Me.sprPaySubmit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprPaySubmit1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelEx10.ResumeLayout(False)
        Me.ErrPan.ResumeLayout(False)
        CType(Me.PaymentDatePicker, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EndDatePicker, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StartDatePicker, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControlPanel1.ResumeLayout(False)
        Me.PanelEx8.ResumeLayout(False)
        CType(Me.dtpEymd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtpSymd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelEx7.ResumeLayout(False)
        Me.PanelEx4.ResumeLayout(False)
        Me.PanelEx2.ResumeLayout(False)
        Me.PanelEx1.ResumeLayout(False)
        Me.PanelEx11.ResumeLayout(False)
        Me.PanelEx3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
