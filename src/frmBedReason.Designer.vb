<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBedReason
    Inherits DevComponents.DotNetBar.OfficeForm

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
    '수정하려면 Windows Form 디자이너를 사용하여 수정합니다.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.grpRoom = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.txtReason = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblReason = New DevComponents.DotNetBar.LabelX()
        Me.optBedReason2 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.optBedReason1 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.optBedReason0 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.cmdClose = New DevComponents.DotNetBar.ButtonX()
        Me.cmdOk = New DevComponents.DotNetBar.ButtonX()
        Me.grpRoom.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpRoom
        '
        Me.grpRoom.CanvasColor = System.Drawing.SystemColors.Control
        Me.grpRoom.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.grpRoom.Controls.Add(Me.txtReason)
        Me.grpRoom.Controls.Add(Me.lblReason)
        Me.grpRoom.Controls.Add(Me.optBedReason2)
        Me.grpRoom.Controls.Add(Me.optBedReason1)
        Me.grpRoom.Controls.Add(Me.optBedReason0)
        Me.grpRoom.DisabledBackColor = System.Drawing.Color.Empty
        Me.grpRoom.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.grpRoom.Location = New System.Drawing.Point(5, 12)
        Me.grpRoom.Name = "grpRoom"
        Me.grpRoom.Size = New System.Drawing.Size(275, 183)
        '
        '
        '
        Me.grpRoom.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.grpRoom.Style.BackColorGradientAngle = 90
        Me.grpRoom.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.grpRoom.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.grpRoom.Style.BorderBottomWidth = 1
        Me.grpRoom.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.grpRoom.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.grpRoom.Style.BorderLeftWidth = 1
        Me.grpRoom.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.grpRoom.Style.BorderRightWidth = 1
        Me.grpRoom.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.grpRoom.Style.BorderTopWidth = 1
        Me.grpRoom.Style.CornerDiameter = 4
        Me.grpRoom.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.grpRoom.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        '
        '
        '
        Me.grpRoom.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.grpRoom.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.grpRoom.TabIndex = 372
        Me.grpRoom.Text = "자동차보험 2,3인실 입원사유"
        '
        'txtReason
        '
        '
        '
        '
        Me.txtReason.Border.Class = "TextBoxBorder"
        Me.txtReason.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtReason.Enabled = False
        Me.txtReason.Location = New System.Drawing.Point(44, 71)
        Me.txtReason.Multiline = True
        Me.txtReason.Name = "txtReason"
        Me.txtReason.PreventEnterBeep = True
        Me.txtReason.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtReason.Size = New System.Drawing.Size(213, 80)
        Me.txtReason.TabIndex = 4
        '
        'lblReason
        '
        Me.lblReason.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.lblReason.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblReason.Location = New System.Drawing.Point(3, 71)
        Me.lblReason.Name = "lblReason"
        Me.lblReason.Size = New System.Drawing.Size(34, 21)
        Me.lblReason.TabIndex = 3
        Me.lblReason.Text = "사유"
        Me.lblReason.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'optBedReason2
        '
        Me.optBedReason2.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.optBedReason2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.optBedReason2.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.optBedReason2.Checked = True
        Me.optBedReason2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.optBedReason2.CheckValue = "Y"
        Me.optBedReason2.Location = New System.Drawing.Point(40, 46)
        Me.optBedReason2.Name = "optBedReason2"
        Me.optBedReason2.Size = New System.Drawing.Size(216, 14)
        Me.optBedReason2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.optBedReason2.TabIndex = 2
        Me.optBedReason2.Tag = "2"
        Me.optBedReason2.Text = "환자본인선택"
        '
        'optBedReason1
        '
        Me.optBedReason1.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.optBedReason1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.optBedReason1.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.optBedReason1.Location = New System.Drawing.Point(40, 26)
        Me.optBedReason1.Name = "optBedReason1"
        Me.optBedReason1.Size = New System.Drawing.Size(216, 14)
        Me.optBedReason1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.optBedReason1.TabIndex = 1
        Me.optBedReason1.Tag = "1"
        Me.optBedReason1.Text = "4인실이상 일반병실 부족"
        '
        'optBedReason0
        '
        Me.optBedReason0.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.optBedReason0.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.optBedReason0.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.optBedReason0.Location = New System.Drawing.Point(40, 7)
        Me.optBedReason0.Name = "optBedReason0"
        Me.optBedReason0.Size = New System.Drawing.Size(100, 14)
        Me.optBedReason0.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.optBedReason0.TabIndex = 0
        Me.optBedReason0.Tag = "0"
        Me.optBedReason0.Text = "치료목적"
        '
        'cmdClose
        '
        Me.cmdClose.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdClose.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.cmdClose.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cmdClose.Location = New System.Drawing.Point(144, 201)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(8)
        Me.cmdClose.Size = New System.Drawing.Size(71, 27)
        Me.cmdClose.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.cmdClose.Symbol = ChrW(&HF01E)
        Me.cmdClose.SymbolColor = System.Drawing.Color.Red
        Me.cmdClose.SymbolSize = 15.0!
        Me.cmdClose.TabIndex = 374
        Me.cmdClose.Text = "취소"
        '
        'cmdOk
        '
        Me.cmdOk.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdOk.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.cmdOk.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cmdOk.Location = New System.Drawing.Point(69, 201)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(8)
        Me.cmdOk.Size = New System.Drawing.Size(71, 27)
        Me.cmdOk.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.cmdOk.Symbol = ChrW(&HF00C)
        Me.cmdOk.SymbolColor = System.Drawing.Color.RoyalBlue
        Me.cmdOk.SymbolSize = 15.0!
        Me.cmdOk.TabIndex = 373
        Me.cmdOk.Text = "확인"
        '
        'frmBedReason
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 234)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.grpRoom)
        Me.DoubleBuffered = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBedReason"
        Me.grpRoom.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpRoom As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents txtReason As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblReason As DevComponents.DotNetBar.LabelX
    Friend WithEvents optBedReason2 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents optBedReason1 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents optBedReason0 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents cmdClose As DevComponents.DotNetBar.ButtonX
    Friend WithEvents cmdOk As DevComponents.DotNetBar.ButtonX
End Class
