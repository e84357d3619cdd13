Imports Cyvofen.MELVAVEL.DataObjects

<System.ComponentModel.ToolboxItem(False)> _
Public Class ScreenSelectAction

    ''' <summary>
    ''' Dock the control in the form.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ScreenSelectAction_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
    End Sub
    Private Sub ScreenSelectAction_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageEnter
        ' The help dialog belongs to the frame, so its title and text are set again each time this
        ' page is entered.
        SetPropertiesFromResources()

        ' Every later step depends on the concept in the session, so a missing one is reported
        ' here with the key it was looked up under.
        If Me.Frame.GetSession(Of Concept)("ConceptRef") Is Nothing Then Throw New NullReferenceException("Concept Reference must be set to Frame.WizardSession(""ConceptRef"")")


        Dim currentConcept As Concept = Me.Frame.GetSession(Of Concept)("ConceptRef")
        ' This runs on every page entry, so the screen count below is taken after any earlier pass
        ' through the wizard.
        currentConcept.LoadScreens(False)

        ' With no screens there is nothing to manage, so that button is disabled.
        If currentConcept.Screens.Count = 0 Then
            cmdManageScreen.Enabled = False
        Else
            cmdManageScreen.Enabled = True
        End If

        currentConcept = Nothing
    End Sub
    ''' <summary>
    ''' Start creating a new screen.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdAddScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddScreen.Click
        ' Every button sets both WizardMode and LaunchDesigner, so values from an earlier choice
        ' never carry over to later pages.
        Me.Frame.WizardSession.Item("WizardMode") = WizardUtilities.WizardMode.WizardAdd
        Me.Frame.WizardSession.Item("LaunchDesigner") = False
        Me.Frame.Go(GetType(ScreenSelectType))
    End Sub
    ''' <summary>
    ''' Modify the basics of an existing screen.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdManageScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdManageScreen.Click
        Me.Frame.WizardSession.Item("WizardMode") = WizardUtilities.WizardMode.WizardModify
        Me.Frame.WizardSession.Item("LaunchDesigner") = False

        ' Manage and Design go straight to ScreenSelectScreen, so a ScreenType left by an earlier
        ' Add pass is removed.
        Me.Frame.WizardSession.Remove("ScreenType")
        Me.Frame.Go(GetType(ScreenSelectScreen))
    End Sub
    ''' <summary>
    ''' Modify the design of an existing screen.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdDesignScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDesignScreen.Click
        Me.Frame.WizardSession.Item("WizardMode") = WizardUtilities.WizardMode.WizardDesign
        ' Design is the only action that sets LaunchDesigner to True.
        Me.Frame.WizardSession.Item("LaunchDesigner") = True

        Me.Frame.WizardSession.Remove("ScreenType")
        Me.Frame.Go(GetType(ScreenSelectScreen))
    End Sub
    ''' <summary>
    ''' Open Help Slider and show screen Help Text
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub linkWhatAreScreens_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkWhatAreScreens.LinkClicked
        Me.Frame.HelpDialog.Show()
    End Sub
    ''' <summary>
    ''' Configures text and image assets
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetPropertiesFromResources()
        Me.Title = "What do you want to do?"
        cmdAddScreen.Image = Resources.Screens.Images.Screen_Green_Add
        cmdManageScreen.Image = Resources.Screens.Images.Screen_Settings
        cmdDesignScreen.Image = Resources.Screens.Images.Screen_Pen
        Me.Frame.HelpDialog.Title = linkWhatAreScreens.Text
        Me.Frame.HelpDialog.HelpText = Resources.Screens.Text.ScreenSelectAction_HelpText
    End Sub
End Class
