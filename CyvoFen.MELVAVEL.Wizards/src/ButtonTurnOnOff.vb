Imports System.ComponentModel
Imports TorreTo.Data
Imports Cyvofen.MELVAVEL.DataObjects

<ToolboxItem(False)> Public Class ButtonTurnOnOff

#Region " Local Properties "
    Private ReadOnly Property Button() As Cyvofen.MELVAVEL.DataObjects.Button
        Get
            Return Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Button)("ButtonRef")
        End Get
    End Property
#End Region

#Region " Page Event Handlers "
#Region " Load "
    Private Sub ButtonTurnOnOff_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
    End Sub
#End Region
#Region " WizardPageEnter "
    Private Sub ButtonSelectTurnOnOff_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        ' The wording follows the current state: a disabled button is offered to be turned on, an
        ' enabled one to be turned off.
        If Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Button)("ButtonRef").Disabled Then
            ' We are turning on this button 
            Me.Title = String.Format("Would you like to turn on {0}?", Me.Button.Name)
            Me.cmdTurnOnOff.Text = "Yes, turn on this Button"
            Me.cmdTurnOnOff.Description = "All settings have retained their last know values."
            Me.cmdTurnOnOff.Image = CyvoFen.MELVAVEL.Wizards.Resources.Buttons.Images.Button_Shield_Apply_48x48
        Else
            ' We are turning off this button
            Me.Title = String.Format("Are you sure you want to turn off {0}?", Me.Button.Name)
            Me.cmdTurnOnOff.Text = "I'm sure, turn off this Button"
            Me.cmdTurnOnOff.Description = "Disable this Button. I don't want to use it anymore."
            Me.cmdTurnOnOff.Image = CyvoFen.MELVAVEL.Wizards.Resources.Buttons.Images.Button_Shield_Delete_48x48
        End If
    End Sub
#End Region

#Region " UI Event Handlers "
    Private Sub cmdTurnOnOff_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdTurnOnOff.Click
        With Me.Button
            ' Both branches save before leaving; turning on continues to the modify page, while
            ' turning off ends the wizard.
            If .Disabled Then
                ' If the button is disabled then we should enable it and take the user to the 
                ' Modify page to alter it later. That way they can manage the button if it has problems.
                .Disabled = False
                ' Turning a button on also turns its item back on, and the item is saved only when
                ' its flag actually changed.
                If .Item.Disabled Then
                    .Item.Disabled = False ' It's fine now. Let's update the db
                    .Item.Save(False)
                End If
                .Save(False)
                Me.Frame.Go(GetType(ButtonSelectModifyAction))
            Else
                .Disabled = True
                .Save(False)
                Me.Frame.Finish()
            End If
        End With
    End Sub
#End Region

#End Region
End Class
