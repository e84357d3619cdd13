' Lists each project of the session concept as a command button. Clicking one records a group
' deployment of that project with full data and jumps to the export-method page. A missing
' ConceptRef throws as soon as the page is entered.
Imports CyvoFen.MELVAVEL.Wizards.Resources.Project
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Shell.Wizard

Public Class DeploymentSelectProject

    Private Sub DeploymentSelectProject_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyClass.Load
        Me.Dock = System.Windows.Forms.DockStyle.Fill
    End Sub

    Private Sub DeploymentSelectProject_WizardPageEnter(ByVal sender As Object, ByVal e As PageEventArgs) Handles MyClass.WizardPageEnter
        Me.Title = "Select a project"
        If Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Concept)("ConceptRef") IsNot Nothing Then

            ' The old buttons are disposed and cleared so that re-entering the page rebuilds the
            ' list instead of adding duplicates.
            ModuleExtender.DisposeControls(flpProjects)
            flpProjects.Controls.Clear()

            For Each projectItem As Cyvofen.MELVAVEL.DataObjects.Project In Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Concept)("ConceptRef").Projects
                ModuleExtender.CreateCommandButton(projectItem.Name, projectItem.Description, projectItem, Images.project_blue_right_48x48, New EventHandler(AddressOf GroupClicked), flpProjects)
            Next
        Else
            Throw New System.NullReferenceException("You must set the Frame.WizardSession(""ConceptRef"") Property")
        End If

    End Sub


    ''' <summary>
    ''' Only a non-null sender is acted on. The clicked button's Tag becomes ProjectRef, and
    ''' DeployTo and DataMode tell later pages what kind of deployment this is.
    ''' </summary>
    Private Sub GroupClicked(ByVal sender As Object, ByVal e As EventArgs)
        If sender IsNot Nothing Then
            Me.Frame.WizardSession("DeployTo") = "Group"
            Me.Frame.WizardSession("ProjectRef") = CType(sender, Control).Tag
            Me.Frame.WizardSession("DataMode") = "Full"
            Me.Frame.Go(GetType(DeploymentSelectExportMethod))
        End If
    End Sub

End Class
