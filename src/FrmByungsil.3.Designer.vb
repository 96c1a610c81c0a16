Partial Class FrmByungsil
    Inherits DevComponents.DotNetBar.OfficeForm

End Class
