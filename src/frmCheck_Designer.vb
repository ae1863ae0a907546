Partial Class frmCheck
    Inherits DevComponents.DotNetBar.OfficeForm

End Class
