' Shows one read-only colored label for each saved day range and maps a day count to its range's
' color. The labels are built on Load and rebuilt after the settings dialog closes, and
' GetColorByDay reads the list loaded by the latest rebuild.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository

Public Class DayRangeToColor
    Private _dcs As List(Of DayColorModel)
    Public Sub New()

        ' 이 호출은 디자이너에 필요합니다.
        InitializeComponent()

        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하십시오.
        If ComponentModel.LicenseManager.UsageMode <> ComponentModel.LicenseUsageMode.Designtime Then
            AddHandler Me.Load, Sub()
                                    AddControl()
                                End Sub
        End If
    End Sub
    Private Sub AddControl()
        _dcs = DayColorRepository.GetModels()
        ' The controls are copied out before Clear so that each one can still be disposed after it
        ' is removed.
        Dim oldControls(Me.stPnl.Controls.Count - 1) As Control
        Me.stPnl.Controls.CopyTo(oldControls, 0)
        Me.stPnl.Controls.Clear()
        For Each oldControl In oldControls
            oldControl.Dispose()
        Next
        Dim w = 0
        For Each dc In _dcs
            Dim tb As New DayRangeTextBox(dc)
            w += tb.WidthIncludingMargins()
            Me.stPnl.Controls.Add(tb)
        Next
        ' The width is 35 pixels plus every label's width and margins, so three labels of 82 each
        ' give 281.
        Me.Width = 35 + w
    End Sub
    Private Class DayRangeTextBox
        Inherits TextEdit
        Public Sub New(dcModel As DayColorModel)
            ' A range starting at 0 shows only its upper bound: 0..20 reads 20일 이하, while 120..150
            ' reads 120~150일.
            If dcModel.OrMore = 0 AndAlso dcModel.OrLess > 0 Then
                Me.EditValue = $"{dcModel.OrLess}일 이하"
            Else
                Me.EditValue = $"{dcModel.OrMore}~{dcModel.OrLess}일"
            End If
            Me.Properties.Appearance.BackColor = dcModel.Color
            Me.Location = New System.Drawing.Point(85, 14)
            Me.Name = "TextEdit1"
            Me.Properties.Appearance.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
            Me.Properties.Appearance.ForeColor = System.Drawing.Color.Black
            Me.Properties.Appearance.Options.UseBackColor = True
            Me.Properties.Appearance.Options.UseFont = True
            Me.Properties.Appearance.Options.UseTextOptions = True
            Me.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
            Me.Properties.ReadOnly = True
            Me.Size = New System.Drawing.Size(76, 18)
        End Sub
        Public Function WidthIncludingMargins() As Integer
            Return Me.Width + Me.Margin.Left + Me.Margin.Right
        End Function
    End Class
    Private Sub btnSetting_Click(sender As Object, e As EventArgs) Handles btnSetting.Click
        Using frm As New FrmDayRangeToColorSetting
            frm.ShowDialog()
            ' The labels are rebuilt whatever the dialog returns, which picks up any saved
            ' changes.
            AddControl()
        End Using
    End Sub
    Public Function GetColorByDay(day As Integer) As Color
        ' Find returns the first matching range, so an overlap goes to the earlier entry; with the
        ' defaults, day 150 gives Yellow, day 10 DeepPink and day 100 Transparent.
        Dim findModel = _dcs.Find(Function(x) x.OrMore <= day AndAlso day <= x.OrLess)
        If findModel IsNot Nothing Then
            Return findModel.Color
        End If
        Return Color.Transparent
    End Function
End Class
