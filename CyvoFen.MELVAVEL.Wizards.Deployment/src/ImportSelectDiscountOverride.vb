' Declares the class hidden from the designer toolbox, with no members defined in this body.
Imports System.ComponentModel

<ToolboxItem(False)> _
Public Class ImportSelectDiscountOverride

End Class
