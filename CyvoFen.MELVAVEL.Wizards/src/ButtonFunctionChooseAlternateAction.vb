Imports TorreTo.Shell
Imports TorreTo.Shell.Wizard
Imports CyvoFen.MELVAVEL.DataObjects
Imports CyvoFen.MELVAVEL.Wizards.Resources.ButtonRed

''' <summary>
''' Wizard page where the button's function is chosen as alternate order screen, alternate menu or
''' paid out. It reads and writes the shared ButtonProperties in the wizard session.
''' </summary>
Public Class ButtonFunctionChooseAlternateAction

#Region " Properties "

    ''' <summary>
    ''' Gets the ButtonProperties object
    ''' </summary>
    Private ReadOnly Property ButtonProperties() As ButtonProperties
        Get
            ' This is read from the wizard session on every access. The choice saved in
            ' WizardPageLeave is written to the object held under "ButtonPropertiesRef".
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
            ' The header shows the Name of the Button stored under "ButtonRef".
            Return Me.Frame.GetSession(Of Button)("ButtonRef").Name
        End Get
    End Property

#End Region

#Region " Members "

    ''' <summary>
    ''' True while WizardPageEnter sets the radio buttons from the stored function type. This stops
    ''' each assignment from recalculating the next page.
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
    Private Sub ButtonFunctionChooseAlternateAction_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Dock Property
        Me.Dock = DockStyle.Fill

        'Set the Mustvalidateformproperty to true.
        Me.MustValidateForm = True

    End Sub

    ''' <summary>
    ''' Initialize the WizardPage
    ''' </summary>
    Private Sub ButtonFunctionChooseAlternateAction_WizardPageEnter(ByVal sender As System.Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        SetPropertiesFromResource()

        ' Setting Checked raises CheckChanged. With the guard on, SetNextPage runs once below,
        ' after all three options reflect the stored function type.
        Me.PageLoading = True

        ' Each option is checked only if its function type is the stored one. A type from another
        ' page leaves all three unchecked, and ValidateForm then fails.
        optOrderScreen.Checked = ButtonProperties.FunctionType = ButtonProperties.FunctionTypes.BtnFun_AlternateScreen
        optMenu.Checked = ButtonProperties.FunctionType = ButtonProperties.FunctionTypes.BtnFun_AlternateMenu
        optPaidOut.Checked = ButtonProperties.FunctionType = ButtonProperties.FunctionTypes.BtnFun_PaidOut

        Me.PageLoading = False

        'Set the NextPage property
        SetNextPage()

        System.Windows.Forms.Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Saves the data entered
    ''' </summary>
    Private Sub ButtonFunctionChooseAlternateAction_WizardPageLeave(ByVal sender As System.Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave

        'Set the Functiontype property of button properties
        If optOrderScreen.Checked Then
            ButtonProperties.FunctionType = ButtonProperties.FunctionTypes.BtnFun_AlternateScreen
        ElseIf optMenu.Checked Then
            ButtonProperties.FunctionType = ButtonProperties.FunctionTypes.BtnFun_AlternateMenu
        ElseIf optPaidOut.Checked Then
            ' If no option is checked, FunctionType keeps its previous value.
            ButtonProperties.FunctionType = ButtonProperties.FunctionTypes.BtnFun_PaidOut
        End If

    End Sub

    Private Sub option_CheckChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optMenu.CheckChanged, optOrderScreen.CheckChanged, optPaidOut.CheckChanged

        If Not Me.PageLoading Then
            SetNextPage()
        End If

    End Sub

    Private Sub SetNextPage()

        'Sets the nextpage property according to the option selected by the user
        If optOrderScreen.Checked Then
            Me.NextPage = GetType(ButtonFunctionSelectScreen)
        ElseIf optMenu.Checked Then
            Me.NextPage = GetType(ButtonFunctionSelectMenu)
        Else 'optPaidOut.Checked

            'Set the next page for buttonselectproject to go to function executed in project
            Me.Frame.WizardSession("ButtonNextPage") = GetType(ButtonFunctionSelectAdvancedOptions)
            Me.NextPage = GetType(ButtonSelectProject)
        End If

    End Sub

    ''' <summary>
    ''' Sets the labels and images of the page
    ''' </summary>
    Private Sub SetPropertiesFromResource()

        'Set the Title
        Me.Title = "Select the function you want this button to perform"

        'Set the Header Title
        Select Case Me.WizardMode
            Case WizardUtilities.WizardMode.WizardModify
                Me.HeaderTitle = String.Format("Managing '{0}'", Me.ButtonName)
            ' Every mode other than WizardModify is shown as adding.
            Case Else
                Me.HeaderTitle = String.Format("Adding '{0}'", Me.ButtonName)
        End Select

        With optOrderScreen
            .ImageType = VistaRadioButton.ImageTypes.Custom
            .Image = Button_Red_Blue_Right_48x48
            .Text = "Go to alternate order screen"
            .Description = "This button will take the POS user to an alternate order screen."
        End With


        With optMenu
            .ImageType = VistaRadioButton.ImageTypes.Custom
            .Image = Button_Red_Blue_Right_48x48
            .Text = "Go to alternate menu"
            .Description = "This button will take the POS user to an alternate menu."
        End With

        With optPaidOut
            .ImageType = VistaRadioButton.ImageTypes.Custom
            .Image = Button_Red_Blue_Right_48x48
            .Text = "Go to paid out – paid in screen"
            .Description = "This button will take the POS user to the paid out screen without having to go through the manager screen."
        End With

    End Sub

#End Region

#Region " Procedures "

    ''' <summary>
    ''' Validates that an option is selected
    ''' </summary>
    Public Overrides Function ValidateForm() As Boolean

        Dim result As Boolean = False

        ' At least one of the three options must be checked.
        If (optMenu.Checked OrElse optOrderScreen.Checked OrElse optPaidOut.Checked) Then
            result = True
        End If

        Return result

    End Function

#End Region

End Class
