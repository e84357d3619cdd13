Imports CyvoFen.MELVAVEL.DataObjects
Imports TorreTo.Shell.Wizard
Imports CyvoFen.MELVAVEL.Wizards.Resources.Screens.Images
''' <summary>
''' Final wizard page. It saves the session screen, saves it and asks for the designer, or cancels
''' without saving.
''' </summary>
Public Class ScreenSaveExit

#Region "Wizard Events"

    ' -------------------------------------------------------------------------
    ' ScreenSaveExit_Load
    ' Sets up any UI display properites needed when the form first initializes
    ' -------------------------------------------------------------------------
    Private Sub ScreenSaveExit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
    End Sub

    ' -------------------------------------------------------------------------
    ' ScreenSaveExit_WizardPageEnter
    ' Assigns text to the UI elements on the form
    ' -------------------------------------------------------------------------
    Private Sub ScreenSaveExit_WizardPageEnter(ByVal sender As Object, ByVal e As PageEventArgs) Handles MyBase.WizardPageEnter
        ' Both titles read the name of the ScreenRef session screen, which must be set by this
        ' point.
        Me.Title = String.Format("Set up is complete, save changes to {0}?", Me.Frame.GetSession(Of Screen)("ScreenRef").Name)
        Me.HeaderTitle = String.Format("Saving '{0}'", Me.Frame.GetSession(Of Screen)("ScreenRef").Name)

        ' The NoDesign flag disables the designer option regardless of the screen.
        If Me.Frame.GetSession(Of Boolean)("NoDesign") Then
            cmdSaveAndDesign.Enabled = False

        Else
            ' Site screens cannot go to the designer.
            cmdSaveAndDesign.Enabled = Not Me.Frame.GetSession(Of Screen)("ScreenRef").IsSiteScreen
        End If

        cmdSaveAndDesign.Image = Screen_Pen
        cmdSave.Image = Screen_Green_Check
        cmdCancel.Image = Screen_Delete
    End Sub

    ' -------------------------------------------------------------------------
    ' cmdSaveAndDesign_Click
    ' Saves the metadata for the screen but also allows for the designer to
    ' launch for this screen so the POS designer work can begin immediately
    ' -------------------------------------------------------------------------
    Private Sub cmdSaveAndDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveAndDesign.Click
        ' set the diplayed mode
        Me.Frame.GetSession(Of Screen)("ScreenRef").IsTiered = True

        ' save the screen
        Me.Frame.GetSession(Of Screen)("ScreenRef").Save(Me.Frame.WizardSession("WizardMode") = WizardUtilities.WizardMode.WizardCopy)

        ' load the runtime properties for the screen
        Me.Frame.GetSession(Of Screen)("ScreenRef").Load(True)

        ' launch the designer
        Me.Frame.WizardSession("LaunchDesigner") = True
        ' LaunchDesigner is set before Finish so it is in the session when the wizard closes. The
        ' screen has already been saved, with copy mode passed as True, and reloaded.
        Me.Frame.Finish()
    End Sub

    ' -------------------------------------------------------------------------
    ' cmdSave_Click
    ' Saves the metadata for the new screen
    ' -------------------------------------------------------------------------
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' set the diplayed mode
        Me.Frame.GetSession(Of Screen)("ScreenRef").IsTiered = True

        ' save the screen
        Me.Frame.GetSession(Of Screen)("ScreenRef").Save(Me.Frame.WizardSession("WizardMode") = WizardUtilities.WizardMode.WizardCopy)
        ' Same save as above without reloading or setting LaunchDesigner.
        Me.Frame.Finish()
    End Sub

    ' -------------------------------------------------------------------------
    ' cmdCancel_Click
    ' Cancels the order screen set up wizard
    ' -------------------------------------------------------------------------
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Nothing is saved on this path.
        Me.Frame.Cancel()
    End Sub

#End Region

End Class
