' Final page of the language wizard, which asks whether to save the language held in the session
' under "LanguageRef". Choosing yes saves some of its sites, then the language, then finishes the
' wizard; choosing no cancels it. The "htSites" session table is looked up by site number. For
' each of the language's sites whose number is in that table, the Site object stored in the table
' is saved. The title and button images are set again each time the page is entered.
Imports TorreTo.Data
Imports TorreTo.Shell.Wizard
Imports Cyvofen.MELVAVEL.DataObjects
Imports System.Drawing
Imports System.ComponentModel
Imports System.Windows.Forms

<ToolboxItem(False)> _
Public Class LanguagesSaveExit
    Inherits SegoeUIWizardPage

    Private ReadOnly Property Language() As Language
        Get
            Return Frame.GetSession(Of Language)("LanguageRef")
        End Get
    End Property
    Private ReadOnly Property Sites() As Hashtable
        Get
            Return Frame.GetSession(Of Hashtable)("htSites")
        End Get
    End Property

    Private Sub LanguagesSaveExit_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
    End Sub

    Private Sub LanguagesSaveExit_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        SetPropertiesFromResources()
    End Sub

    Private Sub cmdSaveChangesYes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveChangesYes.Click
        ' If "htSites" is missing or empty, no site is saved, but the language still is.
        If Not Sites Is Nothing AndAlso Sites.Count > 0 Then
            Dim objSite As Site
            For Each objSite In Language.Sites
                If Sites.ContainsKey(objSite.SiteNumber) Then
                    ' This saves the table's Site object, not objSite itself. Table entries whose
                    ' numbers are not among the language's sites are never saved.
                    DirectCast(Sites(objSite.SiteNumber), Site).Save(False)
                End If
            Next
        End If
        ' The sites are saved first, and Finish runs only after both the site saves and the
        ' language save have returned.
        Language.Save(True)
        Frame.Finish()
    End Sub

    Private Sub cmdSaveChangesNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveChangesNo.Click
        Frame.Cancel()
    End Sub

    Private Sub SetPropertiesFromResources()
        HeaderTitle = String.Format("Saving '{0}'", Language.Name)
        Title = String.Format("Set up is complete, save changes to '{0}'?", Language.Name)
        cmdSaveChangesYes.Image = Resources.Languages.Image.language_Green_Check_48x48
        cmdSaveChangesNo.Image = Resources.Languages.Image.language_Red_Delete_48x48
    End Sub

End Class
