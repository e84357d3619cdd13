' Wizard page that shows which price level each shift uses, for a chosen active shift tier of the
' session concept, and offers a button to override the levels per shift. On Load it picks the next
' page from the session menu's tax-override flag. On each entry it sets the titles and help text,
' refills the tier list and selects the first tier, and that selection rewrites the shift labels.
' The session keys "ConceptRef", "MenuRef" and "WizardMode" must be set before the page is shown.
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Shell.Wizard
Imports TorreTo.Data
Imports TorreTo.Shell

<System.ComponentModel.ToolboxItem(False)> Partial Public Class MenuSelectPriceLevels

    Private Sub MenuSelectPriceLevels_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill
        ' The next page is set once here at Load, not on each page entry.
        SetNextPage()
    End Sub

    Private Sub MenuSelectPriceLevels_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        SetPropertiesFromResources()

        ' Clearing resets SelectedIndex to -1, so choosing index 0 below raises
        ' SelectedIndexChanged and refreshes the labels.
        Me.cmbShiftTiers.Items.Clear()

        Me.cmbShiftTiers.Items.AddRange(Me.Frame.GetSession(Of Concept)("ConceptRef").ShiftTiers.GetActive().ToArray())

        If Me.cmbShiftTiers.Items.Count > 0 Then
            Me.cmbShiftTiers.SelectedIndex = 0
        End If

        Me.cmdOverridePriceLevels.Image = Global.CyvoFen.MELVAVEL.Wizards.Resources.PNG_eVista_48x48.secure_yellow_48x48

    End Sub

    Private Sub cmbShiftTiers_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbShiftTiers.SelectedIndexChanged
        If Me.cmbShiftTiers.SelectedIndex >= 0 Then
            Dim lblShiftTier As Label

            ' Hides every label lblShiftTier1 to lblShiftTier(ShiftLevelCount) first, so labels
            ' from a previously selected tier do not stay visible.
            For i As Integer = 1 To DataObjects.ShiftTier.ShiftLevelCount
                lblShiftTier = Me.pnlShiftTiers.Controls("lblShiftTier" & i.ToString())
                lblShiftTier.Visible = False
                lblShiftTier.Enabled = False
            Next

            For Each shift As ShiftLevel In DirectCast(Me.cmbShiftTiers.SelectedItem, ShiftTier).Shifts
                ' Each label is found by the shift's number, so ShiftNumber must lie within 1 to
                ' ShiftLevelCount.
                lblShiftTier = Me.pnlShiftTiers.Controls("lblShiftTier" & shift.ShiftNumber.ToString())
                lblShiftTier.Visible = True
                ' PriceNumber is one-based: a PriceNumber of 3 reads PriceLevels(2).
                lblShiftTier.Text = String.Format("'{0}' shift uses '{1}' price level", shift.Name, Me.Frame.GetSession(Of Concept)("ConceptRef").PriceLevels(shift.PriceNumber - 1).Name())
            Next
        End If
    End Sub

    Private Sub cmdOverridePriceLevels_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOverridePriceLevels.Click
        Me.Frame.Go(GetType(MenuEnterPriceLevelPerShift))
    End Sub

    Private Sub lnkHelp_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelp.LinkClicked
        Me.Frame.HelpDialog.Show()
    End Sub

    Private Sub SetNextPage()

        If Me.Frame.GetSession(Of Menu)("MenuRef").UseTaxOverrides Then
            Me.NextPage = GetType(MenuEnterTaxes)
        Else
            '// Determine if tax overrides were already set up to decide which page to go to first
            If Me.Frame.GetSession(Of Menu)("MenuRef").UseTaxOverrides Then
                Me.NextPage = GetType(MenuEnterTaxes)
            Else
                Me.NextPage = GetType(MenuSelectTaxTier)
            End If
        End If
    End Sub
    Private Sub SetPropertiesFromResources()
        Me.Title = "Price levels used on this menu"

        ' Modes other than add, copy or modify leave HeaderTitle unchanged.
        Select Case Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
            Case WizardUtilities.WizardMode.WizardAdd, WizardUtilities.WizardMode.WizardCopy
                Me.HeaderTitle = String.Format("Adding '{0}'", Me.Frame.GetSession(Of Menu)("MenuRef").Name)
            Case WizardUtilities.WizardMode.WizardModify
                Me.HeaderTitle = String.Format("Managing '{0}'", Me.Frame.GetSession(Of Menu)("MenuRef").Name)
        End Select

        Me.Frame.HelpDialog.Title = Me.lnkHelp.Text
        Me.Frame.HelpDialog.HelpText = Global.CyvoFen.MELVAVEL.Wizards.Resources.Menu.Text.MenuSelectPriceLevels_HelpText

    End Sub
End Class
