' Lets the user choose how to start a new price tier group and prepares the shared wizard session
' for that route. On load, it checks that a concept is in the session and loads that concept's
' price tier groups. Creating a blank group stores the new group and WizardAdd in the session
' before moving to the name entry page. The copy route instead stores WizardCopy and goes to the
' group selection page. The button for that route is hidden when the page loads.
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Shell.Framework
Imports Cyvofen.MELVAVEL.Wizards.WizardUtilities

<System.ComponentModel.ToolboxItem(False)> _
Public Class PriceTierSelectGroupCreateAction


#Region " Properties "
    ''' <summary>
    ''' The Concept to which the selected Price Tier Group belongs.
    ''' </summary>
    Public ReadOnly Property Concept() As Cyvofen.MELVAVEL.DataObjects.Concept
        Get
            Return Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property
    ''' <summary>
    ''' The Price Tier Group that was selected.
    ''' </summary>
    ''' <returns>Cyvofen.MELVAVEL.DataObjects.PriceTierGroup</returns>
    Public Property PriceTierGroup() As Cyvofen.MELVAVEL.DataObjects.PriceTierGroup
        Get
            Return Frame.WizardSession("PriceTierGroupRef")

        End Get
        Set(ByVal value As Cyvofen.MELVAVEL.DataObjects.PriceTierGroup)
            Frame.WizardSession("PriceTierGroupRef") = value
        End Set
    End Property
    ''' <summary>
    ''' The price tier that is being used in the wizard.
    ''' </summary>
    ''' <returns>Cyvofen.MELVAVEL.DataObjects.PriceTier</returns>
    Public Property PriceTier() As Cyvofen.MELVAVEL.DataObjects.PriceTier
        Get
            Return Frame.WizardSession("PriceTierRef")
        End Get
        Set(ByVal value As Cyvofen.MELVAVEL.DataObjects.PriceTier)
            Frame.WizardSession("PriceTierRef") = value
        End Set

    End Property
    ''' <summary>
    ''' The current UI mode of the Wizard.
    ''' </summary>
    ''' <returns>WizardMode</returns>
    Public Property WizardMode() As WizardUtilities.WizardMode
        Get
            Return Frame.WizardSession("WizardMode")
        End Get
        Set(ByVal value As WizardUtilities.WizardMode)
            Frame.WizardSession("WizardMode") = value
        End Set
    End Property

#End Region


#Region " Events "
    ''' <summary>
    ''' Runs when the control loads, not on each page entry, so the concept check and the group load
    ''' happen there rather than every time the user returns.
    ''' </summary>
    Private Sub PriceTierSelectGroupCreateAction_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Dock = System.Windows.Forms.DockStyle.Fill


        ' not needed, as price tier group copy is not part of MELVAVEL wizard
        cmdCopyFromExisting.Visible = False

        ' The concept is required both here and later by the blank group creation. Without it,
        ' loading stops with an exception that names the missing session reference rather than
        ' failing later.
        If Concept IsNot Nothing Then
            ' The argument False is passed as given to the concept's loader.
            Concept.LoadPriceTierGroups(False)
        Else
            Throw New NullReferenceException("You must set the concept reference before loading this wizard")
        End If


    End Sub
#End Region

#Region " Wizard Page Methods "

    ''' <summary>
    ''' Resets the title, the link and the shared help dialog text, which the action page also
    ''' writes on its own entry.
    ''' </summary>
    Private Sub PriceTierSelectGroupCreateAction_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyClass.WizardPageEnter
        SetPropertiesFromResources()
    End Sub

    Private Sub PriceTierSelectGroupCreateAction_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyClass.WizardPageLeave

    End Sub

    Private Sub cmdCreateBlankPriceTierGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCreateBlankPriceTierGroup.Click
        ' The new group is placed in the session before navigating, so the name entry page can
        ' read it under "PriceTierGroupRef". Nothing is stored in "PriceTierRef" here.
        PriceTierGroup = Concept.CreatePriceTierGroup()
        WizardMode = WizardUtilities.WizardMode.WizardAdd
        Frame.Go(GetType(PriceTierEnterGroupName))
    End Sub

    Private Sub cmdCopyFromExisting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyFromExisting.Click
        ' The manage button on the action page reaches the same selection page with WizardModify,
        ' so the mode in the session is the only difference between the two routes.
        WizardMode = WizardUtilities.WizardMode.WizardCopy
        Frame.Go(GetType(PriceTierSelectPriceTierGroup))
    End Sub

    Private Sub lnkHelptext_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelptext.LinkClicked
        ' Opens the dialog with the title and help text assigned on page entry.
        Frame.HelpDialog.Show()
    End Sub
#End Region


#Region " Resource Setting "

    Private Sub SetPropertiesFromResources()
        Title = "How would you like to create your new price tier group?"

        lnkHelptext.Text = CyvoFen.MELVAVEL.Wizards.Resources.Generic.Text.HelpLinkText_WhatShouldIDo
        ' The dialog title follows the generic link text.
        Frame.HelpDialog.Title = lnkHelptext.Text
        Frame.HelpDialog.HelpText = CyvoFen.MELVAVEL.Wizards.Resources.PriceTiers.Text.PriceTierSelectCreateAction_HelpText

        cmdCreateBlankPriceTierGroup.Image = CyvoFen.MELVAVEL.Wizards.Resources.PriceTiers.Images.price_add_48x48
        cmdCopyFromExisting.Image = CyvoFen.MELVAVEL.Wizards.Resources.PriceTiers.Images.price_search_48x48
    End Sub

#End Region


End Class
