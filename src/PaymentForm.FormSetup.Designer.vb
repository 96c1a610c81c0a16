Imports DevComponents.DotNetBar

Partial Class PaymentForm
    Inherits DevComponents.DotNetBar.OfficeForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart7()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PaymentForm))
        Me.LabelX18.Size = New System.Drawing.Size(90, 21)
        Me.LabelX18.TabIndex = 38
        Me.LabelX18.Tag = "-a"
        Me.LabelX18.Text = "총   수 납 액:"
        Me.LabelX18.TextAlignment = System.Drawing.StringAlignment.Center
        Me.lblChongTong.BackColor = System.Drawing.Color.White
        Me.lblChongTong.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblChongTong.BackgroundStyle.BorderBottomWidth = 1
        Me.lblChongTong.BackgroundStyle.BorderColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(132, Byte), Integer))
        Me.lblChongTong.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblChongTong.BackgroundStyle.BorderLeftWidth = 1
        Me.lblChongTong.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblChongTong.BackgroundStyle.BorderRightWidth = 1
        Me.lblChongTong.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblChongTong.BackgroundStyle.BorderTopWidth = 1
        Me.lblChongTong.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblChongTong.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblChongTong.Location = New System.Drawing.Point(373, 37)
        Me.lblChongTong.Name = "lblChongTong"
        Me.lblChongTong.Size = New System.Drawing.Size(150, 21)
        Me.lblChongTong.TabIndex = 37
        Me.lblChongTong.Tag = "-a"
        Me.lblChongTong.TextAlignment = System.Drawing.StringAlignment.Far
        Me.lblChongTong.WordWrap = True
        Me.lblChongCard.BackColor = System.Drawing.Color.White
        Me.lblChongCard.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblChongCard.BackgroundStyle.BorderBottomWidth = 1
        Me.lblChongCard.BackgroundStyle.BorderColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(132, Byte), Integer))
        Me.lblChongCard.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblChongCard.BackgroundStyle.BorderLeftWidth = 1
        Me.lblChongCard.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblChongCard.BackgroundStyle.BorderRightWidth = 1
        Me.lblChongCard.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblChongCard.BackgroundStyle.BorderTopWidth = 1
        Me.lblChongCard.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblChongCard.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblChongCard.Location = New System.Drawing.Point(373, 10)
        Me.lblChongCard.Name = "lblChongCard"
        Me.lblChongCard.Size = New System.Drawing.Size(150, 21)
        Me.lblChongCard.TabIndex = 36
        Me.lblChongCard.Tag = "-a"
        Me.lblChongCard.TextAlignment = System.Drawing.StringAlignment.Far
        Me.lblChongCard.WordWrap = True
        Me.LabelX14.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX14.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX14.ForeColor = System.Drawing.Color.Navy
        Me.LabelX14.Location = New System.Drawing.Point(266, 37)
        Me.LabelX14.Name = "LabelX14"
        Me.LabelX14.Size = New System.Drawing.Size(109, 21)
        Me.LabelX14.TabIndex = 35
        Me.LabelX14.Tag = "-a"
        Me.LabelX14.Text = "통장수납액/ 건수:"
        Me.LabelX14.TextAlignment = System.Drawing.StringAlignment.Center
        Me.LabelX13.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX13.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX13.ForeColor = System.Drawing.Color.Navy
        Me.LabelX13.Location = New System.Drawing.Point(266, 10)
        Me.LabelX13.Name = "LabelX13"
        Me.LabelX13.Size = New System.Drawing.Size(109, 21)
        Me.LabelX13.TabIndex = 34
        Me.LabelX13.Tag = "-a"
        Me.LabelX13.Text = "카드수납액/ 건수:"
        Me.LabelX13.TextAlignment = System.Drawing.StringAlignment.Center
        Me.lblChongCashYong.BackColor = System.Drawing.Color.White
        Me.lblChongCashYong.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblChongCashYong.BackgroundStyle.BorderBottomWidth = 1
        Me.lblChongCashYong.BackgroundStyle.BorderColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(132, Byte), Integer))
        Me.lblChongCashYong.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblChongCashYong.BackgroundStyle.BorderLeftWidth = 1
        Me.lblChongCashYong.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblChongCashYong.BackgroundStyle.BorderRightWidth = 1
        Me.lblChongCashYong.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblChongCashYong.BackgroundStyle.BorderTopWidth = 1
        Me.lblChongCashYong.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblChongCashYong.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblChongCashYong.Location = New System.Drawing.Point(110, 37)
        Me.lblChongCashYong.Name = "lblChongCashYong"
        Me.lblChongCashYong.Size = New System.Drawing.Size(150, 21)
        Me.lblChongCashYong.TabIndex = 33
        Me.lblChongCashYong.Tag = "-a"
        Me.lblChongCashYong.TextAlignment = System.Drawing.StringAlignment.Far
        Me.lblChongCashYong.WordWrap = True
        Me.LabelX10.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX10.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX10.ForeColor = System.Drawing.Color.Navy
        Me.LabelX10.Location = New System.Drawing.Point(3, 37)
        Me.LabelX10.Name = "LabelX10"
        Me.LabelX10.Size = New System.Drawing.Size(109, 21)
        Me.LabelX10.TabIndex = 31
        Me.LabelX10.Tag = "-a"
        Me.LabelX10.Text = "현금영수증/ 건수:"
        Me.LabelX10.TextAlignment = System.Drawing.StringAlignment.Center
        Me.LabelX9.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX9.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX9.ForeColor = System.Drawing.Color.Navy
        Me.LabelX9.Location = New System.Drawing.Point(3, 10)
        Me.LabelX9.Name = "LabelX9"
        Me.LabelX9.Size = New System.Drawing.Size(109, 21)
        Me.LabelX9.TabIndex = 30
        Me.LabelX9.Tag = "-a"
        Me.LabelX9.Text = "현금수납액/ 건수:"
        Me.LabelX9.TextAlignment = System.Drawing.StringAlignment.Center
        Me.btn화면저장.GlobalItem = False
        Me.btn화면저장.Name = "btn화면저장"
        Me.btn화면저장.Text = "화면저장"
        Me.btn화면초기화.GlobalItem = False
        Me.btn화면초기화.Name = "btn화면초기화"
        Me.btn화면초기화.Text = "화면초기화"
        Me.ClientSize = New System.Drawing.Size(1280, 900)
        Me.Controls.Add(Me.pnlBody)
        Me.Controls.Add(Me.pnlBase)
        Me.Controls.Add(Me.pnlTitle)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("돋움", 9.0!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(2500, 1500)
        Me.Name = "FrmSn"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "수납대장"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.pnlTitle.ResumeLayout(False)
        Me.pnlMisuSelect.ResumeLayout(False)
        Me.pnlMisuSelect.PerformLayout()
        CType(Me.ContextMenuBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlBase.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.EndDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtiSymd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlBody.ResumeLayout(False)
        CType(Me.ResultSheet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SprSn_수납대장, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SprSn_유형별수납현황, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SprSn_미수발생일별, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SprSn_미수수납일별, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SprSn_현미수금, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SprSn_사유별, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SprSn_통장수납대장, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SayuPanel.ResumeLayout(False)
        Me.SayuPanel.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.pnlMisu.ResumeLayout(False)
        Me.pnlYuhyung.ResumeLayout(False)
        Me.pnlYuhyung.PerformLayout()
        Me.pnlSunap.ResumeLayout(False)
        Me.pnlSunap.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
