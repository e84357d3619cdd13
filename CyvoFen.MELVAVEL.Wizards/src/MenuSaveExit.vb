' Final wizard page that either commits the menu held in session under "MenuRef" or abandons the
' wizard. Saving writes the menu, then its screens, and in copy mode also its taxes and tax codes,
' before finishing the wizard. The page title and header both show the menu's name.
Imports System.ComponentModel
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Shell.Wizard

<ToolboxItem(False)> _
Public Class MenuSaveExit

#Region " Control Events "

    Private Sub MenuSaveExit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dock = DockStyle.Fill
    End Sub

    Private Sub MenuSaveExit_WizardPageEnter(ByVal sender As Object, ByVal e As PageEventArgs) Handles MyBase.WizardPageEnter
        SetPropertiesFromResources()
    End Sub

    Private Sub cmdSaveMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveMenu.Click
        ' The menu is saved before its screens, and Frame.Finish is reached only after every save
        ' call has returned.
        Frame.GetSession(Of Menu)("MenuRef").Save(True)
        Frame.GetSession(Of Menu)("MenuRef").Screens.Save(False)

        'Copy them and update them for the tax code and write them
        If Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode") = WizardUtilities.WizardMode.WizardCopy Then
            Frame.GetSession(Of Menu)("MenuRef").SaveMenuTaxes()
            Frame.GetSession(Of Menu)("MenuRef").SaveMenuTaxCodes()
        End If

        Frame.Finish()
    End Sub

    Private Sub cmdCancelMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelMenu.Click
        ' Cancelling leaves the wizard without running any of the save calls above.
        Frame.Cancel()
    End Sub

#End Region

#Region " Methods - Private "

    Private Sub SetPropertiesFromResources()
        Title = String.Format("Set up is complete, save changes to '{0}'?", Frame.GetSession(Of Menu)("MenuRef").Name)
        HeaderTitle = String.Format("Saving '{0}'", Frame.GetSession(Of Menu)("MenuRef").Name)

        cmdSaveMenu.Image = Resources.Menu.Images.Menu_Green_Check_48x48
        cmdCancelMenu.Image = Resources.Menu.Images.Menu_Red_Delete_48x48
    End Sub

#End Region

End Class
