Imports System.ComponentModel
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Data
Imports Cyvofen.MELVAVEL.DataObjects.Button

''' <summary>Select the type and function of this button</summary>
<ToolboxItem(False)> _
Public Class ButtonSelectType

#Region " Local Properties "
    ''' <summary>Based on the Button Type we take the appropriate action.
    ''' Sell: We let the user pick the Items.
    ''' Modify: We let the user pick the Items.
    ''' Control: We let the user pick the Custom Action.</summary>
    ''' <remarks>You can also think of Sell as Create and Modify Also creates a button.</remarks>
    Private Property ButtonType() As Cyvofen.MELVAVEL.DataObjects.Button.ButtonTypes
        Get
            ' The type is kept in the wizard session under "ButtonType" rather than in a field, so
            ' later pages can still read the choice after this page is left.
            Return Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Button.ButtonTypes)("ButtonType")
        End Get
        Set(ByVal value As Cyvofen.MELVAVEL.DataObjects.Button.ButtonTypes)
            Me.Frame.WizardSession("ButtonType") = value
        End Set
    End Property

    Private ReadOnly Property Concept() As Cyvofen.MELVAVEL.DataObjects.Concept
        Get
            Return Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Concept)("ConceptRef")
        End Get
    End Property
#End Region

#Region " Page Event Handlers "
#Region " Load "
    Private Sub ButtonSelectType_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
    End Sub
#End Region
#Region " WizardPageEnter "
    Private Sub ButtonSelectType_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        Cursor.Current = Cursors.WaitCursor
        Me.SetPropertiesFromResources()
        Cursor.Current = Cursors.Default
    End Sub
#End Region
#End Region

#Region " Page Actions Event Handlers "

    Private Sub cmdSellButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSellButton.Click
        ' Set the type first, because CreateButton copies Me.ButtonType onto the new button.
        Me.ButtonType = Cyvofen.MELVAVEL.DataObjects.Button.ButtonTypes.Sell
        CreateButtonItemsDataset()
        Me.CreateButton(GetType(ItemSelectItems))
    End Sub

    Private Sub cmdModifyButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdModifyButton.Click
        Me.ButtonType = Cyvofen.MELVAVEL.DataObjects.Button.ButtonTypes.Modify
        CreateButtonItemsDataset()
        Me.CreateButton(GetType(ItemSelectItems))
    End Sub

    Private Sub cmdSpecialFunctionButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSpecialFunctionButton.Click
        ' Create a control button and let the user select functionality.
        Me.ButtonType = Cyvofen.MELVAVEL.DataObjects.Button.ButtonTypes.Control
        CreateButtonItemsDataset()
        Me.CreateButton(GetType(ButtonFunctionSelectFunctionType))
    End Sub

    ''' <summary>
    ''' Every call asks the concept for a new button and replaces ButtonRef in the session, so
    ''' choosing again after going back does not reuse the earlier button.
    ''' </summary>
    Private Sub CreateButton(ByVal GoPage As System.Type)
        ' Add what will become the new button to the wizard session.
        Me.Frame.WizardSession("ButtonRef") = Concept.CreateButton
        ' This reads back the entry stored on the line above, so these two lines must stay in this
        ' order.
        Me.Frame.WizardSession("ButtonPropertiesRef") = Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Button)("ButtonRef").Properties
        Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Button)("ButtonRef").ButtonType = Me.ButtonType
        ' After selecting the items we go on to the description page.
        Me.Frame.WizardSession("SelectButtonItemNextPage") = GetType(ButtonItemButtonEnterDescription)
        Me.Frame.WizardSession("SelectButtonItemMode") = True
        ' Navigate last, so every session entry above is in place when the next page is entered.
        Me.Frame.Go(GoPage)
    End Sub
#End Region

#Region " Link Clicked Event Handlers "
    Private Sub linkWhatShouldIDo_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkWhatShouldIDo.LinkClicked
        Me.Frame.HelpDialog.Show()
    End Sub
#End Region

#Region " Properties and Constants "
    ''' <summary> Sets the properties of this page</summary>
    Private Sub SetPropertiesFromResources()
        Me.Title = "What will the button do?"
        Me.linkWhatShouldIDo.Text = CyvoFen.MELVAVEL.Wizards.Resources.Generic.Text.HelpLinkText_WhatShouldIDo
        ' The help title copies the link text, so the link text must be set before it.
        Me.Frame.HelpDialog.Title = Me.linkWhatShouldIDo.Text
        Me.Frame.HelpDialog.HelpText = CyvoFen.MELVAVEL.Wizards.Resources.Buttons.Text.ButtonSelectType_HelpText

        Me.cmdSellButton.Text = CyvoFen.MELVAVEL.Wizards.Resources.Buttons.Text.ButtonSelectType_CmdSellText
        Me.cmdSellButton.Image = CyvoFen.MELVAVEL.Wizards.Resources.ButtonBlue.Button_Blue_Blue_Right_48x48
        Me.cmdModifyButton.Image = CyvoFen.MELVAVEL.Wizards.Resources.ButtonGreen.Button_Green_Blue_Right_48x48
        Me.cmdSpecialFunctionButton.Image = CyvoFen.MELVAVEL.Wizards.Resources.ButtonRed.Button_Red_Blue_Right_48x48
    End Sub
    ''' <summary>Builds the empty dataset if needed.</summary>
    Private Sub CreateButtonItemsDataset()
        ' An existing dictionary is kept, so items collected earlier survive returning to this
        ' page and choosing again.
        If Not Me.Frame.WizardSession.Contains("ButtonItemsRef") Then
            Me.Frame.WizardSession.Add("ButtonItemsRef", New Dictionary(Of Guid, Cyvofen.MELVAVEL.DataObjects.Button))
        End If
    End Sub
#End Region

End Class
