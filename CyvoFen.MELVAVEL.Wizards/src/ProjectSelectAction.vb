' First page of the project wizard. On entry it needs a Concept in the session under "ConceptRef".
' It reloads that concept's projects and enables the manage button only when at least one project
' exists. Each button hands control to another page through Frame.Go. The manage path first
' records WizardModify in the session. Help text is prepared on entry, so the link only has to
' show the dialog.
Imports System.ComponentModel
Imports TorreTo.Shell.Wizard
Imports Cyvofen.MELVAVEL.WizardUtilities
Imports Cyvofen.MELVAVEL.DataObjects

<ToolboxItem(False)> _
Public Class ProjectSelectAction
#Region " Private Event Handlers "

    Private Sub ProjectSelectAction_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill
    End Sub

    Private Sub ProjectSelectAction_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        Me.Title = "What do you want to do?"

        If Not Me.Frame.GetSession(Of Concept)("ConceptRef") Is Nothing Then
            With Me.Frame.GetSession(Of Concept)("ConceptRef")
                .LoadProjects(False)
                ' Example: with zero projects only the add button is usable. The count is re-read
                ' after LoadProjects on every entry, so returning to this page re-evaluates it.
                If .Projects.Count = 0 Then
                    Me.cmdManageProject.Enabled = False
                Else
                    Me.cmdManageProject.Enabled = True
                End If
            End With
        Else
            Throw New NullReferenceException("Missing concept reference")
        End If

        'set help dialog
        Me.Frame.HelpDialog.Title = linkWhatAreProjects.Text
        Me.Frame.HelpDialog.HelpText = Resources.Project.Text.ProjectSelectAction_HelpText

        'Load images
        cmdAddProject.Image = Resources.Project.Images.project_add_48x48
        cmdManageProject.Image = Resources.Project.Images.project_settings_48x48

    End Sub

    Private Sub cmdAddProject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddProject.Click
        Me.Frame.Go(GetType(ProjectSelectCreateAction))
    End Sub

    Private Sub cmdManageProject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdManageProject.Click
        ' The mode is written before navigating, so it is already in the session when
        ' ProjectSelectProject is entered. The copy path on the create-action page reaches the
        ' same page with WizardCopy instead.
        Me.Frame.WizardSession("WizardMode") = WizardMode.WizardModify
        Me.Frame.Go(GetType(ProjectSelectProject))
    End Sub

    Private Sub linkWhatAreProjects_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkWhatAreProjects.LinkClicked
        Me.Frame.HelpDialog.Show()
    End Sub

#End Region

End Class
