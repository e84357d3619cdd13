' A wizard page that picks the fast order, misc table and override table cost centers for the menu
' stored in the frame session under "MenuRef". On entry it fills three combo boxes from the active
' cost centers of the session's "ConceptRef" concept and preselects the menu's current choices. On
' leave, if ValidateForm passes, it writes the selected items back onto that same menu object.
' Only the first two combos are required, since the override combo always starts with a "NONE"
' entry.
Imports Cyvofen.MELVAVEL.DataObjects

Public Class MenuSelectCostCenter

    Private Sub MenuSelectCostCenter_Load( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs) _
    Handles Me.Load
        Me.Dock = DockStyle.Fill
        Me.MustValidateForm = True
        ' The page after this one is MenuSelectScreen.
        Me.NextPage = GetType(MenuSelectScreen)
    End Sub

    Private Sub MenuSelectCostCenter_WizardPageEnter( _
        ByVal sender As Object, _
        ByVal e As TorreTo.Shell.Wizard.PageEventArgs) _
    Handles Me.WizardPageEnter
        Me.Title = "Select cost centers for fast order and misc table"
        ' Add and copy modes share the "Adding" header; any other mode leaves HeaderTitle as it
        ' was.
        Select Case Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
            Case WizardUtilities.WizardMode.WizardAdd, WizardUtilities.WizardMode.WizardCopy
                Me.HeaderTitle = _
                    String.Format("Adding '{0}'", Me.Frame.GetSession(Of DataObjects.Menu)("MenuRef").Name)
            Case WizardUtilities.WizardMode.WizardModify
                Me.HeaderTitle = _
                    String.Format("Managing '{0}'", Me.Frame.GetSession(Of DataObjects.Menu)("MenuRef").Name)
        End Select

        'Fast Order Cost Center
        cmbFastOrderCostCenter.Items.Clear()
        cmbFastOrderCostCenter.Items.AddRange(Me.Frame.GetSession(Of Concept)("ConceptRef").CostCenters.GetActive.ToArray)

        If Not Me.Frame.GetSession(Of Menu)("MenuRef").FastOrderCostCenter Is Nothing Then
            For Each c As CostCenter In cmbFastOrderCostCenter.Items
                ' Items are matched by ID, not by reference, because the combo holds the concept's
                ' cost center objects rather than the menu's. If nothing matches, for example
                ' because the saved cost center is no longer active, the index stays -1 after
                ' Clear and ValidateForm reports it.
                If c.ID = Me.Frame.GetSession(Of Menu)("MenuRef").FastOrderCostCenterID Then
                    cmbFastOrderCostCenter.SelectedIndex = cmbFastOrderCostCenter.Items.IndexOf(c)
                End If
            Next
        ElseIf cmbFastOrderCostCenter.Items.Count > 0 Then
            ' With no saved value, the first active cost center is the default. If the concept has
            ' no active cost centers, the combo stays unselected and validation fails.
            cmbFastOrderCostCenter.SelectedIndex = 0
        End If

        'Misc Table Cost Center
        cmbMiscTableCostCenter.Items.Clear()
        cmbMiscTableCostCenter.Items.AddRange(Me.Frame.GetSession(Of Concept)("ConceptRef").CostCenters.GetActive.ToArray)

        If Not Me.Frame.GetSession(Of Menu)("MenuRef").MiscTableCostCenter Is Nothing Then
            For Each c As CostCenter In cmbMiscTableCostCenter.Items
                If c.ID = Me.Frame.GetSession(Of Menu)("MenuRef").MiscTableCostCenter.ID Then
                    cmbMiscTableCostCenter.SelectedIndex = cmbMiscTableCostCenter.Items.IndexOf(c)
                End If
            Next
        ElseIf cmbMiscTableCostCenter.Items.Count > 0 Then
            cmbMiscTableCostCenter.SelectedIndex = 0
        End If

        cmbFastOrderCostCenter.Focus()

        'Override Table Cost Center
        cmbOverrideTableCostCenter.Items.Clear()

        ' Add "NONE" Option that has no cost center associated to it
        Dim noneCC As New CostCenter
        ' A placeholder with an empty Guid is inserted at index 0, so selecting index 0 below
        ' means "NONE".
        noneCC.ID = Guid.Empty
        noneCC.Name = "NONE"
        noneCC.Number = 0
        cmbOverrideTableCostCenter.Items.Add(noneCC)
        cmbOverrideTableCostCenter.Items.AddRange(Me.Frame.GetSession(Of Concept)("ConceptRef").CostCenters.GetActive.ToArray)

        If Not Me.Frame.GetSession(Of Menu)("MenuRef").OverrideTableCostCenter Is Nothing Then

            For Each c As CostCenter In cmbOverrideTableCostCenter.Items

                ' If a saved override matches no item, the index stays -1. Validation does not
                ' check this combo, so Nothing is written back on leave.
                If c.ID = Me.Frame.GetSession(Of Menu)("MenuRef").OverrideTableCostCenter.ID Then
                    cmbOverrideTableCostCenter.SelectedIndex = cmbOverrideTableCostCenter.Items.IndexOf(c)
                End If

            Next

        Else

            cmbOverrideTableCostCenter.SelectedIndex = 0

        End If

        lblErrorMessage.Visible = False

    End Sub

    Private Sub MenuSelectCostCenter_WizardPageLeave( _
        ByVal sender As Object, _
        ByVal e As TorreTo.Shell.Wizard.PageEventArgs) _
    Handles Me.WizardPageLeave
        ' If validation fails, the menu keeps its previous cost centers.
        If Me.ValidateForm Then
            Me.Frame.GetSession(Of Menu)("MenuRef").FastOrderCostCenter = CType(cmbFastOrderCostCenter.SelectedItem, CostCenter)
            Me.Frame.GetSession(Of Menu)("MenuRef").MiscTableCostCenter = CType(cmbMiscTableCostCenter.SelectedItem, CostCenter)
            Me.Frame.GetSession(Of Menu)("MenuRef").OverrideTableCostCenter = CType(cmbOverrideTableCostCenter.SelectedItem, CostCenter)
        End If
    End Sub

    Public Overrides Function ValidateForm() As Boolean
        Dim isValid As Boolean = True
        Dim errorSummary As New System.Text.StringBuilder
        lblErrorMessage.Text = String.Empty

        ' Each failing check adds a line and takes focus, so when both fail, focus ends on the
        ' misc table combo.
        If cmbFastOrderCostCenter.SelectedIndex = -1 Then
            errorSummary.AppendLine("* Fast order cost center must be selected.")
            isValid = False
            cmbFastOrderCostCenter.Focus()
        End If

        If cmbMiscTableCostCenter.SelectedIndex = -1 Then
            errorSummary.AppendLine("* Misc table cost center must be selected.")
            isValid = False
            cmbMiscTableCostCenter.Focus()
        End If

        lblErrorMessage.Text = errorSummary.ToString
        ' The label is shown only when at least one message was collected.
        lblErrorMessage.Visible = lblErrorMessage.Text.Length > 0

        Return isValid
    End Function

End Class
