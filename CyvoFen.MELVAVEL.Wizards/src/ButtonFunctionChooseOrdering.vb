' Asks whether options ordered with a sales item also move to the next item number, storing the
' answer in the AllowModifiersOptionSet flag of the session's ButtonProperties. Options are filled
' from that flag on enter and written back on leave. Routing does not depend on the choice: it
' depends only on whether a ScreenButton is present in the wizard session. The page sets no
' MustValidateForm and has no ValidateForm override, and SetNextPage runs only on enter.
<System.ComponentModel.ToolboxItem(False)> _
Partial Public Class ButtonFunctionChooseOrdering
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

#Region "Properties"
    Private ReadOnly Property ButtonProperties() As Cyvofen.MELVAVEL.DataObjects.ButtonProperties
        Get
            Return Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.ButtonProperties)("ButtonPropertiesRef")
        End Get
    End Property

    Private ReadOnly Property ScreenButton() As Cyvofen.MELVAVEL.DataObjects.ScreenButton
        Get
            ' May be absent from the session; SetNextPage uses its presence to choose the route.
            Return Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.ScreenButton)("ScreenButtonRef")
        End Get
    End Property

    Private ReadOnly Property ButtonName() As String
        Get
            ' Same lookup order as the memo page: ButtonRef first, then the ScreenButtonRef name.
            If Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Button)("ButtonRef") Is Nothing Then
                Return Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.ScreenButton)("ScreenButtonRef").Name
            Else
                Return Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Button)("ButtonRef").Name
            End If
        End Get
    End Property

    Private ReadOnly Property WizardMode() As WizardUtilities.WizardMode
        Get
            Return Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        End Get
    End Property
#End Region

#Region "Page Events"
    Private Sub ButtonFunctionChooseOrdering_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
    End Sub

    Private Sub ButtonFunctionChooseOrdering_WizardPageEnter(ByVal sender As System.Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        Cursor.Current = Cursors.WaitCursor

        'Initialize Form Properties
        SetPropertiesFromResource()

        'Show page controls based on existing information
        optYesOrdering.Checked = ButtonProperties.AllowModifiersOptionSet
        ' Setting both options keeps exactly one of them checked to match the stored flag.
        optNoOrdering.Checked = Not ButtonProperties.AllowModifiersOptionSet

        ' Called only here, because neither option's state affects the next page.
        SetNextPage()

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub ButtonFunctionChooseOrdering_WizardPageLeave(ByVal sender As System.Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave

        ' The flag is untouched when neither option is checked.
        If optYesOrdering.Checked Then
            ButtonProperties.AllowModifiersOptionSet = True
        ElseIf optNoOrdering.Checked Then
            ButtonProperties.AllowModifiersOptionSet = False
        End If

    End Sub
#End Region

#Region "Methods"
    Private Sub SetNextPage()
        ' With a ScreenButton the wizard goes straight to ButtonSaveExit. Otherwise it goes
        ' through ButtonModifierSelectAction and first records ButtonSaveExit under ButtonNextPage
        ' in the session. That entry is written only on this branch, so in the ScreenButton case
        ' any earlier value stays in place.
        If ScreenButton IsNot Nothing Then
            NextPage = GetType(ButtonSaveExit)
        Else
            Frame.WizardSession("ButtonNextPage") = GetType(ButtonSaveExit)
            NextPage = GetType(ButtonModifierSelectAction)
        End If
    End Sub

    Private Sub SetPropertiesFromResource()
        'Title
        Me.Title = "Will all options ordered with the sales item also use the next item number?"

        'Header Title
        Select Case WizardMode

            Case Wizards.WizardUtilities.WizardMode.WizardModify
                Me.HeaderTitle = String.Format(CyvoFen.MELVAVEL.Wizards.Resources.Generic.Text.WizardHeader_Managing, ButtonName)
            Case Else ' (WizardAdd, CopyExisting)
                Me.HeaderTitle = String.Format(CyvoFen.MELVAVEL.Wizards.Resources.Generic.Text.WizardHeader_Adding, ButtonName)

        End Select

        'Option - Yes
        With optYesOrdering
            .ImageType = VistaRadioButton.ImageTypes.Custom
            .Image = CyvoFen.MELVAVEL.Wizards.Resources.ButtonRed.Button_Red_Blue_Right_48x48
            .Text = "Yes, all options ordered with this item will jump to the next item number"
            .Description = "When a user selects this button, each option ordered will also be modified to use the next item number."
        End With

        'Option - No
        With optNoOrdering
            .ImageType = VistaRadioButton.ImageTypes.Custom
            .Image = CyvoFen.MELVAVEL.Wizards.Resources.ButtonRed.Button_Red_Blue_Right_48x48
            .Text = "No, options ordered with this item will not jump to the next item number"
            .Description = "When a user selects this button, only the sales item will be modified to use the next item number."
        End With

    End Sub
#End Region
   
End Class
