Imports System.ComponentModel

''' <summary>
''' Wizard page for the Shift Tier Wizard that asks the user what to do with the shift tier 
''' they selected for modification. The options presented to the user will be to 
''' modify the shift tier settings, modify its subscriptions (subscribe sites to a 
''' different shift tier) or turn the shift tier on or off. 
''' </summary>
<ToolboxItem(False)> _
Public Class ShiftTierSelectModifyAction
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

#Region " Properties "

    ''' <summary>
    ''' The shift tier reference 
    ''' </summary>
    ''' <remarks>This must be set before the user enters this page</remarks>
    Private ReadOnly Property ShiftTier() As Cyvofen.MELVAVEL.DataObjects.ShiftTier
        Get
            ' Read from the session key "ShiftTierRef" on each access; page entry and the click
            ' handlers fail if it is unset.
            Return Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.ShiftTier)("ShiftTierRef")
        End Get
    End Property

#End Region

#Region " Event Handlers "

    ' Default event handler, sets the wizard page to be dock filled.
    Private Sub ShiftTierSelectModifyAction_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill

    End Sub

    ''' <summary>
    ''' Adjusts page properties upon entrance. In particular, disables changing subscriptions 
    ''' when the shift tier has no sites. 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ShiftTierSelectModifyAction_WizardPageEnter(ByVal sender As System.Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter

        ' Runs on every entry so the title and on/off button match the tier's current name and
        ' Disabled state.
        SetPropertiesFromResources()

        ' Moving sites only makes sense when the tier has at least one site.
        cmdChangeSubscriptions.Enabled = ShiftTier.Sites.Count > 0

    End Sub

    ''' <summary>
    ''' Adjusts page conditions and changes page based on the button clicked. 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdChangeSettings_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdChangeSettings.Click
        ' This flag tells the subscription page which flow it serves: True when changing
        ' subscriptions, False for settings or on/off.
        Frame.WizardSession("ViewSubscriptionPage") = False
        Frame.WizardSession("WizardMode") = WizardUtilities.WizardMode.WizardModify
        Frame.Go(GetType(ShiftTierEnterName))
    End Sub

    Private Sub cmdChangeSubscriptions_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdChangeSubscriptions.Click
        Frame.WizardSession("ViewSubscriptionPage") = True
        Frame.Go(GetType(ShiftTierSelectSiteSubscription))
    End Sub

    Private Sub cmdTurnOff_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdTurnOnOff.Click
        ' A tier with sites goes through the site subscription page first, with the flag False; a
        ' tier without sites goes straight to the on/off page.
        If ShiftTier.Sites.Count > 0 Then
            Frame.WizardSession("ViewSubscriptionPage") = False
            Frame.Go(GetType(ShiftTierSelectSiteSubscription))
        Else
            Frame.Go(GetType(ShiftTierTurnOnOff))
        End If
    End Sub

#End Region

#Region " Localization "

    ''' <summary>
    ''' Populates resource based properties such as text and images. 
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetPropertiesFromResources()
        Me.Title = String.Format("What do you want to do with '{0}'?", ShiftTier.Name)
        cmdChangeSettings.Image = Resources.Shifts.Images.time_settings_48x48
        cmdChangeSubscriptions.Image = Resources.Shifts.Images.time_multidb_48x48

        ' Replaces the "Set at runtime" designer placeholders with text, description and image for
        ' the opposite of the current state.
        If (ShiftTier.Disabled) Then
            cmdTurnOnOff.Text = "Turn it On"
            cmdTurnOnOff.Description = "Enable this shift tier."
            cmdTurnOnOff.Image = Resources.Shifts.Images.time_shield_apply_48x48
        Else
            cmdTurnOnOff.Text = "Turn it off"
            cmdTurnOnOff.Description = "Disable this shift tier."
            cmdTurnOnOff.Image = Resources.Shifts.Images.time_shield_delete_48x48
        End If
    End Sub

#End Region

End Class
