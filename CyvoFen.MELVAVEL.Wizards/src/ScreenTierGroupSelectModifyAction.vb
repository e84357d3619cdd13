' Offers four choices for the currently selected screen tier group: modify all settings, modify
' screen tiers, modify sites, or view screens. Each choice records a ModifyAction on the shared
' wizard controller and then navigates to whatever page the controller returns for this page. The
' controller is held in the frame's wizard session under the "WizardController" key, so every page
' using that key sees the same object. The group whose name fills the titles must already be set
' on the controller before this page is entered.
Imports System.Linq
Imports System.Windows.Forms
Imports TorreTo.Shell
Imports TorreTo.Shell.Wizard
<System.ComponentModel.ToolboxItem(False)> _
Public Class ScreenTierGroupSelectModifyAction
    Inherits WizardPage

    ''' <summary>
    ''' Reads and writes the controller in the frame's wizard session under "WizardController", so
    ''' changes made here are visible to the other pages that share that key.
    ''' </summary>
    Public Property Controller() As ScreenTierGroupWizardController
        Get
            Return Frame.GetSession(Of ScreenTierGroupWizardController)("WizardController")
        End Get
        Set(ByVal value As ScreenTierGroupWizardController)
            Frame.WizardSession("WizardController") = value
        End Set
    End Property

#Region " Events "

    Private Sub Me_WizardPageEnter(ByVal sender As Object, ByVal e As PageEventArgs) Handles Me.WizardPageEnter

        ' Controller.ScreenTierGroup must be set by this point, because its Name is read directly
        ' for both the title and the header.
        Me.Title = String.Format("What would you like to do with '{0}'?", Controller.ScreenTierGroup.Name)
        Me.HeaderTitle = String.Format("Managing '{0}'", Controller.ScreenTierGroup.Name)
        ' Images and descriptions are reassigned each time the page is entered, not only once.
        Me.cmdModifyAllSettings.Image = Global.CyvoFen.MELVAVEL.Wizards.Resources.Screens.Images.Screen_Settings
        Me.cmdModifyAllSettings.Description = "Settings include name, description, and subscribers."
        Me.cmdModifyScreenTiers.Image = Global.CyvoFen.MELVAVEL.Wizards.Resources.Screens.Images.Screen_Settings
        Me.cmdModifyScreenTiers.Description = "Update screens that subscribe to this screen tier group."
        Me.cmdModifySites.Image = Global.CyvoFen.MELVAVEL.Wizards.Resources.Screens.Images.Screen_Settings
        Me.cmdModifySites.Description = "Update sites that subscribe to this screen tier group."
        Me.cmdViewScreens.Image = Global.CyvoFen.MELVAVEL.Wizards.Resources.Screens.Images.Screen_Multiple
        Me.cmdViewScreens.Description = "Review screens that subscribe to this screen tier group."

    End Sub

    Private Sub Me_WizardPageLeave(ByVal sender As Object, ByVal e As PageEventArgs) Handles Me.WizardPageLeave

    End Sub

    Private Sub cmdModifyAllSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModifyAllSettings.Click
        ' Action is set before GetNextPage is called, so the controller already holds the chosen
        ' action when it picks the destination page.
        Controller.Action = ScreenTierGroupWizardController.ModifyAction.All
        Frame.Go(Controller.GetNextPage(Me))
    End Sub

    Private Sub cmdModifyScreenTiers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModifyScreenTiers.Click
        Controller.Action = ScreenTierGroupWizardController.ModifyAction.ScreenTiers
        Frame.Go(Controller.GetNextPage(Me))
    End Sub

    Private Sub cmdModifySites_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModifySites.Click
        Controller.Action = ScreenTierGroupWizardController.ModifyAction.Sites
        Frame.Go(Controller.GetNextPage(Me))
    End Sub

    Private Sub cmdViewScreens_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdViewScreens.Click
        Controller.Action = ScreenTierGroupWizardController.ModifyAction.View
        Frame.Go(Controller.GetNextPage(Me))
    End Sub

#End Region
End Class
