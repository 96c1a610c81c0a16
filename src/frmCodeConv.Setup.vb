' Prepares a form of option buttons, a date range and a combo box before use. The constructor
' fills one combo once the designer controls exist, then a caller runs firstSetting to apply its
' options, set both dates to today and fill cmbSaup. Opening cmbSaup refills it from the current
' optHanbang state. Checking chkAll disables the panel and clears the chart and name boxes.
Option Strict Off
Option Explicit On

Imports pelnodexModComSpread

Partial Public Class frmCodeConv
    Inherits DevComponents.DotNetBar.OfficeForm

#Region " 전역변수 설정 "

    Private rightCol As Integer = -1

#End Region

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' This must follow InitializeComponent, because the controls it fills are created there.
        Call TaComboSet()
    End Sub

    Public Function firstSetting(Optional ByVal dataGubun As String = "1",
                                 Optional ByVal Weibgu As String = "1",
                                 Optional ByVal tHanbang As Boolean = False) As Boolean

        SpreadSetCursor(Me)

        ' Only "2" after trimming checks optChungData; any other value leaves the default option.
        If Trim(dataGubun) = "2" Then optChungData.Checked = True
        If tHanbang Then optHanbang.Checked = True

        ' Any value other than "2", including an empty string, selects optIb.
        If Trim(Weibgu) = "2" Then
            optWe.Checked = True
        Else
            optIb.Checked = True
        End If

        dtpSymd.Value = Format(Date.Now, "yyyy-MM-dd")
        dtpEymd.Value = Format(Date.Now, "yyyy-MM-dd")

        ' The first load passes True, while the drop-down refill passes False.
        Call saupComboSet(Me.cmbSaup, tHanbang, True)

        firstSetting = True
    End Function

    Private Sub chkAll_CheckedChanged(sender As Object, e As EventArgs) Handles chkAll.CheckedChanged
        If chkAll.Checked = True Then
            pnlInjuk.Enabled = False
            txtChart.Text = ""
            txtSuname.Text = ""
        Else
            pnlInjuk.Enabled = True
            txtChart.Focus()
        End If

    End Sub

    Private Sub cmbSaup_DropDown(sender As Object, e As EventArgs) Handles cmbSaup.DropDown
        Dim tHanbang As Boolean = False

        tHanbang = False
        If optHanbang.Checked = True Then tHanbang = True
        Call saupComboSet(Me.cmbSaup, tHanbang, False)

    End Sub

    Private Sub cmdInjuk_Click(sender As Object, e As EventArgs) Handles cmdInjuk.Click
        Call injukSeek("수진자명", "")
    End Sub


End Class
