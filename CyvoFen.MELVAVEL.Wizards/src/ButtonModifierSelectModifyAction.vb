Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Data
Imports TorreTo.Shell.Wizard
Imports CyvoFen.MELVAVEL.Wizards.Resources

''' <summary>
''' The Class ButtonModifierSelectModifyAction is the first page shown when modifying a particular
''' modifier group attached to a button. This page shows three large CommandButton controls:
''' * Manage Modifiers In This Group
''' * Update The Behaviour Of This Modifier On This Button
''' * Remove This Modifier From This Button.
''' </summary>
<System.ComponentModel.ToolboxItem(False)> Partial Public Class ButtonModifierSelectModifyAction
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

#Region " Properties "

    ''' <summary>
    ''' Gets the Modifier being modified.
    ''' </summary>
    ''' <remarks>If we modify a Modifier then this is the one modified.</remarks>
    Private ReadOnly Property Modifier() As Modifier
        Get
            Return Mybase.Frame.GetSession(Of Modifier)("ModifierRef")
        End Get
    End Property

#End Region

#Region " Methods "

#Region " Event Handlers "

    ''' <summary>
    ''' Fills the hosting wizard area instead of keeping the designer size of 417 x 218.
    ''' </summary>
    Private Sub ButtonModifierSelectModifyAction_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill
    End Sub

    Private Sub ButtonModifierSelectModifyAction_WizardPageEnter(ByVal sender As Object, ByVal e As PageEventArgs) Handles Me.WizardPageEnter
        ' The wait cursor covers loading the title, header and three images from resources. It
        ' goes back to the default once they are set.
        Cursor.Current = Cursors.WaitCursor
        SetPropertiesFromResources()
        Cursor.Current = Cursors.Default
    End Sub
#End Region

    Private Sub cmdAddRemoveModifiers_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAddRemoveModifiers.Click
        'Go to the page that allows us to edit this modifier group.
        Mybase.Frame.Go(GetType(ButtonModifierSelectModifierGroupButton))
    End Sub

    Private Sub cmdUpdateSettings_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdUpdateSettings.Click
        ' The follow-up page is stored in the session before Go is called, so it is already there
        ' when ButtonModifierChooseButtonModifierType is entered.
        Mybase.Frame.WizardSession("NextPage") = GetType(ButtonModifierSelectAction)
        'Go to the page that allows us to edit this modifier group.
        Mybase.Frame.Go(GetType(ButtonModifierChooseButtonModifierType))
    End Sub

    Private Sub cmdDeleteModifier_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDeleteModifier.Click
        'Go to the page that allows us to delete the modifier from the current button.
        Mybase.Frame.Go(GetType(ButtonModifierRemoveModifier))
    End Sub

    Private Sub SetPropertiesFromResources()
        ' This is rebuilt on every page entry, so it always shows the group of the current
        ' "ModifierRef". It needs both Modifier and its ModifierGroup to be set.
        Title = String.Format("What would you like to do with {0}?", Modifier.ModifierGroup.Name)
        ' The header names the button from "ButtonRef", not the modifier group.
        HeaderTitle = String.Format(Resources.Generic.Text.WizardHeader_Managing, Mybase.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Button)("ButtonRef").Name)
        cmdAddRemoveModifiers.Image = Resources.ButtonGreen.Button_Green_Settings_48x48
        cmdUpdateSettings.Image = Resources.ButtonGreen.Button_Green_Green_Right_48x48
        cmdDeleteModifier.Image = Resources.ButtonGreen.Button_Green_Red_Delete_48x48
    End Sub

#End Region

End Class
