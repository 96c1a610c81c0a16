<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDayRangeToColorSetting
    Inherits DevExpress.XtraEditors.XtraForm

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

    Private components As System.ComponentModel.IContainer

    ' The view of the day-colour settings (opened by DayRangeToColor.btnSetting): one row per range
    ' (이상, 이하, 색상) and the buttons below it.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.grdRange = New System.Windows.Forms.DataGridView()
        Me.colOrMore = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOrLess = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colColor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.btnAdd = New DevExpress.XtraEditors.SimpleButton()
        Me.btnDelete = New DevExpress.XtraEditors.SimpleButton()
        Me.btnDefault = New DevExpress.XtraEditors.SimpleButton()
        Me.btnSave = New DevExpress.XtraEditors.SimpleButton()
        Me.btnClose = New DevExpress.XtraEditors.SimpleButton()
        Me.cdlgColor = New System.Windows.Forms.ColorDialog()
        CType(Me.grdRange, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'grdRange
        '
        Me.grdRange.AllowUserToAddRows = False
        Me.grdRange.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colOrMore, Me.colOrLess, Me.colColor})
        Me.grdRange.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdRange.Name = "grdRange"
        Me.grdRange.RowHeadersWidth = 24
        Me.grdRange.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdRange.MultiSelect = False
        Me.colOrMore.HeaderText = "이상(일)"
        Me.colOrMore.Name = "colOrMore"
        Me.colOrMore.Width = 80
        Me.colOrLess.HeaderText = "이하(일)"
        Me.colOrLess.Name = "colOrLess"
        Me.colOrLess.Width = 80
        Me.colColor.HeaderText = "색상"
        Me.colColor.Name = "colColor"
        Me.colColor.ReadOnly = True
        Me.colColor.Width = 90
        '
        'pnlBottom
        '
        Me.pnlBottom.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnAdd, Me.btnDelete, Me.btnDefault, Me.btnSave, Me.btnClose})
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(320, 36)
        Me.btnAdd.Location = New System.Drawing.Point(4, 6)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(58, 24)
        Me.btnAdd.Text = "추가"
        Me.btnDelete.Location = New System.Drawing.Point(66, 6)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(58, 24)
        Me.btnDelete.Text = "삭제"
        Me.btnDefault.Location = New System.Drawing.Point(128, 6)
        Me.btnDefault.Name = "btnDefault"
        Me.btnDefault.Size = New System.Drawing.Size(58, 24)
        Me.btnDefault.Text = "기본값"
        Me.btnSave.Location = New System.Drawing.Point(190, 6)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(58, 24)
        Me.btnSave.Text = "저장"
        Me.btnClose.Location = New System.Drawing.Point(252, 6)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(58, 24)
        Me.btnClose.Text = "닫기"
        '
        'FrmDayRangeToColorSetting
        '
        Me.ClientSize = New System.Drawing.Size(320, 220)
        Me.Controls.Add(Me.grdRange)
        Me.Controls.Add(Me.pnlBottom)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmDayRangeToColorSetting"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "입원일수별 색상 설정"
        CType(Me.grdRange, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlBottom.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents grdRange As System.Windows.Forms.DataGridView
    Friend WithEvents colOrMore As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colOrLess As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colColor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents btnAdd As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnDelete As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnDefault As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cdlgColor As System.Windows.Forms.ColorDialog
End Class
