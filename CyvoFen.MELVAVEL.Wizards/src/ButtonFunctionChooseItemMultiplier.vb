' Lets the user choose how a modifier button changes an item's price: general multiplier, banquet
' multiplier or weight scale. The choice is kept in ModifierFunction of the ButtonProperties
' object held in the wizard session under "ButtonPropertiesRef". On each page entry, the labels
' are set and the option matching the current value is checked while PageLoading keeps the change
' handler quiet. On leave, the checked option is written back. Navigation always leads to
' ButtonSelectProject, and ButtonSaveExit is stored in the session under "ButtonNextPage".
Imports TorreTo.Shell.Wizard
Imports CyvoFen.MELVAVEL.DataObjects

Partial Public Class ButtonFunctionChooseItemMultiplier
    Inherits SegoeUIWizardPage

#Region " Member Variable "
    ''' <summary>
    ''' True only while WizardPageEnter sets the options from code, so Option_CheckChanged does not
    ''' call SetNextPage during that time.
    ''' </summary>
    Private m_PageLoading As Boolean = False
#End Region

#Region " Members "
    ''' <summary>
    ''' Read from the session on every access; ButtonName likewise looks up the "ButtonRef" entry
    ''' each time it is used.
    ''' </summary>
    Private ReadOnly Property ButtonProperties() As ButtonProperties
        Get
            Return Frame.GetSession(Of ButtonProperties)("ButtonPropertiesRef")
        End Get
    End Property

    Private ReadOnly Property WizardMode() As WizardUtilities.WizardMode
        Get
            Return Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        End Get
    End Property

    Private ReadOnly Property ButtonName() As String
        Get
            Return Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Button)("ButtonRef").Name
        End Get
    End Property

    Private Property PageLoading() As Boolean
        Get
            Return m_PageLoading
        End Get
        Set(ByVal value As Boolean)
            m_PageLoading = value
        End Set
    End Property
#End Region

#Region " Events "
    Private Sub ButtonFunctionChooseItemMultiplier_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'update the content panel ... so that the whole panel will be filled with this WizardPage.
        Me.Dock = DockStyle.Fill
        Me.MustValidateForm = True
    End Sub

    Private Sub ButtonFunctionChooseItemMultiplier_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        Cursor.Current = Cursors.WaitCursor
        SetPropertiesFromResource()
        PageLoading = True
        ' Each option is checked only when ModifierFunction equals its value; any other value
        ' leaves all three unchecked, and ValidateForm then holds the page until one is chosen.
        optGeneralMultiplier.Checked = (ButtonProperties.ModifierFunction = ButtonProperties.ModifierFunctions.General)
        optBanquetMultiplier.Checked = (ButtonProperties.ModifierFunction = ButtonProperties.ModifierFunctions.Banquet)
        optWeightScale.Checked = (ButtonProperties.ModifierFunction = ButtonProperties.ModifierFunctions.WeightScale)

        PageLoading = False
        ' Called once after loading, because the CheckChanged events above were ignored.
        SetNextPage()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub ButtonFunctionChooseItemMultiplier_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
        ' If no option is checked, ModifierFunction keeps its previous value.
        If optGeneralMultiplier.Checked Then
            ButtonProperties.ModifierFunction() = ButtonProperties.ModifierFunctions.General
        ElseIf optBanquetMultiplier.Checked Then
            ButtonProperties.ModifierFunction = ButtonProperties.ModifierFunctions.Banquet
        ElseIf optWeightScale.Checked Then
            ButtonProperties.ModifierFunction = ButtonProperties.ModifierFunctions.WeightScale
        End If
    End Sub

    Private Sub Option_CheckChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        optGeneralMultiplier.CheckChanged, _
        optBanquetMultiplier.CheckChanged, _
        optWeightScale.CheckChanged

        ' Only user clicks get here; both navigation targets are fixed, so the choice does not
        ' change them.
        If Me.PageLoading = False Then
            SetNextPage()
        End If
    End Sub
#End Region

#Region " Methods "
    Private Sub SetNextPage()
        ' Written on every call, so the session entry is set again on each page entry and each
        ' option change.
        Frame.WizardSession("ButtonNextPage") = GetType(ButtonSaveExit)
        Me.NextPage = GetType(ButtonSelectProject)
    End Sub

    Private Sub SetPropertiesFromResource()
        ' The title is the same in every mode; only the header changes with WizardMode.
        Me.Title = "How will you change the price of this item?"

        Select Case WizardMode
            Case WizardUtilities.WizardMode.WizardModify
                Me.HeaderTitle = String.Format("Managing '{0}'", ButtonName)
            Case Else
                Me.HeaderTitle = String.Format("Adding '{0}'", ButtonName)
        End Select

        ' All three options use the same resource image, so only the text and description tell
        ' them apart; these images come from resources and are not disposed here.
        With Me.optGeneralMultiplier
            .ImageType = VistaRadioButton.ImageTypes.Custom
            .Image = CyvoFen.MELVAVEL.Wizards.Resources.ButtonRed.Button_Red_Blue_Right_48x48
            .Text = "Multiply the price of an open dollar or market value item"
            .Description = "Users will enter a number into a key pad that will multiply the price of an item. This button accepts decimals."
        End With

        With Me.optBanquetMultiplier
            .ImageType = VistaRadioButton.ImageTypes.Custom
            .Image = CyvoFen.MELVAVEL.Wizards.Resources.ButtonRed.Button_Red_Blue_Right_48x48
            .Text = "Multiply the price, quantity, and food usage of an item"
            .Description = "Users will enter a number into a key pad that will multiply the price, quantity, and food usage of a sales item. This button only accepts whole dollar amounts."
        End With

        With Me.optWeightScale
            .ImageType = VistaRadioButton.ImageTypes.Custom
            .Image = CyvoFen.MELVAVEL.Wizards.Resources.ButtonRed.Button_Red_Blue_Right_48x48
            .Text = "Multiply the price of a weight scale item"
            .Description = "A weight scale device will multiply the price per unit by the weight of the item."
        End With
    End Sub

    ''' <summary>
    ''' Passes once any one of the three options is checked.
    ''' </summary>
    Public Overrides Function ValidateForm() As Boolean
        Dim bResults As Boolean = False
        If optBanquetMultiplier.Checked OrElse _
                optGeneralMultiplier.Checked OrElse _
                optWeightScale.Checked Then
            bResults = True
        End If

        Return bResults
    End Function
#End Region

End Class
