<System.ComponentModel.ToolboxItem(False)> _
Public Partial Class NamedObjectEnterNameWizardPage(Of T As DataObjects.NamedTimestampedObject)
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage


End Class
