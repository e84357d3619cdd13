' Wizard page where the user picks which active project a deployable object joins. It takes its
' data from the wizard frame's session: the deployable under "DeployableRef", the concept whose
' projects are listed under "ConceptRef", and, when present, the next page type under
' "WizardPage". Each entry to the page reloads the concept's projects, fills the combo box with
' only the active ones and preselects the deployable's current project by ID, or else the first
' item. Leaving the page writes the chosen project back to the deployable only when ValidateForm
' passes. A command button runs a nested wizard and then rebuilds the list the same way.
Imports TorreTo.Shell
Imports TorreTo.Shell.Wizard

Public Class ProjectSelectProjectSubscription

    ''' <summary>
    ''' Read from the session on every access rather than cached, so it always returns the object
    ''' the frame holds at that moment.
    ''' </summary>
    Private ReadOnly Property Deployable As DataObjects.DeployableObject
        Get
            Return Frame.GetSession(Of DataObjects.DeployableObject)("DeployableRef")
        End Get
    End Property

    Private ReadOnly Property Concept As DataObjects.Concept
        Get
            Return Frame.GetSession(Of DataObjects.Concept)("ConceptRef")
        End Get
    End Property

    Private ReadOnly Property GetNextPage() As Type
        Get
            Return DirectCast(Frame.WizardSession("WizardPage"), Type)
        End Get
    End Property

#Region " Form Load Events "

    ''' <summary>
    ''' Setup the dock properties
    ''' </summary>
    Private Sub ProjectSelectProjectSubscription_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dock = DockStyle.Fill
        ' SetNextPage runs here and again on page entry, so a "WizardPage" value placed in the
        ' session after load is still picked up.
        MustValidateForm = True
        SetNextPage()
    End Sub

    Private Sub ProjectSelectProjectSubscription_WizardPageEnter(ByVal sender As Object, _
    ByVal e As PageEventArgs)      Handles MyBase.WizardPageEnter

        SetPropertiesFromResources()

        'Reset error flags
        lblErrorMessage.Visible = False

        'Reload the projects
        Concept.LoadProjects(False)

        'Load the combo box with the correct project          
        cmbProjects.Items.Clear()
        ' Clearing the items resets the selection to -1, so the code below chooses the selection
        ' from scratch. Inactive projects are left out, even one the deployable already belongs
        ' to.
        cmbProjects.Items.AddRange(Concept.Projects.GetActive().ToArray())

        'Preselect existing projects
        If Not Deployable.Project Is Nothing Then
            Dim cjItem As DataObjects.Project
            ' The loop has no early exit, so if several items share the deployable's project ID,
            ' the last one is selected. If none match, nothing is selected and ValidateForm later
            ' fails.
            For Each cjItem In cmbProjects.Items
                If (Not Deployable.Project Is Nothing) AndAlso _
                       cjItem.ID = Deployable.Project.ID Then
                    cmbProjects.SelectedIndex = cmbProjects.Items.IndexOf(cjItem)
                End If
            Next
        Else
            'Select the top first project
            If cmbProjects.Items.Count > 0 Then
                cmbProjects.SelectedIndex = 0
            End If
        End If

        SetNextPage()

    End Sub

    Private Sub ProjectSelectProjectSubscription_WizardPageLeave(ByVal sender As Object, ByVal e As PageEventArgs) Handles Me.WizardPageLeave
        If ValidateForm() Then
            ' Deployable.Project is overwritten only when an item is selected; otherwise the
            ' earlier value stays.
            Deployable.Project = CType(cmbProjects.SelectedItem, DataObjects.Project)
        End If
    End Sub
#End Region

    Private Sub cmbProjects_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbProjects.SelectedIndexChanged
        ' Clearing the combo box raises this with index -1, which blanks the description.
        If cmbProjects.SelectedIndex >= 0 Then
            'Set the header message to equal the project descriptin.
            lblProjectDescription.Text = DirectCast(cmbProjects.SelectedItem, DataObjects.Project).Description
        Else
            lblProjectDescription.Text = String.Empty
        End If
    End Sub

    Private Sub cmdProject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdProject.Click
        Using wiz As New AeroWizard
            With wiz
                .Title = "Project"
                .HeaderImage = CyvoFen.MELVAVEL.Wizards.Resources.Project.Images.product_in_proccess_48
                ' The nested wizard gets this page's concept under the same session key, and it
                ' starts at ProjectSelectAction.
                .Frame.SetSession("ConceptRef", CType(Frame.WizardSession("ConceptRef"), DataObjects.Concept))
                .Frame.Go(GetType(ProjectSelectAction))
                ' This call is modal, so the list below is rebuilt only after the nested wizard
                ' closes.
                .ShowDialog(Me.ParentForm)
            End With

            Dim cn As DataObjects.Concept
            'Reload the combo box with the selected project.
            cn = Frame.GetSession(Of DataObjects.Concept)("ConceptRef")
            cn.LoadProjects(False) 'Force a trip to the database to reload the list.
            cmbProjects.Items.Clear()
            ' As on page entry, only active projects are listed.
            cmbProjects.Items.AddRange(cn.Projects.GetActive().ToArray())

            'Preselect the project if one passed in
            If Not Deployable.Project Is Nothing Then

                Dim cjItem As DataObjects.Project
                For Each cjItem In cmbProjects.Items
                    If (Not Deployable.Project Is Nothing) AndAlso _
                           cjItem.ID = Deployable.Project.ID Then
                        cmbProjects.SelectedIndex = cmbProjects.Items.IndexOf(cjItem)
                    End If
                Next

            Else
                'Select the top first project
                If cmbProjects.Items.Count > 0 Then
                    cmbProjects.SelectedIndex = 0
                End If
            End If

            cn = Nothing

        End Using
    End Sub

    Private Sub lnkHelpLink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelpLink.LinkClicked
        Frame.HelpDialog.Show()
    End Sub

    Private Sub SetNextPage()
        ' When the key is absent, NextPage keeps its existing value rather than being cleared.
        If Not Frame.WizardSession("WizardPage") Is Nothing Then NextPage = DirectCast(Frame.WizardSession("WizardPage"), Type)
    End Sub

#Region " Page Builders "

    Private Sub SetPropertiesFromResources()

        Title = "Join a project"

        ' Modify mode gives a "Managing" header and any other mode an "Adding" one, both formatted
        ' with the deployable's name.
        If Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode") = WizardUtilities.WizardMode.WizardModify Then
            HeaderTitle = String.Format(Resources.Generic.Text.WizardHeader_Managing, Deployable.Name)
        Else
            HeaderTitle = String.Format(Resources.Generic.Text.WizardHeader_Adding, Deployable.Name)
        End If

        Frame.HelpDialog.Title = lnkHelpLink.Text
        Frame.HelpDialog.HelpText = Resources.Items.Text.ItemSelectProject_HelpText
        cmdProject.Image = CyvoFen.MELVAVEL.Wizards.Resources.Project.Images.product_in_proccess_48
        cmdProject.Description = String.Format(Resources.Generic.Text.CmdAddObjectDescription, "project")

    End Sub

#End Region

#Region " Validation "
    Public Overrides Function ValidateForm() As Boolean

        Dim Valid As Boolean = True
        Dim ErrorSummary As New System.Text.StringBuilder

        'Are we unique?
        If cmbProjects.SelectedIndex = -1 Then
            ' This is the only rule: an item must be selected, and -1 means none is.
            ErrorSummary.AppendLine("* You must select a project")
            Valid = False
            cmbProjects.Focus()
        End If

        lblErrorMessage.Text = ErrorSummary.ToString
        ' An empty summary hides the label, so a passing check also clears an earlier error.
        lblErrorMessage.Visible = lblErrorMessage.Text.Length > 0

        Return Valid

    End Function
#End Region

End Class
