' Declares the viewer form's search button and two date inputs, with events so handlers can bind
' to them.
Partial Class frmEMRViewer
    Inherits DevComponents.DotNetBar.OfficeForm

    Public WithEvents cmdSearch As DevComponents.DotNetBar.ButtonX
    Public WithEvents dtpSYmd As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Public WithEvents dtpEymd As DevComponents.Editors.DateTimeAdv.DateTimeInput
End Class
