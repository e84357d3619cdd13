' A wizard page for naming and describing the project stored in the wizard session under
' "ProjectRef", checked against the concept stored under "ConceptRef". On load it sets site
' selection as the next page and writes associate-site settings into the session for the pages
' after it. On enter it fills the text boxes from the project and sets the header by wizard mode.
' On leave it copies the text back only if ValidateForm passes.
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Shell.Wizard

<System.ComponentModel.ToolboxItem(False)> _
Public Class ProjectEnterName
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

#Region " Properties "

    Private ReadOnly Property Concept() As Concept
        Get
            Return Me.Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property

    Private ReadOnly Property Project() As CyvoFen.MELVAVEL.DataObjects.Project
        Get
            Return Me.Frame.GetSession(Of CyvoFen.MELVAVEL.DataObjects.Project)("ProjectRef")
        End Get
    End Property

#End Region

#Region " Construction "

    Private Sub ProjectName_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill

        Me.NextPage = (GetType(SiteSelectSite))

        'Setups associate site wizard
        Me.Frame.WizardSession("AssociateSiteMode") = True
        ' These session entries tell the associate-site pages which page follows them and what
        ' title to show.
        Me.Frame.WizardSession("AssociateSiteNextPage") = GetType(ProjectSaveExit)
        Me.Frame.WizardSession("AssociateSiteTitle") = "Add sites to this project"
        Me.MustValidateForm = True
    End Sub

#End Region


    Private Sub ProjectName_WizardPageEner(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageEnter
        lblErrorMessage.Visible = False
        If Project IsNot Nothing Then
            SetPropertiesFromResource()
            txtProjectName.Text = Project.Name
            txtProjectDescription.Text = Project.Description
        Else
            ' If no project is in the session, entering the page throws rather than showing empty
            ' fields.
            Throw New System.NullReferenceException("Missing Project Reference")
        End If
        txtProjectName.Focus()
    End Sub

    Private Sub ProjectEnterName_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageLeave
        ' Validation runs again here, so a failing form leaves the project's previous name and
        ' description unchanged.
        If ValidateForm Then
            Project.Name = txtProjectName.Text
            Project.Description = txtProjectDescription.Text
        End If
    End Sub


    Private Sub SetPropertiesFromResource()
        Me.Title = "Name and describe the project"
        Dim wizMode As WizardUtilities.WizardMode = Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        If wizMode = WizardUtilities.WizardMode.WizardModify Then
            ' In modify mode the header names the project only if the concept already has
            ' projects; otherwise the new-project header is used.
            If Concept.Projects.Count > 0 Then
                Me.HeaderTitle = String.Format("Managing '{0}'", Project.Name)
            Else
                Me.HeaderTitle = "Adding a new Project"
            End If
        Else
            Me.HeaderTitle = "Adding a new Project"
        End If
    End Sub

    Private Function ProjectHasSameName(ByVal thisProject As CyvoFen.MELVAVEL.DataObjects.Project) As Boolean
        ' The current project's ID and the typed name both go to Compare, so Compare decides
        ' whether a project matches itself.
        Return thisProject.Compare(Project.ID, txtProjectName.Text)
    End Function

    Public Overrides Function ValidateForm() As Boolean
        Dim rGood As Boolean = True
        Dim sb As New System.Text.StringBuilder

        ' Duplicates are looked for both in the concept's project list and, through
        ' OwnerWizardHasDupes, in the owning wizard.
        If Concept.Projects.FindAll(AddressOf ProjectHasSameName).Count > 0 OrElse WizardUtilities.OwnerWizardHasDupes(Me.ParentForm, "ProjectRef", Project, txtProjectName.Text) Then
            sb.AppendLine("* A project with that name already exists, please specify a unique name.")
            txtProjectName.Focus()
            rGood = False
        End If

        If txtProjectName.Text.Trim.Length = 0 Then
            sb.AppendLine("* Project name is required.")
            txtProjectName.Focus()
            rGood = False
        End If

        If txtProjectDescription.Text.Trim.Length = 0 Then
            sb.AppendLine("* Project description is required.")
            ' Every check runs and moves focus when it fails, so the last failure decides. For
            ' example, a duplicate name with an empty description leaves focus in the description
            ' box.
            txtProjectDescription.Focus()
            rGood = False
        End If

        lblErrorMessage.Text = sb.ToString
        ' The label is shown only when at least one message was added.
        lblErrorMessage.Visible = (lblErrorMessage.Text.Length > 0)

        Return rGood

    End Function

End Class
