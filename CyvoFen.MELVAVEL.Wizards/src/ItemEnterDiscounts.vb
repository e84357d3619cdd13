' Lets the user choose which discount levels apply to the wizard's current item, as per-item
' overrides of the concept's discount tiers. All handlers act on the item held in the frame
' session under "ItemRef". Picking a tier in the combo shows and labels the check boxes for that
' tier's levels. Entering the page switches overrides on and restores saved check states. Leaving
' rebuilds the overrides from the boxes.
Imports Cyvofen.MELVAVEL.DataObjects
Imports Cyvofen.MELVAVEL.Wizards.WizardUtilities
Imports TorreTo.Data
Imports TorreTo.Shell.CommandButton
Imports TorreTo.Shell.Wizard

Public Class ItemEnterDiscounts
   Inherits SegoeUIWizardPage

   ''' <summary>
   ''' Read from the frame session on every access, so each handler works on the same shared item.
   ''' </summary>
   Private ReadOnly Property Item As Item
      Get
         Return Me.Frame.GetSession(Of Item)("ItemRef")
      End Get
   End Property

   Private Sub ItemEnterDiscounts_Load(sender As Object, e As EventArgs) _
   Handles Me.Load

      Me.Dock = DockStyle.Fill
      Me.cmbDiscountTiers.Items.Clear()
      ' Only active tiers are offered. Selecting index 0 raises SelectedIndexChanged, which shows
      ' the first tier's boxes.
      Me.cmbDiscountTiers.Items.AddRange(Me.Item.Concept.DiscountTiers.GetActive().ToArray())

      If (Me.cmbDiscountTiers.Items.Count > 0) Then
         Me.cmbDiscountTiers.SelectedIndex = 0
      End If
   End Sub

   Private Sub ItemEnterDiscounts_WizardPageEnter(sender As Object, e As PageEventArgs) _
   Handles Me.WizardPageEnter

      SetPropertiesFromResources()
      ' The switch button sets this back to False, so it stays True only while this page is used.
      Me.Item.UseDiscountOverrides = True

      With Me.Item
         If (.DiscountOverrides.Count > 0) Then
            ' Assumes overrides are indexed 1 to DiscountLevelCount, as the leave handler writes
            ' them.
            For count As Integer = 1 To DataObjects.DiscountTier.DiscountLevelCount
               CType(Me.flpDiscountFlags.Controls("ckDiscount" & .DiscountOverrides(count).Number), CheckBox).Checked = _
                  .DiscountOverrides(count).OverrideDiscount
            Next
         End If
      End With

      ' With tax overrides on, the wizard continues to tax entry; otherwise it goes to the tax
      ' tier view.
      If Me.Item.UseTaxOverrides Then
         Me.NextPage = GetType(ItemEnterTaxes)
      Else
         Me.NextPage = GetType(ItemViewTaxTiers)
      End If

   End Sub

   Private Sub ItemEnterDiscounts_WizardPageLeave(sender As Object, e As PageEventArgs) _
   Handles Me.WizardPageLeave

      With Me.Item
         ' Rebuilds the overrides from scratch. Every level number gets an entry, including
         ' numbers whose boxes are hidden for the selected tier.
         .DiscountOverrides.Clear(True)

         For count As Integer = 1 To DataObjects.DiscountTier.DiscountLevelCount
            .DiscountOverrides.Add(count, New ItemDiscountOverride(count, _
               CType(Me.flpDiscountFlags.Controls("ckDiscount" & count), CheckBox).Checked))
         Next
      End With

   End Sub

   Private Sub cmdSwitchToDiscountTiers_Click(sender As Object, e As EventArgs) _
   Handles cmdSwitchToDiscountTiers.Click

      Me.Item.UseDiscountOverrides = False

      ' Navigates away directly instead of following NextPage.
      Me.Frame.Go(GetType(ItemViewDiscountTiers))

   End Sub

   Private Sub SetPropertiesFromResources()

      Me.Title = "Select all discounts that can be applied to this item"

      ' Only modify mode with a concept that already has items shows the managing header; every
      ' other case shows the adding header.
      If (Me.Frame.GetSession(Of WizardMode)("WizardMode") = WizardMode.WizardModify) Then
         If (Me.Frame.GetSession(Of Concept)("ConceptRef").Items.Count > 0) Then
            Me.HeaderTitle = String.Format(CyvoFen.MELVAVEL.Wizards.Resources.Generic.Text.WizardHeader_Managing, Me.Item.Name)
         Else
            Me.HeaderTitle = String.Format(CyvoFen.MELVAVEL.Wizards.Resources.Generic.Text.WizardHeader_Adding, Me.Item.Name)
         End If
      Else
         Me.HeaderTitle = String.Format(CyvoFen.MELVAVEL.Wizards.Resources.Generic.Text.WizardHeader_Adding, Me.Item.Name)
      End If


      Me.lblInformation.Text = CyvoFen.MELVAVEL.Wizards.Resources.Items.Text.ItemEnterDiscounts_Warning
      Me.cmdSwitchToDiscountTiers.Image = CyvoFen.MELVAVEL.Wizards.Resources.PNG_eVista_48x48.secure_green_48x48

   End Sub

   Private Sub cmbDiscountTiers_SelectedIndexChanged(sender As Object, e As EventArgs) _
   Handles cmbDiscountTiers.SelectedIndexChanged

      ' The index is -1 when nothing is selected, such as after the list is cleared.
      If (Me.cmbDiscountTiers.SelectedIndex < 0) Then Exit Sub

      Dim DiscountTier As DiscountTier = CType(Me.cmbDiscountTiers.SelectedItem, DiscountTier)

      ' Hide every box first, so none is left showing from a previously chosen tier.
      For count As Integer = 1 To DataObjects.DiscountTier.DiscountLevelCount
         Me.flpDiscountFlags.Controls("ckDiscount" & count).Visible = False
      Next

      For Each DiscountLevel As DiscountLevel In DiscountTier.DiscountLevels
         ' Depends on each check box being named "ckDiscount" plus its number inside
         ' flpDiscountFlags. Boxes with no level in this tier are hidden above.
         With CType(Me.flpDiscountFlags.Controls("ckDiscount" & DiscountLevel.DiscountNumber.ToString()), CheckBox)
            .Text = DiscountLevel.Name
            .Visible = True
         End With
      Next

   End Sub

End Class
