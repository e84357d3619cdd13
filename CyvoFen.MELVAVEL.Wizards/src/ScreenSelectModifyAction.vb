' Wizard page for an existing screen that branches three ways: editing its settings, switching it
' on or off, or flipping it between a menu and a local screen. The screen lives in the wizard
' session under "ScreenRef", so every page reached from here works on the same object. On each
' entry the button texts and images are rebuilt from the screen's Disabled flag and the session's
' "ScreenType" value.
Imports CyvoFen.MELVAVEL.DataObjects
Imports CyvoFen.MELVAVEL.Wizards.WizardUtilities
Imports TorreTo.Shell.Wizard
Imports CyvoFen.MELVAVEL.Wizards.Resources
Imports System.ComponentModel
Imports TorreTo.Shell
Imports TorreTo.Data

Public Class ScreenSelectModifyAction
    Inherits WizardPage

#Region "Properties"
    ''' <summary>
    ''' Backed by the shared session slot, not a field, so assigning here replaces the screen for
    ''' every page that reads "ScreenRef".
    ''' </summary>
    Private Property Screen As Screen
        Get
            Return Frame.GetSession(Of Screen)("ScreenRef")
        End Get
        Set(ByVal value As Screen)
            Frame.WizardSession("ScreenRef") = value
        End Set
    End Property
#End Region

#Region "Form Events"
    ''' <summary>
    ''' Form Load
    ''' </summary>
    ''' <param name="sender">Sender</param>
    ''' <param name="e">Event args</param>
    Private Sub ScreenSelectModifyAction_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill
    End Sub

    Private Sub ScreenSelectModifyAction_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        SetPropertiesFromResources()
        ' A disabled screen can still be turned back on or have its type changed, but its settings
        ' can't be edited.
        cmdManageSettings.Enabled = Not Screen.Disabled
    End Sub

#End Region

#Region "Button Clicks"
    Private Sub cmdManageSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdManageSettings.Click
        Frame.Go(GetType(ScreenEnterName))
    End Sub

    Private Sub cmdOnOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOnOff.Click
        Frame.Go(GetType(ScreenTurnOnOff))
    End Sub

    Private Sub cmdScreenType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdScreenType.Click

        ' The choice reads the session's "ScreenType" entry, not the screen's own ScreenType, and
        ' inverts it: Menu makes the screen Local, anything else makes it Menu.
        If Frame.WizardSession("ScreenType") = Screen.ScreenTypes.Menu Then
            Screen.ScreenType = Screen.ScreenTypes.Local
        Else
            Screen.ScreenType = Screen.ScreenTypes.Menu
        End If

        ' For example, when the session says Menu and ScreenTierGroup is Nothing, the screen
        ' becomes Local and the tier group page opens; a switch to Menu goes straight to the save
        ' page.
        If Screen.ScreenTierGroup Is Nothing AndAlso Screen.ScreenType = Screen.ScreenTypes.Local Then
            Frame.Go(GetType(ScreenTypeSelectScreenTierGroup))
        Else
            Frame.Go(GetType(ScreenSaveExit))
        End If

    End Sub

#End Region

#Region " Methods "
    Private Sub SetPropertiesFromResources()
        Me.HeaderTitle = String.Format("Managing '{0}'", Screen.Name)

        Me.Title = String.Format("What do you want to do with '{0}'?", Screen.Name)

        'Turn on/off image and button.
        '-----------------------------
        If Screen.Disabled = True Then
            Me.cmdOnOff.Text = "Turn on this screen"
            Me.cmdOnOff.Description = "Enable this screen."
            Me.cmdOnOff.Image = Resources.Screens.Images.Screen_Shield_Apply
        Else
            Me.cmdOnOff.Text = "Turn off this screen"
            Me.cmdOnOff.Description = "Disable this screen."
            Me.cmdOnOff.Image = Resources.Screens.Images.Screen_Shield_Delete
        End If

        'Screen type image and button.
        '-----------------------------
        If Frame.WizardSession("ScreenType") = Screen.ScreenTypes.Menu Then
            Me.cmdScreenType.Text = "Change to a local screen"
            Me.cmdScreenType.Image = Resources.Screens.Images.Screen_Settings
        Else
            Me.cmdScreenType.Text = "Change to a menu screen"
            Me.cmdScreenType.Image = Resources.Screens.Images.Screen_Settings
        End If

        Me.cmdManageSettings.Image = Resources.Screens.Images.Screen_Settings

    End Sub
#End Region


End Class
