' Wizard page that collects a name and description for the site kept in the wizard session under
' "SiteRef". On entering, it fills the text boxes from that site, or clears them and stores the
' result of Concept.CreateSite in the session. On leaving, it copies the text back only if
' ValidateForm passes. Validation rejects a blank name or description and a name that matches
' another site.
Imports System.Text
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Shell.Wizard

<System.ComponentModel.ToolboxItem(False)> _
Public Class SiteEnterName

    Private ReadOnly Property Concept As Concept
        Get
            Return Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property
    Private ReadOnly Property SiteRef As Site
        Get
            Return Frame.GetSession(Of Site)("SiteRef")
        End Get
    End Property

    Private Sub SiteEnterName_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill
        Me.MustValidateForm = True
        Me.NextPage = GetType(SiteEnterSiteNumber)
    End Sub

    Private Sub SiteEnterName_WizardPageEnter(ByVal sender As Object, ByVal e As PageEventArgs) Handles Me.WizardPageEnter

        SetPropertiesFromResource()
        lblErrorMessage.Visible = False

        If SiteRef IsNot Nothing Then
            txtSiteName.Text = SiteRef.Name
            txtSiteDescription.Text = SiteRef.Description
        Else
            txtSiteName.Text = String.Empty
            txtSiteDescription.Text = String.Empty
            ' Without this, SiteRef would be Nothing in the leave handler and in ValidateForm,
            ' which both dereference it.
            Frame.WizardSession("SiteRef") = Concept.CreateSite

        End If

        Me.NextPage = GetType(SiteEnterSiteNumber)
    End Sub

    Private Sub SiteEnterName_WizardPageLeave(ByVal sender As Object, ByVal e As PageEventArgs) Handles Me.WizardPageLeave
        If ValidateForm() Then
            ' The fields are written only when every check passes; otherwise the site keeps its
            ' earlier values.
            SiteRef.Name = txtSiteName.Text
            SiteRef.Description = txtSiteDescription.Text

        End If
    End Sub

    Private Sub SetPropertiesFromResource()

        Me.Title = "Name and describe the site"

        Dim wrappedMode As WizardUtilities.WizardMode = Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")

        ' The header names the site only in modify mode, when the concept has sites and SiteRef is
        ' set; every other case shows the adding title.
        If wrappedMode = WizardUtilities.WizardMode.WizardModify Then
            If Concept.Sites.Count > 0 AndAlso SiteRef IsNot Nothing Then
                Me.HeaderTitle = String.Format("Managing '{0}'", SiteRef.Name)
            Else
                HeaderTitle = ("Adding a new Site")
            End If
        Else
            HeaderTitle = ("Adding a new Site")
        End If

    End Sub

    Private Function SiteHasSameName(ByVal thisSite As ConceptObject) As Boolean
        ' Used as the FindAll predicate: each site of the concept is given the current site's ID
        ' and the typed name.
        Return thisSite.Compare(SiteRef.ID, txtSiteName.Text)
    End Function

    Public Overrides Function ValidateForm() As Boolean
        Dim bRet As Boolean = True
        Dim strError As StringBuilder = New StringBuilder

        lblErrorMessage.Text = String.Empty

        ' Failures accumulate rather than stop early, and focus ends on the last failing box, so a
        ' blank name and description leave focus on the description.
        If Concept.Sites.FindAll(AddressOf SiteHasSameName).Count > 0 _
            OrElse WizardUtilities.OwnerWizardHasDupes(CType(Me.ParentForm, AeroWizard), "SiteRef", SiteRef, txtSiteName.Text) Then

            strError.AppendLine("* A site with that name already exists, please specify a unique name.")
            txtSiteName.Focus()
            bRet = False
        End If

        If txtSiteName.Text.Trim.Length = 0 Then
            strError.AppendLine("* You must specify a name.")
            txtSiteName.Focus()
            bRet = False

        End If

        If txtSiteDescription.Text.Trim.Length = 0 Then
            strError.AppendLine("* You must specify a description.")
            txtSiteDescription.Focus()
            bRet = False

        End If

        lblErrorMessage.Text = strError.ToString
        ' The label shows only when at least one message was appended.
        lblErrorMessage.Visible = lblErrorMessage.Text.Length > 0

        Return bRet


    End Function

End Class
