''' <summary>
''' Wizard page where the user names and describes a site group of the concept stored under
''' "ConceptRef". Loading sets session entries for a site-association step, turns on form validation
''' and points Next at SiteSelectSite. On entry the text boxes are filled from the session's
''' "SiteGroupRef", or a new group is created from the concept and stored there. On leave, the typed
''' text is copied back into that group, but only if ValidateForm passes. ValidateForm rejects a
''' name already used within the concept or the owner wizard, and it also rejects a blank name or
''' description.
''' </summary>
Public Class SiteGroupEnterName
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

    ''' <summary>
    ''' Reads the session on every access, so it reflects later changes to "ConceptRef".
    ''' </summary>
    Private ReadOnly Property Concept() As Cyvofen.MELVAVEL.DataObjects.Concept
        Get
            Return Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Concept)("ConceptRef")
        End Get
    End Property

    Private ReadOnly Property SiteGroup() As Cyvofen.MELVAVEL.DataObjects.SiteGroup
        Get
            Return Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.SiteGroup)("SiteGroupRef")
        End Get
    End Property

    Private Sub SiteGroupEnterName_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill
        Me.Frame.WizardSession("AssociateSiteMode") = True
        Me.Frame.WizardSession("AssociateSiteNextPage") = GetType(SiteGroupSaveExit)
        Me.MustValidateForm = True
        SetNextPage()
    End Sub

    Private Sub SiteGroupEnterName_WizardPageEnter(ByVal sender As Object, _
        ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageEnter
        SetPropertiesFromResource()
        lblErrorMessage.Visible = False

        If SiteGroup IsNot Nothing Then
            txtSiteGroupName.Text = SiteGroup.Name
            txtSiteGroupDescription.Text = SiteGroup.Description
        Else
            txtSiteGroupName.Text = String.Empty
            txtSiteGroupDescription.Text = String.Empty
            ' A group is created only when the session has none, so re-entering the page edits
            ' that same group rather than making another.
            Me.Frame.WizardSession("SiteGroupRef") = Concept.CreateGroup()
        End If

        SetNextPage()
    End Sub

    Private Sub SiteGroupEnterName_WizardPageLeave(ByVal sender As Object, _
        ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageLeave
        ' If validation fails, the group keeps its earlier name and description.
        If ValidateForm() Then
            SiteGroup.Name = txtSiteGroupName.Text
            SiteGroup.Description = txtSiteGroupDescription.Text
        End If
    End Sub

    Private Sub SetNextPage()
        Me.NextPage = GetType(SiteSelectSite)
    End Sub

    Private Sub SetPropertiesFromResource()
        Me.Title = "Name and describe the site group"
        Dim mode As WizardUtilities.WizardMode = Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")

        If mode = WizardUtilities.WizardMode.WizardModify Then
            ' In modify mode the header names the group only when the concept already has groups
            ' and one is in the session. Otherwise it reads as an addition, exactly as in add
            ' mode.
            If Concept.Groups.Count > 0 AndAlso SiteGroup IsNot Nothing Then
                Me.HeaderTitle = String.Format("Managing '{0}'", SiteGroup.Name)
            Else
                Me.HeaderTitle = "Adding a new Site Group"
            End If
        Else
            Me.HeaderTitle = "Adding a new Site Group"
        End If
    End Sub

    Private Function SiteGroupHasSameName(ByVal thisSiteGroup As Cyvofen.MELVAVEL.DataObjects.SiteGroup) As Boolean
        ' Used as the FindAll predicate; each candidate is given the current group's ID with the
        ' typed name.
        Return thisSiteGroup.Compare(SiteGroup.ID, txtSiteGroupName.Text)
    End Function

    Public Overrides Function ValidateForm() As Boolean
        Dim isValid As Boolean = True
        Dim errors As New System.Text.StringBuilder
        lblErrorMessage.Text = String.Empty

        ' Checks two places for a clash: the concept's existing groups and the "SiteGroupRef"
        ' entries of the owner wizard.
        If Concept.Groups.FindAll(AddressOf SiteGroupHasSameName).Count > 0 OrElse _
            WizardUtilities.OwnerWizardHasDupes(CType(Me.ParentForm, TorreTo.Shell.Wizard.AeroWizard), "SiteGroupRef", SiteGroup, txtSiteGroupName.Text) Then
            errors.AppendLine("* A site group with that name already exists, please specify a unique name.")
            txtSiteGroupName.Focus()
            isValid = False
        End If

        ' Every check runs, so all errors are listed together. Because each failing check calls
        ' Focus, focus ends on the last failing field. For example, a duplicate name plus a blank
        ' description leaves focus on the description box.
        If txtSiteGroupName.Text.Trim().Length = 0 Then
            errors.AppendLine("* Site group name is required.")
            txtSiteGroupName.Focus()
            isValid = False
        End If

        If txtSiteGroupDescription.Text.Trim().Length = 0 Then
            errors.AppendLine("* Site group description is required.")
            txtSiteGroupDescription.Focus()
            isValid = False
        End If

        lblErrorMessage.Text = errors.ToString()
        ' The label shows only when at least one error line was appended.
        lblErrorMessage.Visible = lblErrorMessage.Text.Length > 0
        Return isValid
    End Function
End Class
