' Offers three actions on the menu stored in the wizard session under "MenuRef": editing its
' settings, editing its screens, or switching it on or off. Each time the page is shown, it puts
' the menu's name in the titles and uses the menu's Disabled flag to set the toggle button's
' wording and image and to enable or disable the other two buttons. The settings and screens
' buttons store a ManageType value in the session before moving on, so later pages can tell which
' branch was chosen. The page expects "MenuRef" to be set before it is entered.
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Shell.Wizard
Imports TorreTo.Data

Public Class MenuSelectManageAction
    ''' <summary>
    ''' These values are stored under the session key "ManageType". This page sets only ManageAll
    ''' and ManageScreens.
    ''' </summary>
    Public Enum ManageType
        ManageAll = 0
        ManageAdvancedProperties = 1
        ManageScreens = 2
    End Enum

    Private Sub MenuSelectManageAction_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MyBase.Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' Runs on every entry rather than once at Load, so the labels and enabled buttons follow the
    ''' menu's current Disabled value.
    ''' </summary>
    Private Sub MenuSelectManageAction_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        SetPropertiesFromResources()
        'Disable the settings and screens buttons if the menu is disabled
        cmdManageSettings.Enabled = Not Me.Frame.GetSession(Of Menu)("MenuRef").Disabled
        cmdManageScreens.Enabled = Not Me.Frame.GetSession(Of Menu)("MenuRef").Disabled
    End Sub

    Private Sub cmdManageSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdManageSettings.Click
        'Set the wizard mode
        Me.Frame.WizardSession("ManageType") = ManageType.ManageAll

        'Go to the enter name screen
        Me.Frame.Go(GetType(MenuEnterName))
    End Sub

    Private Sub cmdManageScreens_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdManageScreens.Click
        'Set the wizard mode
        Me.Frame.WizardSession("ManageType") = ManageType.ManageScreens

        'Go to the edit screens screen
        Me.Frame.Go(GetType(MenuSelectScreen))
    End Sub

    ''' <summary>
    ''' Unlike the other two buttons, this one leaves any earlier "ManageType" value in the session
    ''' unchanged.
    ''' </summary>
    Private Sub cmdOnOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOnOff.Click
        'Go to the on/off screen
        Me.Frame.Go(GetType(MenuTurnOnOff))
    End Sub

    Private Sub SetPropertiesFromResources()
        Me.HeaderTitle = String.Format("Managing '{0}'", Me.Frame.GetSession(Of Menu)("MenuRef").Name)
        Me.Title = String.Format("What do you want to do with '{0}'?", Me.Frame.GetSession(Of Menu)("MenuRef").Name)

        ' A disabled menu gets the "turn on" wording and image; an enabled one gets "turn off".
        If Me.Frame.GetSession(Of Menu)("MenuRef").Disabled Then
            cmdOnOff.Text = "Turn on this menu"
            cmdOnOff.Description = "Enable this menu."
            cmdOnOff.Image = Resources.Menu.Images.Menu_Shield_Apply_48x48
        Else
            cmdOnOff.Text = "Turn off this menu"
            cmdOnOff.Description = "Disable this menu."
            cmdOnOff.Image = Resources.Menu.Images.Menu_Shield_Delete_48x48
        End If

        cmdManageSettings.Image = Resources.Menu.Images.Menu_Settings_48x48
        cmdManageScreens.Image = Resources.Screens.Images.Screen_Settings

    End Sub

End Class
