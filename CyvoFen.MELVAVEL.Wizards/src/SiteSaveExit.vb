' Confirms and saves the site being edited, as the last step of the site wizard. It shares state
' with the other wizard pages through the frame's session, using the keys "ConceptRef", "SiteRef",
' "SitePrepCategoriesRef" and "WizardMode". On entry it reads the site under "SiteRef" to build
' its titles, so an earlier page must have stored a site there. Save persists that site and then
' finishes the wizard; Cancel ends the wizard without calling Save.
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Shell
Imports TorreTo.Shell.Wizard
Imports WizardUtilities

Public Class SiteSaveExit
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

#Region "Properties"
    Private ReadOnly Property Concept() As Concept
        Get
            ' Getters read through the typed GetSession, while setters write straight into the
            ' WizardSession store under the same key.
            Return Me.Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property
    Private Property SiteObject() As Site
        Get
            Return Me.Frame.GetSession(Of Site)("SiteRef")
        End Get
        Set(ByVal value As Site)
            Me.Frame.WizardSession("SiteRef") = value
        End Set
    End Property
    Private Property SitePrepCategories() As List(Of SitePrepCategory)
        Get
            Return Me.Frame.GetSession(Of List(Of SitePrepCategory))("SitePrepCategoriesRef")
        End Get
        Set(ByVal value As List(Of SitePrepCategory))
            Me.Frame.WizardSession("SitePrepCategoriesRef") = value
        End Set
    End Property
    Private Property WizardMode() As WizardUtilities.WizardMode
        Get
            Return Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        End Get
        Set(ByVal value As WizardUtilities.WizardMode)
            Me.Frame.WizardSession("WizardMode") = value
        End Set
    End Property
#End Region

#Region "Events"
    Private Sub SiteSaveExit_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill
    End Sub

    Private Sub SiteSaveExit_WizardPageEnter(sender As Object, e As PageEventArgs) Handles Me.WizardPageEnter
        ' Throws if no site is stored under "SiteRef". A site named North gives the header "Saving
        ' 'North'".
        Me.HeaderTitle = String.Format("Saving '{0}'", Me.Frame.GetSession(Of Site)("SiteRef").Name)
        Me.Title = "Setup is complete, save changes to " & Me.Frame.GetSession(Of Site)("SiteRef").Name & "?"

        cmdSave.Image = Resources.Sites.Images.sites_check_48x48
        cmdCancel.Image = Resources.Sites.Images.sites_delete_48x48
    End Sub

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        ' Finish runs only after Save returns, so if Save throws, the wizard stays open.
        SiteObject.Save(True)
        Me.Frame.Finish()
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.Frame.Cancel()
    End Sub
#End Region
End Class
