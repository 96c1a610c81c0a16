<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmChSeparation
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
    '수정하려면 Windows Form 디자이너를 사용하십시오.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmChSeparation))
        Me.chkIB = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkLimit = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.cmbYuhyung = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.Bar = New DevComponents.DotNetBar.Controls.ProgressBarX()
        Me.cmdSangSep = New DevComponents.DotNetBar.ButtonX()
        Me.cmdSepStart = New DevComponents.DotNetBar.ButtonX()
        Me.cmdSepCancel = New DevComponents.DotNetBar.ButtonX()
        Me.cmdSepDelete = New DevComponents.DotNetBar.ButtonX()
        Me.cmdDelete = New DevComponents.DotNetBar.ButtonX()
        Me.cmdExit = New DevComponents.DotNetBar.ButtonX()
        Me.txtYear = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtMonth = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtDay = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.chkSkRepeat = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.cmdSkRepeat = New DevComponents.DotNetBar.ButtonX()
        Me.SuspendLayout()
        '
        'chkIB
        '
        '
        '
        '
        Me.chkIB.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkIB.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkIB.Location = New System.Drawing.Point(591, 58)
        Me.chkIB.Name = "chkIB"
        Me.chkIB.Size = New System.Drawing.Size(198, 23)
        Me.chkIB.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.chkIB.TabIndex = 1
        Me.chkIB.Text = "시작일자를 입원일자로 변환"
        Me.chkIB.TextColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.chkIB.Visible = False
        '
        'chkLimit
        '
        '
        '
        '
        Me.chkLimit.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkLimit.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkLimit.Location = New System.Drawing.Point(591, 87)
        Me.chkLimit.Name = "chkLimit"
        Me.chkLimit.Size = New System.Drawing.Size(162, 23)
        Me.chkLimit.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.chkLimit.TabIndex = 2
        Me.chkLimit.Text = "분리된건 상한제분리"
        Me.chkLimit.TextColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.chkLimit.Visible = False
        '
        'LabelX1
        '
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Font = New System.Drawing.Font("돋움", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX1.Location = New System.Drawing.Point(17, 41)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(50, 26)
        Me.LabelX1.TabIndex = 3
        Me.LabelX1.Text = "유형"
        Me.LabelX1.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'LabelX2
        '
        '
        '
        '
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.Font = New System.Drawing.Font("돋움", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX2.Location = New System.Drawing.Point(260, 42)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(77, 26)
        Me.LabelX2.TabIndex = 4
        Me.LabelX2.Text = "분리일자"
        Me.LabelX2.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'cmbYuhyung
        '
        Me.cmbYuhyung.DisplayMember = "Text"
        Me.cmbYuhyung.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbYuhyung.Font = New System.Drawing.Font("돋움", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cmbYuhyung.FormattingEnabled = True
        Me.cmbYuhyung.ItemHeight = 20
        Me.cmbYuhyung.Location = New System.Drawing.Point(73, 41)
        Me.cmbYuhyung.Name = "cmbYuhyung"
        Me.cmbYuhyung.Size = New System.Drawing.Size(150, 26)
        Me.cmbYuhyung.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.cmbYuhyung.TabIndex = 5
        '
        'Bar
        '
        '
        '
        '
        Me.Bar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.Bar.Location = New System.Drawing.Point(5, 73)
        Me.Bar.Name = "Bar"
        Me.Bar.Size = New System.Drawing.Size(511, 23)
        Me.Bar.TabIndex = 7
        Me.Bar.Text = "ProgressBarX1"
        '
        'cmdSangSep
        '
        Me.cmdSangSep.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdSangSep.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.cmdSangSep.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cmdSangSep.Location = New System.Drawing.Point(571, 12)
        Me.cmdSangSep.Name = "cmdSangSep"
        Me.cmdSangSep.Size = New System.Drawing.Size(85, 40)
        Me.cmdSangSep.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.cmdSangSep.TabIndex = 8
        Me.cmdSangSep.Text = "상한제분리"
        Me.cmdSangSep.Visible = False
        '
        'cmdSepStart
        '
        Me.cmdSepStart.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdSepStart.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.cmdSepStart.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cmdSepStart.Location = New System.Drawing.Point(82, 102)
        Me.cmdSepStart.Name = "cmdSepStart"
        Me.cmdSepStart.Size = New System.Drawing.Size(85, 34)
        Me.cmdSepStart.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.cmdSepStart.TabIndex = 9
        Me.cmdSepStart.Text = "분리시작"
        '
        'cmdSepCancel
        '
        Me.cmdSepCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdSepCancel.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.cmdSepCancel.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cmdSepCancel.Location = New System.Drawing.Point(169, 102)
        Me.cmdSepCancel.Name = "cmdSepCancel"
        Me.cmdSepCancel.Size = New System.Drawing.Size(85, 34)
        Me.cmdSepCancel.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.cmdSepCancel.TabIndex = 10
        Me.cmdSepCancel.Text = "분리취소"
        '
        'cmdSepDelete
        '
        Me.cmdSepDelete.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdSepDelete.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.cmdSepDelete.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cmdSepDelete.Location = New System.Drawing.Point(256, 102)
        Me.cmdSepDelete.Name = "cmdSepDelete"
        Me.cmdSepDelete.Size = New System.Drawing.Size(85, 34)
        Me.cmdSepDelete.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.cmdSepDelete.TabIndex = 11
        Me.cmdSepDelete.Text = "분리자료삭제"
        '
        'cmdDelete
        '
        Me.cmdDelete.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdDelete.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.cmdDelete.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cmdDelete.Location = New System.Drawing.Point(662, 12)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(85, 40)
        Me.cmdDelete.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.cmdDelete.TabIndex = 12
        Me.cmdDelete.Text = "마지막+시작" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "일삭제"
        Me.cmdDelete.Visible = False
        '
        'cmdExit
        '
        Me.cmdExit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdExit.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.cmdExit.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cmdExit.Location = New System.Drawing.Point(430, 102)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(85, 34)
        Me.cmdExit.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.cmdExit.TabIndex = 13
        Me.cmdExit.Text = "종료&E"
        '
        'txtYear
        '
        '
        '
        '
        Me.txtYear.Border.Class = "TextBoxBorder"
        Me.txtYear.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtYear.Font = New System.Drawing.Font("돋움", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtYear.Location = New System.Drawing.Point(343, 42)
        Me.txtYear.Name = "txtYear"
        Me.txtYear.PreventEnterBeep = True
        Me.txtYear.Size = New System.Drawing.Size(50, 25)
        Me.txtYear.TabIndex = 15
        Me.txtYear.Text = "2016"
        Me.txtYear.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMonth
        '
        '
        '
        '
        Me.txtMonth.Border.Class = "TextBoxBorder"
        Me.txtMonth.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtMonth.Font = New System.Drawing.Font("돋움", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtMonth.Location = New System.Drawing.Point(399, 42)
        Me.txtMonth.Name = "txtMonth"
        Me.txtMonth.PreventEnterBeep = True
        Me.txtMonth.Size = New System.Drawing.Size(35, 25)
        Me.txtMonth.TabIndex = 16
        Me.txtMonth.Text = "01"
        Me.txtMonth.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDay
        '
        '
        '
        '
        Me.txtDay.Border.Class = "TextBoxBorder"
        Me.txtDay.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtDay.Font = New System.Drawing.Font("돋움", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtDay.Location = New System.Drawing.Point(440, 42)
        Me.txtDay.Name = "txtDay"
        Me.txtDay.PreventEnterBeep = True
        Me.txtDay.Size = New System.Drawing.Size(35, 25)
        Me.txtDay.TabIndex = 17
        Me.txtDay.Text = "31"
        Me.txtDay.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chkSkRepeat
        '
        '
        '
        '
        Me.chkSkRepeat.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkSkRepeat.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkSkRepeat.Location = New System.Drawing.Point(343, 13)
        Me.chkSkRepeat.Name = "chkSkRepeat"
        Me.chkSkRepeat.Size = New System.Drawing.Size(162, 23)
        Me.chkSkRepeat.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.chkSkRepeat.TabIndex = 18
        Me.chkSkRepeat.Text = "진료상병 반복"
        Me.chkSkRepeat.TextColor = System.Drawing.Color.Blue
        '
        'cmdSkRepeat
        '
        Me.cmdSkRepeat.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdSkRepeat.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.cmdSkRepeat.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cmdSkRepeat.Location = New System.Drawing.Point(343, 102)
        Me.cmdSkRepeat.Name = "cmdSkRepeat"
        Me.cmdSkRepeat.Size = New System.Drawing.Size(85, 34)
        Me.cmdSkRepeat.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.cmdSkRepeat.TabIndex = 19
        Me.cmdSkRepeat.Text = "상병반복"
        '
        'frmChSeparation
        '
        Me.ClientSize = New System.Drawing.Size(518, 147)
        Me.Controls.Add(Me.cmdSkRepeat)
        Me.Controls.Add(Me.chkSkRepeat)
        Me.Controls.Add(Me.txtDay)
        Me.Controls.Add(Me.txtMonth)
        Me.Controls.Add(Me.txtYear)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.cmdDelete)
        Me.Controls.Add(Me.cmdSepDelete)
        Me.Controls.Add(Me.cmdSepCancel)
        Me.Controls.Add(Me.cmdSepStart)
        Me.Controls.Add(Me.cmdSangSep)
        Me.Controls.Add(Me.Bar)
        Me.Controls.Add(Me.cmbYuhyung)
        Me.Controls.Add(Me.LabelX2)
        Me.Controls.Add(Me.LabelX1)
        Me.Controls.Add(Me.chkLimit)
        Me.Controls.Add(Me.chkIB)
        Me.EnableGlass = False
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(2500, 1500)
        Me.Name = "frmChSeparation"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "청구일자분리"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents chkIB As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chkLimit As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents cmbYuhyung As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents Bar As DevComponents.DotNetBar.Controls.ProgressBarX
    Friend WithEvents cmdSangSep As DevComponents.DotNetBar.ButtonX
    Friend WithEvents cmdSepStart As DevComponents.DotNetBar.ButtonX
    Friend WithEvents cmdSepCancel As DevComponents.DotNetBar.ButtonX
    Friend WithEvents cmdSepDelete As DevComponents.DotNetBar.ButtonX
    Friend WithEvents cmdDelete As DevComponents.DotNetBar.ButtonX
    Friend WithEvents cmdExit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents txtYear As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtDay As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtMonth As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents cmdSkRepeat As DevComponents.DotNetBar.ButtonX
    Friend WithEvents chkSkRepeat As DevComponents.DotNetBar.Controls.CheckBoxX
End Class
