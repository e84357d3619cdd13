Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Shell.Wizard

''' <summary>
''' Final page of the project wizard, which ProjectEnterName sets as the next page after the
''' associate-site pages; it shows the session project's name and offers save or cancel.
''' </summary>
<System.ComponentModel.ToolboxItem(False)> _
Public Class ProjectSaveExit
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

    Private Sub ProjectSaveExit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' Titles and button images are set again on every entry, so a name copied to the project by
    ''' ProjectEnterName's leave handler shows here.
    ''' </summary>
    Private Sub ProjectSaveExit_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageEnter
        ' The project is read here only to build the page titles.
        Dim project As Project = Me.Frame.GetSession(Of Project)("ProjectRef")

        Me.Title = String.Format("Setup is complete, save changes to {0}?", project.Name)
        Me.HeaderTitle = String.Format("Saving '{0}' project", project.Name)
        ' Clearing the local variable only drops this method's reference; the project stays in the
        ' session under "ProjectRef".
        project = Nothing
        cmdSave.Image = CyvoFen.MELVAVEL.Wizards.Resources.Project.Images.project_check_48x48
        cmdCancel.Image = CyvoFen.MELVAVEL.Wizards.Resources.Project.Images.project_delete_48x48

    End Sub

    ''' <summary>
    ''' Reads the project from the session again at click time instead of keeping it from page
    ''' entry.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim project As Project = Me.Frame.GetSession(Of Project)("ProjectRef")
        ' Finish runs only if Save returns without throwing.
        project.Save(True)

        Me.Frame.Finish()

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Nothing is saved from this page on cancel.
        Me.Frame.Cancel()
    End Sub

End Class
