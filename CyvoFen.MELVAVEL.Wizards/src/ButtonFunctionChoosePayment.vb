' Chooses a payment function for a button: an advanced deposit or a check adjustment, stored as
' FunctionType on the session's ButtonProperties. Enter fills the options from FunctionType while
' PageLoading suppresses routing, then sets NextPage once. Afterwards each check change recomputes
' it, and leave writes the choice back. ValidateForm requires an option. For an adjustment it also
' needs the session Concept to have at least 3 price levels, and it opens a nested price-level
' wizard when there are fewer.
<System.ComponentModel.ToolboxItem(False)> _
Partial Public Class ButtonFunctionChoosePayment
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

#Region "Properties"
    Private ReadOnly Property Concept() As Cyvofen.MELVAVEL.DataObjects.Concept
        Get
            ' Used only during validation: its PriceLevels count is checked, and the object is
            ' handed to the nested price-level wizard.
            Return Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Concept)("ConceptRef")
        End Get
    End Property

    Private ReadOnly Property ButtonProperties() As Cyvofen.MELVAVEL.DataObjects.ButtonProperties
        Get
            Return Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.ButtonProperties)("ButtonPropertiesRef")
        End Get
    End Property

    Private ReadOnly Property WizardMode() As WizardUtilities.WizardMode
        Get
            Return Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        End Get
    End Property

    Private ReadOnly Property ButtonName() As String
        Get
            ' Unlike the other pages, there is no ScreenButtonRef fallback here; the name comes
            ' only from ButtonRef.
            Return Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Button)("ButtonRef").Name
        End Get
    End Property

    ''' <summary>
    ''' True only while the enter handler sets the options, so CheckChanged does not reroute during
    ''' that time.
    ''' </summary>
    Private m_PageLoading As Boolean = False
    Private Property PageLoading() As Boolean
        Get
            Return m_PageLoading
        End Get
        Set(ByVal value As Boolean)
            m_PageLoading = value
        End Set
    End Property

#End Region

#Region "Page Events"
    Private Sub ButtonFunctionChoosePayment_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
        MustValidateForm = True
    End Sub

    Private Sub ButtonFunctionChoosePayment_WizardPageEnter(ByVal sender As System.Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        Cursor.Current = Cursors.WaitCursor

        'Initialize Form Properties
        SetPropertiesFromResource()
        ' Hides any error left from an earlier failed validation each time the page is entered.
        lblErrorMessage.Visible = False

        'Show page controls based on existing information
        PageLoading = True
        ' If FunctionType is neither value, both options stay unchecked, NextPage points back to
        ' this page, and validation fails.
        optAdvancedDeposit.Checked = ButtonProperties.FunctionType = Cyvofen.MELVAVEL.DataObjects.ButtonProperties.FunctionTypes.AdvancedDeposit
        optAdjustment.Checked = ButtonProperties.FunctionType = Cyvofen.MELVAVEL.DataObjects.ButtonProperties.FunctionTypes.Adjustment
        PageLoading = False

        SetNextPage()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub ButtonFunctionChoosePayment_WizardPageLeave(ByVal sender As System.Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave

        ' FunctionType is left unchanged when no option is checked.
        If optAdvancedDeposit.Checked Then
            ButtonProperties.FunctionType = Cyvofen.MELVAVEL.DataObjects.ButtonProperties.FunctionTypes.AdvancedDeposit
        ElseIf optAdjustment.Checked Then
            ButtonProperties.FunctionType = Cyvofen.MELVAVEL.DataObjects.ButtonProperties.FunctionTypes.Adjustment
        End If

    End Sub
#End Region

#Region "Option Events"
    ''' <summary>
    ''' Both options share this handler; SetNextPage reads both of them, so it does not matter which
    ''' one raised the event.
    ''' </summary>
    Private Sub opt_CheckChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAdjustment.CheckChanged, optAdvancedDeposit.CheckChanged
        If Not PageLoading Then

            SetNextPage()

        End If

    End Sub
#End Region

#Region "Methods"
    Private Sub SetNextPage()
        If optAdvancedDeposit.Checked Then
            NextPage = GetType(ButtonModifierSelectAction)
        ElseIf optAdjustment.Checked Then
            NextPage = GetType(ButtonFunctionEnterAdjustments)
        Else
            ' With no selection, the wizard's next page is this page's own type.
            NextPage = GetType(ButtonFunctionChoosePayment)
        End If

    End Sub

    Private Sub SetPropertiesFromResource()
        'Title
        Me.Title = "Select the type of payment adjustment this button will perform"

        'Header Title
        Select Case WizardMode

            Case Wizards.WizardUtilities.WizardMode.WizardModify
                ' Uses literal format strings here instead of the generic resource headers used by
                ' the other pages.
                Me.HeaderTitle = String.Format("Managing '{0}'", ButtonName)
            Case Else ' (WizardAdd, CopyExisting)
                Me.HeaderTitle = String.Format("Adding '{0}'", ButtonName)

        End Select

        'Option - Advanced Deposit
        With optAdvancedDeposit
            .ImageType = VistaRadioButton.ImageTypes.Custom
            .Image = CyvoFen.MELVAVEL.Wizards.Resources.ButtonRed.Button_Red_Blue_Right_48x48
            .Text = "Enter an advanced deposit"
            .Description = "This button will allow a POS user to take an advanced payment that will not increase the sales for the day."
        End With

        'Option - Adjustment
        With optAdjustment
            .ImageType = VistaRadioButton.ImageTypes.Custom
            .Image = CyvoFen.MELVAVEL.Wizards.Resources.ButtonRed.Button_Red_Blue_Right_48x48
            .Text = "Adjust a check by consolidating the sales, tax, and tip to a set amount"
            .Description = "This button will allow a POS user to adjust a check to a fixed sales amount that includes tax and tip."
        End With

    End Sub
#End Region

#Region "Form Validation"
    'Validates the page
    Public Overrides Function ValidateForm() As Boolean
        Dim IsFormValid As Boolean   'Return value
        IsFormValid = False

        If optAdvancedDeposit.Checked OrElse optAdjustment.Checked Then
            IsFormValid = True
        End If

        'An adjustment needs at least 3 price levels; let the user manage the price levels
        'before continuing.
        If optAdjustment.Checked AndAlso Concept.PriceLevels.Count < 3 Then
            ' Example: Adjustment is checked and the Concept has 2 price levels. A modal
            ' AeroWizard opens over the parent form at ConceptSelectModifyPriceLevels, with this
            ' page's Concept under ConceptRef. OK makes the page valid and routes to
            ' ButtonFunctionEnterAdjustments; the count is not checked again afterwards. Cancel
            ' leaves the page invalid and sets the error text.
            Using wizard As New TorreTo.Shell.Wizard.AeroWizard
                With wizard
                    .Title = "Manage Price Levels"
                    .HeaderImage = CyvoFen.MELVAVEL.Wizards.Resources.Concept.Images.concept_add_48x48
                    .Frame.WizardSession.Add("ConceptRef", Concept)

                    .Frame.Go(GetType(ConceptSelectModifyPriceLevels))
                    If .ShowDialog(Me.ParentForm) = DialogResult.OK Then
                        NextPage = GetType(ButtonFunctionEnterAdjustments)
                        IsFormValid = True
                    Else    'Wizard Cancelled
                        ' This is the only place the error text is set, so it stays in the label
                        ' across later validations.
                        lblErrorMessage.Text = "* At least 3 price levels are needed for the selection you have made."
                        IsFormValid = False
                    End If

                End With

            End Using
        End If
        ' The label shows only when validation fails and there is text. A first failure with no
        ' option checked shows nothing, unless an earlier cancel left its message.
        lblErrorMessage.Visible = (Not IsFormValid) AndAlso lblErrorMessage.Text.Length > 0
        Return IsFormValid
    End Function
#End Region


End Class
