' Entry page of the modifier group wizard that offers two routes. Add goes straight to the
' create-action page. Manage first sets the session's wizard mode to modify and then goes to the
' group selection page. Texts, images and help content are assigned every time the page is
' entered.
Imports System.ComponentModel
Imports System.Windows
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Data
Imports TorreTo.Shell
Imports TorreTo.Shell.Controls
Imports TorreTo.Shell.Wizard
Imports TorreTo.Shell.Dialogs

''' <summary>
''' SelectAction page to decide if we are adding a ModifierGroup from scratch or modifying an existing one.
''' </summary>
<ToolboxItem(False)>
Public Class ModifierGroupSelectAction
    Inherits SegoeUIWizardPage

    Private Sub ModifierGroupSelectAction_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dock = DockStyle.Fill
    End Sub

    Private Sub ModifierGroupSelectAction_WizardPageEnter(sender As Object, e As PageEventArgs) Handles MyBase.WizardPageEnter
        SetPropertiesFromResource()
    End Sub

    Private Sub cmdAdd_Click(sender As Object, e As EventArgs) Handles cmdAdd.Click
        ' The add route writes no WizardMode, so whatever mode is already in the session stays as
        ' it is.
        Frame.Go(GetType(ModifierGroupSelectCreateAction))
    End Sub

    Private Sub cmdManage_Click(sender As Object, e As EventArgs) Handles cmdManage.Click
        ' The mode is stored before Go, so it is already in the session when the next page takes
        ' over.
        Frame.WizardSession("WizardMode") = WizardUtilities.WizardMode.WizardModify
        Frame.Go(GetType(ModifierGroupSelectModifierGroup))
    End Sub

    Private Sub linkHelp_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkHelp.LinkClicked
        Frame.HelpDialog.Show()
    End Sub

#Region "Resources"

    Private Sub SetPropertiesFromResource()
        Title = "What do you want to do?"

        cmdAdd.Text = "Add a modifier group"
        cmdAdd.Description = "Create and set up a new modifier group."
        cmdAdd.Image = Global.CyvoFen.MELVAVEL.Wizards.Resources.ModifierGroup.Images.Modifier_Green_Add_48x48

        cmdManage.Text = "Manage a modifier group"
        cmdManage.Description = "Change the settings of a modifier group. Turn a modifier group on or off."
        cmdManage.Image = Global.CyvoFen.MELVAVEL.Wizards.Resources.ModifierGroup.Images.Modifier_Settings_48x48

        ' The help dialog belongs to the frame, so this page sets its title and text on entry. The
        ' help shown then matches this page and not one seen earlier.
        Frame.HelpDialog.Title = linkHelp.Text
        Frame.HelpDialog.HelpText = Global.CyvoFen.MELVAVEL.Wizards.Resources.ModifierGroup.Text.ModifierGroupSelectAction_HelpText
    End Sub

#End Region

End Class
