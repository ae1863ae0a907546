Partial Class frmEDISutakAddSimsa
    Inherits DevComponents.DotNetBar.OfficeForm

End Class
