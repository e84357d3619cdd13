''' <summary>
''' Wizard page that asks what a special function button should do and sends the user to a different
''' follow-up page for each of its five choices. Entering the page sets the title and button images.
''' Each click handler passes its own target page type straight to Frame.Go, so this page never sets
''' a NextPage of its own.
''' </summary>
Public Class ButtonFunctionSelectType

    Private Sub ButtonFunctionSelectType_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Fill makes the page take the whole area of the wizard host it is placed in.
        Me.Dock = DockStyle.Fill
    End Sub

    Private Sub ButtonFunctionSelectType_WizardPageEnter(ByVal sender As System.Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter

        ' The wait cursor covers the title and image setup and is put back to the default at the
        ' end of this handler.
        Cursor.Current = Cursors.WaitCursor

        Me.Title = "What do you want this special function button to do?"

        ' The images are assigned again on every entry into the page, not once at load, and all
        ' five buttons get the same image.
        cmdGiftCard.Image() = Resources.ButtonRed.Button_Red_Blue_Right_48x48
        cmdChangeScreen.Image() = Resources.ButtonRed.Button_Red_Blue_Right_48x48
        cmdChangeTime.Image() = Resources.ButtonRed.Button_Red_Blue_Right_48x48
        cmdChangePayment.Image() = Resources.ButtonRed.Button_Red_Blue_Right_48x48
        cmdShowMoreOptions.Image() = Resources.ButtonRed.Button_Red_Blue_Right_48x48

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub cmdGiftCard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGiftCard.Click
        Frame.Go(GetType(ButtonFunctionChooseGiftCardOptions))
    End Sub

    Private Sub cmdChangeScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChangeScreen.Click
        Frame.Go(GetType(ButtonFunctionChooseAlternateAction))
    End Sub

    Private Sub cmdChangeTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChangeTime.Click
        Frame.Go(GetType(ButtonFunctionChooseTimeOptions))
    End Sub

    Private Sub cmdChangePayment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChangePayment.Click
        Frame.Go(GetType(ButtonFunctionChoosePayment))
    End Sub

    Private Sub cmdShowMoreOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShowMoreOptions.Click
        Frame.Go(GetType(ButtonFunctionChooseAlternateButtonType))
    End Sub

End Class
