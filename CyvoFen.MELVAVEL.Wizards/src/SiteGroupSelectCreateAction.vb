Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Data

''' <summary>
''' Second page on the add path: start a blank site group or copy an existing one. Requires
''' "ConceptRef" in the session before the page loads.
''' </summary>
Public Class SiteGroupSelectCreateAction

    ''' <summary>
    ''' Loads the details of this page
    ''' </summary>
    ''' <param name="sender">Determines the sender address</param>
    ''' <param name="e">Determines the event arguments</param>
    Private Sub SiteGroupCreateAction_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
        ' Fails early with a clear message rather than a bare null error on the first concept call
        ' below.
        If Frame.WizardSession("ConceptRef") Is Nothing Then
            Throw New NullReferenceException("You must set the concept reference before loading this wizard")
        End If
        If Not Me.Frame.GetSession(Of Concept)("ConceptRef") Is Nothing Then
            ' Runs once, when the page loads, so the copy button reflects the groups present at
            ' that point.
            Me.Frame.GetSession(Of Concept)("ConceptRef").LoadGroups(False)
            ' No groups means there is nothing to copy from.
            If Me.Frame.GetSession(Of Concept)("ConceptRef").Groups.Count = 0 Then
                cmdCopyFromExisting.Enabled = False
            Else
                cmdCopyFromExisting.Enabled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Set up the Site Group create page upon entry
    ''' </summary>
    ''' <param name="sender">Determines the sender address</param>
    ''' <param name="e">Determines the event arguments</param>
    Private Sub SiteGroupCreateHow_WizardPageEnter(ByVal sender As System.Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        SetPropertiesFromResources()
    End Sub ' SiteGroupCreateHow_WizardPageEnter

    ''' <summary>
    ''' Creates a blank site group and loads up the name page.
    ''' </summary>
    ''' <param name="sender">Determines the sender address</param>
    ''' <param name="e">Determines the event arguments</param>
    Private Sub cmdCreateBlankSiteGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCreateBlankSiteGroup.Click
        ' The new group becomes "SiteGroupRef", which the save page later names and saves.
        ' Reference and mode are both set before Go so the next page has them.
        Me.Frame.WizardSession("SiteGroupRef") = Me.Frame.GetSession(Of Concept)("ConceptRef").CreateGroup()
        Me.Frame.WizardSession("WizardMode") = WizardUtilities.WizardMode.WizardAdd
        Me.Frame.Go(GetType(SiteGroupEnterName))
    End Sub ' cmdCreateBlankSiteGroup_Click

    ''' <summary>
    ''' Loads up the existing site group to use as a copy
    ''' </summary>
    ''' <param name="sender">Determines the sender address</param>
    ''' <param name="e">Determines the event arguments</param>
    Private Sub cmdCopyExistingSiteGroup_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyFromExisting.Click
        ' No group is created here. The selection page is shared with the manage path, and
        ' WizardCopy tells the two apart.
        Me.Frame.WizardSession("WizardMode") = WizardUtilities.WizardMode.WizardCopy
        Me.Frame.Go(GetType(SiteGroupSelectSiteGroup))
    End Sub ' cmdCopyExistingSiteGroup_click

    ''' <summary>
    ''' Shows the help dialog.
    ''' </summary>
    ''' <param name="sender">Determines the sender address</param>
    ''' <param name="e">Determines the event arguments</param>
    Private Sub linkWhatShouldIDo_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkWhatShouldIDo.LinkClicked
        Me.Frame.HelpDialog.Show()
    End Sub ' linkWhatShouldIDo_LinkClicked

    ''' <summary>
    ''' Sets up the page title, images and help text.
    ''' </summary>
    Private Sub SetPropertiesFromResources()
        Me.Title = "How would you like to create your new site group?"

        cmdCreateBlankSiteGroup.Image = Resources.SiteGroup.Images.group_add_48x48
        cmdCopyFromExisting.Image = Resources.SiteGroup.Images.group_search_48x48

        Me.Frame.HelpDialog.Title = linkWhatShouldIDo.Text
        Me.Frame.HelpDialog.HelpText = Resources.SiteGroup.Text.SIteGroupSelectCreateAction_HelpText
    End Sub ' SetPropertiesFromResources

End Class ' SiteGroupSelectCreateAction
