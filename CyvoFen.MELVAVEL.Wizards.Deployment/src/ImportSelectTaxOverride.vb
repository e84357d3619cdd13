''' <summary>
''' Empty wizard page, kept out of the designer toolbox, with no behavior of its own.
''' </summary>
<System.ComponentModel.ToolboxItem(False)> _
Public Class ImportSelectTaxOverride
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

End Class
