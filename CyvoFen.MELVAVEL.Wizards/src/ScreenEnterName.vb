Imports System.Windows.Forms
Imports System.Text
Imports CyvoFen.MELVAVEL.DataObjects
Imports TorreTo.Shell.Wizard
Imports TorreTo.Data

''' <summary>
''' Wizard page that collects the screen name (at most 22 characters) and description (at most 254).
''' It creates the session screen when none exists and routes to language entry when the concept has
''' more than one active language.
''' </summary>
Public Class ScreenEnterName

#Region "Constructor"

    ' -------------------------------------------------------------------------
    ' ScreenEnterName
    ' Class constructor
    ' -------------------------------------------------------------------------
    Public Sub New()
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

#End Region

#Region "Properties"

    ' -------------------------------------------------------------------------
    ' Concept
    ' Returns the Concept object stored in a wizard session
    ' -------------------------------------------------------------------------
    Private ReadOnly Property Concept() As Concept
        Get
            ' Reads session key ConceptRef, which must be set before this page is shown;
            ' validation and screen creation both use it.
            Return Me.Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property

    ' -------------------------------------------------------------------------
    ' Screen
    ' Gets or sets the Screen object stored in a wizard session
    ' -------------------------------------------------------------------------
    Private Property Screen() As DataObjects.Screen
        Get
            Return Me.Frame.GetSession(Of DataObjects.Screen)("ScreenRef")
        End Get
        Set(ByVal value As DataObjects.Screen)
            ' Replaces the session entry, so every later page reading ScreenRef sees this screen.
            Me.Frame.WizardSession("ScreenRef") = value
        End Set
    End Property

    ' -------------------------------------------------------------------------
    ' WizardMode
    ' Returns the value stored in the wizards session which determines the mode 
    ' that the wizard is functioning in (Create, Modify, Clone)
    ' -------------------------------------------------------------------------
    Private ReadOnly Property WizardMode() As WizardUtilities.WizardMode
        Get
            Return Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        End Get
    End Property

#End Region

#Region "Wizard Events"

    ' -------------------------------------------------------------------------
    ' ScreenEnterName_Load
    ' Sets up the initial values of areas of the wizard page that don't change
    ' -------------------------------------------------------------------------
    Private Sub ScreenEnterName_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
        Me.MustValidateForm = True

        ' set the next page link
        SetNextPage()
    End Sub

    ' -------------------------------------------------------------------------
    ' ScreenEnterName_WizardPageEnter
    ' Assigns text to the UI elements on the form
    ' -------------------------------------------------------------------------
    Private Sub ScreenEnterName_WizardPageEnter(ByVal sender As Object, ByVal e As PageEventArgs) Handles MyBase.WizardPageEnter
        ' Hides errors left over from an earlier failed validation.
        lblErrorMessage.Visible = False
        ' In modify mode the header reads Screen.Name. This runs before the Nothing check below,
        ' so a screen must already be in the session for that mode.
        SetPropertiesFromResources()

        ' A new screen is created only when the session has none. SetNextPage then runs again so
        ' DeployableObjectRef refers to this screen.
        If Me.Screen IsNot Nothing Then
            txtScreenName.Text = Me.Screen.Name
            txtScreenDescription.Text = Me.Screen.Description
        Else
            txtScreenName.Text = String.Empty
            txtScreenDescription.Text = String.Empty

            ' lets create the screen - if we fail to save, well not a prob
            ' since it will only be persisted if we get to the end of the wizard
            Me.Screen = Concept.CreateScreen()
        End If

        ' set the next page link
        SetNextPage()
    End Sub

    ' -------------------------------------------------------------------------
    ' ScreenEnterName_WizardPageLeave
    ' Stores the entered name and description on the screen held in the
    ' wizard session
    ' -------------------------------------------------------------------------
    Private Sub ScreenEnterName_WizardPageLeave(ByVal sender As Object, ByVal e As PageEventArgs) Handles Me.WizardPageLeave
        ' only store the name is the form validates
        If ValidateForm() Then
            ' Written back only when validation passes; otherwise the screen keeps its previous
            ' values. Text is stored as typed, because only the emptiness checks trim it.
            Screen.Name = txtScreenName.Text
            Screen.Description = txtScreenDescription.Text
        End If
    End Sub
#End Region

#Region "Methods"

    ' -------------------------------------------------------------------------
    ' SetPropertiesFromResources
    ' Assigns text to the UI elements on the form
    ' -------------------------------------------------------------------------
    Private Sub SetPropertiesFromResources()
        Me.Title = "Name and describe the order screen"

        ' use mode to load text
        If WizardMode = WizardUtilities.WizardMode.WizardModify Then
            Me.HeaderTitle = String.Format("Managing '{0}'", Screen.Name)
        Else
            Me.HeaderTitle = "Adding a new Screen"
        End If
    End Sub

    ' -------------------------------------------------------------------------
    ' SetNextPage
    ' Sets the value of next page depending on whether or not the concept supports
    ' more than one language
    ' -------------------------------------------------------------------------
    Private Sub SetNextPage()

        ' Same session value as the Concept property.
        Dim currentConcept = Me.Frame.GetSession(Of Concept)("ConceptRef")

        ' check if we need to provide language support
        If currentConcept.Languages.GetActive().Count > 1 Then

            ' set the deployable object reference so that the language wizard can be leveraged
            Me.Frame.WizardSession("DeployableObjectRef") = Screen
            ' The language page comes first. The screen selection page is kept under NextPage as
            ' the step after it.
            Me.Frame.WizardSession("NextPage") = GetType(ScreenSelectAvailablePOSitouchScreen)
            Me.NextPage = GetType(LanguageEnterLanguageString)

        Else
            ' With one active language or none, language entry is skipped.
            Me.NextPage = GetType(ScreenSelectAvailablePOSitouchScreen)
        End If
    End Sub

#End Region

#Region "Form Validation"

    ' -------------------------------------------------------------------------
    ' ScreenHasSameName
    ' Delegate used to test for string equality of the name property for
    ' two screens.
    '
    ' Returns true if the strings are equal, false if they aren't
    ' -------------------------------------------------------------------------
    Public Function ScreenHasSameName(ByVal thisScreen As DataObjects.Screen) As Boolean
        ' FindAll calls this once per screen in Concept.Screens. Any match counts the entered name
        ' as a duplicate.
        Return thisScreen.Compare(Me.Screen.ID, txtScreenName.Text)
    End Function

    ' -------------------------------------------------------------------------
    ' ValidateForm
    ' Validates the values the user has input via text boxes on the form. Can
    ' also be used to validate combo box and listbox values if required.
    '
    ' Returns true/false based on validation result
    ' -------------------------------------------------------------------------
    Public Overrides Function ValidateForm() As Boolean
        Dim isValid As Boolean = True
        ' Every check runs, so the message lists all problems at once. Each AppendLine puts one
        ' error on its own line.
        Dim listOfErrors As New StringBuilder()

        lblErrorMessage.Text = String.Empty

        ' check for a duplicate name
        If Concept.Screens.FindAll(AddressOf ScreenHasSameName).Count > 0 OrElse _
            WizardUtilities.OwnerWizardHasDupes(Me.ParentForm, "ScreenRef", Screen, txtScreenName.Text) Then

            listOfErrors.AppendLine("* A screen with that name already exists, please specify a unique name.")
            txtScreenName.Focus()
            isValid = False
        End If

        ' check for a name
        If txtScreenName.Text.Trim.Length = 0 Then
            listOfErrors.AppendLine("* Screen name is required.")
            ' A later failing check takes focus, so the description box wins when both fields
            ' fail.
            txtScreenName.Focus()

            ' reset the valid value
            isValid = False
        End If

        ' check for a decription
        If txtScreenDescription.Text.Trim.Length = 0 Then
            listOfErrors.AppendLine("* Screen description is required.")
            txtScreenDescription.Focus()

            ' reset the valid value
            isValid = False
        End If

        ' display the error label if needed
        lblErrorMessage.Text = listOfErrors.ToString()
        ' The label is shown only when at least one error was appended.
        lblErrorMessage.Visible = lblErrorMessage.Text.Length > 0

        ' False if any of the three checks failed.
        Return isValid
    End Function

#End Region

End Class
