' A wizard page that asks whether an item should have more than one price level. It reads the
' concept, the item and the wizard mode from the wizard frame's session. On entering the page it
' sets the header and help text, and it makes sure the concept has at least one price tier group.
' Each Yes or No button combines the user's answer with the session flag "UsePriceTiers". That
' gives one of four item price types, and the button then sends the frame to the matching
' price-entry page.
Imports System.ComponentModel
<ToolboxItem(False)> _
Public Class ItemSelectPriceLevelOption

#Region " Private Properties "

    ''' <summary>
    ''' Each of these properties reads the frame session on every access. There is no check for a
    ''' missing frame, so they only work while the page is hosted in a wizard frame.
    ''' </summary>
    Private ReadOnly Property Concept() As CyvoFen.MELVAVEL.DataObjects.Concept
        Get
            Return Me.Frame.GetSession(Of CyvoFen.MELVAVEL.DataObjects.Concept)("ConceptRef")
        End Get
    End Property

    Private ReadOnly Property Item() As DataObjects.Item
        Get
            Return Me.Frame.GetSession(Of DataObjects.Item)("ItemRef")
        End Get
    End Property

    Private ReadOnly Property WizardMode() As WizardUtilities.WizardMode
        Get
            Return Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        End Get
    End Property

#End Region

#Region " Page implementation "
    Private Sub ItemSelectPriceLevelOption_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Dock the control on the wizard page
        Me.Dock = DockStyle.Fill

    End Sub

    Private Sub ItemSelectPriceLevelOption_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter

        'Set page properties from resource
        SetPropertiesFromResource()

        ' Make sure the tree is loaded
        Concept.LoadPriceTierGroups(False)

        ' If there are no tiergroups yet, create one
        If Concept.PriceTierGroups.Count = 0 Then
            ' Creates a group holding a single tier and saves it, so later pages always have at
            ' least one tier group to choose from.
            With Concept.CreatePriceTierGroup("Default Price Tier Group")
                .AppendPriceTier("Default Price Tier")
                .Save(True)
            End With
            ' Reloads so that PriceTierGroups includes the group that was just saved.
            Concept.LoadPriceTierGroups(False)
        End If

    End Sub

    ''' <summary>
    ''' Yes means several price levels: with UsePriceTiers true the item becomes PriceTiered,
    ''' otherwise PriceLeveledSingleTier.
    ''' </summary>
    Private Sub cmdYes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdYes.Click

        If Me.Frame.GetSession(Of Boolean)("UsePriceTiers") Then

            'Item will have different prices
            Item.PriceType = DataObjects.Item.PriceTypes.PriceTiered

            Me.Frame.Go(GetType(ItemEnterPriceTierPrices))
        Else

            'Item will have different prices
            Item.PriceType = DataObjects.Item.PriceTypes.PriceLeveledSingleTier

            Me.Frame.Go(GetType(ItemEnterPriceLeveledSingleTier))
        End If

    End Sub

    ''' <summary>
    ''' No means a single price level: with UsePriceTiers true the item becomes PriceSingleTier,
    ''' otherwise PriceSingleNoTiersNoLevels.
    ''' </summary>
    Private Sub cmdNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNo.Click

        If Me.Frame.GetSession(Of Boolean)("UsePriceTiers") Then

            'Item will not have different prices
            Item.PriceType = DataObjects.Item.PriceTypes.PriceSingleTier

            Me.Frame.Go(GetType(ItemEnterPriceTieredSingleLevel))
        Else

            'Item will not have different prices
            Item.PriceType = DataObjects.Item.PriceTypes.PriceSingleNoTiersNoLevels

            Me.Frame.Go(GetType(ItemEnterPriceSinglePrice))
        End If

    End Sub

    Private Sub lnkHelpLink_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelpLink.LinkClicked

        ' Display help for this page
        Me.Frame.HelpDialog.Show()

    End Sub

    Private Sub SetPropertiesFromResource()

        Me.Title = "Do you want to use more than one price level for this item?"

        ' Only Modify and MultiRecordChange count as managing an existing item; every other mode,
        ' such as WizardCopy, falls through to the "Adding" header.
        If Me.WizardMode = WizardUtilities.WizardMode.WizardModify Or Me.WizardMode = WizardUtilities.WizardMode.WizardMultiRecordChange Then
            Me.HeaderTitle = String.Format("Managing '{0}'", Me.Item.Name)
        Else
            Me.HeaderTitle = String.Format("Adding '{0}'", Me.Item.Name)
        End If

        'Set the help title and text for this page
        Me.Frame.HelpDialog.Title = Me.lnkHelpLink.Text
        ' The help dialog is shared through the frame, so each page overwrites its title and text
        ' on entry.
        Me.Frame.HelpDialog.HelpText = CyvoFen.MELVAVEL.Wizards.Resources.Items.Text.ItemSelectPriceLevelOption_HelpText

        'Set images from resource
        Me.cmdYes.Image = CyvoFen.MELVAVEL.Wizards.Resources.PriceTiers.Images.price_check_48x48
        Me.cmdNo.Image = CyvoFen.MELVAVEL.Wizards.Resources.PriceTiers.Images.price_delete_48x48

    End Sub

#End Region


End Class
