<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSplash
    Inherits DevComponents.DotNetBar.RibbonForm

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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Bar = New DevComponents.DotNetBar.Controls.CircularProgress()
        Me.UserResizeControl1 = New UserResizeControl.UserResizeControl()
        Me.SuspendLayout()
        '
        'Bar
        '
        Me.Bar.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.Bar.BackgroundStyle.BackColor = System.Drawing.Color.Transparent
        Me.Bar.BackgroundStyle.BackColor2 = System.Drawing.Color.Transparent
        Me.Bar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.Bar.BackgroundStyle.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.Bar.FocusCuesEnabled = False
        Me.Bar.Location = New System.Drawing.Point(17, 53)
        Me.Bar.Name = "Bar"
        Me.Bar.ProgressColor = System.Drawing.SystemColors.HotTrack
        Me.Bar.Size = New System.Drawing.Size(150, 150)
        Me.Bar.Style = DevComponents.DotNetBar.eDotNetBarStyle.OfficeXP
        Me.Bar.TabIndex = 3
        '
        'UserResizeControl1
        '
        Me.UserResizeControl1._Combobox_DropDownWidth = False
        Me.UserResizeControl1._MaxLength_Replace_ToByte = False
        Me.UserResizeControl1._SelectAllOption = False
        Me.UserResizeControl1._Spread_DropDownWidth = False
        Me.UserResizeControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UserResizeControl1.Enabled = False
        Me.UserResizeControl1.Location = New System.Drawing.Point(5, 1)
        Me.UserResizeControl1.Name = "UserResizeControl1"
        Me.UserResizeControl1.Parent_Form = Me
        Me.UserResizeControl1.Size = New System.Drawing.Size(174, 214)
        Me.UserResizeControl1.TabIndex = 4
        Me.UserResizeControl1.TabStop = False
        Me.UserResizeControl1.TopLevelSize = New System.Drawing.Size(184, 217)
        '
        'FrmSplash
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(184, 217)
        Me.ControlBox = False
        Me.Controls.Add(Me.Bar)
        Me.Controls.Add(Me.UserResizeControl1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmSplash"
        Me.Text = "Form1"
        Me.TransparencyKey = System.Drawing.SystemColors.Control
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Bar As DevComponents.DotNetBar.Controls.CircularProgress
    Friend WithEvents UserResizeControl1 As UserResizeControl.UserResizeControl
End Class
