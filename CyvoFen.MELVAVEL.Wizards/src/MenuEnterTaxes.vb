' Wizard page where the user picks, per tax level, whether the session menu overrides that tax,
' instead of choosing a tax tier. Entering the page switches the menu under "MenuRef" into
' override mode and ticks the ckTax checkboxes from its stored overrides. Leaving the page
' rebuilds the override list from those checkboxes. The tier button turns override mode off and
' jumps to the tier selection page, while Load sets the session values and next page used further
' on.
Imports System.ComponentModel
Imports Cyvofen.MELVAVEL.DataObjects
Imports CyvoFen.MELVAVEL.Wizards.WizardUtilities
Imports log4net
Imports TorreTo.Data
Imports TorreTo.Shell
Imports TorreTo.Shell.Wizard

<ToolboxItem(False)> _
Public Class MenuEnterTaxes

#Region " Control Events "

    Private Sub MenuEnterTaxes_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dock = DockStyle.Fill

        ' Stores the same menu object again under "DeployableRef", so both session keys refer to
        ' one instance.
        Frame.WizardSession("DeployableRef") = Frame.GetSession(Of Menu)("MenuRef")

        Frame.WizardSession("WizardPage") = GetType(MenuSaveExit)

        NextPage = GetType(ProjectSelectProjectSubscription)
    End Sub

    Private Sub MenuEnterTaxes_WizardPageEnter(ByVal sender As Object, ByVal e As PageEventArgs) Handles Me.WizardPageEnter
        SetPropertiesFromResources()

        Frame.GetSession(Of Menu)("MenuRef").UseTaxOverrides = True
        Dim m As Menu = Frame.GetSession(Of Menu)("MenuRef")
        ' Ticks are restored only when overrides exist, and then an entry keyed by each level from
        ' 1 to TaxLevelCount is expected; with 3 levels, keys 1, 2 and 3 feed ckTax1, ckTax2 and
        ' ckTax3.
        If m.TaxOverrides.Count > 0 Then
            For i As Integer = 1 To DataObjects.TaxTier.TaxLevelCount
                CType(flpTaxFlags.Controls("ckTax" & i), CheckBox).Checked = m.TaxOverrides.Item(i).OverrideTax
            Next
        End If
        m = Nothing
    End Sub

    Private Sub MenuEnterTaxes_WizardPageLeave(ByVal sender As Object, ByVal e As PageEventArgs) Handles MyBase.WizardPageLeave
        Dim m As Menu = Frame.GetSession(Of Menu)("MenuRef")
        ' The list is emptied and rebuilt with exactly one override per level, ticked or not, so
        ' the stored set always mirrors the checkboxes.
        m.TaxOverrides.Clear(True)
        For i As Integer = 1 To DataObjects.TaxTier.TaxLevelCount
            m.TaxOverrides.Add(i, New MenuTaxOverride(i, CType(flpTaxFlags.Controls("ckTax" & i), CheckBox).Checked))
        Next i
        m = Nothing
    End Sub

    Private Sub cmdSwitchToTaxTiers_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSwitchToTaxTiers.Click

        ' Overrides are switched off before navigating, which leaves the menu in tier mode;
        ' entering this page again sets the flag back to True.
        Frame.GetSession(Of Menu)("MenuRef").UseTaxOverrides = False
        Frame.Go(GetType(MenuSelectTaxTier))

    End Sub

    Private Sub lblHelpText_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblHelpText.LinkClicked
        Frame.HelpDialog.Show()
    End Sub

#End Region

#Region " Methods - Private "

    Private Sub SetPropertiesFromResources()

        Title = "Select the tax types you want used for this menu"
        Select Case Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
            Case WizardUtilities.WizardMode.WizardAdd, WizardUtilities.WizardMode.WizardCopy
                HeaderTitle = String.Format("Adding '{0}'", Frame.GetSession(Of Menu)("MenuRef").Name)
            Case WizardUtilities.WizardMode.WizardModify
                HeaderTitle = String.Format("Managing '{0}'", Frame.GetSession(Of Menu)("MenuRef").Name)
        End Select

        cmdSwitchToTaxTiers.Image = Resources.PNG_eVista_48x48.secure_yellow_48x48

        Frame.HelpDialog.Title = lblHelpText.Text
        Frame.HelpDialog.HelpText = Resources.Menu.Text.MenuEnterTaxes_HelpText
    End Sub

#End Region

End Class
