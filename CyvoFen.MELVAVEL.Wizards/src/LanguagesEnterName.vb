<System.ComponentModel.ToolboxItem(False)> _
Partial Public Class LanguagesEnterName
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

    ''' <summary>
    ''' Gets the concept from the wizard session.
    ''' </summary>
    ''' <value>The concept.</value>
    Private ReadOnly Property Concept() As Cyvofen.MELVAVEL.DataObjects.Concept
        Get
            ' The concept is read from the wizard session on every access rather than cached, so
            ' this page always sees the object currently stored under "ConceptRef".
            Return Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Concept)("ConceptRef")
        End Get
    End Property

    ''' <summary>
    ''' Gets the language from the wizard session.
    ''' </summary>
    ''' <value>The language.</value>
    Private ReadOnly Property Language() As Cyvofen.MELVAVEL.DataObjects.Language
        Get
            Return Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Language)("LanguageRef")
        End Get
    End Property

    ''' <summary>
    ''' Gets the wizard mode.
    ''' </summary>
    ''' <value>The wizard mode.</value>
    Private ReadOnly Property WizardMode() As WizardUtilities.WizardMode
        Get
            Return Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        End Get
    End Property

    ''' <summary>
    ''' Handles the Load event of the LanguagesEnterName control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="System.EventArgs"/> instance containing the event data.</param>
    Private Sub LanguagesEnterName_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Load sets the next page once; WizardPageEnter sets it again, so the target reflects the
        ' concept's active objects each time the page is shown.
        Dock = DockStyle.Fill
        MustValidateForm = True
        SetNextPage()
    End Sub

    ''' <summary>
    ''' Handles the WizardPageEnter event of the LanguagesEnterName control.
    ''' Initialize the page.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="TorreTo.Shell.Wizard.PageEventArgs"/> instance containing the event data.</param>
    Private Sub LanguagesEnterName_WizardPageEnter(sender As System.Object, e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        SetPropertiesFromResources()

        'hide error message
        lblErrorMessage.Visible = False

        ' The page cannot work without a language in the session, so a missing reference stops
        ' here instead of leaving the fields blank.
        If Not Language Is Nothing Then
            txtLanguageName.Text = Language.Name
            txtLanguageDescription.Text = Language.Description
        Else
            Throw New NullReferenceException("Missing Language Reference")
        End If

        SetNextPage()
    End Sub

    ''' <summary>
    ''' Handles the WizardPageLeave event of the LanguagesEnterName control.
    ''' Perform data validation before leaving the page.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="TorreTo.Shell.Wizard.PageEventArgs"/> instance containing the event data.</param>
    Private Sub LanguagesEnterName_WizardPageLeave(sender As System.Object, e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
        ' The text is copied back only when validation passes, so leaving with invalid input
        ' leaves the language's name and description as they were.
        If Me.ValidateForm Then
            Language.Name = txtLanguageName.Text
            Language.Description = txtLanguageDescription.Text
        End If
    End Sub

    ''' <summary>
    ''' Sets the next page.
    ''' Go to first admin type page that has active objects under concept.
    ''' If there aren't any active objects go to LanguagesSaveExit page.
    ''' </summary>
    Private Sub SetNextPage()
        ' The default language always goes straight to LanguagesSaveExit. Otherwise the first type
        ' with active objects is chosen, in this order: menus, screens, buttons, coupons, items.
        ' For example, with no active menus or screens but some active buttons, the button page
        ' comes next.
        If Not Language.IsDefault Then
            If Concept.Menus.GetActive.Count > 0 Then
                NextPage = GetType(LanguagesEnterBulkLanguageStringMenu)
            ElseIf Concept.Screens.GetActive.Count > 0 Then
                NextPage = GetType(LanguagesEnterBulkLanguageStringScreen)
            ElseIf Concept.Buttons.GetActive.Count > 0 Then
                NextPage = GetType(LanguagesEnterBulkLanguageStringButton)
            ElseIf Concept.Coupons.GetActive.Count > 0 Then
                NextPage = GetType(LanguagesEnterBulkLanguageStringCoupon)
            ElseIf Concept.Items.GetActive.Count > 0 Then
                NextPage = GetType(LanguagesEnterBulkLanguageStringItem)
            Else
                NextPage = GetType(LanguagesSaveExit)
            End If
        Else
            NextPage = GetType(LanguagesSaveExit)
        End If
    End Sub

    ''' <summary>
    ''' Sets the properties from resources.
    ''' </summary>
    Private Sub SetPropertiesFromResources()
        Title = "Name and describe the language tier"
        If WizardMode = WizardUtilities.WizardMode.WizardModify Then
            HeaderTitle = String.Format("Managing '{0}'", Language.Name)
        Else
            HeaderTitle = String.Format("Adding a new Language Tier", Language.Name)
        End If
    End Sub

    ''' <summary>
    ''' Languageses the has same name.
    ''' </summary>
    ''' <param name="thisLanguage">The this Language.</param>
    ''' <returns>Boolean</returns>
    Public Function LanguageHasSameName(ByVal thisLanguage As Cyvofen.MELVAVEL.DataObjects.Language) As Boolean
        ' This is the predicate for FindAll in ValidateForm. It hands the current language's ID
        ' and the typed name to each of the concept's languages.
        Return thisLanguage.Compare(Language.ID, txtLanguageName.Text)
    End Function

    ''' <summary>
    ''' Validates the form.
    ''' </summary>
    ''' <returns>Boolean</returns>
    Public Overrides Function ValidateForm() As Boolean
        Dim blnIsValid = True
        Dim sbErrorBuilder As New System.Text.StringBuilder
        lblErrorMessage.Text = String.Empty
        
        'Case 15945 - Concept level dupes on non-saved rows are not found by Concept Language Validation.  Add additional check.
        If Concept.Languages.FindAll(AddressOf LanguageHasSameName).Count > 0 OrElse WizardUtilities.OwnerWizardHasDupes(Me.ParentForm, "LanguageRef", Language, txtLanguageName.Text) Then
            sbErrorBuilder.AppendLine("* A language with that name already exists, please specify a unique name.")
            txtLanguageName.Focus()
            blnIsValid = False
        End If
        
        ' The checks do not stop at the first failure. Every message is collected, and focus ends
        ' on the last failing field. For example, an empty name and an empty description give two
        ' lines, with focus left on the description.
        If txtLanguageName.Text.Trim.Length = 0 Then
            sbErrorBuilder.AppendLine("* You must specify a language name.")
            txtLanguageName.Focus()
            blnIsValid = False
        End If

        If txtLanguageDescription.Text.Trim.Length = 0 Then
            sbErrorBuilder.AppendLine("* You must specify a language description.")
            txtLanguageDescription.Focus()
            blnIsValid = False
        End If

        lblErrorMessage.Text = sbErrorBuilder.ToString
        ' The label is shown only when at least one message was added.
        lblErrorMessage.Visible = (lblErrorMessage.Text.Length > 0)

        Return blnIsValid
    End Function
End Class
