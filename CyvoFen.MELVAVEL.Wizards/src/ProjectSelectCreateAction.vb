' Page where the user chooses between a blank project and a copy of an existing one. Entry
' requires the session's "ConceptRef" Concept and reloads its projects. The copy button is enabled
' only if at least one project exists. The blank path creates a project from the concept, stores
' it as "ProjectRef" with WizardAdd mode and moves to ProjectEnterName. The copy path only sets
' WizardCopy and moves to ProjectSelectProject, so that page tells the two flows apart by mode.
Imports System.ComponentModel
Imports TorreTo.Shell.Wizard
Imports Cyvofen.MELVAVEL.WizardUtilities
Imports Cyvofen.MELVAVEL.DataObjects

<ToolboxItem(False)> _
Public Class ProjectSelectCreateAction

#Region " Private Events "
    Private Sub ProjectSelectCreateAction_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill
    End Sub

    Private Sub ProjectSelectCreateAction_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        Me.Title = "How would you like to create your new project?"

        If Not Me.Frame.GetSession(Of Concept)("ConceptRef") Is Nothing Then
            With Me.Frame.GetSession(Of Concept)("ConceptRef")
                .LoadProjects(False)
                ' Zero projects means there is nothing to copy, so only the blank option stays
                ' enabled.
                If .Projects.Count = 0 Then
                    Me.cmdCopyExistingGroup.Enabled = False
                Else
                    Me.cmdCopyExistingGroup.Enabled = True
                End If
            End With
        Else
            Throw New NullReferenceException("You must set the concept reference before loading this wizard")
        End If

        'set help dialog
        Me.Frame.HelpDialog.Title = lnkHelpText.Text
        ' The dialog title is taken from the link label's own text, so the heading matches the
        ' link that opens it.
        Me.Frame.HelpDialog.HelpText = Resources.Project.Text.ProjectSelectCreateAction_HelpText

        'Load images
        cmdCreateBlankGroup.Image() = Resources.Project.Images.project_add_48x48
        cmdCopyExistingGroup.Image() = Resources.Project.Images.project_search_48x48
    End Sub

    Private Sub cmdCreateBlankGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCreateBlankGroup.Click
        ' The new project is stored in the session before the mode is set and before navigation,
        ' so the next page finds both values on entry.
        Me.Frame.WizardSession("ProjectRef") = Me.Frame.GetSession(Of Concept)("ConceptRef").CreateProject

        'Set wizard mode
        Me.Frame.WizardSession("WizardMode") = WizardMode.WizardAdd

        Me.Frame.Go(GetType(ProjectEnterName))
    End Sub

    Private Sub cmdCopyExistingGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyExistingGroup.Click
        'Set wizard mode
        Me.Frame.WizardSession("WizardMode") = WizardMode.WizardCopy

        Me.Frame.Go(GetType(ProjectSelectProject))
    End Sub

    Private Sub lnkHelpText_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelpText.LinkClicked
        Me.Frame.HelpDialog.Show()
    End Sub
#End Region
End Class
