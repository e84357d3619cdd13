' A wizard page where the user picks the price tier group for an item. In edit modes it can also
' map each tier of the new group to a tier of the item's current group. Entering the page fills
' the combo box and preselects a group. Every selection change rebuilds the mapping grid. Leaving
' the page writes the choice back to the item, and only does so when the group actually changed.
' The concept, the item and the mode all come from the wizard frame's session.
Imports System.ComponentModel
Imports TorreTo.Shell.Wizard
<ToolboxItem(False)> _
Public Class ItemSelectPriceTierGroup

#Region " Private Properties "

    ''' <summary>
    ''' These properties return Nothing when the page has no frame, instead of failing on the
    ''' session lookup.
    ''' </summary>
    Private ReadOnly Property Concept() As CyvoFen.MELVAVEL.DataObjects.Concept
        Get
            If Not Me.Frame Is Nothing Then
                Return Me.Frame.GetSession(Of CyvoFen.MELVAVEL.DataObjects.Concept)("ConceptRef")
            Else
                Return Nothing
            End If
        End Get
    End Property

    Private ReadOnly Property WizardMode() As WizardUtilities.WizardMode
        Get
            If Not Me.Frame Is Nothing Then
                Return Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
            Else
                Return Nothing
            End If
        End Get
    End Property

    Private ReadOnly Property Item() As DataObjects.Item
        Get
            If Not Me.Frame Is Nothing Then
                Return Me.Frame.GetSession(Of DataObjects.Item)("ItemRef")
            Else
                Return Nothing
            End If
        End Get
    End Property

#End Region

#Region " Wizard page implementation "

    Private Sub ItemSelectPriceTierGroup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Dock = DockStyle.Fill

        ' The next page is fixed when the page loads, so the wizard mode must already be in the
        ' session by then.
        If WizardMode = WizardUtilities.WizardMode.WizardMultiRecordChange Then
            Me.NextPage = GetType(ItemSelectPriceTierOption)
        Else
            Me.NextPage = GetType(ItemSelectStartEndDate)
        End If

    End Sub

    Private Sub ItemSelectPriceTierGroup_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter

        ' Fill the price tier combo box with applicable price tiers group
        cmbPriceTierGroups.Items.Clear()
        For Each tiergroup As DataObjects.PriceTierGroup In Concept.PriceTierGroups
            ' Groups without tiers are skipped, so a chosen group always has at least one tier to
            ' map.
            If tiergroup.PriceTiers.Count > 0 Then cmbPriceTierGroups.Items.Add(tiergroup)
        Next

        ' Select the currently selected price tier if any
        If Item.PriceTierGroupId <> Guid.Empty Then
            For Each tiergroup As DataObjects.PriceTierGroup In cmbPriceTierGroups.Items
                If tiergroup.ID = Item.PriceTierGroupId Then
                    cmbPriceTierGroups.SelectedItem = tiergroup
                    Exit For
                End If
            Next
        Else
            ' Selecting index 0 raises SelectedIndexChanged, which rebuilds the grid. For an item
            ' with no group yet, this choice differs from Guid.Empty, so leaving the page assigns
            ' it.
            If cmbPriceTierGroups.Items.Count > 0 Then cmbPriceTierGroups.SelectedIndex = 0
        End If

        ' Set page properties from resources
        SetPropertiesFromResources()

    End Sub

    Private Sub ItemSelectPriceTierGroup_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave

        ' Only update the item if there was a change
        If cmbPriceTierGroups.SelectedIndex >= 0 AndAlso Item.PriceTierGroupId <> CType(cmbPriceTierGroups.SelectedItem, DataObjects.PriceTierGroup).ID Then

            ' Collect the tier mappings
            Dim mappings As New Dictionary(Of DataObjects.PriceTier, DataObjects.PriceTier)
            ' Every tier of the new group starts mapped to Nothing, so tiers the user leaves blank
            ' stay unmapped.
            For Each tier As DataObjects.PriceTier In CType(cmbPriceTierGroups.SelectedItem, DataObjects.PriceTierGroup).PriceTiers
                mappings.Add(tier, Nothing)
            Next

            ' Collect the price level mappings from the data table
            If Not (dgvPriceTierGroupAssignments.DataSource Is Nothing) Then

                ' End grid edit to save the last change
                dgvPriceTierGroupAssignments.EndEdit()

                ' Get the item price levels from the grid
                For Each dr As DataRow In CType(dgvPriceTierGroupAssignments.DataSource, DataTable).Rows
                    ' Column 1 holds the Id of a tier in the item's current group, which is
                    ' converted back to that tier object. This works because Item.PriceTierGroup
                    ' has not been replaced yet. Rows with a null source keep their Nothing
                    ' mapping.
                    If Not dr.IsNull(1) Then mappings.Item(CType(dr.Item(0), DataObjects.PriceTier)) = Item.PriceTierGroup.PriceTiers(CType(dr.Item(1), Guid))
                Next

            End If

            ' Apply the price level list to the item
            If WizardMode = WizardUtilities.WizardMode.WizardAdd OrElse WizardMode = WizardUtilities.WizardMode.WizardCopy Then
                Item.PriceTierGroup = CType(cmbPriceTierGroups.SelectedItem, DataObjects.PriceTierGroup)
            Else
                Item.SetPriceTierGroup(DirectCast(cmbPriceTierGroups.SelectedItem, DataObjects.PriceTierGroup), mappings)
            End If

        End If

    End Sub

    Private Sub cmbPriceTierGroups_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPriceTierGroups.SelectedIndexChanged

        ' Update the data grid view
        UpdateDataGridView()

    End Sub

    ''' <summary>
    ''' Rebuilds the mapping grid for the current selection. Rows of the previous table are cleared
    ''' first, so a hidden grid never keeps stale mappings.
    ''' </summary>
    Private Sub UpdateDataGridView()

        ' Clear rows
        If Not (dgvPriceTierGroupAssignments.DataSource Is Nothing) Then CType(dgvPriceTierGroupAssignments.DataSource, DataTable).Rows.Clear()

        ' In Add and Copy modes the grid is always hidden, so no source tiers can be picked.
        If WizardMode <> WizardUtilities.WizardMode.WizardAdd AndAlso WizardMode <> WizardUtilities.WizardMode.WizardCopy Then

            ' Example: in Modify mode, with the item in group A, choosing group B with tiers B1
            ' and B2 gives two rows. Each row's source combo lists A's tiers.
            If cmbPriceTierGroups.SelectedIndex >= 0 AndAlso Item.PriceTierGroupId <> CType(cmbPriceTierGroups.SelectedItem, DataObjects.PriceTierGroup).ID Then

                dgvPriceTierGroupAssignments.Visible = True

                ' Populate the data grid view with mappings based on comparison records
                Dim dt As New DataTable("Mappings")

                ' Add the columns
                dt.Columns.Add("New Price Tier", GetType(CyvoFen.MELVAVEL.DataObjects.PriceTier))
                ' The source column is typed Guid because the combo column stores each tier's Id
                ' (ValueMember). The leave handler looks that Id up again.
                dt.Columns.Add("Source Price Tier", GetType(Guid))

                ' Fill with rows
                For Each tier As CyvoFen.MELVAVEL.DataObjects.PriceTier In CType(cmbPriceTierGroups.SelectedItem, DataObjects.PriceTierGroup).PriceTiers
                    dt.Rows.Add(tier, Nothing)
                Next

                ' Set columns to expected order
                dgvPriceTierGroupAssignments.Columns(0).DataPropertyName = "New Price Tier"
                dgvPriceTierGroupAssignments.Columns(1).DataPropertyName = "Source Price Tier"
                With CType(dgvPriceTierGroupAssignments.Columns(1), DataGridViewComboBoxColumn)
                    .DisplayMember = "Name"
                    .ValueMember = "Id"
                End With

                ' Initialize the source and destination combo boxes
                With CType(dgvPriceTierGroupAssignments.Columns(1), DataGridViewComboBoxColumn)
                    .Items.Clear()
                    ' The source choices come from the item's current group, not the newly
                    ' selected one.
                    .Items.AddRange(Item.PriceTierGroup.PriceTiers.ToArray)
                End With

                ' Initialize data source
                dgvPriceTierGroupAssignments.DataSource = dt

                ' Set column widths
                With dgvPriceTierGroupAssignments.Columns(0)
                    ' The new-tier column takes half the grid width minus 10, e.g. 400 px gives
                    ' 190. The source column fills the rest.
                    .Width = CInt(dgvPriceTierGroupAssignments.Width / 2 - 10)
                    .ReadOnly = True
                End With
                With dgvPriceTierGroupAssignments.Columns(1)
                    .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                End With

            Else
                dgvPriceTierGroupAssignments.Visible = False
            End If
        Else
            dgvPriceTierGroupAssignments.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Only the title is set here; the help text is left as it is.
    ''' </summary>
    Private Sub SetPropertiesFromResources()

        ' Set page title
        Me.Title = "Select item price tier group"

    End Sub

#End Region

End Class
