' Wizard page where the screen being added or edited is assigned to one of its concept's active
' projects, with a button that opens a nested project wizard. Concept, screen and mode all come
' from the shared wizard session. The chosen project is written back to the screen only when the
' page is left with a valid selection, and the next page is always ScreenSaveExit.
Imports CyvoFen.MELVAVEL.DataObjects
Imports CyvoFen.MELVAVEL.Wizards.WizardUtilities
Imports TorreTo.Shell
Imports TorreTo.Shell.Wizard
Imports CyvoFen.MELVAVEL.Wizards.Resources
Imports System.ComponentModel
Imports System.Text


Public Class ScreenSelectProject
    Inherits SegoeUIWizardPage

    Private ReadOnly Property Concept As Concept
        Get
            Return Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property

    Private ReadOnly Property Screen As Screen
        Get
            Return Frame.GetSession(Of Screen)("ScreenRef")
        End Get
    End Property

    Private ReadOnly Property WizardMode As WizardMode
        Get
            Return Frame.GetSession(Of WizardMode)("WizardMode")
        End Get
    End Property

#Region " Form Events "

    ''' <summary>
    ''' Form load
    ''' </summary>
    ''' <param name="sender">Sender</param>
    ''' <param name="e">Event args</param>
    Private Sub ScreenSelectProject_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill
        Me.MustValidateForm = True
        SetNextPage()
    End Sub

    Private Sub ScreenSelectProject_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        SetPropertiesFromResource()

        'Hide the error message.
        lblErrorMessage.Visible = False

        ' Reloaded on every entry, so projects added or changed since the last visit are listed.
        Concept.LoadProjects(False)

        'The default project is no longer loaded. But maybe the user doesn't have a project yet. Set it up here.
        If Concept.Projects.Count = 0 Then
            Concept.Projects.Add(Concept.CreateProject("Default Project")).Save(True)
        End If

        With cmbProjects
            .Items.Clear()
            ' Only active projects are offered, so the screen's current project may be missing
            ' from the list.
            .Items.AddRange(Concept.Projects.GetActive.ToArray)

            ' Matching is by ID, so a project object loaded separately from the screen's still
            ' matches; if two items share an ID, the last one stays selected.
            If Not Screen.Project Is Nothing Then
                For Each prj As Project In .Items
                    If Not Screen.Project Is Nothing Then
                        If (prj.ID = Screen.Project.ID) Then .SelectedIndex = .Items.IndexOf(prj)
                    End If
                Next
            ElseIf .Items.Count > 0 Then
                .SelectedIndex = 0
            End If

            'Protect against 0 selected index if there are no items
            If .Items.Count > 0 AndAlso .SelectedIndex < 0 Then .SelectedIndex = 0

        End With

        SetNextPage()

    End Sub

    Private Sub ScreenSelectProject_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
        'If validating, keep this info
        If ValidateForm() Then
            ' Only a valid choice is stored; with no selection the screen keeps its previous
            ' project.
            Screen.Project = cmbProjects.SelectedItem
        End If

    End Sub

    Private Sub cmbProjects_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbProjects.SelectedIndexChanged
        If cmbProjects.SelectedIndex >= 0 Then
            ' The items are Project objects, so the description comes straight from the selected
            ' one; index -1, as after a cleared list, blanks it.
            lblProjectDescription.Text = CType(cmbProjects.SelectedItem, Project).Description
        Else
            lblProjectDescription.Text = String.Empty
        End If
    End Sub

#End Region

#Region " Button events "

    ''' <summary>
    ''' Open the add project wizard
    ''' </summary>
    ''' <param name="sender">Sender</param>
    ''' <param name="e">Event args</param>
    Private Sub cmdProject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdProject.Click
        ' The nested wizard has its own frame, so the concept reference is copied into its
        ' session; ShowDialog blocks until it closes.
        Using wiz As New AeroWizard
            With wiz
                .Title = "Project"
                .HeaderImage = Resources.Project.Images.product_in_proccess_48
                .Frame.SetSession("ConceptRef", CType(Me.Frame.WizardSession("ConceptRef"), Concept))
                .Frame.Go(GetType(ProjectSelectAction))
                .ShowDialog(Me.ParentForm)
            End With


            ' After the dialog the list is rebuilt from a fresh load so projects created there
            ' appear; here there is no fallback to the first item, so when the screen's project is
            ' not among the active ones nothing stays selected and ValidateForm will report it.
            With Concept
                .LoadProjects(False)
                cmbProjects.Items.Clear()
                cmbProjects.Items.AddRange(.Projects.GetActive.ToArray)
                ' Set value based on other fields
                If Not Screen.Project Is Nothing Then
                    For Each prj As Project In cmbProjects.Items
                        If Not Screen.Project Is Nothing Then
                            If (prj.ID = Screen.Project.ID) Then cmbProjects.SelectedIndex = cmbProjects.Items.IndexOf(prj)
                        End If
                    Next
                ElseIf cmbProjects.Items.Count > 0 Then
                    cmbProjects.SelectedIndex = 0
                End If
            End With


        End Using

    End Sub
#End Region

#Region " Methods "

    ''' <summary>
    ''' Set the properties of the form based on the resources
    ''' </summary>
    Private Sub SetPropertiesFromResource()
        Me.Title = "Join a project"
        ' Modify mode names the existing screen in the header; any other mode shows the add title.
        If WizardMode = WizardUtilities.WizardMode.WizardModify Then
            Me.HeaderTitle = String.Format("Managing '{0}'", Screen.Name)
        Else
            Me.HeaderTitle = "Adding a new Screen"
        End If
        cmdProject.Image = Resources.Project.Images.product_in_proccess_48
        cmdProject.Description = String.Format(Resources.Generic.Text.CmdAddObjectDescription, "project")
    End Sub

    ''' <summary>
    ''' Set the next page
    ''' </summary>
    Private Sub SetNextPage()
        Me.NextPage = GetType(ScreenSaveExit)
    End Sub

    ''' <summary>
    ''' Each failure is appended as a bulleted line, and the label is shown only when there is text,
    ''' so a valid form also hides an earlier error.
    ''' </summary>
    Public Overrides Function ValidateForm() As Boolean
        Dim bValid As Boolean = True
        Dim sMessage As New StringBuilder

        If cmbProjects.SelectedIndex = -1 Then
            sMessage.AppendLine("* You must select a project")
            bValid = False
            cmbProjects.Focus()
        End If

        lblErrorMessage.Text = sMessage.ToString
        lblErrorMessage.Visible = lblErrorMessage.Text.Length > 0

        Return bValid

    End Function
#End Region


End Class
