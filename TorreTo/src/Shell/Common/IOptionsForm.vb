Namespace Shell.Common

    ''' <summary>A page of the Options dialog (the "OptionsDialog" site).</summary>
    Public Interface IOptionsForm
        ReadOnly Property Name() As String
        ReadOnly Property Description() As String
        ReadOnly Property Icon() As Image
        ReadOnly Property PropertyObject() As Control
        Sub Save()
    End Interface

    ''' <summary>An options page that shows help text and is given the work item it belongs to.</summary>
    Public Interface IOptionsFormExpanded
        ReadOnly Property HelpText() As String
        WriteOnly Property RootWorkItem() As CompositeUI.WorkItem
    End Interface

End Namespace
