Partial Class frmPayList
    Inherits DevComponents.DotNetBar.OfficeForm

    Public WithEvents txtJuso As TextBox
    Public WithEvents txtChart As TextBox
End Class
