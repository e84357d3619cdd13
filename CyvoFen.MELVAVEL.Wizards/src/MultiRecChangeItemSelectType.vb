' First choice page of the multi-item change wizard, where each button records a change type on
' the shared controller and then routes onward. The pricing-model choice goes straight to the save
' page. The options choice goes to the advanced-option page. The project choice is handled at once
' by the controller and ends the wizard.
Imports TorreTo.Shell.Wizard

Public Class MultiRecChangeItemSelectType
  Private ReadOnly Property WizardController() As MultiRecChangeWizardController
    Get
      Return Me.Frame.GetSession(Of MultiRecChangeWizardController)("WizardController")
    End Get
  End Property

  Private Sub MultiRecChangeItemSelectType_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Me.Dock = DockStyle.Fill
  End Sub

  ''' <summary>
  ''' Runs each time the page is shown, so returning here re-enables the three buttons that have
  ''' click handlers below.
  ''' </summary>
  Private Sub MultiRecChangeItemSelectType_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
    'Enable the buttons
    Me.cmdPriceModel.Enabled = True
    Me.cmdOptions.Enabled = True
    Me.cmdProject.Enabled = True
    SetPropertiesFromResources()

  End Sub

  Private Sub cmdPriceModel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPriceModel.Click
    ' The type must be stored before navigating, because the save page's Select Case reads it to
    ' decide what to write.
    WizardController.ItemChangeType = WizardUtilities.ItemsMultipleRecordChangeType.PricingModel
    Me.Frame.Go(GetType(MultiRecChangeItemSaveExit))
  End Sub

  Private Sub cmdOptions_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOptions.Click
     ' The advanced-option page comes next, which lets the template Item and Status flags be set
     ' before the save page uses them.
     WizardController.ItemChangeType = WizardUtilities.ItemsMultipleRecordChangeType.AdvancedOptions
     Me.Frame.Go(GetType(MultiRecChangeItemAdvanceOption))
  End Sub

   Private Sub cmdProject_Click(sender As Object, e As EventArgs) Handles cmdProject.Click
      WizardController.ItemChangeType = WizardUtilities.ItemsMultipleRecordChangeType.Project
      ' The project change is applied here with the parent form, and Finish skips the save page
      ' entirely, which would do nothing for this type anyway.
      WizardController.UpdateItemProject(ParentForm)
      Me.Frame.Finish()
   End Sub

   Private Sub SetPropertiesFromResources()
      Me.Title = "What do you want to change?"
      Me.cmdNameDescColor.Image = Resources.Buttons.Images.Button_Blue_Right_48x48
      Me.cmdTaxPrep.Image = Resources.Taxes.Images.tax_blue_right_48x48
      Me.cmdPriceModel.Image = Resources.PNG_eVista_48x48.secure_yellow_48x48
      Me.cmdProject.Image = Resources.Project.Images.project_blue_right_48x48
      Me.cmdOptions.Image = Resources.Buttons.Images.Button_Settings_48x48
   End Sub
End Class
