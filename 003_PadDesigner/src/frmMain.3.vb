Partial Public Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

End Class
