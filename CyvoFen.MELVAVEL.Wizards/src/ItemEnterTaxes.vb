Option Explicit On
Imports System
Imports System.Windows.Forms
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Data.Constraints
Imports TorreTo.Shell.Wizard
Imports TorreTo.Shell

Public Class ItemEnterTaxes

#Region "Private Properties"
    Private ReadOnly Property Item() As Item
        Get
            Return Frame.GetSession(Of Item)("ItemRef")
        End Get
    End Property

#End Region

    Private Sub ItemEnterTaxes_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'Dock the control to the entire screen.
        Dock = DockStyle.Fill
        ' This runs once on load, not on each page entry.
        SetNextPage()
    End Sub

    Private Sub ItemEnterTaxes_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageEnter
        SetPropertiesFromResources()
        ' This is set on every entry, so coming back after switching to tax tiers turns overrides
        ' on again.
        Item.UseTaxOverrides = True
        'If a tax override was selected, set the tax override checkboxes to the proper value
        With Item
            ' An empty collection leaves the checkboxes in their designer state, all unchecked.
            If .TaxOverrides.Count > 0 Then
                For i As Integer = 1 To DataObjects.TaxTier.TaxLevelCount
                    ' Checkboxes are found by name inside flpTaxFlags, so renaming one or moving
                    ' it out of the panel makes this cast fail. Reading keys 1 to 4 relies on page
                    ' leave always adding all four.
                    CType(flpTaxFlags.Controls("ckTax" & i), CheckBox).Checked = .TaxOverrides(i).OverrideTax
                Next
            End If
        End With
    End Sub

    Private Sub ItemEnterTaxes_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageLeave
        With Item
            'first clear out the collection
            .TaxOverrides.Clear(False)
            'Next populate the collection with the proper values
            For i As Integer = 1 To DataObjects.TaxTier.TaxLevelCount
                ' Keys and tax numbers run 1 to 4 to match the ckTax names, so page entry can read
                ' them back by the same number.
                .TaxOverrides.Add(i, New Cyvofen.MELVAVEL.DataObjects.ItemTaxOverride(i, CType(flpTaxFlags.Controls("ckTax" & i), CheckBox).Checked))
            Next
        End With
    End Sub

    Private Sub cmdSwitchToTaxTiers_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSwitchToTaxTiers.Click
        'The client does NOT want tax overrides
        Item.UseTaxOverrides = False
        'Navigate to the ItemViewTaxTiers page
        Frame.Go(GetType(ItemViewTaxTiers))
    End Sub

    Private Sub SetNextPage()
        ' Only a copy without advanced options skips to save and exit. Every other mode goes to
        ' advanced options.
        If Frame.WizardSession("CopyAdvanced") = True OrElse Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode") <> WizardUtilities.WizardMode.WizardCopy Then
            Frame.WizardSession("WizardPage") = GetType(ItemSelectAdvancedOptions)
        Else
            Frame.WizardSession("WizardPage") = GetType(ItemSaveExit)
        End If

        'Save the item, though it does not have sites
        '   assigned to it yet
        Frame.WizardSession("DeployableRef") = Item
        'Set the next page
        NextPage = GetType(ProjectSelectProjectSubscription)
    End Sub

#Region "Set Properties"
    Private Sub SetPropertiesFromResources()
        'Set main properties
        Title = "Select all taxes that can be applied to this item"
        'Set Header Title
        If Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode") = WizardUtilities.WizardMode.WizardModify Then
            If Frame.GetSession(Of Concept)("ConceptRef").Items.Count > 0 Then
                HeaderTitle = String.Format(Resources.Generic.Text.WizardHeader_Managing, Item.Name)
            Else
                HeaderTitle = String.Format(Resources.Generic.Text.WizardHeader_Adding, Item.Name)
            End If
        Else
            HeaderTitle = String.Format(Resources.Generic.Text.WizardHeader_Adding, Item.Name)
        End If
        'Set Header instructions and label text
        lblInformation.Text = Resources.Items.Text.ItemEnterTaxes_Warning
        cmdSwitchToTaxTiers.Image = Resources.PNG_eVista_48x48.secure_green_48x48
    End Sub

#End Region

End Class
