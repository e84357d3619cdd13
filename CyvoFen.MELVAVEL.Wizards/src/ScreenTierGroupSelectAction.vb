' First wizard page, offering to create a new screen tier group or change an existing one. On
' entry it reloads the concept's groups and enables the manage choice only when at least one group
' exists. Each choice sets the mode on the shared session controller and then asks that controller
' for the next page.
Imports TorreTo.Shell.Wizard
Imports CyvoFen.MELVAVEL.Wizards.Resources

''' <summary>
''' Displays the start screen of the wizard
''' </summary>
<System.ComponentModel.ToolboxItem(False)> _
Public Class ScreenTierGroupSelectAction

    Inherits WizardPage


#Region " Properties "

    ''' <summary>
    ''' Gets the wizard controller
    ''' </summary>
    Public Property Controller As ScreenTierGroupWizardController
        Get
            Return Frame.GetSession(Of ScreenTierGroupWizardController)("WizardController")
        End Get
        Set(value As ScreenTierGroupWizardController)
            Frame.WizardSession("WizardController") = value
        End Set
    End Property

#End Region

#Region " Private Methods "

    Private Sub Me_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter

        Me.Title = "What do you want to do?"
        cmdAddScreenTierGroup.Image = Screens.Images.Screen_Green_Add
        cmdAddScreenTierGroup.Description = "Create and set up a new screen tier group."
        cmdManageScreenTierGroup.Image = Screens.Images.Screen_Settings
        cmdManageScreenTierGroup.Description = "Change the settings of a screen tier group."

        ' Reloaded on every entry, so the count below is current when the user comes back to this
        ' page.
        Controller.Concept.LoadScreenTierGroups(False)

        ' Nothing can be modified without a group, e.g. a count of 0 disables the manage button
        ' and a count of 3 enables it.
        If Controller.Concept.ScreenTierGroups.Count = 0 Then
            cmdManageScreenTierGroup.Enabled = False
        Else
            cmdManageScreenTierGroup.Enabled = True
        End If


    End Sub

    Private Sub Me_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave

    End Sub

    Private Sub cmdAddScreenTierGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddScreenTierGroup.Click

        ' Mode is set before GetNextPage is called, so the controller already holds the add choice
        ' when it picks the next page.
        Controller.Mode = WizardUtilities.WizardMode.WizardAdd
        Frame.Go(Controller.GetNextPage(Me))

    End Sub

    Private Sub cmdManageScreenTierGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdManageScreenTierGroup.Click

        Controller.Mode = WizardUtilities.WizardMode.WizardModify
        Frame.Go(Controller.GetNextPage(Me))

    End Sub

#End Region

End Class
