' A wizard page where the user picks one of two special-function types for a button: moving every
' item on a check to another price level, or adding a reopen/take-payment highlight. When the page
' is entered, it sets its titles and option texts, checks the radio button that matches the
' button's current FunctionType, and picks the next wizard page from that selection. Each later
' selection change picks the next page again. When the page is left, the checked option is written
' back to the shared ButtonProperties session object. All state is read through the wizard frame's
' session entries, so those entries must be filled before this page is entered.
Imports System.ComponentModel.Design
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Shell
Imports TorreTo.Shell.Wizard
Imports System.ComponentModel

Public Class ButtonFunctionChooseAlternateButtonType2
    Inherits SegoeUIWizardPage

    ''' <summary>
    ''' Read from the frame session under ButtonPropertiesRef on every access; the leave handler
    ''' writes FunctionType into this object.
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
            ' Name is read directly, so a Nothing ButtonRef entry raises an exception here.
            Return Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Button)("ButtonRef").Name
        End Get
    End Property

    ''' <summary>
    ''' True while the Enter handler assigns radio states, so option_CheckChanged skips SetNextPage
    ''' for those programmatic changes.
    ''' </summary>
    Private Property PageLoading As Boolean = False

    Private Sub ButtonFunctionChooseAlternateButtonType2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill
        ' Turns on form validation for this page; the rule lives in ValidateForm.
        Me.MustValidateForm = True
    End Sub

    Private Sub ButtonFunctionChooseAlternateButtonType2_WizardPageEnter(ByVal sender As Object, ByVal e As PageEventArgs) Handles Me.WizardPageEnter
        Cursor.Current = Cursors.WaitCursor

        SetPropertiesFromResource()

        Me.PageLoading = True
        ' Set selected state of radio buttons based on button's current function type
        optCompAlt.Checked = (Me.ButtonProperties.FunctionType = DataObjects.ButtonProperties.FunctionTypes.CompAlt)

        ' Only let them add a Comp to Alt button if price levels exist
        optCompAlt.Enabled = (CType(Frame.GetSession(Of Concept)("ConceptRef").PriceLevels, List(Of PriceLevel)).Count > 0)

        optReopenHighlight.Checked = (Me.ButtonProperties.FunctionType = DataObjects.ButtonProperties.FunctionTypes.ReopenHighlight)
        Me.PageLoading = False

        ' Runs after PageLoading is cleared, so the next page reflects both final radio states; a
        ' FunctionType matching neither leaves both unchecked and takes the Else branch of
        ' SetNextPage.
        SetNextPage()

        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' If neither option is checked, FunctionType keeps its previous value.
    ''' </summary>
    Private Sub ButtonFunctionChooseAlternateButtonType2_WizardPageLeave(ByVal sender As Object, ByVal e As PageEventArgs) Handles Me.WizardPageLeave
        ' Set the button function type based on the selected radio button
        If optCompAlt.Checked Then
            Me.ButtonProperties.FunctionType = DataObjects.ButtonProperties.FunctionTypes.CompAlt
        ElseIf optReopenHighlight.Checked Then
            Me.ButtonProperties.FunctionType = DataObjects.ButtonProperties.FunctionTypes.ReopenHighlight
        End If
    End Sub

    Private Sub option_CheckChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optReopenHighlight.CheckChanged, optCompAlt.CheckChanged
        ' See if page is loading
        If Not Me.PageLoading Then
            ' Page has completed loading, do any processing based on changes in radio button selection

            'Set up the next page
            SetNextPage()
        End If
    End Sub


    Private Sub SetPropertiesFromResource()
        ' Set wizard page header
        Me.Title = "What do you want this special function button to do?"

        ' Any mode other than WizardModify is treated as adding; for example, a button named Happy
        ' gives "Adding 'Happy'".
        Select Case Me.WizardMode
            Case WizardUtilities.WizardMode.WizardModify
                Me.HeaderTitle = String.Format("Managing '{0}'", Me.ButtonName)
            Case Else
                Me.HeaderTitle = String.Format("Adding '{0}'", Me.ButtonName)
        End Select


        With optCompAlt
            .ImageType = VistaRadioButton.ImageTypes.Custom
            .Image = Global.CyvoFen.MELVAVEL.Wizards.Resources.ButtonRed.Button_Red_Blue_Right_48x48
            .Text = "Set a different price level for all items on a check"
            .Description = "This button will move the price level of all items on a check to a user specified price level. This is a good feature for giving all sales items on a check happy hour prices."
        End With
        
        With optReopenHighlight
            .ImageType = VistaRadioButton.ImageTypes.Custom
            .Image = Global.CyvoFen.MELVAVEL.Wizards.Resources.ButtonRed.Button_Red_Blue_Right_48x48
            .Text = "Add a reopen / take payment highlight"
            .Description = "This button will provide a colored status dot on the reopen check / take payment screen."
        End With

    End Sub

    ''' <summary>
    ''' Returns True only when one of the two options is checked.
    ''' </summary>
    Public Overrides Function ValidateForm() As Boolean
        Dim valid As Boolean = False

        If optCompAlt.Checked OrElse optReopenHighlight.Checked Then
            valid = True
        End If
        Return valid
    End Function


    ''' <summary>
    ''' Chosen option decides the next page: CompAlt leads to price level selection, ReopenHighlight
    ''' to print options.
    ''' </summary>
    Private Sub SetNextPage()
        If optCompAlt.Checked Then
            ' Price Level selection page
            Me.NextPage = GetType(ButtonFunctionSelectPriceLevel)
        ElseIf optReopenHighlight.Checked Then
            'Choose the type of print options
            Me.NextPage = GetType(ButtonChoosePrintOptions)
        Else
            ' No function is selected
            Me.Frame.WizardSession("ButtonNextPage") = GetType(ButtonFunctionSelectAdvancedOptions)
            ' Only this branch stores ButtonNextPage in the session, pointing at the advanced
            ' options page, before routing to project selection.
            Me.NextPage = GetType(ButtonSelectProject)
        End If
    End Sub

End Class
