Partial Class frmEDISutakJungsan
    Inherits DevComponents.DotNetBar.OfficeForm

End Class
