' Lets the user assign a button to a project, working on the concept, button and screen button
' that the wizard frame holds in its session under string keys. On entry the page loads the
' concept's projects and fills the combo box. It then preselects the project whose ID matches the
' button's project, or the first entry when the button has none. When only a screen button is in
' session, the selection follows the screen button's underlying button, and both the combo and the
' project-wizard command are locked. Leaving the page copies the chosen project onto the button
' only after validation passes, and the next page is decided on entry from the button type and the
' session.
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Shell.Wizard.WizardPage
Imports TorreTo.Shell.Wizard

<System.ComponentModel.ToolboxItem(False)> Public Class ButtonSelectProject
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage


    Private ReadOnly Property Concept As Concept
        Get
            Return Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property

    Private ReadOnly Property [Button] As DataObjects.Button
        Get
            Return Frame.GetSession(Of DataObjects.Button)("ButtonRef")
        End Get
    End Property

    Private ReadOnly Property ScreenButton As DataObjects.ScreenButton
        Get
            Return Frame.GetSession(Of DataObjects.ScreenButton)("ScreenButtonRef")
        End Get
    End Property

    Private ReadOnly Property ButtonName As String
        Get
            ' A screen button's name is used only when no plain button is in session, so headers
            ' still show a name on the screen-button path.
            If Frame.GetSession(Of DataObjects.Button)("ButtonRef") Is Nothing Then
                Return Frame.GetSession(Of DataObjects.ScreenButton)("ScreenButtonRef").Name
            End If
            Return Frame.GetSession(Of DataObjects.Button)("ButtonRef").Name

        End Get
    End Property

    Private Sub ButtonSelectProject_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Dock = DockStyle.Fill

        MustValidateForm = True
    End Sub

    Private Sub ButtonSelectProject_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageEnter
        Cursor.Current = Cursors.WaitCursor

        SetPropertiesFromResource()

        Concept.LoadProjects(False)

        ' Creating and saving a default project when the list is empty gives the combo at least
        ' one entry, so the index 0 fallbacks below have something to select.
        If Concept.Projects.Count = 0 Then
            'Insert default project
            Concept.Projects.Add(Concept.CreateProject("Default Project")).Save(True)
        End If

        cmbProjects.Items.Clear()
        cmbProjects.Items.AddRange(Concept.Projects.ToArray)

        If Not Me.Button Is Nothing Then
            If Not Me.Button.Project Is Nothing Then
                ' Every item is checked and no loop exits early, so if two projects share an ID
                ' the later one stays selected. If none match, Items.Clear has already left the
                ' index at -1, and ValidateForm will then reject the page.
                For Each project As DataObjects.Project In cmbProjects.Items
                    If Not Me.Button.Project Is Nothing AndAlso project.ID = Me.Button.Project.ID Then
                        cmbProjects.SelectedIndex = cmbProjects.Items.IndexOf(project)
                    End If
                Next
            Else
                cmbProjects.SelectedIndex = 0
            End If

        Else
            'If this is a screen button from a Workspace then default the project based on the base button and disable the editing of project for this screen button.
            If Not Me.ScreenButton.Button.Project Is Nothing Then
                ' This screen-button path matches on the base button's project. The controls are
                ' then disabled, so the screen button cannot pick a different project here.
                For Each project As DataObjects.Project In cmbProjects.Items
                    If Not Me.ScreenButton.Button.Project Is Nothing AndAlso project.ID = Me.ScreenButton.Button.Project.ID Then
                        cmbProjects.SelectedIndex = cmbProjects.Items.IndexOf(project)
                    End If
                Next
            Else
                cmbProjects.SelectedIndex = 0
            End If
            cmbProjects.Enabled = False
            cmdProject.Enabled = False
        End If


        ' The next page is set after the session has been read on each entry, so a ButtonNextPage
        ' value placed by an earlier page takes effect.
        SetNextPage()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub ButtonSelectProject_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageLeave
        If ValidateForm() Then
            ' Only a plain button receives the project. On the screen-button path the selection is
            ' display only.
            If Not Me.Button Is Nothing Then
                Me.Button.Project = cmbProjects.SelectedItem
            End If
        End If
    End Sub

    Private Sub cmbProjects_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbProjects.SelectedIndexChanged
        ' Clearing the items also fires this handler with index -1, which empties the description
        ' rather than casting a missing item.
        If cmbProjects.SelectedIndex >= 0 Then
            lblProjectDescription.Text = DirectCast(cmbProjects.SelectedItem, Project).Description
        Else
            lblProjectDescription.Text = ""
        End If

    End Sub

    Private Sub cmdProject_Click(sender As System.Object, e As System.EventArgs) Handles cmdProject.Click
        Using wizard As New TorreTo.Shell.Wizard.AeroWizard
            With wizard
                .Title = "Project"
                .HeaderImage = Resources.Project.Images.product_in_proccess_48
                ' The nested wizard gets the same concept object, and the list is reloaded from it
                ' after the dialog closes.
                .Frame.SetSession("ConceptRef", Concept)
                .Frame.Go(GetType(ProjectSelectAction))
                .ShowDialog(Me.ParentForm)
            End With

            ' The project dialog may add or remove projects, so the list is reloaded and the
            ' selection restored by ID. A button with no project gets the first one, as on page
            ' entry.
            With Concept
                .LoadProjects(False)
                cmbProjects.Items.Clear()
                cmbProjects.Items.AddRange(.Projects.ToArray)

                ' This only runs with a plain button in session, because the command is disabled
                ' on the screen-button path.
                If Not Me.Button Is Nothing AndAlso Not Me.Button.Project Is Nothing Then
                    For Each project As DataObjects.Project In cmbProjects.Items
                        If Not Me.Button.Project Is Nothing AndAlso project.ID = Me.Button.Project.ID Then
                            cmbProjects.SelectedIndex = cmbProjects.Items.IndexOf(project)
                        End If
                    Next
                Else
                    cmbProjects.SelectedIndex = 0
                End If

            End With
        End Using
    End Sub

    Private Sub SetPropertiesFromResource()
        Title = "Join a project"

        ' Any mode other than modify or multi-record change, including an unset one, produces the
        ' "Adding" header.
        Select Case Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
            Case WizardUtilities.WizardMode.WizardModify
                HeaderTitle = $"Managing '{ButtonName}'"

            Case WizardUtilities.WizardMode.WizardMultiRecordChange
                HeaderTitle = $"For '{ButtonName}'"

            Case Else
                HeaderTitle = $"Adding '{ButtonName}'"
        End Select

        cmdProject.Image = Resources.Project.Images.product_in_proccess_48

    End Sub

    Public Overrides Function ValidateForm() As Boolean
        Dim isValid As Boolean = True
        Dim sb As New System.Text.StringBuilder


        ' An index of -1 occurs when no project matched after the list was refilled, for example
        ' when the button's project was removed in the project dialog.
        If cmbProjects.SelectedIndex = -1 Then
            sb.AppendLine("* You must select a project")
            isValid = False
            cmbProjects.Focus()
        End If


        lblErrorMessage.Text = sb.ToString
        ' The label shows only when at least one message was added. Otherwise it is hidden with
        ' empty text.
        lblErrorMessage.Visible = lblErrorMessage.Text.Length > 0

        Return isValid
    End Function

    Private Sub SetNextPage()
        NextPage = GetNextPage
    End Sub

    Private ReadOnly Property GetNextPage() As Type
        Get
            ' Mass-action buttons always go straight to save and exit, whatever ButtonNextPage
            ' holds.
            If [Button] IsNot Nothing AndAlso [Button].Properties.FunctionType = ButtonProperties.FunctionTypes.MassAction Then
                Return GetType(ButtonSaveExit)
            End If

            ' Without a ButtonNextPage entry, save and exit is also the default for other buttons.
            If Not Frame.WizardSession.Contains("ButtonNextPage") Then
                Return GetType(ButtonSaveExit)
            Else
                Return Frame.GetSession(Of Type)("ButtonNextPage")
            End If
        End Get
    End Property
End Class
