' A wizard page that offers the first choice for tax rate tiers: add one, modify an existing one,
' or manage site subscriptions. On load it needs a Concept in the frame session under
' "ConceptRef". It reloads that concept's tiers and enables the modify button only when at least
' one tier exists. The modify path writes WizardModify to the shared "WizardMode" session key
' before navigating, so the tier selection page knows why it was opened. The add and site paths
' navigate without touching the mode.
Imports System.Windows.Forms
Imports TorreTo.Shell
Imports TorreTo.Shell.Wizard
Imports Cyvofen.MELVAVEL.DataObjects

Public Class TaxRateTierSelectAction
    Inherits SegoeUIWizardPage

    Private Sub TaxRateTierSelectAction_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
        ' Each access repeats the session lookup for the same key; if nothing was stored before
        ' the page loads, loading stops with an exception.
        If Me.Frame.GetSession(Of Concept)("ConceptRef") IsNot Nothing Then
            ' Tiers are reloaded on every Load, so the count below reflects the concept's current
            ' list.
            Me.Frame.GetSession(Of Concept)("ConceptRef").LoadTaxRateTiers(False)
            ' There is nothing to modify without a tier: a count of 0 disables the manage button,
            ' and a count of 3 enables it.
            If Me.Frame.GetSession(Of Concept)("ConceptRef").TaxRateTiers.Count = 0 Then
                Me.cmdManageTaxRateTier.Enabled = False
            Else
                Me.cmdManageTaxRateTier.Enabled = True
            End If
        Else
            Throw New System.NullReferenceException("You must set the concept reference before loading this wizard")
        End If
    End Sub

    Private Sub TaxRateTierSelectAction_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageEnter
        ' This runs on every page entry, not only on first load, so the title and images are
        ' reapplied whenever the user navigates back.
        SetPropertiesFromResources()
    End Sub

#Region "Navigation Buttons"

    ' Manage both
    Private Sub cmdAddRateTaxRateTier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddTaxRateTier.Click
        ' No mode is set here; the create page sets it depending on which option the user picks
        ' next.
        Frame.Go(GetType(TaxRateTierSelectCreateAction))
    End Sub

    ' Manage both
    Private Sub cmdManageTaxRateTier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdManageTaxRateTier.Click
        ' The mode must be stored before Go so the target page can read it; the create page writes
        ' WizardCopy to the same key for the same target.
        Me.Frame.WizardSession("WizardMode") = WizardUtilities.WizardMode.WizardModify
        Me.Frame.Go(GetType(TaxRateTierSelectTaxRateTier))
    End Sub

    ' Manage Site
    Private Sub cmdManageTaxRateTierSiteSubscriptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdManageTaxRateTierSiteSubscriptions.Click
        Frame.Go(GetType(TaxRateTierSelectSiteSubscription))
    End Sub

    Private Sub linkWhatAreShiftTiers_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkWhatAreShiftTiers.LinkClicked
        Frame.HelpDialog.Show()
    End Sub

#End Region

#Region "Private Methods"

    Private Sub SetPropertiesFromResources()
        Title = "What do you want to do with tax rate tiers?"

        cmdAddTaxRateTier.Image = Resources.Taxes.Images.tax_add_48x48
        cmdManageTaxRateTier.Image = Resources.Taxes.Images.tax_settings_48x48
        cmdManageTaxRateTierSiteSubscriptions.Image = Resources.Taxes.Images.tax_settings_48x48

        ' The help link is hidden on each entry.
        linkWhatAreShiftTiers.Visible = False
    End Sub

#End Region

End Class
