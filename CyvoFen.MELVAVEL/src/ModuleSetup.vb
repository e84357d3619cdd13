Option Strict On
Option Explicit On

''' <summary>
''' Module entry point: AddServices registers ConceptService and Load creates and runs the work
''' items, each behind its own licensing check.
''' </summary>
Public Class ModuleSetup
    Inherits TorreTo.CompositeUI.ModuleInit

    Private m_InnerRootWorkItem As TorreTo.CompositeUI.WorkItem = Nothing

    Private m_BaseWorkItem As BaseWorkItem = Nothing
    Private m_WizardWorkItem As WizardWorkItem = Nothing

    ''' <summary>
    ''' Gets or sets the root work item of the shell.
    ''' </summary>
    ''' <value></value>
    <TorreTo.CompositeUI.ServiceDependency()> _
    Public WriteOnly Property RootWorkItem() As TorreTo.CompositeUI.WorkItem
        Set(ByVal Value As TorreTo.CompositeUI.WorkItem)
            ' AddServices and Load both use this without a null check, so it must be injected
            ' before either runs.
            m_InnerRootWorkItem = Value
        End Set
    End Property


    ''' <summary>
    ''' Adds to the workItems the services provided by the module.
    ''' </summary>
    Public Overloads Overrides Sub AddServices()
        MyBase.AddServices()

        'If licensing services were not loaded and this application is licensed for the module then setup the licensing workitem
        If TorreTo.Shell.Common.Functions.IsLicensingLoaded(m_InnerRootWorkItem) = False AndAlso (TorreTo.Licensing.Utilities.IsLicensed Or TorreTo.Licensing.Utilities.IsDemo) AndAlso TorreTo.Licensing.Utilities.HasFeature("CyvoFen Change Management") Then
            ' Unlike Load, this needs HasFeature even in demo mode.
            m_InnerRootWorkItem.Services.AddNew(Of ConceptService)()
        End If


    End Sub

    ''' <summary>
    ''' Loads the work item, adds views, handlers, and commands.  
    ''' </summary>
    Public Overrides Sub Load()
        MyBase.Load()

        ' AndAlso binds tighter than Or, so IsDemo alone loads the work items, even when licensing
        ' is already loaded.
        If TorreTo.Shell.Common.Functions.IsLicensingLoaded(m_InnerRootWorkItem) = False AndAlso (TorreTo.Licensing.Utilities.IsLicensed And TorreTo.Licensing.Utilities.HasFeature("CyvoFen Change Management")) Or TorreTo.Licensing.Utilities.IsDemo Then
            ' Initialize work items
            m_BaseWorkItem = m_InnerRootWorkItem.WorkItems.AddNew(Of BaseWorkItem)("MELVAVEL.BaseWorkItem")
            m_WizardWorkItem = m_InnerRootWorkItem.WorkItems.AddNew(Of WizardWorkItem)("MELVAVEL.WizardWorkItem")
            ' Run the work items
            m_BaseWorkItem.Run()
            m_WizardWorkItem.Run()

            ' Load the test module on the development domain
            If Environment.UserDomainName = "NSDEV" Then
                ' The domain compare is case-sensitive.
                m_InnerRootWorkItem.WorkItems.AddNew(Of TestWorkItem)("MELVAVEL.TestWorkItem").Run()
            End If
        End If
    End Sub

End Class
