Imports Cyvofen.MELVAVEL.DataObjects

''' <summary>
''' Shows one command that flips the Disabled flag of the menu kept in the wizard session under
''' "MenuRef". On entering, the page sets its title and the command's text, description and image
''' from the current flag. A click inverts that flag, saves the menu and then navigates away.
''' </summary>
<System.ComponentModel.ToolboxItem(False)> _
Public Class MenuTurnOnOff
    Inherits TorreTo.Shell.Wizard.WizardPage

    ''' <summary>
    ''' Read from the session on each access, so the page acts on the same menu object as the other
    ''' wizard pages.
    ''' </summary>
    Private ReadOnly Property Menu() As DataObjects.Menu
        Get
            Return Frame.GetSession(Of DataObjects.Menu)("MenuRef")
        End Get
    End Property

    Private Sub MenuTurnOnOff_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Filling the parent lets the page take the frame's whole content area.
        Me.Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' The wording depends on whether the menu is disabled now.
    ''' </summary>
    Private Sub MenuSelectTurnOnOff_WizardPageEnter(sender As Object, e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        Dim oMenu As DataObjects.Menu

        oMenu = Frame.GetSession(Of DataObjects.Menu)("MenuRef")
        If oMenu.Disabled = True Then
            Me.Title = String.Format("Would you like to turn on {0}?", Menu.Name)
            cmdTurnOnOffTier.Text = "Yes, turn on this menu"
            cmdTurnOnOffTier.Description = "All settings have retained their last know values."
            cmdTurnOnOffTier.Image = Resources.Menu.Images.Menu_Shield_Apply_48x48
        Else
            Me.Title = String.Format("Are you sure you want to turn off {0}?", Menu.Name)
            cmdTurnOnOffTier.Text = "I'm sure, turn off this menu tier"
            cmdTurnOnOffTier.Description = "Disable this menu. I don't want to use it anymore."
            cmdTurnOnOffTier.Image = Resources.Menu.Images.Menu_Shield_Delete_48x48
        End If
        oMenu = Nothing
    End Sub

    ''' <summary>
    ''' The change is saved at once. Turning a menu on returns to the action choice, while turning
    ''' it off ends the wizard.
    ''' </summary>
    Private Sub cmdTurnOnOffTier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTurnOnOffTier.Click
        Dim oMenu As DataObjects.Menu

        oMenu = Menu
        If oMenu.Disabled = True Then
            ' The flag is set before Save, so the stored menu carries the new value, and
            ' navigation happens only after Save returns.
            oMenu.Disabled = False
            oMenu.Save(False)
            Frame.Go(GetType(MenuSelectManageAction))
        Else
            oMenu.Disabled = True
            oMenu.Save(False)
            Frame.Finish()
        End If
        oMenu = Nothing
    End Sub
End Class
