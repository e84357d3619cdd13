''' <summary>
''' Lets the user choose the screen tier group for the session's screen. On page enter, the combo is
''' filled from the concept's groups, the screen's current group (or else the first item) is
''' preselected, and ScreenSaveExit is set as the next page. On page leave, the selection is written
''' back to the screen. cmdGroup_Click opens a nested wizard for managing groups, then reloads the
''' groups and restores the selection.
''' </summary>
Public Class ScreenTypeSelectScreenTierGroup
    Inherits TorreTo.Shell.Wizard.WizardPage

#Region "Properties"

    Public ReadOnly Property Concept() As Cyvofen.MELVAVEL.DataObjects.Concept
        Get
            Return Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Concept)("ConceptRef")
        End Get
    End Property

    Public ReadOnly Property Screen() As Cyvofen.MELVAVEL.DataObjects.Screen
        Get
            Return Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Screen)("ScreenRef")
        End Get
    End Property

    Private ReadOnly Property WizardMode() As WizardUtilities.WizardMode
        Get
            Return Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        End Get
    End Property

#End Region

#Region "Event Handlers"

    Private Sub ScreenTypeSelectScreenTierGroup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        'Set the dock style to fill
        Me.Dock = DockStyle.Fill

    End Sub

    Private Sub Me_WizardPageEnter(sender As Object, e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter

        'Set properties
        SetPropertiesFromResource()

        'Populate box
        cmbScreenTierGroups.Items.Clear()
        ' The list is cleared and refilled on every entry, so going back and forward does not
        ' duplicate items.
        cmbScreenTierGroups.Items.AddRange(Me.Concept.ScreenTierGroups.ToArray)
        If cmbScreenTierGroups.Items.Count > 0 Then
            If Screen.ScreenTierGroup Is Nothing Then
                cmbScreenTierGroups.SelectedIndex = 0
            Else
                ' The selection changes only if the screen's group object is found among the
                ' items; if it is not found, the selection is left as it was.
                cmbScreenTierGroups.SelectedItem = Screen.ScreenTierGroup
            End If
        End If

        'Setup the next page
        Me.NextPage = GetType(ScreenSaveExit)

    End Sub

    ''' <summary>
    ''' When the combo is empty, SelectedItem is Nothing, so the screen's group is cleared.
    ''' </summary>
    Private Sub Me_WizardPageLeave(sender As Object, e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave

        'Update the screen object
        Screen.ScreenTierGroup = cmbScreenTierGroups.SelectedItem

    End Sub

    Private Sub cmbScreenTierGroups_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbScreenTierGroups.SelectedIndexChanged

        'Set description
        If cmbScreenTierGroups.SelectedIndex >= 0 Then
            ' The description follows the selection; index -1 (no selection) blanks the label.
            lblDescription.Text = CType(cmbScreenTierGroups.SelectedItem, Cyvofen.MELVAVEL.DataObjects.ScreenTierGroup).Description
        Else
            lblDescription.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' The nested wizard gets its own controller built from the same Concept and runs modally.
    ''' Afterwards the groups are reloaded so changes made there appear in the list.
    ''' </summary>
    Private Sub cmdGroup_Click(sender As Object, e As EventArgs)

        Using aw As New TorreTo.Shell.Wizard.AeroWizard
            With aw

                'Set properties
                .Title = "Screen Tier Group"
                .HeaderImage = Resources.Screens.Images.Screen_24x24

                With .Frame

                    'Add controller for screen tier group stuff
                    .SetSession("WizardController", New ScreenTierGroupWizardController(CType(Me.Frame.WizardSession("ConceptRef"), Cyvofen.MELVAVEL.DataObjects.Concept)))

                    'Call first action.
                    .Go(GetType(ScreenTierGroupSelectAction))
                End With

                'Run the wizard
                .ShowDialog(Me.ParentForm)

            End With

            'Refresh the data list 
            With Me.Concept
                .LoadScreenTierGroups(False)
                cmbScreenTierGroups.Items.Clear()
                cmbScreenTierGroups.Items.AddRange(Me.Concept.ScreenTierGroups.ToArray)
                If cmbScreenTierGroups.Items.Count > 0 Then
                    If Screen.ScreenTierGroup IsNot Nothing Then
                        ' The group is looked up again by ID in the reloaded collection, because
                        ' the old object may not be among the new items. If the screen has no
                        ' group, nothing is selected.
                        cmbScreenTierGroups.SelectedItem = .ScreenTierGroups(Screen.ScreenTierGroup.ID)
                    End If
                End If
            End With

        End Using

    End Sub

#End Region

#Region "Methods"

    Private Sub SetPropertiesFromResource()

        'Set property
        Me.Title = "Subscribe to a screen tier group"
        Me.HeaderTitle = String.Format("Managing '{0}'", Screen.Name)

    End Sub

#End Region

End Class
