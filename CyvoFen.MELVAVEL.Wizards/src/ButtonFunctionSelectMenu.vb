' Wizard page that lets the user pick which active menu a button opens. All data comes from
' objects the wizard frame keeps in session (concept, button, screen button, button properties),
' so earlier pages must have stored them. Entering the page fills the menu list, preselects the
' stored alternate menu or the first menu, and sets the following pages. Leaving the page
' validates, then writes the chosen menu and a matching price onto the button's item. A nested
' menu wizard can add menus, after which the list is reloaded.
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Shell.Wizard

''' <summary>
''' Select the alternate menu
''' </summary>
<System.ComponentModel.ToolboxItem(False)> _
Public Class ButtonFunctionSelectMenu
    Inherits SegoeUIWizardPage

#Region " PRIVATE AND FRIEND PROPERTIES "

    Private ReadOnly Property Concept() As Concept
        Get
            Return Me.Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property

    Private ReadOnly Property Button() As Button
        Get
            Return Me.Frame.GetSession(Of Button)("ButtonRef")
        End Get
    End Property

    Private ReadOnly Property ScreenButton() As ScreenButton
        Get
            Return Me.Frame.GetSession(Of ScreenButton)("ScreenButtonRef")
        End Get
    End Property

    Private ReadOnly Property ButtonProperties() As ButtonProperties
        Get
            Return Me.Frame.GetSession(Of ButtonProperties)("ButtonPropertiesRef")
        End Get
    End Property

    ''' <summary>
    ''' Falls back to the screen button's name when no button is in session, so at least one of the
    ''' two must be present.
    ''' </summary>
    Private ReadOnly Property ButtonName() As String
        Get
            If Me.Button Is Nothing Then
                Return Me.ScreenButton.Name
            Else
                Return Me.Button.Name
            End If
        End Get
    End Property

#End Region

#Region " PRIVATE AND FRIEND METHODS "

#End Region

#Region " EVENTS "

    Private Sub ButtonFunctionSelectMenu_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
        Me.MustValidateForm = True
    End Sub

#End Region

#Region " WIZARD FRAME EVENTS "

    Private Sub ButtonFunctionSelectMenu_WizardPageEnter(ByVal sender As Object, ByVal e As PageEventArgs) Handles MyBase.WizardPageEnter
        Cursor.Current = Cursors.WaitCursor

        SetPropertiesFromResources()

        Me.cmbMenus.Items.Clear()
        Me.cmbMenus.Items.AddRange(Me.Concept.Menus.GetActive.ToArray)
        ' The presence check uses AlternateMenu but the match uses AlternateMenuId; if no active
        ' menu matches, the list was just cleared and nothing gets selected, so validation fails
        ' until the user picks one.
        If Not Me.ButtonProperties.AlternateMenu Is Nothing Then
            For Each menu As Menu In Me.Concept.Menus.GetActive
                If menu.ID = Me.ButtonProperties.AlternateMenuId Then
                    Me.cmbMenus.SelectedIndex = Me.cmbMenus.Items.IndexOf(menu)
                    Exit For
                End If
            Next
        Else
            If Me.cmbMenus.Items.Count > 0 Then
                Me.cmbMenus.SelectedIndex = 0
            End If
        End If

        'Disable the menu selection if we are on a screen Button
        If Not Me.ScreenButton Is Nothing Then
            Me.cmbMenus.Enabled = False
        End If

        SetNextPage()

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub ButtonFunctionSelectMenu_WizardPageLeave(ByVal sender As Object, ByVal e As PageEventArgs) Handles MyBase.WizardPageLeave
        ' Only a valid selection is saved; the Load handler's MustValidateForm setting makes the
        ' frame validate as well.
        If ValidateForm() Then
            If Not Me.Button Is Nothing Then
                Me.ButtonProperties.AlternateMenu = DirectCast(cmbMenus.SelectedItem, Menu)
                ' The item's price list is replaced by a single price whose value is the chosen
                ' menu's Number, under the concept's first price tier; GetAllPriceTiers must
                ' return at least one tier or Item(0) fails.
                Me.Button.Item.PriceType = Item.PriceTypes.Alternate_Menu
                Me.Button.Item.Prices.Clear(True)
                Me.Button.Item.Prices.Add(New Price(DirectCast(Me.cmbMenus.SelectedItem, Menu).Number, Me.Concept.GetAllPriceTiers.Item(0).ID))
            End If
        End If
    End Sub

#End Region

#Region " METHODS "

    Private Sub cmbMenus_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbMenus.SelectedIndexChanged
        ' SelectedIndex is -1 after the list is cleared, so the description is blanked then.
        If Me.cmbMenus.SelectedIndex >= 0 Then
            Me.lblDescriptionInformation.Text = DirectCast(cmbMenus.SelectedItem, Menu).Description
        Else
            Me.lblDescriptionInformation.Text = String.Empty
        End If
    End Sub

    Private Sub cmdAddMenu_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles cmdAddMenu.Click
        Using menuWizard As New AeroWizard()
            With menuWizard
                .Title = "Menu"
                .HeaderImage = Wizards.Resources.Menu.Images.Menu_48x48
                ' The nested wizard gets this page's concept under the same "ConceptRef" key, so
                ' menus it adds belong to this concept.
                .Frame.SetSession(Of Concept)("ConceptRef", Me.Concept)
                .Frame.Go(GetType(MenuSelectAction))
                .ShowDialog(Me.ParentForm)
            End With

            'Get menu list
            Me.Concept.LoadMenus(False)

            With Me.cmbMenus
                .Items.Clear()
                .Items.AddRange(Me.Concept.Menus.GetActive.ToArray)
                If .Items.Count > 0 Then
                    .SelectedIndex = 0
                End If
            End With
        End Using

    End Sub

    Private Sub SetNextPage()
        ' Records the page to use after a later step under "ButtonNextPage", while the frame
        ' itself goes straight to ButtonSelectProject.
        Me.Frame.WizardSession("ButtonNextPage") = GetType(ButtonFunctionSelectAdvancedOptions)
        Me.NextPage = GetType(ButtonSelectProject)
    End Sub

    Private Sub SetPropertiesFromResources()
        Me.Title = "Which menu will this button open?"
        ' The header says "managing" or "adding" depending on the wizard mode stored in session,
        ' with the button name filled in.
        If Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode") = WizardUtilities.WizardMode.WizardModify Then
            Me.HeaderTitle = String.Format(Wizards.Resources.Generic.Text.WizardHeader_Managing, Me.ButtonName)
        Else
            Me.HeaderTitle = String.Format(Wizards.Resources.Generic.Text.WizardHeader_Adding, Me.ButtonName)
        End If
        Me.cmdAddMenu.Image = Wizards.Resources.Menu.Images.Menu_Green_Add_48x48
        Me.cmdAddMenu.Description = String.Format(Wizards.Resources.Generic.Text.CmdAddObjectDescription, "menu")
    End Sub

    Public Overrides Function ValidateForm() As Boolean
        Dim isValid As Boolean = True
        Dim errorMessage As New System.Text.StringBuilder()

        If Me.cmbMenus.SelectedIndex < 0 Then
            errorMessage.AppendLine("* You must select a menu.")
            isValid = False
        End If

        Me.lblErrorMessage.Text = errorMessage.ToString
        ' The error label is shown only when at least one message was added, so a valid form hides
        ' the label.
        Me.lblErrorMessage.Visible = (Me.lblErrorMessage.Text.Length > 0)
        Return isValid
    End Function

#End Region

End Class
