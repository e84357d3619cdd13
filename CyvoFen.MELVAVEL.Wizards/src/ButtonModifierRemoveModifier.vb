' A confirmation page for removing the session's "ModifierRef" modifier from the session's
' "ButtonRef" button. On entry it builds the title and header from the group's and the button's
' names and sets the delete image. Clicking the button removes the modifier from the button's
' Modifiers collection, moves the frame to ButtonModifierSelectAction, then finishes the wizard.
Imports Cyvofen.MELVAVEL
Imports Cyvofen.MELVAVEL.DataObjects
Imports Cyvofen.MELVAVEL.DataObjects.Constraints
Imports TorreTo.Shell
Imports TorreTo.Shell.Wizard
Imports TorreTo.Shell.Dialogs
Imports TorreTo.Windows.Data
Imports TorreTo.Windows.Data.Validation
Imports TorreTo.Data


Partial Public Class ButtonModifierRemoveModifier
    Inherits WizardPage

#Region " Properties "
    Private ReadOnly Property Button() As Button
        Get
            Return Frame.GetSession(Of Button)("ButtonRef")
        End Get
    End Property

    Private ReadOnly Property Modifier() As Modifier
        Get
            Return Frame.GetSession(Of Modifier)("ModifierRef")
        End Get
    End Property
#End Region

#Region " Page Events "
    Private Sub ButtonModifierRemoveModifier_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Dock = DockStyle.Fill
    End Sub

    Private Sub ButtonModifierRemoveModifier_WizardPageEnter(ByVal sender As Object, ByVal e As PageEventArgs) Handles Me.WizardPageEnter
        Cursor.Current = Cursors.WaitCursor

        ' Set the Dialog Text
        SetPropertiesFromResources()

        Cursor.Current = Cursors.Default

    End Sub
#End Region

    Private Sub cmdAddRemoveModifiers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddRemoveModifiers.Click

        ' The removal comes before navigation, so the button's modifiers have already changed when
        ' the frame moves on and finishes.
        Button.Modifiers.Remove(Modifier, True)

        Me.Frame.Go(GetType(ButtonModifierSelectAction))
        Me.Frame.Finish()

    End Sub

    Private Sub SetPropertiesFromResources()
        ' The modifier is named by its ModifierGroup's name, and the button by its own name.
        Me.Title = String.Format("Are you sure you want to remove '{0}' modifier from '{1}'", Modifier.ModifierGroup.Name, Button.Name)
        Me.HeaderTitle = String.Format(Resources.Generic.Text.WizardHeader_Managing, Button.Name)

        cmdAddRemoveModifiers.Image = Resources.ButtonGreen.Button_Green_Red_Delete_48x48

    End Sub
End Class
