Imports Cyvofen.MELVAVEL.DataObjects

''' <summary>
''' Wizard page offering three ways to modify the button in session: its settings, its linked item,
''' or its on/off state.
''' </summary>
<System.ComponentModel.ToolboxItem(False)> _
Public Class ButtonSelectModifyAction
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage


#Region " Window State Properties "

    ''' <summary>
    ''' Property to the concept that is current
    ''' </summary>
    ''' <remarks></remarks>
    Private ReadOnly Property Concept() As Concept
        Get
            Return Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property

    ''' <summary>
    ''' Property to the current button, if one exists.
    ''' </summary>
    ''' <remarks></remarks>
    Private ReadOnly Property Button() As Button
        Get
            'Uses the screen button reference to find the button.  This is necessary in the case where a
            'tiered buttons item is being modified.  In that case, the item is on the tiered button, not 
            'the actual button
            If Frame.GetSession(Of ScreenButton)("ScreenButtonRef") IsNot Nothing Then
                ' ScreenButtonRef takes precedence over ButtonRef, so the tiered screen button's
                ' button is the one modified.
                Return Frame.GetSession(Of ScreenButton)("ScreenButtonRef").Button
            Else
                Return Frame.GetSession(Of Button)("ButtonRef")
            End If
        End Get
    End Property

    ''' <summary>
    ''' Property to the item out of the button, if an item exists.
    ''' </summary>
    ''' <remarks></remarks>
    Private ReadOnly Property Item() As Item
        Get
            ' Item is Nothing when there is no button in session.
            If Button IsNot Nothing Then
                Return Button.Item
            Else
                Return Nothing
            End If
        End Get
    End Property

#End Region

    Private Sub ButtonSelectModifyAction_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' A button must be in session before this page is entered, because both calls below
    ''' dereference Button without a check.
    ''' </summary>
    Private Sub ButtonSelectModifyAction_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        Cursor.Current = Cursors.WaitCursor

        'load all the property values onto controls on the page
        SetPropertiesFromResource()

        'determine if the item management button can or can not do its job
        cmdManageItem.Enabled = CanManageItem()

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub ButtonSelectModifyAction_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave

    End Sub

    Private Sub cmdManageSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdManageSettings.Click
        'Wizard work flow
        Frame.Go(GetType(ButtonItemButtonEnterDescription))
    End Sub

#Region " Manage Item "

    ''' <summary>
    ''' Unlike the create path, the item selection page continues to ButtonSaveExit instead of the
    ''' description page.
    ''' </summary>
    Private Sub cmdManageItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdManageItem.Click
        'Select Button must go to some where different
        Frame.WizardSession("SelectButtonItemNextPage") = GetType(ButtonSaveExit)

        'in the case of this detour, the mode will always be adding a new item.
        Frame.WizardSession("SelectButtonItemMode") = True

        'Go to the select item page
        Frame.Go(GetType(ItemSelectItem))
    End Sub

#End Region

    Private Sub cmdOnOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOnOff.Click
        Frame.Go(GetType(ButtonTurnOnOff))
    End Sub

#Region " Private Methods "

    ''' <summary>
    ''' Set Control properties to those stored in the resource file
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetPropertiesFromResource()
        'set the titles
        Me.Title = String.Format(Wizards.Resources.Generic.Text.Modify_Title, Button.Name)
        Me.HeaderTitle = "Managing"

        'the command buttons
        cmdManageSettings.Text = Wizards.Resources.Buttons.Text.ButtonSelectModifyAction_CmdManageSettingsText
        cmdManageSettings.Description = Wizards.Resources.Buttons.Text.ButtonSelectModifyAction_CmdManageSettingsDescription

        'set the image for the type of button we are dealing with
        Select Case Button.ButtonType
            ' Uses the same type-to-image mapping as the create page.
            Case Button.ButtonTypes.Yellow, Button.ButtonTypes.RedYellow
                cmdManageSettings.Image = Resources.ButtonRed.Button_Red_Settings_48x48
            Case Button.ButtonTypes.Green
                cmdManageSettings.Image = Resources.ButtonGreen.Button_Green_Settings_48x48
            Case Else
                cmdManageSettings.Image = Resources.ButtonBlue.Button_Blue_Settings_48x48
        End Select

        cmdManageItem.Image = Resources.Items.Images.items_settings_48x48
        cmdManageItem.Text = Wizards.Resources.Buttons.Text.ButtonSelectModifyAction_CmdManageItemText

        ' A disabled button is offered "turn on". An enabled button is offered "turn off" unless a
        ' screen uses it.
        cmdOnOff.Enabled = True
        If Button.Disabled Then
            'If this button is currently disabled
            cmdOnOff.Text = "Turn on this button"
            cmdOnOff.Description = "Enable this button."
            cmdOnOff.Image = Resources.Buttons.Images.Button_Shield_Apply_48x48
        Else
            'If this button is ON
            cmdOnOff.Text = "Turn off this button"
            cmdOnOff.Description = "Disable this button."
            cmdOnOff.Image = Resources.Buttons.Images.Button_Shield_Delete_48x48
            'If this button is in use, you can't turn it off
            If Button.MasterScreenButtons.Count > 0 Or Button.TieredScreenButtons.Count > 0 Then
                cmdOnOff.Enabled = False
                cmdOnOff.Description = "Button is being used on a screen and can not be disabled."
            End If

        End If

        'Current Item Number and Description
        If Not Item Is Nothing Then
            ' Without an item, the designer description stays. The <br> gives a line break, for
            ' example Number 12, Name "Door", Description "Front" gives "Current item: 12 -
            ' 'Door'<br>Front".
            cmdManageItem.Description = String.Format("Current item: {0} - '{1}'<br>{2}", Item.Number, Item.Name, Item.Description)
        End If
    End Sub

#End Region

#Region " Private Methods "

    ''' <summary>
    ''' checks the properties of the item to determine if this is a valid button for managing it's 
    ''' item.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CanManageItem() As Boolean
        ' Management is allowed by default. Only the four function types below turn it off.
        Dim DoesItemManagementWork As Boolean = True

        'Evaluate the FunctionType.
        If (Button.Properties.FunctionType = ButtonProperties.FunctionTypes.RunReport OrElse _
            Button.Properties.FunctionType = ButtonProperties.FunctionTypes.RunEventChecklist) OrElse _
            Button.Properties.FunctionType = ButtonProperties.FunctionTypes.SearchItem OrElse _
            Button.Properties.FunctionType = ButtonProperties.FunctionTypes.SelectFromList Then

            DoesItemManagementWork = False
        End If

        Return DoesItemManagementWork
    End Function

#End Region

End Class
