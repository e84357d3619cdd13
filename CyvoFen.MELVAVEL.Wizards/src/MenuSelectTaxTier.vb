' Shows which taxes of a tax tier apply to the menu being edited in the wizard. On load the page
' publishes the session's "MenuRef" menu under "DeployableRef" for later pages. On each entry it
' fills the combo with the active tiers of the "ConceptRef" concept and selects the first. That
' selection fires the index-changed handler, which builds the tax checkboxes. The override button
' jumps to the MenuEnterTaxes page instead.
Imports TorreTo.Shell.Wizard
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Core

<System.ComponentModel.ToolboxItem(False)> _
Public Class MenuSelectTaxTier

#Region " Events"

    Private Sub MenuSelectTaxTier_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Always setup the dock for your pages
        Me.Dock = DockStyle.Fill
        ''expose this menu to all childs underneath this wizard
        Frame.WizardSession.Item("DeployableRef") = Frame.GetSession(Of Menu)("MenuRef")
        ' Stores the MenuSaveExit page type in the shared wizard session under "WizardPage".
        Me.Frame.WizardSession.Item("WizardPage") = GetType(MenuSaveExit)
        Me.NextPage = GetType(ProjectSelectProjectSubscription)
    End Sub

    Private Sub MenuSelectTaxTier_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageEnter
        'set title/header/info for action and object
        SetPropertiesFromResources()
        'Load tax tiers
        cmbTaxTiers.Items.Clear()
        cmbTaxTiers.Items.AddRange(Frame.GetSession(Of Concept)("ConceptRef").TaxTiers.GetActive().ToArray())
        ' With no active tiers nothing is selected, so the checkbox panel is not rebuilt.
        If cmbTaxTiers.Items.Count > 0 Then
            cmbTaxTiers.SelectedIndex = 0
        End If
    End Sub

    Private Sub cmbTaxTiers_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTaxTiers.SelectedIndexChanged
        If cmbTaxTiers.SelectedIndex >= 0 Then
            Dim tax As CheckBox
            ' Hides and disables every checkbox, found by the names "ckTax1" through "ckTaxN",
            ' before the selected tier's levels are shown.
            For taxNumber As Integer = 1 To DataObjects.TaxTier.TaxLevelCount
                tax = pnlTaxTier.Controls("ckTax" & taxNumber.ToString())
                tax.Visible = False
                tax.Enabled = False
                tax = Nothing
            Next
            ' Only the selected tier's levels are shown again, and they stay disabled, so the
            ' boxes only display values. For example, a tier with levels 1 and 3 shows ckTax1 and
            ' ckTax3 and hides the rest.
            For Each taxlevel As TaxLevel In CType(cmbTaxTiers.SelectedItem, TaxTier).TaxLevels
                tax = pnlTaxTier.Controls("ckTax" & taxlevel.TaxNumber.ToString())
                tax.Text = taxlevel.Name
                tax.Visible = True
                ' Whether the box is ticked comes from the tier's stored setting for this menu's
                ' ID and this tax number.
                tax.Checked = CType(cmbTaxTiers.SelectedItem, TaxTier).GetMenuTax(Frame.GetSession(Of Menu)("MenuRef").ID, taxlevel.TaxNumber)
                tax = Nothing
            Next
        End If
    End Sub

    Private Sub cmdOverrideTaxTier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOverrideTaxTier.Click
        Frame.Go(GetType(MenuEnterTaxes))
    End Sub

    Private Sub lnkHelp_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnkHelp.LinkClicked
        Frame.HelpDialog.Show()
    End Sub
#End Region

#Region " Methods "
    Private Sub SetPropertiesFromResources()
        'set the title of the page
        Me.Title = "Tax Tier"
        'setup header title
        Select Case Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
            Case WizardUtilities.WizardMode.WizardAdd, WizardUtilities.WizardMode.WizardCopy
                HeaderTitle = String.Format("Adding '{0}'", Frame.GetSession(Of Menu)("MenuRef").Name)
            Case WizardUtilities.WizardMode.WizardModify
                HeaderTitle = String.Format("Managing '{0}'", Frame.GetSession(Of Menu)("MenuRef").Name)
        End Select
        'setup button image
        cmdOverrideTaxTier.Image = Resources.PNG_eVista_48x48.secure_yellow_48x48
        'setup info dialog
        Frame.HelpDialog.Title = lnkHelp.Text
        ' Sets the help text that the help link displays.
        Frame.HelpDialog.HelpText = Resources.Menu.Text.MenuSelectTaxTier_HelpText
    End Sub
#End Region

End Class
