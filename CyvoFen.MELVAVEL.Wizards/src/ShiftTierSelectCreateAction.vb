Imports System.ComponentModel

''' <summary>
''' Wizard page for the Shift Tier Wizard which asks the user if they want to create a new 
''' shift tier or copy from an existing shift tier.  
''' </summary>
<ToolboxItem(False)> _
Public Class ShiftTierSelectCreateAction
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

    ''' <summary>
    ''' The concept reference
    ''' </summary>
    ''' <remarks>This must be set before the user enters this page</remarks>
    Private ReadOnly Property Concept() As Cyvofen.MELVAVEL.DataObjects.Concept
        Get
            ' Read from the wizard session key "ConceptRef" on every access, so it always reflects
            ' whatever concept the frame currently holds.
            Return Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Concept)("ConceptRef")
        End Get
    End Property

    ''' <summary>
    ''' Event handler for the load event. Sets the dock attribute and enables copying 
    ''' from an existing shift tier only if the concept has shift tiers.
    ''' </summary>
    Private Sub ShiftTierSelectCreateAction_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill

        If (Concept IsNot Nothing) Then

            ' Need to reset the value of copy from existing, and disable it if this concept has no existing shift tiers
            ' Note that this binding is not sufficient, since the wizard does not reload, we've added a page
            ' to a wizard on the fly. This code could be removed if recreateing the wizard on entrance
            Concept.LoadShiftTiers(False)
            ' Tiers are reloaded just above so the count is current; with zero tiers there is
            ' nothing to copy, so the option is disabled rather than leading to an empty selection
            ' page.
            cmdCopyFromExisting.Enabled = Concept.ShiftTiers.Count > 0
        Else
            ' Load stops here when the session has no concept; the click handlers below use
            ' Concept without checking it.
            Throw New NullReferenceException("You must set the concept reference before loading this wizard")
        End If
    End Sub

#Region " Page Events "

    ''' <summary>
    ''' WizardPageEnter event handler. 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ShiftTierSelectCreateAction_WizardPageEnter(ByVal sender As System.Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter

        ' Runs on every entry, not just on load, so the frame's help dialog is given this page's
        ' title and text each time the page is shown.
        SetPropertiesFromResources()

    End Sub

#End Region

#Region " Button events "

    ''' <summary>
    ''' Click event handler for creating a blank shift tier. 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdCreateBlankShiftTier_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCreateBlankShiftTier.Click
        ' The new tier is stored under "ShiftTierRef" before navigating, because the name page
        ' reads the tier from the session.
        Frame.WizardSession("ShiftTierRef") = Concept.CreateShiftTier(False)
        Frame.Go(GetType(ShiftTierEnterName))
    End Sub

    ''' <summary>
    ''' Click event handler for the copy from existing shift tier button. 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdCopyExistingShiftTier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyFromExisting.Click
        ' Only the mode is recorded here; the tier to copy is chosen on the selection page.
        Frame.WizardSession("WizardMode") = WizardUtilities.WizardMode.WizardCopy
        Frame.Go(GetType(ShiftTierSelectShiftTier))
    End Sub

    ''' <summary>
    ''' LinkClicked event handler for the What Should I do link. 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub linkWhatShouldIDo_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkWhatShouldIDo.LinkClicked
        Frame.HelpDialog.Show()
    End Sub

#End Region

#Region " Localization "

    ''' <summary>
    ''' Populates resource based properties and set the help text for the help dialog. 
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetPropertiesFromResources()

        Me.Title = "How would you like to create your new shift tier?"
        cmdCreateBlankShiftTier.Image = Resources.Shifts.Images.time_add_48x48
        cmdCopyFromExisting.Image = Resources.Shifts.Images.time_search_48x48

        linkWhatShouldIDo.Text = Resources.Generic.Text.HelpLinkText_WhatShouldIDo
        ' The help dialog title mirrors the localized link text.
        Frame.HelpDialog.Title = linkWhatShouldIDo.Text

        Frame.HelpDialog.HelpText = Resources.Shifts.Text.ShiftTierSelectCreateAction_HelpText

    End Sub

#End Region

End Class
