' Start page of a menu wizard that lets the user either add a menu or manage existing ones for the
' concept held in the frame session under "ConceptRef". Loading reloads that concept's menus and
' fails when no concept is set. Entering the page applies its title, button images and help text.
' Each button navigates to another page; managing first records modify mode in the wizard session.
Imports TorreTo.Shell.Wizard
Imports Cyvofen.MELVAVEL.DataObjects

<System.ComponentModel.ToolboxItem(False)> _
Public Class MenuSelectAction

    Private Sub MenuSelectAction_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Dock = DockStyle.Fill

        If Me.Frame.GetSession(Of Concept)("ConceptRef") IsNot Nothing Then

            Me.Frame.GetSession(Of Concept)("ConceptRef").LoadMenus(False)

            ' With no menus loaded there is nothing to manage, so only adding stays available.
            If Me.Frame.GetSession(Of Concept)("ConceptRef").Menus.Count = 0 Then
                cmdManageMenu.Enabled = False
            Else
                cmdManageMenu.Enabled = True
            End If

        Else
            ' Callers must store "ConceptRef" in the session before this page loads.
            Throw New NullReferenceException("You must set the concept reference before loading this wizard")

        End If

    End Sub

    Private Sub MenuSelectAction_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        Me.SetPropertiesFromResources()
    End Sub


    Private Sub cmdAddMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddMenu.Click
        Me.Frame.Go(GetType(MenuSelectCreateAction))
    End Sub

    Private Sub cmdManageMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdManageMenu.Click
        ' Written before navigating, so it is already in the session when the next page opens.
        Me.Frame.WizardSession("WizardMode") = WizardUtilities.WizardMode.WizardModify
        Me.Frame.Go(GetType(MenuSelectMenu))
    End Sub

    Private Sub lnkHelp_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelp.LinkClicked
        Me.Frame.HelpDialog.Show()
    End Sub

    Private Sub SetPropertiesFromResources()

        Me.Title = "What do you want to do?"
        cmdAddMenu.Image = CyvoFen.MELVAVEL.Wizards.Resources.Menu.Images.Menu_Green_Add_48x48
        cmdManageMenu.Image = CyvoFen.MELVAVEL.Wizards.Resources.Menu.Images.Menu_Settings_48x48

        ' The frame's help dialog is set on every page entry, so it shows this page's text.
        Me.Frame.HelpDialog.Title = lnkHelp.Text
        Me.Frame.HelpDialog.HelpText = CyvoFen.MELVAVEL.Wizards.Resources.Menu.Text.MenuSelectAction_HelpText

    End Sub


End Class
