''' <summary>
''' First page of the tax tier wizard: add a new tax tier or manage an existing one.
''' </summary>
Public Class TaxTierSelectAction

    Private Sub TaxTierSelectAction_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
        Dim concept As DataObjects.Concept = Me.Frame.GetSession(Of DataObjects.Concept)("ConceptRef")
        ' The wizard host must put a concept under "ConceptRef" before this page loads; without
        ' one, the page stops here.
        If concept Is Nothing Then Throw New NullReferenceException("You must set the concept reference before loading this wizard")
        ' The tiers are loaded before they are counted, so the manage button is enabled only when
        ' the concept has at least one tier.
        concept.LoadTaxTiers(False)
        Me.cmdManageTaxTier.Enabled = concept.TaxTiers.Count > 0
    End Sub

    Private Sub TaxTierSelectAction_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        Me.Title = "What do you want to do?"
        Me.linkWhatAreTaxTiers.Text = Resources.Taxes.Text.TaxTierSelectAction_HelpLinkText
        Me.Frame.HelpDialog.Title = Me.linkWhatAreTaxTiers.Text
        Me.Frame.HelpDialog.HelpText = Resources.Taxes.Text.TaxTierSelectAction_HelpText
        Me.cmdAddTaxTier.Image = Resources.Taxes.Images.tax_add_48x48
        Me.cmdManageTaxTier.Image = Resources.Taxes.Images.tax_settings_48x48
    End Sub

    ''' <summary>
    ''' No mode is stored here; the next page sets WizardAdd or WizardCopy according to the choice
    ''' made there.
    ''' </summary>
    Private Sub cmdAddTaxTier_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAddTaxTier.Click
        Me.Frame.Go(GetType(TaxTierSelectCreateAction))
    End Sub

    Private Sub cmdManageTaxTier_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdManageTaxTier.Click
        ' The mode is stored before navigating, because later pages read "WizardMode" to pick the
        ' Managing or Adding header.
        Me.Frame.WizardSession("WizardMode") = WizardUtilities.WizardMode.WizardModify
        Me.Frame.Go(GetType(TaxTierSelectTaxTier))
    End Sub

    Private Sub linkWhatAreTaxTiers_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkWhatAreTaxTiers.LinkClicked
        Me.Frame.HelpDialog.Show()
    End Sub

End Class
