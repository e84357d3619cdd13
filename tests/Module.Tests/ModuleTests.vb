Imports TorreTo.CompositeUI
Imports TorreTo.CompositeUI.WinForms

Public Class ModuleTests

    ''' <summary>The shell's own loader with no message loop: it loads the modules and returns.</summary>
    Private Class LoaderOnly
        Inherits FormShellApplication(Of WorkItem, Form)
        Public Root As WorkItem
        Protected Overrides Sub Start()
            Root = RootWorkItem
        End Sub
    End Class

    <Fact>
    Public Sub LicenceRefusedSoModuleSetupLoadsNothing()
        Assert.False(TorreTo.Licensing.Utilities.IsLicensed)
        Assert.False(TorreTo.Licensing.Utilities.IsDemo)
        Assert.False(TorreTo.Licensing.Utilities.HasFeature("CyvoFen Change Management"))
        Assert.Contains(GetType(ModuleSetup).Assembly, New Services.ReflectionModuleEnumerator().EnumerateModules())

        Dim shell As New LoaderOnly
        shell.Run()
        Assert.False(shell.Root.Services.Contains(Of ConceptService)())
        Assert.False(shell.Root.WorkItems.Contains("MELVAVEL.BaseWorkItem"))
        Assert.False(shell.Root.WorkItems.Contains("MELVAVEL.WizardWorkItem"))
    End Sub

End Class
