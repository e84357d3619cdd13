' Final wizard page that writes the chosen multi-item change to every selected item. On Save it
' reads the change type from the controller shared through the frame session. For AdvancedOptions
' it copies each flagged field from the controller's template Item onto each selected item. For
' PricingModel it switches each item to managed pricing with no prices. It then finishes the
' wizard, while Cancel abandons it without saving.
Imports TorreTo.Shell.Wizard
Public Class MultiRecChangeItemSaveExit
   ''' <summary>
   ''' Looked up from the frame session on every access, so the session must already hold a
   ''' MultiRecChangeWizardController under the key "WizardController" before this page's buttons
   ''' are used.
   ''' </summary>
   Private ReadOnly Property WizardController() As MultiRecChangeWizardController
      Get
         Return Me.Frame.GetSession(Of MultiRecChangeWizardController)("WizardController")
      End Get
   End Property

   Private Sub MultiRecChangeItemSaveExit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
      Me.Dock = DockStyle.Fill
   End Sub

   Private Sub MultiRecChangeItemSaveExit_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
      ' Update the text on the image of this page
      SetPropertiesFromResources()
   End Sub

   Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
      'return this person back to the menu
      Select Case WizardController.ItemChangeType
         ' A field is copied only when its Status flag is True, so unflagged fields keep each
         ' item's own value; e.g. with only ItemPointsUpdate set, every item takes the template
         ' Item's Points and keeps its own Covers and PrepMinutes.
         Case Is = WizardUtilities.ItemsMultipleRecordChangeType.AdvancedOptions
            'We want to save for each of the selected items
            For Each item As Cyvofen.MELVAVEL.DataObjects.Item In WizardController.Items.Values
               If WizardController.Status.ItemMasterItemNumberUpdate = True Then
                  item.MasterItemNumber = WizardController.Item.MasterItemNumber
               End If
               If WizardController.Status.ItemCoversUpdate = True Then
                  item.Covers = WizardController.Item.Covers
               End If
               If WizardController.Status.ItemFoodCostFromRecipeUpdate = True Then
                  item.FoodCostFromRecipe = WizardController.Item.FoodCostFromRecipe
               End If
               If WizardController.Status.ItemPointsUpdate = True Then
                  item.Points = WizardController.Item.Points
               End If
               If WizardController.Status.ItemPrepMinutesUpdate = True Then
                  item.PrepMinutes = WizardController.Item.PrepMinutes
               End If
               ' Each item is saved even when no flag is set, in which case it is saved with its
               ' values unchanged.
               item.Save(True)
            Next
         Case Is = WizardUtilities.ItemsMultipleRecordChangeType.PricingModel
            For Each item As Cyvofen.MELVAVEL.DataObjects.Item In WizardController.Items.Values
               item.PriceType = Cyvofen.MELVAVEL.DataObjects.Item.PriceTypes.Manage
               ' Prices are cleared before the save, so each item is stored with the Manage price
               ' type and an empty price list.
               item.Prices.Clear(False)
               item.Save(True)
            Next
      End Select
      ' Reached for every change type; a type matched by neither Case, such as Project, saves
      ' nothing here and simply closes the wizard.
      Me.Frame.Finish()
   End Sub

   Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
      Me.Frame.Cancel()
   End Sub

   Private Sub SetPropertiesFromResources()
      Me.Title = "Set up is complete, save changes to mutliple item(s)"
      Me.HeaderTitle = "Saving multiple item(s)"
      Me.cmdSave.Image = Resources.Items.Images.items_check_48x48
      Me.cmdCancel.Image = Resources.Items.Images.items_delete_48x48
   End Sub

End Class
