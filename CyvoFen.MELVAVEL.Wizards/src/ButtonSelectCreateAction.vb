Imports Cyvofen.MELVAVEL.DataObjects

''' <summary>
''' Wizard page that lets the user create a blank button or copy an existing one. It reads the
''' concept and the button type from the wizard session.
''' </summary>
<System.ComponentModel.ToolboxItem(False)> _
Public Class ButtonSelectCreateAction
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

#Region " Window state properties "

    ''' <summary>
    ''' Property to the current concept
    ''' </summary>
    ''' <remarks></remarks>
    Private ReadOnly Property Concept() As Concept
        Get
            ' ConceptRef must be in the wizard session before this page loads, because Load throws
            ' when it is missing.
            Return Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property

    ''' <summary>
    ''' Property to current type of button
    ''' </summary>
    ''' <remarks></remarks>
    Private Property ButtonType() As Button.ButtonTypes
        Get
            Return Frame.GetSession(Of Button.ButtonTypes)("ButtonType")
        End Get
        Set(ByVal value As Button.ButtonTypes)
            ' Other wizard pages share this value through the "ButtonType" session key.
            Frame.WizardSession("ButtonType") = value
        End Set
    End Property

#End Region

    Private Sub ButtonSelectCreateAction_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill

        If Concept Is Nothing Then
            Throw New NullReferenceException("You must set the concept reference before loading this wizard")
        End If

        ' Buttons are loaded here so the active-button counts below reflect the concept.
        Concept.LoadButtons(False)


        ' Copy is only enabled when there is something to copy. With a preselected type, only
        ' active buttons of that type count.
        If Frame.WizardSession("SkipTypeSelect") = False Then
            cmdCopyExistingButton.Enabled = CType(Frame.GetSession(Of Concept)("ConceptRef").Buttons.GetActive, List(Of Button)).Count > 0
        Else
            cmdCopyExistingButton.Enabled = CType(Frame.GetSession(Of Concept)("ConceptRef").Buttons.GetActive.GetButtonsByType(Frame.GetSession(Of Button.ButtonTypes)("ButtonType")), List(Of Button)).Count > 0
        End If

    End Sub

    Private Sub ButtonSelectCreateAction_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        Cursor.Current = Cursors.WaitCursor

        SetPropertiesFromResource()

        ' Language strings are reloaded for every active language each time the page is entered.
        For Each l As Language In Concept.Languages.GetActive
            l.LoadLanguageStrings()
        Next


        Cursor.Current = Cursors.Default

    End Sub


#Region " Wizard Direction "

    Private Sub cmdCreateButtonFromScratch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCreateButtonFromScratch.Click
        ' WizardMode is set before navigating so later pages know this is an add.
        Frame.WizardSession("WizardMode") = WizardUtilities.WizardMode.WizardAdd

        'if the button type wasn't preselected, go to the page to do that
        If Frame.WizardSession("SkipTypeSelect") = False Then
            'Go to the choose buttontype page.
            Frame.Go(GetType(ButtonSelectType))
        Else
            'create the structures in session and create a button
            CreateButtonItemsDataset()
            ' The dictionary is ensured first so later pages find ButtonItemsRef in session.
            CreateButton(GetType(ItemSelectItems))
        End If
    End Sub

    Private Sub cmdCopyExistingButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCopyExistingButton.Click
        Frame.WizardSession("WizardMode") = WizardUtilities.WizardMode.WizardCopy

        ' The ClearButtonType flag tells a later page to discard any previously chosen button
        ' type.
        Frame.WizardSession("ClearButtonType") = True

        'this is a copy button wizard.. go to the button select page
        Frame.Go(GetType(ButtonSelectButton))
    End Sub

#End Region


    Private Sub lnkHelpText_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelpText.LinkClicked
        Frame.HelpDialog.Show()
    End Sub

#Region " Project Specific Methods "

    ''' <summary>
    ''' Creates a button and places it in session
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CreateButton(ByVal GoPage As System.Type)
        Frame.WizardSession("ButtonRef") = Concept.CreateButton
        ' This reads the button back from session, so ButtonPropertiesRef holds the properties of
        ' the same button stored under ButtonRef.
        Frame.WizardSession("ButtonPropertiesRef") = Frame.GetSession(Of Button)("ButtonRef").Properties

        'set the type of the button we are going to create
        Frame.GetSession(Of Button)("ButtonRef").ButtonType = ButtonType

        'set that when creating a button, if it is not an existing button we want to detour to a page that will 
        'do that when we come back
        Frame.WizardSession("SelectButtonItemNextPage") = GetType(ButtonItemButtonEnterDescription)
        ' The item selection page reads these two keys. After an item is chosen it continues to
        ' the description page.
        Frame.WizardSession("SelectButtonItemMode") = True

        'go to the proper page
        Frame.Go(GoPage)
    End Sub

    ''' <summary>
    ''' Creates a new dictionary of buttons in session for ButtonItemsRef if it doesn't exist yet
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CreateButtonItemsDataset()

        ' An existing dictionary is kept, so buttons gathered on an earlier pass are not lost.
        If Not Frame.WizardSession.Contains("ButtonItemsRef") Then
            'If somehow we don't have this dictionary in session, create it
            Frame.WizardSession.Add("ButtonItemsRef", New Dictionary(Of Guid, Button))
        End If

    End Sub

#End Region

#Region " Private Methods "

    ''' <summary>
    ''' Set Control properties to those stored in the resource file
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetPropertiesFromResource()
        Me.Title = "How would you like to create your new button?"

        lnkHelpText.Text = Wizards.Resources.Generic.Text.HelpLinkText_WhatShouldIDo
        Frame.HelpDialog.Title = lnkHelpText.Text

        Frame.HelpDialog.HelpText = Wizards.Resources.Buttons.Text.ButtonSelectCreateAction_HelpText

        ' Yellow and RedYellow both use the red images. Any other type, including an unset one,
        ' falls back to blue.
        Select Case ButtonType
            Case Button.ButtonTypes.Yellow, Button.ButtonTypes.RedYellow
                cmdCreateButtonFromScratch.Image = Resources.ButtonRed.Button_Red_Green_Add_48x48
                cmdCopyExistingButton.Image = Resources.ButtonRed.Button_Red_Search_48x48
            Case Button.ButtonTypes.Green
                cmdCreateButtonFromScratch.Image = Resources.ButtonGreen.Button_Green_Green_Add_48x48
                cmdCopyExistingButton.Image = Resources.ButtonGreen.Button_Green_Search_48x48
            Case Else
                cmdCreateButtonFromScratch.Image = Resources.ButtonBlue.Button_Blue_Green_Add_48x48
                cmdCopyExistingButton.Image = Resources.ButtonBlue.Button_Blue_Search_48x48
        End Select
    End Sub

#End Region

End Class
