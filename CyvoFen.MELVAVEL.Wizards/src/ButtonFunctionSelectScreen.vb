' A wizard page that asks which active order screen a button opens, reading the concept, button,
' screen button and button properties from the wizard frame's session. On entering, it fills the
' combo with the concept's active screens, preselects the stored alternate screen or else the
' first entry, and sets the following pages. On leaving, it saves the chosen screen only for a
' plain button, and only when ValidateForm passes. A nested wizard can add screens, after which
' the list is reloaded.
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Data
Imports TorreTo.Shell
Imports TorreTo.Shell.Wizard

<System.ComponentModel.ToolboxItem(False)> _
Public Class ButtonFunctionSelectScreen

    ''' <summary>
    ''' Every session-backed property reads the frame session on each access, so it always reflects
    ''' what the calling wizard stored under its key.
    ''' </summary>
    Private ReadOnly Property Concept() As Concept
        Get
            Return Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property

#Region "Private Properties"

    Private ReadOnly Property Button() As Button
        Get
            Return Frame.GetSession(Of Button)("ButtonRef")
        End Get
    End Property

    Private ReadOnly Property ScreenButton() As ScreenButton
        Get
            Return Frame.GetSession(Of ScreenButton)("ScreenButtonRef")
        End Get
    End Property

    Private ReadOnly Property ButtonProperties() As Cyvofen.MELVAVEL.DataObjects.ButtonProperties
        Get
            Return Frame.GetSession(Of ButtonProperties)("ButtonPropertiesRef")
        End Get
    End Property

    ''' <summary>
    ''' Uses the Button's name when one is in the session, otherwise the ScreenButton's name.
    ''' </summary>
    Private ReadOnly Property ButtonName() As String
        Get
            If Button Is Nothing Then
                Return ScreenButton.Name
            Else
                Return Button.Name
            End If
        End Get
    End Property

#End Region

    Private Sub ButtonFunctionSelectScreen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill

        MustValidateForm = True
    End Sub

    Private Sub ButtonFunctionSelectScreen_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        Cursor.Current = Cursors.WaitCursor

        SetPropertiesFromResources()

        cmbScreens.Items.Clear()
        cmbScreens.Items.AddRange(Concept.Screens.GetActive.ToArray)
        ' A screen button's target is shown but cannot be changed, because both the combo and the
        ' add button are disabled.
        cmbScreens.Enabled = (ScreenButton Is Nothing)
        cmdAddScreen.Enabled = (ScreenButton Is Nothing)

        If Not (Button Is Nothing) Then
            ' Matching is by ID rather than by reference. If the stored screen is not among the
            ' active ones, nothing gets selected and SelectedIndex stays at -1 after the Clear, so
            ' ValidateForm rejects the page.
            If Not (ButtonProperties.AlternateScreen Is Nothing) Then
                'Select the current screen
                Dim screen As Screen
                For Each screen In cmbScreens.Items
                    If screen.ID = ButtonProperties.AlternateScreenId Then
                        cmbScreens.SelectedIndex = cmbScreens.Items.IndexOf(screen)
                        Exit For
                    End If
                Next screen
            Else
                If (cmbScreens.Items.Count > 0) Then
                    cmbScreens.SelectedIndex = 0
                End If
            End If
        Else
            ' This is the same selection logic for the screen-button path, reading the alternate
            ' screen from the button that the ScreenButton wraps.
            If Not (ScreenButton.Button.Properties.AlternateScreen Is Nothing) Then
                'Select the current screen
                Dim screen As Screen

                For Each screen In cmbScreens.Items
                    If screen.ID = ScreenButton.Button.Properties.AlternateScreenId Then
                        cmbScreens.SelectedIndex = cmbScreens.Items.IndexOf(screen)
                        Exit For
                    End If
                Next screen
            Else
                If (cmbScreens.Items.Count > 0) Then
                    cmbScreens.SelectedIndex = 0
                End If
            End If
        End If

        SetNextPage()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub ButtonFunctionSelectScreen_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
        ' For a ScreenButton nothing is written back, which matches the combo being disabled for
        ' it.
        If (ValidateForm) Then
            'Commit updated data
            If Not (Button Is Nothing) Then
                ButtonProperties.AlternateScreen = CType(cmbScreens.SelectedItem, Screen)
                ' Once the button opens a screen, its item is marked as having no price type and
                ' its existing prices are cleared.
                Button.Item.PriceType = Item.PriceTypes.NotApplicable
                Button.Item.Prices.Clear(True)
            End If
        End If
    End Sub

    Private Sub cmbScreens_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbScreens.SelectedIndexChanged
        'Show the description of the selected screen
        If (cmbScreens.SelectedIndex >= 0) Then
            ' This handler also runs when SelectedIndex is set in code, so the description is
            ' filled in on page enter.
            lblDescriptionInformation.Text = DirectCast(cmbScreens.SelectedItem, Screen).Description
        Else
            lblDescriptionInformation.Text = String.Empty
        End If
    End Sub

    Private Sub cmdAddScreen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdAddScreen.Click
        'Launch the add/select screen wizard
        Using wizard As New AeroWizard
            With wizard
                .Title = "Screens"
                .HeaderImage = Resources.Screens.Images.Screen

                ' The nested wizard receives only the concept, under the same ConceptRef key.
                .Frame.SetSession("ConceptRef", Concept)
                .Frame.Go(GetType(ScreenSelectAction))

                .ShowDialog(ParentForm)
            End With

            'Refresh with new items
            Concept.LoadScreens(False)

            With cmbScreens
                .Items.Clear()
                .Items.AddRange(Concept.Screens.GetActive.ToArray)
                If (.Items.Count > 0) Then
                    .SelectedIndex = 0
                End If
            End With
        End Using
    End Sub

#Region "Private Methods"

    Private Sub SetNextPage()
        ' ButtonFunctionSelectAdvancedOptions is recorded in the wizard session under
        ' ButtonNextPage, separately from this page's own NextPage.
        Frame.WizardSession("ButtonNextPage") = GetType(ButtonFunctionSelectAdvancedOptions)
        NextPage = GetType(ButtonSelectProject)
    End Sub

    Private Sub SetPropertiesFromResources()
        Title = "Which order screen will this button open?"
        ' The header says "managing" in modify mode and "adding" otherwise, with the button name
        ' filled into the format.
        If Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode") = WizardUtilities.WizardMode.WizardModify Then
            HeaderTitle = String.Format(Resources.Generic.Text.WizardHeader_Managing, ButtonName)
        Else
            HeaderTitle = String.Format(Resources.Generic.Text.WizardHeader_Adding, ButtonName)
        End If

        cmdAddScreen.Image = Resources.Screens.Images.Screen_Green_Add
        cmdAddScreen.Description = String.Format(Resources.Generic.Text.CmdAddObjectDescription, "screen")
    End Sub

#End Region


    ''' <summary>
    ''' Besides returning the result, this refreshes the error label. An empty error text hides the
    ''' label, so a later valid call clears an earlier message.
    ''' </summary>
    Public Overrides Function ValidateForm() As Boolean
        Dim valid As Boolean = True

        Dim errorBuilder As New Text.StringBuilder()

        Dim selectedScreen As Boolean = (cmbScreens.SelectedIndex >= 0)

        If Not (selectedScreen) Then
            errorBuilder.AppendLine("* You must select a screen.")
            valid = False
        End If

        lblErrorMessage.Text = errorBuilder.ToString()
        lblErrorMessage.Visible = (lblErrorMessage.Text.Length > 0)

        Return valid
    End Function
End Class
