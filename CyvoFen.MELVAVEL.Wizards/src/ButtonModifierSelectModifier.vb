' Shows the modifiers attached to a button as clickable command buttons in a flow panel, inside a
' wizard. The button and the wizard mode come from the frame's session, and the page title
' reflects that mode. Entering the page rebuilds the panel with every modifier and reloads the
' type filter combo. Choosing a filter entry rebuilds the panel with only the matching modifiers.
' Clicking a command button stores its Tag in the session as "ModifierRef" and moves the wizard to
' ButtonModifierSelectModifyAction.
Imports Cyvofen.MELVAVEL.DataObjects


<System.ComponentModel.ToolboxItem(False)> _
Public Class ButtonModifierSelectModifier
    Inherits ModifierWizardPage

#Region "Properties"
    Private ReadOnly Property Button() As Button
        Get
            ' Read from the session key "ButtonRef" on every access rather than cached, so it
            ' reflects whatever an earlier page stored.
            Return Me.Frame.GetSession(Of Button)("ButtonRef")
        End Get
    End Property
    Private ReadOnly Property WizardMode() As WizardUtilities.WizardMode
        Get
            Return Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        End Get
    End Property

#End Region

#Region "Form Events"
    Private Sub ButtonModifierSelectModifier_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill
    End Sub

    Private Sub ButtonModifierSelectModifier_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        ' A wait cursor is shown while the panel is emptied and rebuilt, and reset at the end.
        Cursor.Current = Cursors.WaitCursor

        SetPropertiesFromResource()

        ' DisposeControls runs before Clear because Clear only detaches the old command buttons
        ' from the panel without disposing them.
        WizardUtilities.DisposeControls(Me.flpButtonModifier)
        Me.flpButtonModifier.Controls.Clear()

        LoadCombo()

        If Me.Button.Modifiers.Count > 0 Then
            For Each currentModifier As Modifier In Me.Button.Modifiers
                ' Each caption is the group name, with the type text and a comma-separated list of
                ' associated button names after a line break.
                WizardUtilities.CreateCommandButton(currentModifier.ModifierGroup.Name, ModifierTypeToString(currentModifier.Type) & "<br>" & GetAssociatedButtons(currentModifier), currentModifier, Resources.ButtonGreen.Button_Green_Blue_Right_48x48, New System.EventHandler(AddressOf ClickHandler), Me.flpButtonModifier)
            Next
        End If

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub cmbButtonModifierType_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbButtonModifierType.SelectionChangeCommitted
        WizardUtilities.DisposeControls(Me.flpButtonModifier)
        Me.flpButtonModifier.Controls.Clear()

        If Me.Button.Modifiers.Count > 0 Then
            ' -1 is the Number of the "<Show All>" row. SelectedValue holds Number column text, so
            ' both comparisons rely on Visual Basic converting it to a number.
            If cmbButtonModifierType.SelectedValue = -1 Then
                For Each currentModifier As Modifier In Me.Button.Modifiers
                    WizardUtilities.CreateCommandButton(currentModifier.ModifierGroup.Name, ModifierTypeToString(currentModifier.Type) & "<br>" & GetAssociatedButtons(currentModifier), currentModifier, Resources.ButtonGreen.Button_Green_Blue_Right_48x48, New System.EventHandler(AddressOf ClickHandler), Me.flpButtonModifier)
                Next
            Else
                For Each currentModifier As Modifier In Me.Button.Modifiers
                    If currentModifier.Type = cmbButtonModifierType.SelectedValue Then
                        WizardUtilities.CreateCommandButton(currentModifier.ModifierGroup.Name, ModifierTypeToString(currentModifier.Type) & "<br>" & GetAssociatedButtons(currentModifier), currentModifier, Resources.ButtonGreen.Button_Green_Blue_Right_48x48, New System.EventHandler(AddressOf ClickHandler), Me.flpButtonModifier)
                    End If
                Next
            End If
        End If

    End Sub

#End Region

    Private Sub SetPropertiesFromResource()
        Me.Title = Resources.Buttons.Text.ModifierSelectModifier_Title
        ' Any mode other than WizardModify is titled as adding.
        If WizardMode = WizardUtilities.WizardMode.WizardModify Then
            Me.HeaderTitle = String.Format("Managing '{0}' ", Button.Name)
        Else
            Me.HeaderTitle = String.Format("Adding '{0}' ", Button.Name)
        End If
    End Sub

    Private Sub LoadCombo()
        ' The combo shows the Name column and returns the Number column as its value.
        Dim dt As New DataTable

        dt.Columns.Add("Name", GetType(String))
        dt.Columns.Add("Number", GetType(String))

        Dim dr As DataRow = dt.NewRow
        dr("Name") = "<Show All>"
        ' Placed first, so the combo starts on this no-filter entry.
        dr("Number") = -1
        dt.Rows.Add(dr)

        For Each value As Integer In [Enum].GetValues(GetType(Modifier.ModifierTypes))
            dr = dt.NewRow
            ' Each enum value gets a description. A value outside 0 to 4 still gets a row, but
            ' with no Name set.
            Select Case value
                Case 0
                    dr("Name") = "Must Select - You are required to select one of these modifiers"
                Case 1
                    dr("Name") = "May Select Multiple - You may select multiple modifiers within this group more than once"
                Case 2
                    dr("Name") = "May Select Only One - You may only select one modifier from this group"
                Case 3
                    dr("Name") = "May Select One - You may select multiple modifiers within this group but only once"
                Case 4
                    dr("Name") = "Combo - These modifiers are sent automatically sent"
            End Select
            dr("Number") = value
            dt.Rows.Add(dr)
        Next

        cmbButtonModifierType.DataSource = dt
        cmbButtonModifierType.DisplayMember = "Name"
        cmbButtonModifierType.ValueMember = "Number"
    End Sub

    Private Sub ClickHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Non-CommandButton senders and buttons with no Tag are ignored, so the wizard does not
        ' navigate.
        If sender IsNot Nothing AndAlso TypeOf (sender) Is TorreTo.Shell.CommandButton Then
            Dim mycmd As TorreTo.Shell.CommandButton = CType(sender, TorreTo.Shell.CommandButton)
            If Not mycmd.Tag Is Nothing Then
                ' The session entry must be set before Go so the next page can read the chosen
                ' modifier.
                Me.Frame.WizardSession("ModifierRef") = mycmd.Tag
                Me.Frame.Go(GetType(ButtonModifierSelectModifyAction))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Joins the names of the modifier's group buttons with ", ". For example, names A then B give
    ''' "A, B", and a modifier with no group buttons gives an empty string.
    ''' </summary>
    Private Function GetAssociatedButtons(ByVal modifier As Modifier) As String
        Dim sb As New System.Text.StringBuilder
        For Each groupButton As ModifierGroupButton In modifier.ModifierGroupButtons
            If sb.ToString.Length > 0 Then
                sb.Append(", " & groupButton.Button.Name)
            Else
                sb.Append(groupButton.Button.Name)
            End If
        Next
        Return sb.ToString
    End Function
End Class
