''' <summary>
''' Last page of the wizard. Expects the session entry "SiteGroupRef" to hold the site group being
''' edited; if it is missing, both page entry and save fail.
''' </summary>
Public Class SiteGroupSaveExit

    ''' <summary>
    ''' Loads up the finish wizard page
    ''' </summary>
    ''' <param name="sender">Determines the sender address</param>
    ''' <param name="e">Determines the event arguments</param>
    Private Sub SiteGroupSaveExit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
    End Sub  'SiteGroupSaveExit_Load

    ''' <summary>
    ''' Sets the titles and images for the site group being saved.
    ''' </summary>
    ''' <param name="sender">Determines the sender address</param>
    ''' <param name="e">Determines the event arguments</param>
    Private Sub SiteGroupSaveExit_WizardPageEnter(ByVal sender As System.Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        ' Read on every entry, so a name changed on earlier pages shows here.
        Me.Title = String.Format("Setup is complete, save changes to '{0}'?", Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.SiteGroup)("SiteGroupRef").Name)
        Me.HeaderTitle = String.Format("Saving '{0}'", Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.SiteGroup)("SiteGroupRef").Name)

        cmdSave.Image = Resources.SiteGroup.Images.group_check_48x48
        cmdCancel.Image = Resources.SiteGroup.Images.group_delete_48x48

    End Sub ' SiteGroupSaveExit_WizardPageEnter

    ''' <summary>
    ''' Saves the site group and finishes the wizard.
    ''' </summary>
    ''' <param name="sender">Determines the sender address</param>
    ''' <param name="e">Determines the event arguments</param>
    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click

        ' Save runs before Finish, so if Save throws the wizard stays open.
        Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.SiteGroup)("SiteGroupRef").Save(True)
        Me.Frame.Finish()

    End Sub ' cmdSave_Click

    ''' <summary>
    ''' Cancels the wizard.
    ''' </summary>
    ''' <param name="sender">Determines the sender address</param>
    ''' <param name="e">Determines the event arguments</param>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        ' Leaves without calling Save on the site group.
        Me.Frame.Cancel()

    End Sub ' cmdCancel_Click

End Class ' SiteGroupSaveExit
