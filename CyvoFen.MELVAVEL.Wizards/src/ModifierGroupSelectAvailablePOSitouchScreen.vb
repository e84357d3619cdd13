' Wizard step that lets the user give the modifier group stored in session under
' "ModifierGroupRef" an optional POSitouch screen number. On entering, it fills the combo from the
' session concept's screen-number usage dictionary and preselects the group's current number. On
' leaving, the chosen number is copied back to the group only if ValidateForm passes. ValidateForm
' accepts 0 outright. Any other number is rejected if another modifier group or a screen of the
' concept already uses it, and the clash is shown in the error label.
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Data
Imports TorreTo.Shell
Imports System.Text

Public Class ModifierGroupSelectAvailablePOSitouchScreen

    Private Sub ModifierGroupSelectAvailablePOSitouchScreen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dock = DockStyle.Fill
        NextPage = GetType(ModifierGroupSelectButton)
        MustValidateForm = True
    End Sub

    Private Sub ModifierGroupSelectAvailablePOSitouchScreen_WizardPageEnter(ByVal sender As System.Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        ' Title appears at the top of the step
        Title = "(Optional) Select an available POSitouch screen number for this modifier group"

        ' Clean up the error label field
        lblErrorText.Text = String.Empty

        ' Header title appears above the title on the right
        If Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode") = WizardUtilities.WizardMode.WizardModify OrElse Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode") = WizardUtilities.WizardMode.WizardCopy Then
            HeaderTitle = String.Format("Managing '{0}'", Frame.GetSession(Of ModifierGroup)("ModifierGroupRef").Name)
        Else
            ' Adding a new modifier group
            HeaderTitle = "Adding a new Modifier Group"
        End If

        ' Fill data as needed
        RefreshScreenListingComboBox()

        ' Select the current screen number, or 0 (default) if new
        If Frame.GetSession(Of ModifierGroup)("ModifierGroupRef").Number > 0 Then
            ' SelectedValue is matched against the combo's Key values, so this selection only
            ' takes effect when the group's number is a key of the usage dictionary.
            cmbScreensListing.SelectedValue = Frame.GetSession(Of ModifierGroup)("ModifierGroupRef").Number
        End If

    End Sub

    Private Sub ModifierGroupSelectAvailablePOSitouchScreen_WizardPageLeave(ByVal sender As System.Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
        '' Set data as needed
        If ValidateForm Then
            ' ValidateForm runs again here, so an invalid choice leaves the group's stored number
            ' unchanged.
            Frame.GetSession(Of ModifierGroup)("ModifierGroupRef").Number = CInt(cmbScreensListing.SelectedValue)
        End If
    End Sub

    Private Sub RefreshScreenListingComboBox()
        Try
            Dim occupiedScreenNumbers As New Dictionary(Of Integer, String)
            occupiedScreenNumbers = Frame.GetSession(Of Concept)("ConceptRef").GetScreenNumberUsageDictionary()
            ' A BindingSource over a dictionary lists its KeyValuePair entries, which is why Value
            ' is displayed and Key is stored.
            cmbScreensListing.DataSource = New BindingSource(occupiedScreenNumbers, Nothing)
            cmbScreensListing.DisplayMember = "Value"
            cmbScreensListing.ValueMember = "Key"
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Overrides Function ValidateForm() As Boolean
        Dim isValid As Boolean = False
        Dim message As New StringBuilder

        If cmbScreensListing.SelectedValue = 0 Then
            Return True
        End If

        ' If the selected screen number is already used, show an error message
        For Each existingModifierGroup As ModifierGroup In Frame.GetSession(Of Concept)("ConceptRef").ModifierGroups
            ' The ID test skips the group being edited, so keeping its own current number, say 12,
            ' is not reported as a clash.
            If existingModifierGroup.Number = cmbScreensListing.SelectedValue AndAlso _
                existingModifierGroup.ID <> Frame.GetSession(Of ModifierGroup)("ModifierGroupRef").ID Then
                message.AppendLine(String.Format("* Screen number in use by modifier group {0}", existingModifierGroup.Name))
                Exit For
            End If
        Next

        ' If the selected screen number is already used by a Screen, show an error message
        For Each existingScreen As Screen In Frame.GetSession(Of Concept)("ConceptRef").Screens
            If existingScreen.Number = cmbScreensListing.SelectedValue Then
                message.AppendLine(String.Format("* Screen number in use by screen {0}", existingScreen.Name))
                ' Exit For in each loop reports only the first clash per category, so the message
                ' has at most two lines.
                Exit For
            End If
        Next

        ' Assigning the whole message also clears an earlier error once the choice becomes valid.
        lblErrorText.Text = message.ToString()

        isValid = (message.ToString().Length = 0)

        Return isValid

    End Function

End Class
