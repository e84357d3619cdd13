' A wizard page that lets the user pick which of three optional button properties (requires
' manager, special taxes, mix mod groups) a multi-record change should update, and what values
' they get. Each enable checkbox turns its group on or off and sets a matching update flag in the
' shared controller's Status. On each entry the page clears those enables, loads the three values
' from the controller's ButtonProperties, and sets the next page. On leave it copies the values
' back.
Imports TorreTo.Shell.Wizard
Imports Cyvofen.MELVAVEL.DataObjects

Public Class MultiRecChangeButtonAdvanceOption3

#Region " Properties "

    ''' <summary>
    ''' The controller is fetched from the frame session under "WizardController" on every access,
    ''' so all pages using that key share one controller.
    ''' </summary>
    Private ReadOnly Property WizardController() As MultiRecChangeWizardController
        Get
            Return Frame.GetSession(Of MultiRecChangeWizardController)("WizardController")
        End Get
    End Property

#End Region

    Private Sub MultiRecChangeButtonAdvanceOption3_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dock = DockStyle.Fill
        SetNextPage()

    End Sub

    Private Sub MultiRecChangeButtonAdvanceOption3_WizardPageEnter(ByVal sender As Object, ByVal e As PageEventArgs) Handles Me.WizardPageEnter
        SetPropertiesFromResources()

        ' Setting Checked to False raises CheckedChanged only when the box was checked. That
        ' handler also clears its Status flag, so every visit starts with no property marked for
        ' update.
        enableHasSpecialTaxes.Checked = False
        enableRequiresManager.Checked = False
        enableMixModGroups.Checked = False
        grpHasSpecialTaxes.Enabled = False
        grpRequiresManager.Enabled = False
        grpMixModGroups.Enabled = False
        ' Only the value checkboxes are loaded here. The enable checkboxes stay unchecked whatever
        ' values are stored.
        ButtonPropertiesToGui(WizardController.ButtonProperties)

        SetNextPage()

    End Sub

    ''' <summary>
    ''' The page writes values only on leave, so edits are lost if the page is left without raising
    ''' WizardPageLeave.
    ''' </summary>
    Private Sub MultiRecChangeButtonAdvanceOption3_WizardPageLeave(ByVal sender As Object, ByVal e As PageEventArgs) Handles Me.WizardPageLeave
        GuiToButtonProperties(WizardController.ButtonProperties)
    End Sub

    ''' <summary>
    ''' The group's Enabled state and the Status flag always follow the checkbox together, and the
    ''' other two handlers work the same way.
    ''' </summary>
    Private Sub enableRequiresManager_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles enableRequiresManager.CheckedChanged

        If enableRequiresManager.Checked = True Then
            grpRequiresManager.Enabled = True
            WizardController.Status.ButtonRequiresManagerUpdate = True
        Else
            grpRequiresManager.Enabled = False
            WizardController.Status.ButtonRequiresManagerUpdate = False
        End If

    End Sub

    Private Sub enableHasSpecialTaxes_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles enableHasSpecialTaxes.CheckedChanged
        If enableHasSpecialTaxes.Checked = True Then
            grpHasSpecialTaxes.Enabled = True
            WizardController.Status.ButtonHasSpecialTaxesUpdate = True
        Else
            grpHasSpecialTaxes.Enabled = False
            WizardController.Status.ButtonHasSpecialTaxesUpdate = False
        End If
    End Sub

    Private Sub enableMixModGroups_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles enableMixModGroups.CheckedChanged
        If enableMixModGroups.Checked = True Then
            grpMixModGroups.Enabled = True
            WizardController.Status.ButtonMixModGroupUpdate = True
        Else
            grpMixModGroups.Enabled = False
            WizardController.Status.ButtonMixModGroupUpdate = False
        End If
    End Sub

    Private Sub SetNextPage()
        ' The controller chooses the page that follows this one. The choice is made both on load
        ' and on each entry.
        NextPage = WizardController.GetNextPage(Me)
    End Sub

    Private Sub ButtonPropertiesToGui(ByVal Properties As Cyvofen.MELVAVEL.DataObjects.ButtonProperties)
        With Properties
            ckRequiresManager.Checked = .RequiresManager
            ckHasSpecialTaxes.Checked = .HasSpecialTaxes
            ckMixModGroups.Checked = .MixModGroups
        End With
    End Sub

    ''' <summary>
    ''' All three values are written whether or not their groups are enabled. Only the Status flags
    ''' record which properties were chosen.
    ''' </summary>
    Private Sub GuiToButtonProperties(ByVal Properties As Cyvofen.MELVAVEL.DataObjects.ButtonProperties)
        With Properties
            .RequiresManager = ckRequiresManager.Checked
            .HasSpecialTaxes = ckHasSpecialTaxes.Checked
            .MixModGroups = ckMixModGroups.Checked
        End With
    End Sub

    Private Sub SetPropertiesFromResources()
        Title = "Advanced button properties (optional)"
        HeaderTitle = "Managing button properties"
    End Sub
End Class
