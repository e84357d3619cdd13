Imports TorreTo.Shell.Wizard

''' <summary>
''' Final page of the shift tier wizard. It either saves the tier and any touched sites, or
''' cancels the wizard.
''' </summary>
Public Class ShiftTierSaveExit

    Private ReadOnly Property ShiftTier() As Cyvofen.MELVAVEL.DataObjects.ShiftTier
        Get
            Return Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.ShiftTier)("ShiftTierRef")
        End Get
    End Property

    ''' <summary>
    ''' Keyed by site number, with Site objects as the values (filled by the subscription page).
    ''' </summary>
    Private ReadOnly Property Sites() As Hashtable
        Get
            Return Frame.GetSession(Of Hashtable)("htSites")
        End Get
    End Property

    Private Sub ShiftTierSaveExit_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dock = DockStyle.Fill
    End Sub

    Private Sub ShiftTierSaveExit_WizardPageEnter(ByVal sender As Object, ByVal e As PageEventArgs) Handles Me.WizardPageEnter
        Title = String.Format("Set up is complete, save changes to '{0}'?", ShiftTier.Name)
        HeaderTitle = String.Format("Saving '{0}'", ShiftTier.Name)
        cmdSaveChangesYes.Image = Resources.Shifts.Images.time_check_48x48
        cmdSaveChangesNo.Image = Resources.Shifts.Images.time_delete_48x48
    End Sub

    Private Sub cmdSaveChangesYes_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSaveChangesYes.Click
        If Sites IsNot Nothing AndAlso Sites.Count > 0 Then
            For Each site As Cyvofen.MELVAVEL.DataObjects.Site In ShiftTier.Sites
                If Sites.ContainsKey(site.SiteNumber) Then CType(Sites(site.SiteNumber), Cyvofen.MELVAVEL.DataObjects.Site).Save(False)
            Next
        End If
        ShiftTier.Save(True)
        Frame.Finish()
    End Sub

    Private Sub cmdSaveChangesNo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSaveChangesNo.Click
        Frame.Cancel()
    End Sub

End Class
