' Wizard page where the user picks one of four special button functions and records the choice in
' the ButtonProperties object shared through the frame session. On page enter it sets titles and
' option texts, checks the radio button matching the stored FunctionType, and then computes the
' next page. Each later user change of an option recomputes it, and on leave the checked option is
' written back as FunctionType. Time pricing continues to the timed price page, while the other
' options go through ButtonSelectProject after "ButtonNextPage" is set to
' ButtonFunctionSelectAdvancedOptions in the wizard session. Load turns on MustValidateForm so
' ValidateForm can require a selection.
Imports TorreTo.Shell
Imports TorreTo.Shell.Wizard
Imports CyvoFen.MELVAVEL.DataObjects
Imports CyvoFen.MELVAVEL.Wizards.Resources.ButtonRed

Public Class ButtonFunctionChooseAlternateButtonType

#Region " Properties "

    ''' <summary>
    ''' Gets the ButtonProperties object
    ''' </summary>
    Private ReadOnly Property ButtonProperties() As ButtonProperties
        Get
            ' Read from the frame session on every access, so this page reads and writes the same
            ' object the other wizard pages use under "ButtonPropertiesRef".
            Return Me.Frame.GetSession(Of ButtonProperties)("ButtonPropertiesRef")
        End Get
    End Property

    ''' <summary>
    ''' Gets the WizardMode 
    ''' </summary>
    Private ReadOnly Property WizardMode() As WizardUtilities.WizardMode
        Get
            Return Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        End Get
    End Property

    ''' <summary>
    ''' Gets the buttonname
    ''' </summary>
    Private ReadOnly Property ButtonName() As String
        Get
            ' Taken from the Button stored under "ButtonRef" and used only to build the header
            ' title.
            Return Me.Frame.GetSession(Of Button)("ButtonRef").Name
        End Get
    End Property

#End Region

#Region " Members "

    ''' <summary>
    ''' True only while page enter assigns the radio buttons, so the CheckChanged handler can ignore
    ''' those programmatic changes.
    ''' </summary>
    Dim m_PageLoading As Boolean = False

    Private Property PageLoading() As Boolean
        Get
            Return m_PageLoading
        End Get
        Set(ByVal value As Boolean)
            m_PageLoading = value
        End Set
    End Property

#End Region

#Region " Methods "

    ''' <summary>
    ''' Sets the dock and must validate form properties of the wizard page
    ''' </summary>
    Private Sub ButtonFunctionChooseAlternateButtonType_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Dock Property
        Me.Dock = DockStyle.Fill

        'Set the Mustvalidateformproperty to true.
        Me.MustValidateForm = True

    End Sub


    ''' <summary>
    ''' Sets the labels and selection on every pageenter
    ''' </summary>
    Private Sub ButtonFunctionChooseAlternateButtonType_WizardPageEnter(ByVal sender As System.Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        SetPropertiesFromResource()

        ' Raised before the Checked assignments so option_CheckChanged skips SetNextPage for each
        ' intermediate change; SetNextPage then runs once after the flag is cleared.
        Me.PageLoading = True

        ' Each option is checked only when FunctionType equals its value; if the stored type is
        ' none of these four, all stay unchecked, ValidateForm returns False and SetNextPage takes
        ' its Else branch.
        optPLUItemLookup.Checked = ButtonProperties.FunctionType = ButtonProperties.FunctionTypes.BtnFun_PLUEntry
        optPreviousOrder.Checked = ButtonProperties.FunctionType = ButtonProperties.FunctionTypes.BtnFun_PreviousOrder
        optChangeNumberInParty.Checked = ButtonProperties.FunctionType = ButtonProperties.FunctionTypes.BtnFun_ChangeNbrInParty
        optTimePricing.Checked = ButtonProperties.FunctionType = ButtonProperties.FunctionTypes.BtnFun_TimePricing

        Me.cmdShowMoreOptions.Image = Button_Red_Blue_Right_48x48

        Me.PageLoading = False

        'Set the NextPage property
        SetNextPage()

        System.Windows.Forms.Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Saves the data entered
    ''' </summary>
    Private Sub ButtonFunctionChooseAlternateButtonType_WizardPageLeave(ByVal sender As System.Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave

        'Set the Functiontype property of button properties
        If optPreviousOrder.Checked Then
            ' When no option is checked none of the branches runs and FunctionType keeps whatever
            ' value it already had.
            ButtonProperties.FunctionType = ButtonProperties.FunctionTypes.BtnFun_PreviousOrder
        ElseIf optPLUItemLookup.Checked Then
            ButtonProperties.FunctionType = ButtonProperties.FunctionTypes.BtnFun_PLUEntry
        ElseIf optChangeNumberInParty.Checked Then
            ButtonProperties.FunctionType = ButtonProperties.FunctionTypes.BtnFun_ChangeNbrInParty
        ElseIf optTimePricing.Checked Then
            ButtonProperties.FunctionType = ButtonProperties.FunctionTypes.BtnFun_TimePricing
        End If

    End Sub

    ''' <summary>
    ''' Opens the page showing more options
    ''' </summary>
    Private Sub cmdShowMoreOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShowMoreOptions.Click

        ' Jumps straight to the second page of options through the frame, without using the
        ' NextPage set on this page.
        Me.Frame.Go(GetType(ButtonFunctionChooseAlternateButtonType2))

    End Sub

    ''' <summary>
    ''' Sets the nextpage property when an option is selected
    ''' </summary>
    Private Sub option_CheckChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optPLUItemLookup.CheckChanged, _
    optPreviousOrder.CheckChanged, optChangeNumberInParty.CheckChanged, optTimePricing.CheckChanged

        ' Only user changes recompute the next page; during page enter the single call after the
        ' flag is cleared covers them.
        If Not Me.PageLoading Then
            SetNextPage()
        End If

    End Sub

    ''' <summary>
    ''' Sets the labels and images of the page
    ''' </summary>
    Private Sub SetPropertiesFromResource()

        'Set the Title
        Me.Title = "What do you want this special function button to do?"

        'Set the Header Title
        Select Case Me.WizardMode
            ' Modify mode shows "Managing"; every other mode, such as adding, falls to "Adding".
            Case WizardUtilities.WizardMode.WizardModify
                Me.HeaderTitle = String.Format("Managing '{0}'", Me.ButtonName)
            Case Else
                Me.HeaderTitle = String.Format("Adding '{0}'", Me.ButtonName)
        End Select

        'Set the radiobuttons
        With optPLUItemLookup
            .ImageType = VistaRadioButton.ImageTypes.Custom
            .Image = Button_Red_Blue_Right_48x48
            .Text = "Prompt a user to enter a PLU number as the sales item"
            .Description = "This is a good feature for an extensive product list, such as a wine collection."
        End With

        With optPreviousOrder
            .ImageType = VistaRadioButton.ImageTypes.Custom
            .Image = Button_Red_Blue_Right_48x48
            .Text = "Scroll through previous orders on customer accounts"
            .Description = "This button will allow a POS user to scroll through previous orders on a club account. Club accounts are used for delivery, house accounts, catering, etc."
        End With

        With optChangeNumberInParty
            .ImageType = VistaRadioButton.ImageTypes.Custom
            .Image = Button_Red_Blue_Right_48x48
            .Text = "Change the number in party for a sales item"
            .Description = "This button will allow POS users to override the customer count on a sales item."
        End With

        With optTimePricing
            .ImageType = VistaRadioButton.ImageTypes.Custom
            .Image = Button_Red_Blue_Right_48x48
            .Text = "Base the price of an item on the time it was used"
            .Description = "This is a good feature for a pool table where the amount of the item is based on the length of time it was used."
        End With

    End Sub

    ''' <summary>
    ''' Validates that an option is selected
    ''' </summary>
    Public Overrides Function ValidateForm() As Boolean

        Dim result As Boolean = False

        ' At least one of the four options must be checked for the page to validate.
        If (optPreviousOrder.Checked OrElse optPLUItemLookup.Checked OrElse optChangeNumberInParty.Checked OrElse optTimePricing.Checked) Then
            result = True
        End If

        Return result

    End Function

    ''' <summary>
    ''' Sets the next page of the wizardpage inside the wizard
    ''' </summary>
    Private Sub SetNextPage()

        'Set the next page of the wizardpage
        If optTimePricing.Checked Then
            ' Time pricing needs a price entry step, so it skips the project selection path.
            Me.NextPage = GetType(ButtonFunctionEnterTimedPrice)
        Else 'optPreviousOrder.Checked, optPLUItemLookup.Checked, optChangeNumberInParty.Checked

            ' Stored before NextPage so ButtonSelectProject can read from the session where to
            ' continue afterwards; this branch also runs when no option is checked.
            Me.Frame.WizardSession("ButtonNextPage") = GetType(ButtonFunctionSelectAdvancedOptions)
            Me.NextPage = GetType(ButtonSelectProject)
        End If

    End Sub

#End Region
End Class
