Namespace Designers
Partial Class ScreenDesigner
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

End Class
End Namespace
