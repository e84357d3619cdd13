' Wizard page for entering a screen tier group's name and description. On entry it fills the text
' boxes from the controller's group, sets the header by wizard mode and asks the controller for
' the next page. Validation passes the typed text to the controller, which reports problems by
' throwing.
Imports TorreTo.Shell.Wizard

<System.ComponentModel.ToolboxItem(False)> _
Public Class ScreenTierGroupEnterNameDescription
    Inherits WizardPage

    Public Property Controller() As ScreenTierGroupWizardController
        Get
            ' The controller lives in the frame's wizard session under "WizardController", so any
            ' page using that key shares it.
            Return Frame.GetSession(Of ScreenTierGroupWizardController)("WizardController")
        End Get
        Set(ByVal value As ScreenTierGroupWizardController)
            Frame.WizardSession("WizardController") = value
        End Set
    End Property

    Private Sub Me_WizardPageEnter(ByVal sender As Object, ByVal e As PageEventArgs) Handles Me.WizardPageEnter
        Title = "Name and describe the screen tier group"

        txtName.Text = Controller.ScreenTierGroup.Name
        txtDescription.Text = Controller.ScreenTierGroup.Description

        'reset the error message.
        lblErrorMessage.Text = String.Empty

        If Controller.Mode = WizardUtilities.WizardMode.WizardModify Then
            HeaderTitle = String.Format("Managing '{0}'", Controller.ScreenTierGroup.Name)
        Else
            HeaderTitle = "Adding a new Screen Tier Group"
        End If

        MustValidateForm = True
        NextPage = Controller.GetNextPage(Me)
    End Sub

    Private Sub Me_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
    End Sub

    Public Overrides Function ValidateForm() As Boolean
        ' The base result is kept, so a controller failure can only turn it false, never true.
        Dim isValid As Boolean = MyBase.ValidateForm
        Try
            Controller.ValidateNameAndDescription(txtName.Text, txtDescription.Text)
            lblErrorMessage.Text = String.Empty
        Catch ex As Exception
            ' Any exception counts as invalid input, and its message is shown to the user.
            lblErrorMessage.Text = ex.Message
            isValid = False
        End Try

        Return isValid
    End Function

End Class
