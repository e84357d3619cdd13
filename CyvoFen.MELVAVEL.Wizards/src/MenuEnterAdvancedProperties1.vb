' Wizard page for picking an alternate menu and a continue menu for the menu held in the wizard
' session under "MenuRef". On each page entry it rebuilds both dropdowns from the active menus of
' the session's "ConceptRef" concept, leaves out the menu being edited, and preselects that menu's
' current choices. On leaving, it writes the selections back onto the same session Menu object.
' Entry and leave both rely on the session values "MenuRef", "ConceptRef" and "WizardMode" being
' present.
Imports TorreTo.Shell.Wizard
Imports Cyvofen.MELVAVEL.DataObjects

<System.ComponentModel.ToolboxItem(False)> _
Public Class MenuEnterAdvancedProperties1

#Region "Wizard Load Events"
    Private Sub MenuEnterAdvancedProperties1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Dock = System.Windows.Forms.DockStyle.Fill
        ' Forward navigation from this page leads to the second advanced properties page.
        Me.NextPage = GetType(MenuEnterAdvancedProperties2)

    End Sub

    Private Sub MenuEnterAdvancedProperties1_WizardPageEnter(ByVal sender As Object, ByVal e As PageEventArgs) Handles Me.WizardPageEnter
        ' Titles and help text are set on every entry, not only at load, so the header follows the
        ' current menu name and wizard mode.
        SetPropertiesFromResources()

        'set the selected item in the dropdownlist
        Dim nAlternateMenuIndex As Integer = 0
        Dim nContinueMenuIndex As Integer = 0

        'Load the alternate menu's dropdownlist
        Me.cmbAlternateMenu.Items.Clear()
        Me.cmbAlternateMenu.Items.AddRange(Me.Frame.GetSession(Of Concept)("ConceptRef").Menus.GetActive.ToArray())

        'Remove the current menu from the list of available alternate menus
        If Me.cmbAlternateMenu.Items.Contains(Me.Frame.GetSession(Of Menu)("MenuRef")) Then
            ' A menu cannot be its own alternate, so it is left out of the choices.
            Me.cmbAlternateMenu.Items.Remove(Me.Frame.GetSession(Of Menu)("MenuRef"))
        End If

        If Not Me.Frame.GetSession(Of Menu)("MenuRef").AlternateMenu Is Nothing Then
            For Each oMenu As Menu In Me.cmbAlternateMenu.Items
                If oMenu.ID = Me.Frame.GetSession(Of Menu)("MenuRef").AlternateMenuID Then
                    ' The search runs before "<None>" is inserted, so one is added for that
                    ' placeholder at index 0. For example, a match at position 2 becomes selected
                    ' index 3.
                    nAlternateMenuIndex = Me.cmbAlternateMenu.Items.IndexOf(oMenu) + 1
                    Exit For
                End If
            Next
        End If
        ' The placeholder is inserted last so the For Each above sees only Menu items; a String
        ' item would fail the cast to Menu.
        Me.cmbAlternateMenu.Items.Insert(0, "<None>")
        Me.cmbAlternateMenu.SelectedIndex = nAlternateMenuIndex

        'Load the continue menu's dropdownlist
        Me.cmbContinueMenu.Items.Clear()
        ' The continue list gets the same filling, self-exclusion and preselection as the
        ' alternate list.
        Me.cmbContinueMenu.Items.AddRange(Me.Frame.GetSession(Of Concept)("ConceptRef").Menus.GetActive.ToArray())

        'Remove the current menu from the list of available continue menus
        If Me.cmbContinueMenu.Items.Contains(Me.Frame.GetSession(Of Menu)("MenuRef")) Then
            Me.cmbContinueMenu.Items.Remove(Me.Frame.GetSession(Of Menu)("MenuRef"))
        End If

        If Not Me.Frame.GetSession(Of Menu)("MenuRef").ContinuedMenu Is Nothing Then
            For Each oMenu As Menu In Me.cmbContinueMenu.Items
                If oMenu.ID = Me.Frame.GetSession(Of Menu)("MenuRef").ContinuedMenuID Then
                    nContinueMenuIndex = Me.cmbContinueMenu.Items.IndexOf(oMenu) + 1
                    Exit For
                End If
            Next
        End If
        Me.cmbContinueMenu.Items.Insert(0, "<None>")
        Me.cmbContinueMenu.SelectedIndex = nContinueMenuIndex

    End Sub

    Private Sub MenuEnterAdvancedProperties1_WizardPageLeave(ByVal sender As Object, ByVal e As PageEventArgs) Handles Me.WizardPageLeave
        Dim oMenu As Menu = Me.Frame.GetSession(Of Menu)("MenuRef")

        ' A String item can only be the "<None>" placeholder, which clears the link. With nothing
        ' selected, the menu's existing value is kept.
        If Me.cmbAlternateMenu.SelectedItem IsNot Nothing Then
            If Not Me.cmbAlternateMenu.SelectedItem.GetType Is GetType(String) Then
                oMenu.AlternateMenu = CType(Me.cmbAlternateMenu.SelectedItem, Menu)
            Else
                oMenu.AlternateMenu = Nothing
            End If
        End If
        If Me.cmbContinueMenu.SelectedItem IsNot Nothing Then
            If Not Me.cmbContinueMenu.SelectedItem.GetType Is GetType(String) Then
                oMenu.ContinuedMenu = CType(Me.cmbContinueMenu.SelectedItem, Menu)
            Else
                oMenu.ContinuedMenu = Nothing
            End If
        End If
        oMenu = Nothing
    End Sub

#End Region

#Region "Event Handlers"

    Private Sub lnkHelp_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelp.LinkClicked
        Me.Frame.HelpDialog.Show()
    End Sub

#End Region

#Region "Private Methods"

    Private Sub SetPropertiesFromResources()
        Me.Title = "Advanced properties 1 of 6 (optional)"

        ' Set the HeaderTitle based upon Add, Copy or Modify Mode
        Select Case Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
            ' Add and Copy share the "Adding" header, and any other mode leaves HeaderTitle as it
            ' was.
            Case WizardUtilities.WizardMode.WizardAdd, WizardUtilities.WizardMode.WizardCopy
                Me.HeaderTitle = String.Format("Adding '{0}'", Me.Frame.GetSession(Of Menu)("MenuRef").Name)
            Case WizardUtilities.WizardMode.WizardModify
                Me.HeaderTitle = String.Format("Managing '{0}'", Me.Frame.GetSession(Of Menu)("MenuRef").Name)
        End Select

        ' The help dialog takes its title from the link's own text, so the two read the same.
        Me.Frame.HelpDialog.Title = Me.lnkHelp.Text
        Me.Frame.HelpDialog.HelpText = CyvoFen.MELVAVEL.Wizards.Resources.Buttons.Text.ButtonAdvancedProperties_HelpText

    End Sub

#End Region

End Class
