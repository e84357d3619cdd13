' Wizard page offering two actions for the modifier group stored in the wizard session under
' "ModifierGroupRef": edit its settings or switch it on or off. Each time the page is entered, it
' sets the title, button texts and images from the group's Disabled flag, and disables the
' settings button for a disabled group. Turning a group on goes to ModifierGroupTurnOnOff; turning
' it off first sets the "TurnOff" session flag and then goes to
' ModifierGroupUpdateButtonSubscribers.
Imports System.ComponentModel
Imports TorreTo.Shell
Imports TorreTo.Shell.Wizard
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Data

<ToolboxItem(False)> _
Public Class ModifierGroupSelectModifyAction
    Inherits SegoeUIWizardPage

    ''' <summary>
    ''' Read from the frame's session on every access, so each use sees whichever group is stored
    ''' there at that moment.
    ''' </summary>
    Private ReadOnly Property ModifierGroup() As ModifierGroup
        Get
            Return Me.Frame.GetSession(Of ModifierGroup)("ModifierGroupRef")
        End Get
    End Property


    Private Sub ModifierGroupSelectModifyAction_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill

    End Sub

    Private Sub ModifierGroupSelectModifyAction_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageEnter
        SetPropertiesFromResource()
        ' For a disabled group, the settings button stays unavailable until the group is turned
        ' back on.
        Me.cmdChangeSettings.Enabled = Not ModifierGroup.Disabled
    End Sub

    Private Sub cmdChangeSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChangeSettings.Click
        Me.Frame.Go(GetType(ModifierGroupEnterName))
    End Sub

    Private Sub cmdTurnOnOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTurnOnOff.Click
        If ModifierGroup.Disabled Then
            Me.Frame.Go(GetType(ModifierGroupTurnOnOff))
        Else
            ' Set before Go so the value is already in the session when the next page takes over.
            Me.Frame.WizardSession("TurnOff") = True
            Me.Frame.Go(GetType(ModifierGroupUpdateButtonSubscribers))
        End If
    End Sub

    Private Sub SetPropertiesFromResource()


        Me.Title = String.Format("What do you want to do with '{0}'?", ModifierGroup.Name)
        Me.cmdChangeSettings.Text = "Manage all modifier group settings"
        Me.cmdChangeSettings.Description = "Settings include name, description, and modifiers associated with this group."

        ' Refreshed on each page entry, so the toggle button always matches the group's current
        ' state.
        If ModifierGroup.Disabled Then
            Me.cmdTurnOnOff.Text = "Turn on this modifier group"
            Me.cmdTurnOnOff.Description = "Enable this modifier group."
            Me.cmdTurnOnOff.Image = Global.CyvoFen.MELVAVEL.Wizards.Resources.ModifierGroup.Images.Modifier_Shield_Apply_48x48
        Else
            Me.cmdTurnOnOff.Text = "Turn off this modifier group"
            Me.cmdTurnOnOff.Description = "Disable this modifier group."
            Me.cmdTurnOnOff.Image = Global.CyvoFen.MELVAVEL.Wizards.Resources.ModifierGroup.Images.Modifier_Shield_Delete_48x48
        End If
        Me.cmdChangeSettings.Image = Global.CyvoFen.MELVAVEL.Wizards.Resources.ModifierGroup.Images.Modifier_Settings_48x48
    End Sub

End Class
