' Final wizard page that asks whether to save the discount tier built up by the earlier pages. It
' reads two shared wizard session entries: the tier under "DiscountTierRef" and a Hashtable of
' touched sites under "htSites", keyed by site number. Yes saves the touched sites that belong to
' the tier, then the tier itself, and finishes the wizard. No cancels the wizard without saving.
Option Strict On
Option Explicit On

Imports TorreTo.Data
Imports TorreTo.Shell.Wizard
Imports TorreTo

Public Class DiscountTierSaveExit
    Inherits SegoeUIWizardPage

#Region " Protected Properties "

    Private ReadOnly Property DiscountTier() As Cyvofen.MELVAVEL.DataObjects.DiscountTier
        Get
            Return Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.DiscountTier)("DiscountTierRef")
        End Get
    End Property

    Private ReadOnly Property SitesToProcess() As Hashtable
        Get
            Return Frame.GetSession(Of Hashtable)("htSites")
        End Get
    End Property

#End Region

#Region " Event Methods "

    Private Sub DiscountTierSaveExit_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dock = DockStyle.Fill
    End Sub

    Private Sub DiscountTierSaveExit_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        ' Runs on every entry, so the title and header show the tier's current name.
        SetPropertiesFromResources()
    End Sub

    Private Sub cmdSaveChangesYes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveChangesYes.Click
        'Do we need to save all the sites that we touched?
        If Frame.WizardSession.ContainsKey("htSites") AndAlso SitesToProcess.Count > 0 Then
            'Iterate all the touched sites and save them as we go
            For Each site As Cyvofen.MELVAVEL.DataObjects.Site In DiscountTier.Sites
                ' A site is saved only if it is linked to the tier and also listed in the table.
                ' The instance saved is the one stored in the table under that site number. Table
                ' entries for sites not linked to the tier are skipped.
                If SitesToProcess.ContainsKey(site.SiteNumber) Then
                    CType(SitesToProcess.Item(site.SiteNumber), Cyvofen.MELVAVEL.DataObjects.Site).Save(False)
                End If
            Next
        End If
        'Save the current object
        DiscountTier.Save(True)
        ' Reached only after every save has returned, so an exception from any save leaves the
        ' wizard open.
        Frame.Finish()
    End Sub

    Private Sub cmdSaveChangesNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveChangesNo.Click
        Frame.Cancel()
    End Sub

#End Region

#Region " Private Methods "

    Private Sub SetPropertiesFromResources()
        Title = String.Format("Set up is complete, save changes to '{0}'?", DiscountTier.Name)
        HeaderTitle = String.Format("Saving '{0}' Discount Tier", DiscountTier.Name)
        cmdSaveChangesYes.Image = CType(Global.CyvoFen.MELVAVEL.Wizards.Resources.Discounts.Images.discount_check_48x48, System.Drawing.Image)
        cmdSaveChangesNo.Image = CType(Global.CyvoFen.MELVAVEL.Wizards.Resources.Discounts.Images.discount_delete_48x48, System.Drawing.Image)
    End Sub

#End Region

End Class
