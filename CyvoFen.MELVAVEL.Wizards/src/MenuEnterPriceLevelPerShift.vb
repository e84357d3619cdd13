' Lets the user choose, for each shift level, which of the concept's price levels the menu in
' session under "MenuRef" uses. On entering the page the shift overrides are switched on and one
' combo box per shift is bound to the price levels of the session's "ConceptRef", preselecting any
' saved override. On leaving, the menu's overrides are cleared and rebuilt from the combo boxes.
' The switch button turns overrides off and jumps to the shift-tier price level page instead.
Imports Cyvofen.MELVAVEL.DataObjects
Imports CyvoFen.MELVAVEL.Wizards.WizardUtilities

<System.ComponentModel.ToolboxItem(False)> _
Public Class MenuEnterPriceLevelPerShift

#Region " Properties "


#End Region

#Region " Page Events "

    Private Sub MenuEnterPriceLevelPerShift_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill

        ' The next page is chosen once, from the menu's tax setting at load time.
        Me.SetNextPage()
    End Sub

    Private Sub MenuEnterPriceLevelPerShift_WizardPageEnter(sender As Object, e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        Me.SetPropertiesFromResources()
        Frame.GetSession(Of Menu)("MenuRef").UseShiftOverrides = True
        ' Shifts are numbered from 1, and pnlShifts must hold a combo box named
        ' cmbShiftMapToPrice1 up to this count, or DirectCast fails.
        For i As Integer = 1 To DataObjects.ShiftTier.ShiftLevelCount
            With DirectCast(pnlShifts.Controls("cmbShiftMapToPrice" & i.ToString), ComboBox)
                .Visible = True
                ' Each combo gets its own new table, so the combos keep separate selections
                ' instead of sharing one binding position.
                .DataSource = PopulatePriceLevels()
                .ValueMember = "PriceLevelNumber"
                .DisplayMember = "PriceLevelName"
                If Frame.GetSession(Of Menu)("MenuRef").ShiftOverrides.ContainsKey(i) Then
                    .SelectedValue = Frame.GetSession(Of Menu)("MenuRef").ShiftOverrides(i).OverrideShiftPriceLevel
                Else
                    ' A shift with no saved override starts on price level number 1.
                    .SelectedValue = 1
                End If
            End With
        Next

    End Sub

    Private Sub MenuEnterPriceLevelPerShift_WizardPageLeave(sender As Object, e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
        Dim currentMenu As Cyvofen.MELVAVEL.DataObjects.Menu = Frame.GetSession(Of Menu)("MenuRef")

        ' Clearing first means the collection ends up with exactly one entry per shift, keyed 1 to
        ' ShiftLevelCount.
        currentMenu.ShiftOverrides.Clear(True)

        Dim shift As MenuShiftOverride
        For i As Integer = 1 To DataObjects.ShiftTier.ShiftLevelCount
            shift = New Cyvofen.MELVAVEL.DataObjects.MenuShiftOverride()
            shift.MenuID = currentMenu.ID
            ' A combo with no selection gives Nothing here, which CInt turns into 0.
            shift.OverrideShiftPriceLevel = CInt(DirectCast(pnlShifts.Controls("cmbShiftMapToPrice" & i.ToString), ComboBox).SelectedValue)
            shift.Number = i
            currentMenu.ShiftOverrides.Add(i, shift)
        Next
    End Sub

#End Region

#Region " Button Events "

    Private Sub cmdSwitchToShiftTiers_Click(sender As Object, e As EventArgs) Handles cmdSwitchToShiftTiers.Click
        ' Overrides are turned off before navigating, so the menu then uses shift tiers.
        Me.Frame.GetSession(Of Menu)("MenuRef").UseShiftOverrides = False
        Me.Frame.Go(GetType(MenuSelectPriceLevels))
    End Sub

    Private Sub lblHelpText_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblHelpText.LinkClicked
        Me.Frame.HelpDialog.Show()
    End Sub

#End Region

#Region " Pouplate Override "
    ''' <summary>
    ''' Column names must match the ValueMember and DisplayMember set on the combos. For example, a
    ''' price level named "Happy Hour" with number 3 shows that name and stores 3 as the override.
    ''' </summary>
    Private Function PopulatePriceLevels() As DataTable
        Dim priceLevelsTable As New DataTable
        priceLevelsTable.Columns.Add("PriceLevelName", GetType(String))
        priceLevelsTable.Columns.Add("PriceLevelNumber", GetType(Integer))

        For Each priceLevel As PriceLevel In Frame.GetSession(Of Concept)("ConceptRef").PriceLevels
            Dim drow As DataRow = priceLevelsTable.NewRow
            drow("PriceLevelName") = priceLevel.Name
            drow("PriceLevelNumber") = priceLevel.PriceNumber
            priceLevelsTable.Rows.Add(drow)
        Next
        Return priceLevelsTable
    End Function

#End Region

#Region " Helper Functions "

    ''' <summary>
    ''' Leads to MenuEnterTaxes when the menu uses tax overrides, otherwise to MenuSelectTaxTier.
    ''' </summary>
    Private Sub SetNextPage()
        ' Set the next page to be the select menu tax tier page.
        If Frame.GetSession(Of Menu)("MenuRef").UseTaxOverrides Then
            Me.NextPage = GetType(MenuEnterTaxes)
        Else
            If Frame.GetSession(Of Menu)("MenuRef").UseTaxOverrides Then
                Me.NextPage = GetType(MenuEnterTaxes)
            Else
                Me.NextPage = GetType(MenuSelectTaxTier)
            End If
        End If
    End Sub

    Private Sub SetPropertiesFromResources()
        Me.Title = "Select the price levels you want used for this menu"

        ' Any other mode leaves HeaderTitle as it was.
        Select Case Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
            Case WizardUtilities.WizardMode.WizardAdd, WizardUtilities.WizardMode.WizardCopy
                Me.HeaderTitle = String.Format("Adding '{0}'", Frame.GetSession(Of Menu)("MenuRef").Name)
            Case WizardUtilities.WizardMode.WizardModify
                Me.HeaderTitle = String.Format("Managing '{0}'", Frame.GetSession(Of Menu)("MenuRef").Name)
        End Select
        Me.cmdSwitchToShiftTiers.Image = Resources.PNG_eVista_48x48.secure_yellow_48x48
        Me.Frame.HelpDialog.Title = lblHelpText.Text
        Me.Frame.HelpDialog.HelpText = Resources.Menu.Text.MenuEnterPriceLevelPerShift_HelpText
    End Sub

#End Region


End Class
