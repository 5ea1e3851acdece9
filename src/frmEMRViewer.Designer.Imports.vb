Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread
Imports FarPoint.Win

Partial Class frmEMRViewer
    Inherits DevComponents.DotNetBar.OfficeForm

End Class
