Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Shell.Wizard.WizardPage
Imports TorreTo.Shell.Wizard

''' <summary>
''' Wizard page that lets the user manage the screen button itself, its base button, or the base
''' button's item.
''' </summary>
<System.ComponentModel.ToolboxItem(False)> Public Class ButtonSelectScreenButtonManageAction
    Inherits TorreTo.Shell.Wizard.WizardPage

    ''' <summary>
    ''' Keeps the screen button captured on first entry so it can be put back into session after the
    ''' base button path removes it.
    ''' </summary>
    Private m_ScreenButton As DataObjects.ScreenButton = Nothing

    Private Sub cmdManageScreenButton_Click(sender As System.Object, e As System.EventArgs) Handles cmdManageScreenButton.Click
        ' Managing only the screen button needs no further pages.
        Frame.Finish()
    End Sub

    Private Sub cmdManageBaseButton_Click(sender As System.Object, e As System.EventArgs) Handles cmdManageBaseButton.Click
        Dim screenButtonTemp As DataObjects.ScreenButton = Frame.GetSession(Of DataObjects.ScreenButton)("ScreenButtonRef")
        ' The base button replaces the screen button in session, because only one button type may
        ' be in session at a time.
        Frame.WizardSession("ButtonRef") = screenButtonTemp.Button
        Frame.WizardSession("ButtonPropertiesRef") = screenButtonTemp.Button.Properties
        'Now remove the ScreenButton Object
        Frame.WizardSession.Remove("ScreenButtonRef")
        screenButtonTemp = Nothing

        Frame.Go(GetType(ButtonItemButtonEnterDescription))

    End Sub


    Private Sub ButtonSelectScreenButtonManageAction_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageEnter
        Cursor.Current = Cursors.WaitCursor

        ' On a later entry, ScreenButtonRef is restored from the captured copy.
        If Frame.WizardSession.Contains("ScreenButtonRef") AndAlso m_ScreenButton Is Nothing Then
            m_ScreenButton = Frame.WizardSession("ScreenButtonRef")
        Else
            Frame.WizardSession("ScreenButtonRef") = m_ScreenButton

            'Need to remove the reference to the Base button so the Wizard does not use it for the screen button wizard.
            'We can only have only one of the following (i.e. You cannot have two of the same button type in session).
            Frame.WizardSession.Remove("ButtonRef")
            Frame.WizardSession("ButtonPropertiesRef") = m_ScreenButton.ButtonProperties
        End If

        Title = "Select what you want to manage"

        'Initially Clear the Header
        HeaderTitle = String.Empty

        'Screen Button
        cmdManageScreenButton.Description = String.Empty
        cmdManageScreenButton.Image = Resources.Screens.Images.Screen_Settings

        'Button Button
        cmdManageBaseButton.Description = String.Empty
        cmdManageBaseButton.Image = Resources.ButtonBlue.Button_Blue_Settings_48x48

        cmdManageItem.Description = String.Empty
        cmdManageItem.Image = Resources.Items.Images.items_settings_48x48

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub cmdManageItem_Click(sender As System.Object, e As System.EventArgs) Handles cmdManageItem.Click

        ' ScreenButtonRef stays in session on this path.
        Frame.WizardSession("ItemRef") = m_ScreenButton.Button.Item
        Frame.Go(GetType(ItemSelectModifyAction))
    End Sub

End Class
