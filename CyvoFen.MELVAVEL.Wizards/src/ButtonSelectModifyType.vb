''' <summary>
''' A wizard page that asks what kind of button is being searched for and records the choice in the
''' shared wizard session before moving on. The sale and modifier handlers write a ButtonTypes value
''' under "ButtonType" and then go to ButtonSelectButton, which can read it from the same session.
''' The special-function handler goes to ButtonFunctionSelectFunctionType instead.
''' </summary>
<System.ComponentModel.ToolboxItem(False)> Public Class ButtonSelectModifyType
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

#Region "Methods"

    Private Sub ButtonSelectModifyType_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
    End Sub

    Private Sub ButtonSelectModifyType_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageEnter
        ' The wait cursor covers setting the title and the three images, and is put back to the
        ' default at the end of this handler.
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Me.Title = "What type of button are you searching for?"

        ' Set images.
        cmdSellItemButton.Image = Resources.ButtonBlue.Button_Blue_Blue_Right_48x48
        cmdModifierButton.Image = Resources.ButtonGreen.Button_Green_Blue_Right_48x48
        cmdSpecialFunctionButton.Image = Resources.ButtonRed.Button_Red_Blue_Right_48x48

        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    Private Sub cmdSellItemButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSellItemButton.Click
        Frame.WizardSession("ButtonType") = Cyvofen.MELVAVEL.DataObjects.Button.ButtonTypes.Sale
        Frame.Go(GetType(ButtonSelectButton))

    End Sub

    Private Sub cmdModifierButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModifierButton.Click
        Frame.WizardSession("ButtonType") = Cyvofen.MELVAVEL.DataObjects.Button.ButtonTypes.Modifier
        Frame.Go(GetType(ButtonSelectButton))

    End Sub

    Private Sub cmdSpecialFunctionButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpecialFunctionButton.Click
        ' Unlike the other two handlers, this one never writes "ButtonType", so whatever the
        ' session already holds under that key stays as it was.
        Frame.Go(GetType(ButtonFunctionSelectFunctionType))

    End Sub

#End Region

End Class
