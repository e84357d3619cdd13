' Fallback page that offers either to start project creation or to cancel the whole wizard. Its
' title, button captions, descriptions and images are set in code on every page entry through
' SetPropertiesFromResources. Choosing yes moves to ProjectSelectCreateAction, which in turn
' throws on entry unless a Concept is stored under "ConceptRef" in the session.
Imports System.ComponentModel
Imports TorreTo.Shell.Wizard

<ToolboxItem(False)> _
Public Class ProjectSelectCreateProject
#Region "Private events"

    Private Sub ProjectSelectCreateProject_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill
    End Sub

    Private Sub ProjectSelectCreateProject_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        SetPropertiesFromResources()
    End Sub

    Private Sub cmdAddProject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddProject.Click
        Me.Frame.Go(GetType(ProjectSelectCreateAction))
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' This ends the whole wizard through the frame instead of stepping back a page.
        Me.Frame.Cancel()
    End Sub

    Private Sub SetPropertiesFromResources()
        'Retrieve image resources

        Me.Title = "You must create a project in NCM before importing items"

        cmdAddProject.Image = Resources.Project.Images.project_add_48x48
        cmdAddProject.Text = "Yes, add a project now"
        cmdAddProject.Description = "You will be taken to the project wizard."

        cmdCancel.Image = Resources.Project.Images.project_shield_warn_48x48
        cmdCancel.Text = "No, I will add a project later"
        cmdCancel.Description = "You will not be able to import items at this point."
    End Sub
#End Region
End Class
