' Wizard page where the user chooses which kind of sales data the multi-record change will touch.
' Each button writes its SalesChangeType to the controller kept in the frame session. It then
' either moves the frame to the page for that branch or, for project, runs the project update
' directly and finishes the wizard. Entering the page re-enables four of the buttons and reapplies
' the title and images.
Imports TorreTo.Shell
Imports TorreTo.Shell.Wizard

Public Class MultiRecChangeButtonSalesSelectType


    ''' <summary>
    ''' Fetched from the frame session on each access rather than cached, so this page works on
    ''' whatever controller the wizard stored under that key.
    ''' </summary>
    Private ReadOnly Property WizardController() As MultiRecChangeWizardController
        Get
            Return Me.Frame.GetSession(Of MultiRecChangeWizardController)("WizardController")
        End Get
    End Property

    Private Sub MultiRecChangeButtonSalesSelectType_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' Runs each time the page is entered, so enabled states and images are set again on every
    ''' visit.
    ''' </summary>
    Private Sub MultiRecChangeButtonSalesSelectType_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        cmdTaxPrep.Enabled = True
        cmdModifiers.Enabled = True
        cmdOptions.Enabled = True
        cmdProject.Enabled = True
        SetPropertiesFromResources()
    End Sub

    Private Sub cmdTaxPrep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTaxPrep.Click
        WizardController.SalesChangeType = WizardUtilities.SalesMultipleRecordChangeType.TaxabilityAndPrep
        Me.Frame.Go(GetType(MultiRecChangeButtonSalesSelectOption))
    End Sub

    Private Sub cmdModifiers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModifiers.Click
        WizardController.SalesChangeType = WizardUtilities.SalesMultipleRecordChangeType.Modifiers
        Me.Frame.Go(GetType(MultiRecChangeButtonSalesModifiersSelectOption))
    End Sub

    ''' <summary>
    ''' Project changes skip any further wizard page: the change type is set before UpdateProject is
    ''' called, and the parent form is passed to it.
    ''' </summary>
    Private Sub cmdProject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdProject.Click
        WizardController.SalesChangeType = WizardUtilities.SalesMultipleRecordChangeType.Project
        WizardController.UpdateProject(Me.ParentForm)

        ' If the user cancelled inside the project dialog, the frame stays on this page. Otherwise
        ' Finish ends the wizard.
        If Not WizardController.InDialogClickedCancel Then
            Me.Frame.Finish()
        End If
    End Sub

    ''' <summary>
    ''' Advanced options lead into the first advanced option page rather than a separate selection
    ''' page.
    ''' </summary>
    Private Sub cmdOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOptions.Click
        WizardController.SalesChangeType = WizardUtilities.SalesMultipleRecordChangeType.AdvancedOptions
        Me.Frame.Go(GetType(MultiRecChangeButtonAdvanceOption1))
    End Sub

    ''' <summary>
    ''' Color follows the same pattern as the other branches: record the change type on the
    ''' controller, then go to the colors page.
    ''' </summary>
    Private Sub cmdColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdColor.Click
        WizardController.SalesChangeType = WizardUtilities.SalesMultipleRecordChangeType.Color
        Me.Frame.Go(GetType(MultiRecChangeButtonColors))
    End Sub

    Private Sub SetPropertiesFromResources()
        'Labels - MultiRecChangeWizard.resx
        Me.Title = "What do you want to change?"

        'Images
        cmdColor.Image = Global.CyvoFen.MELVAVEL.Wizards.Resources.Buttons.Images.Button_Blue_Right_48x48
        cmdTaxPrep.Image = Global.CyvoFen.MELVAVEL.Wizards.Resources.Taxes.Images.tax_blue_right_48x48
        cmdModifiers.Image = Global.CyvoFen.MELVAVEL.Wizards.Resources.ModifierGroup.Images.Modifier_Blue_Right_48x48
        cmdProject.Image = Global.CyvoFen.MELVAVEL.Wizards.Resources.Project.Images.project_blue_right_48x48
        cmdOptions.Image = Global.CyvoFen.MELVAVEL.Wizards.Resources.Buttons.Images.Button_Settings_48x48
    End Sub
End Class
