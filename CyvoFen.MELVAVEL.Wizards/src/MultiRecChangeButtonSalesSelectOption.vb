' Wizard page that lets the user pick which preparation setting to change for taxability and prep.
' Entering the page re-enables the routing and sequencing buttons and reapplies its title and
' button images. Each of those two buttons records TaxabilityAndPrep as the change type on the
' wizard controller shared through the frame session, then moves the frame to its own next page.
Imports TorreTo.Shell
Imports TorreTo.Shell.Wizard

Public Class MultiRecChangeButtonSalesSelectOption

    ''' <summary>
    ''' Looked up from the frame session under the key WizardController on every access, so all
    ''' pages of the wizard read and write the same controller object.
    ''' </summary>
    Private ReadOnly Property WizardController() As MultiRecChangeWizardController
        Get
            Return Me.Frame.GetSession(Of MultiRecChangeWizardController)("WizardController")
        End Get
    End Property

    Private Sub MultiRecChangeButtonSalesSelectOption_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' Runs each time the page is entered, so the enabled states, title and images are set again on
    ''' every visit.
    ''' </summary>
    Private Sub MultiRecChangeButtonSalesSelectOption_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        cmdPrepRouting.Enabled = True
        cmdPrepSequencing.Enabled = True
        SetPropertiesFromResources()
    End Sub

    ''' <summary>
    ''' The change type is written before Go, so it is already on the controller when the next page
    ''' is shown.
    ''' </summary>
    Private Sub cmdPrepSequencing_Click(sender As System.Object, e As System.EventArgs) Handles cmdPrepSequencing.Click
        WizardController.SalesChangeType = WizardUtilities.SalesMultipleRecordChangeType.TaxabilityAndPrep
        Me.Frame.Go(GetType(MultiRecChangeButtonPrepSequence))
    End Sub

    Private Sub cmdPrepRouting_Click(sender As System.Object, e As System.EventArgs) Handles cmdPrepRouting.Click
        WizardController.SalesChangeType = WizardUtilities.SalesMultipleRecordChangeType.TaxabilityAndPrep
        Me.Frame.Go(GetType(MultiRecChangeButtonPrepCategory))
    End Sub

    Private Sub SetPropertiesFromResources()
        'Labels - MultiRecChangeWizard.resx
        Me.Title = "What do you want to change?"

        'Images
        cmdTaxability.Image = Global.CyvoFen.MELVAVEL.Wizards.Resources.Taxes.Images.tax_blue_right_48x48
        cmdPrepRouting.Image = Global.CyvoFen.MELVAVEL.Wizards.Resources.Buttons.Images.Button_Settings_48x48
        cmdPrepOptions.Image = Global.CyvoFen.MELVAVEL.Wizards.Resources.Buttons.Images.Button_Settings_48x48
        cmdPrepSequencing.Image = Global.CyvoFen.MELVAVEL.Wizards.Resources.Buttons.Images.Button_Settings_48x48
    End Sub

End Class
