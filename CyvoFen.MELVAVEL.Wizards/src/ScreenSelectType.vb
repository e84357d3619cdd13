''' <summary>
''' Wizard page where the user picks a screen type. Each of its three buttons stores a ScreenTypes
''' value in the frame session under "ScreenType". SetGoPage then chooses the next page from the
''' session's WizardMode. Entering the page sets the title, the button images and the help dialog
''' content that the link displays.
''' </summary>
<System.ComponentModel.ToolboxItem(False)> _
Public Class ScreenSelectType

#Region " Form Events "

    Private Sub ScreenSelectType_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'Makes the page appear using the full avaialble space.
        Me.Dock = DockStyle.Fill
    End Sub

    Private Sub ScreenSelectType_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        SetPropertiesFromResources()
    End Sub

    Private Sub cmdMenuScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMenuScreen.Click
        ' The menu button maps to the Basic type. The session value is set before navigating so
        ' the next page can read it.
        Me.Frame.WizardSession("ScreenType") = Cyvofen.MELVAVEL.DataObjects.Screen.ScreenTypes.Basic
        SetGoPage()
    End Sub

    Private Sub cmdCouponScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCouponScreen.Click
        Me.Frame.WizardSession("ScreenType") = Cyvofen.MELVAVEL.DataObjects.Screen.ScreenTypes.Coupon
        SetGoPage()
    End Sub

    Private Sub cmdLocalScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLocalScreen.Click
        Me.Frame.WizardSession("ScreenType") = Cyvofen.MELVAVEL.DataObjects.Screen.ScreenTypes.Local
        SetGoPage()
    End Sub

    Private Sub linkTellMeMore_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkTellMeMore.LinkClicked
        Me.Frame.HelpDialog.Show()
    End Sub

#End Region

#Region " Helper Functions "

    Private Sub SetGoPage()
        ' A mode not listed here leaves the wizard on this page, even though ScreenType has
        ' already been stored.
        Select Case (Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode"))
            Case WizardUtilities.WizardMode.WizardAdd
                ' Adding goes to ScreenSelectCreateAction; copy, modify and design go to
                ' ScreenSelectScreen.
                Me.Frame.Go(GetType(ScreenSelectCreateAction))

            Case WizardUtilities.WizardMode.WizardCopy, WizardUtilities.WizardMode.WizardModify, WizardUtilities.WizardMode.WizardDesign
                Me.Frame.Go(GetType(ScreenSelectScreen))
        End Select
    End Sub
    Private Sub SetPropertiesFromResources()
        Me.Title = "What type of screen do you want to create?"

        ' Set buttons
        cmdMenuScreen.Image = CyvoFen.MELVAVEL.Wizards.Resources.Screens.Images.Screen_Blue_Right
        cmdCouponScreen.Image = CyvoFen.MELVAVEL.Wizards.Resources.Screens.Images.Screen_Blue_Right
        cmdLocalScreen.Image = CyvoFen.MELVAVEL.Wizards.Resources.Screens.Images.Screen_Blue_Right

        ' Sets Help Dialog items
        Me.Frame.HelpDialog.Title = linkTellMeMore.Text
        Me.Frame.HelpDialog.HelpText = CyvoFen.MELVAVEL.Wizards.Resources.Screens.Text.ScreenSelectType_HelpText
    End Sub

#End Region

End Class
