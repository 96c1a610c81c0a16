Partial Class AdmissionForm
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents cmbIB As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents LabelX27 As DevComponents.DotNetBar.LabelX
    Friend WithEvents cmbDo As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents LabelX28 As DevComponents.DotNetBar.LabelX
    Friend WithEvents cmbChojae As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents LabelX29 As DevComponents.DotNetBar.LabelX
    Friend WithEvents cmdBs As DevComponents.DotNetBar.ButtonX
    Friend WithEvents LabelX30 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtSBs As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX31 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtMBs As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblPrevBonKumak As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtLBs As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtChart As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents chkHighRisk As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents dtpYmd As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents cmdBsh As DevComponents.DotNetBar.ButtonX
    Friend WithEvents IbDateInput As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents cmdTe As DevComponents.DotNetBar.ButtonX
    Friend WithEvents txtTime1 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents cmdWj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents txtTime2 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents cmdit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents txtName As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents cmbTermIndex As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents mskJumin As DevComponents.DotNetBar.Controls.MaskedTextBoxAdv
    Friend WithEvents cmbDayIndex As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents txtPiboname As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents cmbTeIndex As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents txtTel As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents cmbIbIndex As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents txtJuso As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents chkSanjae As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents txtChamgo As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents chkEnd As DevComponents.DotNetBar.Controls.CheckBoxX
End Class
