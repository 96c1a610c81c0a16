<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmBalNumApp
    Inherits DevComponents.DotNetBar.OfficeForm

    <System.Diagnostics.DebuggerNonUserCode()>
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

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.txtNumber = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.btnSeek = New DevComponents.DotNetBar.ButtonX()
        Me.btnExit = New DevComponents.DotNetBar.ButtonX()
        Me.LabelX1.Location = New System.Drawing.Point(12, 14)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(90, 23)
        Me.LabelX1.Text = "다음 차트번호"
        Me.txtNumber.Location = New System.Drawing.Point(108, 14)
        Me.txtNumber.Name = "txtNumber"
        Me.txtNumber.ReadOnly = True
        Me.txtNumber.Size = New System.Drawing.Size(120, 23)
        Me.btnSeek.Location = New System.Drawing.Point(60, 52)
        Me.btnSeek.Name = "btnSeek"
        Me.btnSeek.Size = New System.Drawing.Size(80, 26)
        Me.btnSeek.Text = "재조회"
        Me.btnExit.Location = New System.Drawing.Point(148, 52)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(80, 26)
        Me.btnExit.Text = "닫기"
        Me.ClientSize = New System.Drawing.Size(244, 92)
        Me.Controls.Add(Me.LabelX1)
        Me.Controls.Add(Me.txtNumber)
        Me.Controls.Add(Me.btnSeek)
        Me.Controls.Add(Me.btnExit)
        Me.Name = "FrmBalNumApp"
        Me.Text = "차트번호 발번"
    End Sub

    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtNumber As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents btnSeek As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnExit As DevComponents.DotNetBar.ButtonX
End Class
