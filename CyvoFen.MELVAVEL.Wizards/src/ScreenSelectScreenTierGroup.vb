' Wizard page where the user picks which screen tier group the current screen belongs to. The
' concept, screen and wizard mode are read from the frame's session each time they are used. On
' entry, the combo is filled with the concept's groups and the screen's current group is
' preselected. On leaving, ValidateForm writes the chosen group back to the screen. The button
' opens a nested wizard for managing groups, then reloads the list and keeps the user's choice.
Imports System.Text
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Shell.Wizard

<System.ComponentModel.ToolboxItem(False)> _
Public Class ScreenSelectScreenTierGroup
    Inherits WizardPage

#Region " Properties "

    Public ReadOnly Property Concept() As Concept
        Get

            ' Reads whatever object the frame holds under "ConceptRef" on every access; Screen and
            ' WizardMode work the same way with their own keys.
            Return Me.Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property

    Public ReadOnly Property Screen() As Screen
        Get
            Return Me.Frame.GetSession(Of Screen)("ScreenRef")
        End Get
    End Property

    Private ReadOnly Property WizardMode() As WizardUtilities.WizardMode
        Get
            Return Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        End Get
    End Property
#End Region

    Private Sub ScreenSelectScreenTierGroup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Makes the page appear using the full avaialble space.
        Me.Dock = DockStyle.Fill
    End Sub

    Private Sub Me_WizardPageEnter(ByVal sender As Object, ByVal e As PageEventArgs) Handles Me.WizardPageEnter
        ' Sets the text and image from the resource file.
        SetPropertiesFromResource()

        ' Reset the screen tier group list
        cmbScreenTierGroups.Items.Clear()

        ' Reloads the screen tier groups
        ' Transfer the Screen Tier Groups to the combo.
        cmbScreenTierGroups.Items.AddRange(Concept.ScreenTierGroups.ToArray)
        ' A screen with no group gets the first item, so an unassigned screen passes validation by
        ' default; otherwise the combo must find the screen's group among the loaded items.
        If (cmbScreenTierGroups.Items.Count > 0) Then
            If Screen.ScreenTierGroup Is Nothing Then
                cmbScreenTierGroups.SelectedIndex = 0
            Else
                cmbScreenTierGroups.SelectedItem = Screen.ScreenTierGroup
            End If
        End If

        ' Forces the form to be validated on close.
        Me.MustValidateForm = True
        ' Once validation passes, the frame continues to ScreenSelectProject.
        Me.NextPage = GetType(ScreenSelectProject)
    End Sub


    Private Sub Me_WizardPageLeave(ByVal sender As Object, ByVal e As PageEventArgs) Handles Me.WizardPageLeave
        ' When validation fails the screen keeps its previous group, because ValidateForm stores
        ' the selection only on success.
        If ValidateForm() Then Screen.ScreenTierGroup = CType(cmbScreenTierGroups.SelectedItem, ScreenTierGroup)
    End Sub

#Region " Form Events "

    Private Sub cmbScreenTierGroups_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbScreenTierGroups.SelectedIndexChanged
        ' SelectedIndex drops to -1 after Items.Clear, and the description is then blanked.
        If (cmbScreenTierGroups.SelectedIndex >= 0) Then
            Me.lblDescription.Text = CType(cmbScreenTierGroups.SelectedItem, ScreenTierGroup).Description
        Else
            Me.lblDescription.Text = ""
        End If
    End Sub

    Private Sub cmdGroup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdGroup.Click
        Using groupWizard As New AeroWizard
            With groupWizard
                .Title = "Screen Tier Group"
                .HeaderImage = CyvoFen.MELVAVEL.Wizards.Resources.Screens.Images.Screen_24x24
                ' The nested wizard's controller is built from this frame's "ConceptRef" entry, so
                ' its group changes apply to that concept.
                .Frame.SetSession("WizardController", New ScreenTierGroupWizardController(Frame.WizardSession("ConceptRef")))
                .Frame.Go(GetType(ScreenTierGroupSelectAction))
                ' ShowDialog blocks until the nested wizard closes, so the reload below sees its
                ' changes.
                .ShowDialog(Me.ParentForm)
            End With

            ' Reload the concept's screen tier groups
            With Concept
                .LoadScreenTierGroups(False)

                ' Remember the current choice, falling back to the stored group
                Dim currentGroup As ScreenTierGroup = CType(cmbScreenTierGroups.SelectedItem, ScreenTierGroup)
                ' The choice is captured before Items.Clear, which would lose it; if nothing was
                ' selected, the screen's stored group is used instead.
                If currentGroup Is Nothing Then currentGroup = Screen.ScreenTierGroup

                ' Reset the screen tier group list
                cmbScreenTierGroups.Items.Clear()

                ' Transfer the Screen Tier Groups to the combo.
                cmbScreenTierGroups.Items.AddRange(Concept.ScreenTierGroups.ToArray)
                If (cmbScreenTierGroups.Items.Count > 0) AndAlso (Not currentGroup Is Nothing) Then
                    ' Looks the group up in the freshly loaded collection using the group's ID, so
                    ' the selected item is the instance now in the list rather than the one held
                    ' before the reload.
                    cmbScreenTierGroups.SelectedItem = .ScreenTierGroups(currentGroup.ID)
                End If
            End With
        End Using
    End Sub

#End Region

#Region " Validation "

    Public Overrides Function ValidateForm() As Boolean
        ' A failure in the base validation stays a failure even when a group is selected.
        Dim isValid As Boolean = MyBase.ValidateForm()
        Dim sb As New StringBuilder

        lblErrorMessage.Text = String.Empty

        If (cmbScreenTierGroups.SelectedIndex > -1) Then
            ' Any successful ValidateForm call writes the selection to the screen, not only the
            ' one made when leaving the page.
            Screen.ScreenTierGroup = CType(cmbScreenTierGroups.SelectedItem, ScreenTierGroup)
        Else
            sb.AppendLine("* You must select a screen tier group.")
            cmbScreenTierGroups.Focus()
            isValid = False
        End If


        lblErrorMessage.Text = sb.ToString
        ' The label shows only when there is a message; with nothing selected it shows the single
        ' required-group line.
        lblErrorMessage.Visible = lblErrorMessage.Text.Length > 0
        Return isValid
    End Function

#End Region


#Region " Helper Functions "

    Private Sub SetPropertiesFromResource()
        Me.Title = "Subscribe to a screen tier group"

        ' Only WizardModify produces "Managing"; every other mode gets "Adding", e.g. "Adding
        ' 'Lobby'" for a screen named Lobby.
        If WizardMode = WizardUtilities.WizardMode.WizardModify Then
            Me.HeaderTitle = String.Format("Managing '{0}'", Me.Screen.Name)
        Else
            Me.HeaderTitle = String.Format("Adding '{0}'", Me.Screen.Name)
        End If

        ' Set command group properties 
        cmdGroup.Image = CyvoFen.MELVAVEL.Wizards.Resources.Screens.Images.Screen_Multiple
        cmdGroup.Text = "Add a screen tier group"
        cmdGroup.Description = "Create and set up a new screen tier group."
    End Sub

#End Region

End Class
