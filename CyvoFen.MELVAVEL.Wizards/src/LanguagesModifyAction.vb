<System.ComponentModel.ToolboxItem(False)> _
Partial Public Class LanguagesModifyAction
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage


    ''' <summary>
    ''' Gets the language from the wizard session.
    ''' </summary>
    ''' <value>The Language.</value>
    Private ReadOnly Property Language() As Cyvofen.MELVAVEL.DataObjects.Language
        Get
            ' The language is read from the session on every access, so the buttons and title
            ' follow whichever language is stored under "LanguageRef".
            Return Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Language)("LanguageRef")
        End Get
    End Property

    ''' <summary>
    ''' Handles the Load event of the LanguagesModifyAction control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="System.EventArgs"/> instance containing the event data.</param>
    Private Sub LanguagesModifyAction_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' Handles the WizardPageEnter event of the LanguagesModifyAction control.
    ''' Initialize the page.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="TorreTo.Shell.Wizard.PageEventArgs"/> instance containing the event data.</param>
    Private Sub LanguagesModifyAction_WizardPageEnter(sender As System.Object, e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
    
        'Set appropriate resources for this language tier
        SetPropertiesFromResources()
        
        'reload the concept from the database to make sure any siblings language subscription are not selected
        Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Concept)("ConceptRef").LoadLanguages(False)

        'disable change subscriptions if language not used
        cmdChangeSubscriptions.Enabled = (Language.Sites.Count > 0)
        
        'can not make the default subscription disabled
        cmdTurnOnOff.Enabled = Not Language.IsDefault

    End Sub

    ''' <summary>
    ''' Handles the Click event of the cmdChangeSettings control.
    ''' Turn off the site subscription view, navigate to LanguagesEnterName page.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="System.EventArgs"/> instance containing the event data.</param>
    Private Sub cmdChangeSettings_Click(sender As System.Object, e As System.EventArgs) Handles cmdChangeSettings.Click
        ' The flag is written before Go so the value is already in the session when navigation
        ' happens.
        Me.Frame.WizardSession("ViewSubscriptionPage") = False
        Me.Frame.Go(GetType(LanguagesEnterName))
    End Sub

    ''' <summary>
    ''' Handles the Click event of the cmdChangeSubscriptions control.
    ''' Turn on the site subscription view, navigate to SiteSubscription page.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="System.EventArgs"/> instance containing the event data.</param>
    Private Sub cmdChangeSubscriptions_Click(sender As System.Object, e As System.EventArgs) Handles cmdChangeSubscriptions.Click
        ' Setting this to True selects the subscription view of the same page that
        ' cmdTurnOnOff_Click opens with False.
        Me.Frame.WizardSession("ViewSubscriptionPage") = True
        Me.Frame.Go(GetType(LanguagesSiteSubscription))
    End Sub

    ''' <summary>
    ''' Handles the Click event of the cmdTurnOnOff control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="System.EventArgs"/> instance containing the event data.</param>
    Private Sub cmdTurnOnOff_Click(sender As System.Object, e As System.EventArgs) Handles cmdTurnOnOff.Click
        ' A language that sites still subscribe to goes to the subscription page, not in
        ' subscription view, before it can be turned on or off. With no subscriptions it goes
        ' straight to LanguagesTurnOnOff.
        If Language.SiteSubscriptionCount(Language.ID.ToString) > 0 Then
            Me.Frame.WizardSession("ViewSubscriptionPage") = False
            Me.Frame.Go(GetType(LanguagesSiteSubscription))
        Else
            Me.Frame.Go(GetType(LanguagesTurnOnOff))
        End If
    End Sub

    ''' <summary>
    ''' Sets the properties from resources.
    ''' </summary>
    Private Sub SetPropertiesFromResources()
        Title = String.Format("What do you want to do with '{0}'?", Language.Name)
        ' The designer leaves these images as Nothing, so they are assigned here on every entry.
        cmdChangeSettings.Image = CyvoFen.MELVAVEL.Wizards.Resources.Languages.Image.language_Settings_48x48
        cmdChangeSubscriptions.Image = CyvoFen.MELVAVEL.Wizards.Resources.Languages.Image.language_MultiData_48x48
        ' The button's text, description and image are rebuilt on each entry, so they match the
        ' language's current Disabled state.
        If Language.Disabled Then
            cmdTurnOnOff.Text = "Turn on this language tier"
            cmdTurnOnOff.Description = "Sites can now subscribe to this language tier. All settings have retained their last know values."
            cmdTurnOnOff.Image = CyvoFen.MELVAVEL.Wizards.Resources.Languages.Image.language_Shield_Apply_48x48
        Else
            cmdTurnOnOff.Text = "Turn off this language tier"
            cmdTurnOnOff.Description = "Disable this language."
            cmdTurnOnOff.Image = CyvoFen.MELVAVEL.Wizards.Resources.Languages.Image.language_Shield_Delete_48x48
        End If
    End Sub
End Class
