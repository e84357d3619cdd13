' Final wizard page that shows the screen tier group's name, then either saves the group and its
' site screen tiers and finishes, or cancels the wizard. The controller is shared with the other
' pages through the frame's session under "WizardController", so it must be stored there before
' this page is entered.
Imports TorreTo.Shell.Wizard
Imports CyvoFen.MELVAVEL.Wizards.Resources

''' <summary>
''' Displays the save and exit screen of the wizard
''' </summary>
<System.ComponentModel.ToolboxItem(False)> _
Public Class ScreenTierGroupSaveExit

    Inherits WizardPage


#Region " Properties "

    ''' <summary>
    ''' Gets the wizard controller
    ''' </summary>
    Public Property Controller As ScreenTierGroupWizardController
        Get
            ' Reads the controller that every page stores under the same session key.
            Return Frame.GetSession(Of ScreenTierGroupWizardController)("WizardController")
        End Get
        Set(value As ScreenTierGroupWizardController)
            Frame.WizardSession("WizardController") = value
        End Set
    End Property

#End Region

#Region " Private Methods "

    Private Sub Me_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter

        Me.Title = String.Format("Set up is complete, save changes to '{0}'?", Controller.ScreenTierGroup.Name)
        Me.HeaderTitle = String.Format("Saving '{0}'", Controller.ScreenTierGroup.Name)
        cmdSave.Image = Screens.Images.Screen_Green_Check
        cmdCancel.Image = Screens.Images.Screen_Delete

    End Sub

    Private Sub Me_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave

    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click

        Controller.ScreenTierGroup.Save(True)

        For Each site As DataObjects.Site In Controller.Concept.Sites

            ' Only sites whose ScreenTiers hold this group as a key are saved; other sites are
            ' left as they are.
            If site.ScreenTiers.ContainsKey(Controller.ScreenTierGroup) Then
                site.SaveScreenTiers()
            End If

        Next

        ' Reached only after every save returns, so an exception from a save leaves the wizard
        ' open.
        Frame.Finish()

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        Frame.Cancel()

    End Sub

#End Region

End Class
