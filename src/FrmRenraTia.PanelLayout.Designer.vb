Partial Class FrmRenraTia
    Inherits DevComponents.DotNetBar.OfficeForm

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmRenraTia))
        Me.pnlTop2.Controls.Add(Me.grpWardCount)
        Me.pnlTop2.Controls.Add(Me.cmbGubun)
        Me.pnlTop2.Controls.Add(Me.cmbYuhyung)
        Me.pnlTop2.Controls.Add(Me.LabelX5)
        Me.pnlTop2.Controls.Add(Me.cmbWard)
        Me.pnlTop2.Controls.Add(Me.cmbSex)
        Me.pnlTop2.Controls.Add(Me.LabelX6)
        Me.pnlTop2.Controls.Add(Me.cmbBohun)
        Me.pnlTop2.Controls.Add(Me.cmbGongsang)
        Me.pnlTop2.Controls.Add(Me.dtpEymd)
        Me.pnlTop2.Controls.Add(Me.StartDateInput)
        Me.pnlTop2.Controls.Add(Me.LabelX7)
        Me.pnlTop2.Controls.Add(Me.LabelX8)
        Me.pnlTop2.Controls.Add(Me.txtSi1)
        Me.pnlTop2.Controls.Add(Me.txtBun1)
        Me.pnlTop2.Controls.Add(Me.LabelX9)
        Me.pnlTop2.Controls.Add(Me.txtSi2)
        Me.pnlTop2.Controls.Add(Me.txtBun2)
        Me.pnlTop2.Controls.Add(Me.LabelX10)
        Me.pnlTop2.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlTop2.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop2.Location = New System.Drawing.Point(0, 47)
        Me.pnlTop2.Name = "pnlTop2"
        Me.pnlTop2.Size = New System.Drawing.Size(1280, 52)
        Me.pnlTop2.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlTop2.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlTop2.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnlTop2.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlTop2.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlTop2.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlTop2.Style.GradientAngle = 90
        Me.pnlTop2.TabIndex = 71
        '
        'pnlTop3
        '
        Me.pnlTop3.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlTop3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlTop3.Controls.Add(Me.chkYuhyungChange)
        Me.pnlTop3.Controls.Add(Me.LabelX14)
        Me.pnlTop3.Controls.Add(Me.LabelX11)
        Me.pnlTop3.Controls.Add(Me.lblNum)
        Me.pnlTop3.Controls.Add(Me.chkJumin)
        Me.pnlTop3.Controls.Add(Me.LabelX13)
        Me.pnlTop3.Controls.Add(Me.chkIbYuhyung)
        Me.pnlTop3.Controls.Add(Me.LabelX15)
        Me.pnlTop3.Controls.Add(Me.chkJuso)
        Me.pnlTop3.Controls.Add(Me.LabelX16)
        Me.pnlTop3.Controls.Add(Me.chkJabo)
        Me.pnlTop3.Controls.Add(Me.LabelX17)
        Me.pnlTop3.Controls.Add(Me.Percent100Label)
        Me.pnlTop3.Controls.Add(Me.LabelX18)
        Me.pnlTop3.Controls.Add(Me.lblSanjae)
        Me.pnlTop3.Controls.Add(Me.chkSkCode)
        Me.pnlTop3.Controls.Add(Me.lblJabo)
        Me.pnlTop3.Controls.Add(Me.AdmissionDateCheck)
        Me.pnlTop3.Controls.Add(Me.lblIlban)
        Me.pnlTop3.Controls.Add(Me.chkNotDuplicate)
        Me.pnlTop3.Controls.Add(Me.lblBoho)
        Me.pnlTop3.Controls.Add(Me.chkEr)
        Me.pnlTop3.Controls.Add(Me.lblBohum)
        Me.pnlTop3.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlTop3.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop3.Location = New System.Drawing.Point(0, 99)
        Me.pnlTop3.Name = "pnlTop3"
        Me.pnlTop3.Size = New System.Drawing.Size(1280, 52)
        Me.pnlTop3.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlTop3.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlTop3.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnlTop3.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlTop3.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlTop3.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlTop3.Style.GradientAngle = 90
        Me.pnlTop3.TabIndex = 75
        '
        'chkYuhyungChange
        '
        Me.chkYuhyungChange.AutoSize = True
        '
        '
        '
        Me.chkYuhyungChange.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkYuhyungChange.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkYuhyungChange.Location = New System.Drawing.Point(1080, 29)
        Me.chkYuhyungChange.Name = "chkYuhyungChange"
        Me.chkYuhyungChange.Size = New System.Drawing.Size(157, 18)
        Me.chkYuhyungChange.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkYuhyungChange.TabIndex = 66
        Me.chkYuhyungChange.Text = "유형변경 퇴원환자제외"
        Me.chkYuhyungChange.TextColor = System.Drawing.Color.Blue
        Me.chkYuhyungChange.Visible = False
        '
        'pnlCenter
        '
        Me.pnlCenter.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlCenter.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlCenter.Controls.Add(Me.TabList)
        Me.pnlCenter.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlCenter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCenter.Location = New System.Drawing.Point(0, 151)
        Me.pnlCenter.Name = "pnlCenter"
        Me.pnlCenter.Size = New System.Drawing.Size(1280, 749)
        Me.pnlCenter.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlCenter.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlCenter.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnlCenter.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlCenter.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlCenter.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlCenter.Style.GradientAngle = 90
        Me.pnlCenter.TabIndex = 79
        '
        'lblBohun
        '
        '
        '
        '
        Me.lblBohun.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblBohun.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblBohun.Location = New System.Drawing.Point(462, 27)
        Me.lblBohun.Name = "lblBohun"
        Me.lblBohun.Size = New System.Drawing.Size(35, 22)
        Me.lblBohun.TabIndex = 68
        Me.lblBohun.Text = "보훈"
        Me.lblBohun.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'dtpYear
        '
        Me.dtpYear.CustomFormat = "yyyy"
        Me.dtpYear.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.dtpYear.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpYear.Location = New System.Drawing.Point(41, 2)
        Me.dtpYear.Name = "dtpYear"
        Me.dtpYear.ShowUpDown = True
        Me.dtpYear.Size = New System.Drawing.Size(73, 21)
        Me.dtpYear.TabIndex = 48
        '
        'FrmRenraTia
        '
        Me.ClientSize = New System.Drawing.Size(1280, 900)
        Me.Controls.Add(Me.pnlCenter)
        Me.Controls.Add(Me.pnlTop3)
        Me.Controls.Add(Me.pnlTop2)
        Me.Controls.Add(Me.pnlTop)
        Me.Controls.Add(Me.Bar)
        Me.DoubleBuffered = True
        Me.EnableGlass = False
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(2500, 1500)
        Me.Name = "FrmRenraTia"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "재원환자명부"
        Me.GroupPanel3.ResumeLayout(False)
        CType(Me.dtpEymd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StartDateInput, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabList.ResumeLayout(False)
        Me.TabControlPanel1.ResumeLayout(False)
        CType(Me.sprList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControlPanel2.ResumeLayout(False)
        CType(Me.sprList1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprList1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControlPanel6.ResumeLayout(False)
        Me.TabControlPanel5.ResumeLayout(False)
        CType(Me.sprList4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprList4_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControlPanel4.ResumeLayout(False)
        CType(Me.sprList3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprList3_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControlPanel3.ResumeLayout(False)
        CType(Me.sprList2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprList2_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpWardCount.ResumeLayout(False)
        CType(Me.dtpQEymd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtpQSymd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTop.ResumeLayout(False)
        CType(Me.StackPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StackPanel1.ResumeLayout(False)
        Me.pnlTop2.ResumeLayout(False)
        Me.pnlTop3.ResumeLayout(False)
        Me.pnlTop3.PerformLayout()
        Me.pnlCenter.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
