' A wizard page that turns a modifier group on or off, depending on its Disabled flag. The group
' is read from the wizard frame's session each time it is used. On each page entry the title and
' the button's text, description and image are set to match the group's current state. Clicking
' the button flips the flag and saves the group. Turning it on leads to
' ModifierGroupSelectModifyAction, while turning it off clears the modifiers and finishes the
' wizard.
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Shell.Wizard

<System.ComponentModel.ToolboxItem(False)> _
Public Class ModifierGroupTurnOnOff

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Gets the modifier group session
    ''' </summary>
    ''' <value>The modifier group session</value>
    Private ReadOnly Property ModifierGroup() As ModifierGroup
        Get
            ' No value is cached, so every access fetches the session entry under
            ' "ModifierGroupRef", which an earlier wizard step must have stored.
            Return Frame.GetSession(Of ModifierGroup)("ModifierGroupRef")
        End Get
    End Property

    Private Sub ModifierGroupTurnOnOff_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dock = DockStyle.Fill
    End Sub

    Private Sub ModifierGroupTurnOnOff_WizardPageEnter(ByVal sender As Object, ByVal e As PageEventArgs) Handles Me.WizardPageEnter
        ' This runs on every entry rather than once at load, so the wording tracks the group's
        ' state if it changed since the page was last shown.
        SetPropertiesFromResource()
    End Sub

    Private Sub cmdTurnOnOff_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdTurnOnOff.Click
        Dim fields As New Dictionary(Of Guid, ModifierGroupButton)

        With ModifierGroup
            ' Determines if the modifier group is turning on or off
            If (.Disabled) Then
                ' The modifier group should be turned on
                .Disabled = False
                ' Turning on leaves the existing modifiers in place, matching the description that
                ' settings keep their last values.
                .Save(False)

                Frame.Go(GetType(ModifierGroupSelectModifyAction))
            Else
                ' The modifier group should be turned off
                .Disabled = True
                ' Turning off removes the modifiers before saving, and the wizard then ends
                ' instead of moving to another page.
                .Modifiers.Clear(True)
                .Save(True)
                Frame.Finish()
            End If
        End With
    End Sub


#Region "Utility methods"
    ''' <summary>
    ''' Sets the resource based properties
    ''' </summary>
    Private Sub SetPropertiesFromResource()
        With ModifierGroup
            ' The prompt offers the opposite of the current state, so a disabled group is offered
            ' turning on.
            If (.Disabled) Then
                Title = String.Format("Would you like to turn on '{0}'?", .Name)
                cmdTurnOnOff.Text = "Yes, turn on this modifier group"
                cmdTurnOnOff.Description = "All settings have retained their last known values."
                cmdTurnOnOff.Image = Global.CyvoFen.MELVAVEL.Wizards.Resources.ModifierGroup.Images.Modifier_Shield_Apply_48x48
            Else
                HeaderTitle = String.Format("Turning off '{0}'", .Name)
                Title = String.Format("Are you sure you want to turn off '{0}'?", .Name)
                cmdTurnOnOff.Text = "I'm sure, turn off this modifier group"
                cmdTurnOnOff.Description = "Disable this modifier group. I don't want to use it anymore."
                cmdTurnOnOff.Image = Global.CyvoFen.MELVAVEL.Wizards.Resources.ModifierGroup.Images.Modifier_Shield_Delete_48x48
            End If
        End With
    End Sub

#End Region
End Class
