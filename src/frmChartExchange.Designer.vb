Partial Class frmChartExchange
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmChartExchange))
        Me.pnlTop = New DevExpress.XtraEditors.PanelControl()
        Me.cmbSaup = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.lblSaup = New DevExpress.XtraEditors.LabelControl()
        Me.EndDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.StartDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.lblTerm = New DevExpress.XtraEditors.LabelControl()
        Me.pnlBottom = New DevExpress.XtraEditors.PanelControl()
        Me.pnlBottom2 = New DevExpress.XtraEditors.PanelControl()
        Me.pnlRight = New DevExpress.XtraEditors.PanelControl()
        Me.grpNew = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.pnlLeft = New DevExpress.XtraEditors.PanelControl()
        Me.grpOld = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNName = New DevExpress.XtraEditors.TextEdit()
        Me.btnNSeek = New DevExpress.XtraEditors.SimpleButton()
        Me.txtNChart = New DevExpress.XtraEditors.TextEdit()
        Me.txtOName = New DevExpress.XtraEditors.TextEdit()
        Me.btnOSeek = New DevExpress.XtraEditors.SimpleButton()
        Me.txtOChart = New DevExpress.XtraEditors.TextEdit()
        Me.mmeInfo = New DevExpress.XtraEditors.MemoEdit()
        Me.Bar = New DevExpress.XtraEditors.ProgressBarControl()
        Me.btnExit = New DevExpress.XtraEditors.SimpleButton()
        Me.btnSeek = New DevExpress.XtraEditors.DropDownButton()
        Me.mnuMenu = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.btnLog = New DevExpress.XtraBars.BarButtonItem()
        CType(Me.pnlTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTop.SuspendLayout()
        CType(Me.pnlBottom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlBottom.SuspendLayout()
        CType(Me.pnlBottom2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlBottom2.SuspendLayout()
        CType(Me.pnlRight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlRight.SuspendLayout()
        CType(Me.grpNew, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpNew.SuspendLayout()
        CType(Me.pnlLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlLeft.SuspendLayout()
        CType(Me.grpOld, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpOld.SuspendLayout()
        CType(Me.txtNName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNChart.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOChart.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mmeInfo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mnuMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.Controls.Add(Me.btnSeek)
        Me.pnlTop.Controls.Add(Me.cmbSaup)
        Me.pnlTop.Controls.Add(Me.lblSaup)
        Me.pnlTop.Controls.Add(Me.EndDatePicker)
        Me.pnlTop.Controls.Add(Me.StartDatePicker)
        Me.pnlTop.Controls.Add(Me.lblTerm)
        Me.pnlTop.Controls.Add(Me.btnExit)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.LookAndFeel.SkinName = "Office 2010 Blue"
        Me.pnlTop.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(576, 38)
        Me.pnlTop.TabIndex = 0
        '
        'cmbSaup
        '
        Me.cmbSaup.DisplayMember = "Text"
        Me.cmbSaup.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbSaup.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cmbSaup.FormattingEnabled = True
        Me.cmbSaup.ItemHeight = 16
        Me.cmbSaup.Location = New System.Drawing.Point(82, 7)
        Me.cmbSaup.Name = "cmbSaup"
        Me.cmbSaup.Size = New System.Drawing.Size(102, 22)
        Me.cmbSaup.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.cmbSaup.TabIndex = 132
        Me.cmbSaup.Visible = False
        '
        'lblSaup
        '
        Me.lblSaup.Appearance.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblSaup.Appearance.Options.UseFont = True
        Me.lblSaup.Location = New System.Drawing.Point(37, 11)
        Me.lblSaup.Name = "lblSaup"
        Me.lblSaup.Size = New System.Drawing.Size(39, 13)
        Me.lblSaup.TabIndex = 131
        Me.lblSaup.Text = "사업자"
        Me.lblSaup.Visible = False
        '
        'EndDatePicker
        '
        Me.EndDatePicker.CustomFormat = ""
        Me.EndDatePicker.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.EndDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.EndDatePicker.Location = New System.Drawing.Point(349, 7)
        Me.EndDatePicker.Name = "dtpEymd"
        Me.EndDatePicker.Size = New System.Drawing.Size(84, 22)
        Me.EndDatePicker.TabIndex = 130
        Me.EndDatePicker.Visible = False
        '
        'StartDatePicker
        '
        Me.StartDatePicker.CustomFormat = ""
        Me.StartDatePicker.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.StartDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.StartDatePicker.Location = New System.Drawing.Point(259, 7)
        Me.StartDatePicker.Name = "dtpSymd"
        Me.StartDatePicker.Size = New System.Drawing.Size(84, 22)
        Me.StartDatePicker.TabIndex = 129
        Me.StartDatePicker.Visible = False
        '
        'lblTerm
        '
        Me.lblTerm.Appearance.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblTerm.Appearance.Options.UseFont = True
        Me.lblTerm.Location = New System.Drawing.Point(203, 11)
        Me.lblTerm.Name = "lblTerm"
        Me.lblTerm.Size = New System.Drawing.Size(52, 13)
        Me.lblTerm.TabIndex = 128
        Me.lblTerm.Text = "변환기간"
        Me.lblTerm.Visible = False
        '
        'pnlBottom
        '
        Me.pnlBottom.Controls.Add(Me.Bar)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 282)
        Me.pnlBottom.LookAndFeel.SkinName = "Office 2010 Blue"
        Me.pnlBottom.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(576, 20)
        Me.pnlBottom.TabIndex = 0
        '
        'pnlBottom2
        '
        Me.pnlBottom2.Controls.Add(Me.mmeInfo)
        Me.pnlBottom2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom2.Location = New System.Drawing.Point(0, 194)
        Me.pnlBottom2.LookAndFeel.SkinName = "Office 2010 Blue"
        Me.pnlBottom2.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnlBottom2.Name = "pnlBottom2"
        Me.pnlBottom2.Size = New System.Drawing.Size(576, 88)
        Me.pnlBottom2.TabIndex = 2
        '
        'pnlRight
        '
        Me.pnlRight.Controls.Add(Me.grpNew)
        Me.pnlRight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlRight.Location = New System.Drawing.Point(287, 38)
        Me.pnlRight.LookAndFeel.SkinName = "Office 2010 Blue"
        Me.pnlRight.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnlRight.Name = "pnlRight"
        Me.pnlRight.Size = New System.Drawing.Size(289, 156)
        Me.pnlRight.TabIndex = 4
        '
        'grpNew
        '
        Me.grpNew.Controls.Add(Me.txtNName)
        Me.grpNew.Controls.Add(Me.btnNSeek)
        Me.grpNew.Controls.Add(Me.txtNChart)
        Me.grpNew.Controls.Add(Me.LabelControl2)
        Me.grpNew.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpNew.Location = New System.Drawing.Point(2, 2)
        Me.grpNew.LookAndFeel.SkinName = "Office 2010 Blue"
        Me.grpNew.LookAndFeel.UseDefaultLookAndFeel = False
        Me.grpNew.Name = "grpNew"
        Me.grpNew.Size = New System.Drawing.Size(285, 152)
        Me.grpNew.TabIndex = 2
        Me.grpNew.Text = "이동후 정보"
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Location = New System.Drawing.Point(21, 36)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(52, 13)
        Me.LabelControl2.TabIndex = 1
        Me.LabelControl2.Text = "차트번호"
        '
        'pnlLeft
        '
        Me.pnlLeft.Controls.Add(Me.grpOld)
        Me.pnlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlLeft.Location = New System.Drawing.Point(0, 38)
        Me.pnlLeft.LookAndFeel.SkinName = "Office 2010 Blue"
        Me.pnlLeft.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnlLeft.Name = "pnlLeft"
        Me.pnlLeft.Size = New System.Drawing.Size(287, 156)
        Me.pnlLeft.TabIndex = 3
        '
        'grpOld
        '
        Me.grpOld.Controls.Add(Me.txtOName)
        Me.grpOld.Controls.Add(Me.btnOSeek)
        Me.grpOld.Controls.Add(Me.txtOChart)
        Me.grpOld.Controls.Add(Me.LabelControl1)
        Me.grpOld.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpOld.Location = New System.Drawing.Point(2, 2)
        Me.grpOld.LookAndFeel.SkinName = "Office 2010 Blue"
        Me.grpOld.LookAndFeel.UseDefaultLookAndFeel = False
        Me.grpOld.Name = "grpOld"
        Me.grpOld.Size = New System.Drawing.Size(283, 152)
        Me.grpOld.TabIndex = 1
        Me.grpOld.Text = "이동전 정보"
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Location = New System.Drawing.Point(21, 36)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(52, 13)
        Me.LabelControl1.TabIndex = 1
        Me.LabelControl1.Text = "차트번호"
        '
        'txtNName
        '
        Me.txtNName.Location = New System.Drawing.Point(182, 33)
        Me.txtNName.Name = "txtNName"
        Me.txtNName.Properties.Appearance.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNName.Properties.Appearance.Options.UseFont = True
        Me.txtNName.Size = New System.Drawing.Size(84, 20)
        Me.txtNName.TabIndex = 10
        Me.txtNName.Tag = "후"
        '
        'btnNSeek
        '
        Me.btnNSeek.Appearance.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnNSeek.Appearance.Options.UseFont = True
        Me.btnNSeek.ImageOptions.Image = CType(resources.GetObject("btnNSeek.ImageOptions.Image"), System.Drawing.Image)
        Me.btnNSeek.Location = New System.Drawing.Point(155, 33)
        Me.btnNSeek.Name = "btnNSeek"
        Me.btnNSeek.Size = New System.Drawing.Size(24, 21)
        Me.btnNSeek.TabIndex = 9
        Me.btnNSeek.Tag = "후"
        '
        'txtNChart
        '
        Me.txtNChart.Location = New System.Drawing.Point(79, 33)
        Me.txtNChart.Name = "txtNChart"
        Me.txtNChart.Properties.Appearance.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNChart.Properties.Appearance.Options.UseFont = True
        Me.txtNChart.Properties.MaxLength = 8
        Me.txtNChart.Size = New System.Drawing.Size(73, 20)
        Me.txtNChart.TabIndex = 2
        Me.txtNChart.Tag = "후"
        '
        'txtOName
        '
        Me.txtOName.Location = New System.Drawing.Point(182, 33)
        Me.txtOName.Name = "txtOName"
        Me.txtOName.Properties.Appearance.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOName.Properties.Appearance.Options.UseFont = True
        Me.txtOName.Size = New System.Drawing.Size(84, 20)
        Me.txtOName.TabIndex = 10
        Me.txtOName.Tag = "전"
        '
        'btnOSeek
        '
        Me.btnOSeek.Appearance.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnOSeek.Appearance.Options.UseFont = True
        Me.btnOSeek.ImageOptions.Image = CType(resources.GetObject("btnOSeek.ImageOptions.Image"), System.Drawing.Image)
        Me.btnOSeek.Location = New System.Drawing.Point(155, 33)
        Me.btnOSeek.Name = "btnOSeek"
        Me.btnOSeek.Size = New System.Drawing.Size(24, 21)
        Me.btnOSeek.TabIndex = 9
        Me.btnOSeek.Tag = "전"
        '
        'txtOChart
        '
        Me.txtOChart.Location = New System.Drawing.Point(79, 33)
        Me.txtOChart.Name = "txtOChart"
        Me.txtOChart.Properties.Appearance.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOChart.Properties.Appearance.Options.UseFont = True
        Me.txtOChart.Properties.MaxLength = 8
        Me.txtOChart.Size = New System.Drawing.Size(73, 20)
        Me.txtOChart.TabIndex = 2
        Me.txtOChart.Tag = "전"
        '
        'mmeInfo
        '
        Me.mmeInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.mmeInfo.Location = New System.Drawing.Point(2, 2)
        Me.mmeInfo.Name = "mmeInfo"
        Me.mmeInfo.Size = New System.Drawing.Size(572, 84)
        Me.mmeInfo.TabIndex = 0
        '
        'Bar
        '
        Me.Bar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Bar.Location = New System.Drawing.Point(2, 2)
        Me.Bar.Name = "Bar"
        Me.Bar.Properties.Appearance.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar.Properties.LookAndFeel.SkinName = "Office 2010 Blue"
        Me.Bar.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        Me.Bar.Size = New System.Drawing.Size(572, 16)
        Me.Bar.TabIndex = 0
        '
        'btnExit
        '
        Me.btnExit.Appearance.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnExit.Appearance.Options.UseFont = True
        Me.btnExit.ImageOptions.Image = CType(resources.GetObject("btnExit.ImageOptions.Image"), System.Drawing.Image)
        Me.btnExit.Location = New System.Drawing.Point(514, 5)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(56, 26)
        Me.btnExit.TabIndex = 7
        Me.btnExit.Text = "종료"
        '
        'btnSeek
        '
        Me.btnSeek.DropDownControl = Me.mnuMenu
        Me.btnSeek.ImageOptions.Image = CType(resources.GetObject("DropDownButton1.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSeek.Location = New System.Drawing.Point(439, 5)
        Me.btnSeek.Name = "btnSeek"
        Me.btnSeek.Size = New System.Drawing.Size(73, 26)
        Me.btnSeek.TabIndex = 133
        Me.btnSeek.Text = "조회"
        '
        'mnuMenu
        '
        Me.mnuMenu.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.btnLog)})
        Me.mnuMenu.Manager = Me.BarManager1
        Me.mnuMenu.Name = "mnuMenu"
        '
        'BarManager1
        '
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.btnLog})
        Me.BarManager1.MaxItemId = 1
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Size = New System.Drawing.Size(576, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 302)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Size = New System.Drawing.Size(576, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 302)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(576, 0)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 302)
        '
        'btnLog
        '
        Me.btnLog.Caption = "데이터이동로그"
        Me.btnLog.Id = 0
        Me.btnLog.Name = "btnLog"
        '
        'frmChartExchange
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(576, 302)
        Me.Controls.Add(Me.pnlRight)
        Me.Controls.Add(Me.pnlLeft)
        Me.Controls.Add(Me.pnlBottom2)
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.pnlTop)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmChartExchange"
        Me.Text = "차트번호간 데이터이동"
        CType(Me.pnlTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop.PerformLayout()
        CType(Me.pnlBottom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlBottom.ResumeLayout(False)
        CType(Me.pnlBottom2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlBottom2.ResumeLayout(False)
        CType(Me.pnlRight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlRight.ResumeLayout(False)
        CType(Me.grpNew, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpNew.ResumeLayout(False)
        Me.grpNew.PerformLayout()
        CType(Me.pnlLeft, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlLeft.ResumeLayout(False)
        CType(Me.grpOld, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpOld.ResumeLayout(False)
        Me.grpOld.PerformLayout()
        CType(Me.txtNName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNChart.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOChart.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mmeInfo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnuMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


End Class
