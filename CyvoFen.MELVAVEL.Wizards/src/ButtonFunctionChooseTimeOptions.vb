' Wizard page where the user picks one of two send functions for a button: delaying the send of a
' sales item, or sending it to kitchen video as a priority. The page shares its data with the rest
' of the wizard through the frame's session. On entering, it sets its text, re-checks the option
' matching the saved FunctionType, and chooses the next page from the concept's prep data. On
' leaving, the checked option is written back to the session's ButtonProperties. ValidateForm
' passes only while one option is checked.
Imports TorreTo.Shell

Public Class ButtonFunctionChooseTimeOptions
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage


    ''' <summary>
    ''' Concept, ButtonProperties and WizardMode are looked up in the session on every access, so
    ''' they reflect what earlier pages stored under these keys.
    ''' </summary>
    Private ReadOnly Property Concept() As Cyvofen.MELVAVEL.DataObjects.Concept
        Get
            Return Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Concept)("ConceptRef")
        End Get
    End Property

    Private ReadOnly Property ButtonProperties() As Cyvofen.MELVAVEL.DataObjects.ButtonProperties
        Get
            Return Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.ButtonProperties)("ButtonPropertiesRef")
        End Get
    End Property

    Private ReadOnly Property WizardMode() As WizardUtilities.WizardMode
        Get
            Return Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        End Get
    End Property

    Private ReadOnly Property ButtonName() As String
        Get
            ' Uses the ButtonRef entry when the session has one, otherwise falls back to
            ' ScreenButtonRef.
            If Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Button)("ButtonRef") Is Nothing Then
                Return Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.ScreenButton)("ScreenButtonRef").Name
            Else
                Return Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Button)("ButtonRef").Name
            End If
        End Get
    End Property

    Private Sub ButtonFunctionChooseTimeOptions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'Set any self-triggered properties
        '----------------------------------
        Me.Dock = DockStyle.Fill
        Me.MustValidateForm = True

    End Sub

    Private Sub ButtonFunctionChooseTimeOptions_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        Cursor.Current = Cursors.WaitCursor

        'Set page title, description, and button images/text
        '---------------------------------------------------
        SetPropertiesFromResource()

        'Set any saved properties 
        '------------------------
        optDelayedSend.Checked = (ButtonProperties.FunctionType = Cyvofen.MELVAVEL.DataObjects.ButtonProperties.FunctionTypes.Delay_Order)
        ' If the saved FunctionType is neither value, both options stay unchecked and ValidateForm
        ' fails until the user picks one.
        optVDUExpedite.Checked = (ButtonProperties.FunctionType = Cyvofen.MELVAVEL.DataObjects.ButtonProperties.FunctionTypes.VDU_Expedite)

        'Set next page
        '-------------
        SetNextPage()

        Cursor.Current = Cursors.Default

    End Sub

    Private Sub ButtonFunctionChooseTimeOptions_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave

        ' If neither option is checked, FunctionType keeps its previous value.
        If optDelayedSend.Checked Then
            ButtonProperties.FunctionType = Cyvofen.MELVAVEL.DataObjects.ButtonProperties.FunctionTypes.Delay_Order
        ElseIf optVDUExpedite.Checked Then
            ButtonProperties.FunctionType = Cyvofen.MELVAVEL.DataObjects.ButtonProperties.FunctionTypes.VDU_Expedite
        End If

    End Sub

    Private Sub SetNextPage()

        'Set next wizard page stack by putting each one on the stack
        'When leaving current page, user must hit "back" button
        'If condition is true, set NextPage property to designated page
        '--------------------------------------------------------------

        Me.Frame.WizardSession("ButtonNextPage") = GetType(ButtonFunctionSelectAdvancedOptions)

        ' Prep categories take precedence over prep sequences. For example, a concept with no prep
        ' categories but two prep sequences goes to ButtonSelectPrepSequence, and a concept with
        ' neither goes to ButtonSelectProject.
        If Concept.PrepCategories.Count > 0 Then
            Me.NextPage = GetType(ButtonSelectPrepCategory)
        ElseIf Concept.PrepSequences.Count > 0 Then
            Me.NextPage = GetType(ButtonSelectPrepSequence)
        Else
            Me.NextPage = GetType(ButtonSelectProject)
        End If
    End Sub

    Private Sub SetPropertiesFromResource()

        Me.Title = "Select the send function you want this button to perform"

        ' Every mode other than WizardModify is treated as adding, so the header reads "Adding
        ' '<name>'".
        If WizardMode = WizardUtilities.WizardMode.WizardModify Then
            Me.HeaderTitle = String.Format("Managing '{0}'", ButtonName)
        Else
            Me.HeaderTitle = String.Format("Adding '{0}'", ButtonName)
        End If

        With optDelayedSend
            ' Both options use the same custom 48x48 image and differ only in text and
            ' description.
            .ImageType = VistaRadioButton.ImageTypes.Custom
            .Image = CyvoFen.MELVAVEL.Wizards.Resources.ButtonRed.Button_Red_Blue_Right_48x48
            .Text = "Delay the send time of a sales item"
            .Description = "This button will delay the send time of the sales item to a prep printer. POS users choose a time or future date and time to send the sales item."
        End With

        With optVDUExpedite
            .ImageType = VistaRadioButton.ImageTypes.Custom
            .Image = CyvoFen.MELVAVEL.Wizards.Resources.ButtonRed.Button_Red_Blue_Right_48x48
            .Text = "Send the item to a kitchen video as a priority"
            .Description = "This button will send the sales item to a kitchen video and display it before all current items. The sales item will also be notated with a special color."
        End With

    End Sub

    ''' <summary>
    ''' Returns True only when at least one of the two options is checked.
    ''' </summary>
    Public Overrides Function ValidateForm() As Boolean

        Dim okToContinue As Boolean = False

        If optDelayedSend.Checked OrElse optVDUExpedite.Checked Then
            okToContinue = True
        End If

        Return okToContinue

    End Function
End Class
