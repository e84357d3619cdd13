Imports log4net
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Shell.Wizard

''' <summary>
''' Wizard page that chooses between a blank menu and a copy of one of the concept's menus.
''' "ConceptRef" must be in the session before the page loads.
''' </summary>
Public Class MenuSelectCreateAction

    Private Sub MenuSelectCreateAction_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MyBase.Dock = DockStyle.Fill

        ' Without a concept, Load throws, so the caller has to set it first.
        If Me.Frame.GetSession(Of Concept)("ConceptRef") IsNot Nothing Then
            'Load the menus for this concept if needed
            Me.Frame.GetSession(Of Concept)("ConceptRef").LoadMenus(False)

            'Enable/disable the copy button based on whether there are menus to copy
            If Me.Frame.GetSession(Of Concept)("ConceptRef").Menus.Count = 0 Then
                ' The copy path has no menus to choose from here.
                cmdCopyExistingMenu.Enabled = False
            Else
                cmdCopyExistingMenu.Enabled = True
            End If
        Else
            Throw New NullReferenceException("You must set the concept reference before loading this wizard")
        End If
    End Sub

    ''' <summary>
    ''' Title, images and help text are applied again on every entry, because the help dialog
    ''' belongs to the frame rather than to this page.
    ''' </summary>
    Private Sub MenuSelectCreateAction_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        SetPropertiesFromResources()
    End Sub

    ''' <summary>
    ''' Both values go into the session before navigating, because MenuEnterName is entered after
    ''' they are set. The copy path leaves "MenuRef" unset.
    ''' </summary>
    Private Sub cmdCreateNewMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCreateNewMenu.Click
        'Set the wizard mode
        Me.Frame.WizardSession("WizardMode") = WizardUtilities.WizardMode.WizardAdd

        'Create the new menu with a reference to the selected concept
        Me.Frame.WizardSession("MenuRef") = Me.Frame.GetSession(Of Concept)("ConceptRef").CreateMenu

        'Go to the enter name screen
        Me.Frame.Go(GetType(MenuEnterName))
    End Sub

    Private Sub cmdCopyExistingMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyExistingMenu.Click
        'Set the wizard mode
        Me.Frame.WizardSession("WizardMode") = WizardUtilities.WizardMode.WizardCopy

        'Go to the select menu screen
        Me.Frame.Go(GetType(MenuSelectMenu))
    End Sub

    Private Sub lnkHelp_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelp.LinkClicked
        Me.Frame.HelpDialog.Show()
    End Sub

    Private Sub SetPropertiesFromResources()
        Me.Title = "How would you like to create your new menu?"

        cmdCreateNewMenu.Image = Resources.Menu.Images.Menu_Green_Add_48x48
        cmdCopyExistingMenu.Image = Resources.Menu.Images.Menu_Search_48x48

        ' The help title reuses the link text, so it matches the link that was clicked.
        Me.Frame.HelpDialog.Title = lnkHelp.Text
        Me.Frame.HelpDialog.HelpText = Resources.Menu.Text.MenuSelectCreateAction_HelpText
    End Sub

End Class
