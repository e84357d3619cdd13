' Wizard page that moves the items of a chosen major or minor category onto the price tier group
' held in the wizard session, after the user maps each tier of that group to a source tier.
' Picking categories rebuilds a grid with one row per tier of the group and a combo column listing
' the enabled tiers of other groups that items in the category use. Saving checks the choices,
' builds a new-to-source tier dictionary and, once confirmed, passes it with the categories to a
' background worker. The worker applies the change and reloads the concept's items, and its
' completion handler either shows the error or finishes the wizard.
Imports Cyvofen.MELVAVEL.DataObjects
Imports CyvoFen.MELVAVEL.Wizards.Resources
Imports TorreTo.Shell.Wizard
Imports TorreTo.Data
Imports TorreTo.Data.Connectivity

Public Class PriceTierChangeItemPriceTierGroup

    ''' <summary>
    ''' Copy of the combo selections and the tier mapping, handed to the background worker so DoWork
    ''' reads no combo boxes.
    ''' </summary>
    Private Structure BackgroundArguments
        Public SelectedMajor As MajorCategory
        Public SelectedMinor As MinorCategory
        Public TierMappings As Dictionary(Of PriceTier, PriceTier)
    End Structure

#Region "Properties"

    ''' <summary>
    ''' These properties read and write the wizard session by string key, so other pages of the same
    ''' wizard see the same values.
    ''' </summary>
    Public ReadOnly Property Concept() As Concept
        Get
            Return Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property

    Public Property PriceTierGroup() As PriceTierGroup
        Get
            Return Frame.WizardSession("PriceTierGroupRef")
        End Get
        Set(ByVal value As PriceTierGroup)
            Frame.WizardSession("PriceTierGroupRef") = value
        End Set
    End Property

    Public Property PriceTier() As PriceTier
        Get
            Return Frame.WizardSession("PriceTierRef")
        End Get
        Set(ByVal value As PriceTier)
            Frame.WizardSession("PriceTierRef") = value
        End Set
    End Property

    Public Property WizardMode() As WizardUtilities.WizardMode
        Get
            Return Frame.WizardSession("WizardMode")
        End Get
        Set(ByVal value As WizardUtilities.WizardMode)
            Frame.WizardSession("WizardMode") = value
        End Set
    End Property

    Public Property ViewSubscriptionPage() As Boolean
        Get
            Return Frame.WizardSession("ViewSubscriptionPage")
        End Get
        Set(ByVal value As Boolean)
            Frame.WizardSession("ViewSubscriptionPage") = value
        End Set
    End Property

#End Region

#Region "Form events"


    Private Sub PriceTierChangeItemPriceTierGroup_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' Rebuilds the major list on every entry. Setting index 0 raises SelectedIndexChanged, which
    ''' fills the minor list and builds the grid.
    ''' </summary>
    Private Sub PriceTierChangeItemPriceTierGroup_WizardPageEnter(sender As Object, e As PageEventArgs) Handles Me.WizardPageEnter

        SetPropertiesFromResources()

        cmbMajorCategory.Items.Clear()
        cmbMajorCategory.Items.AddRange(Concept.MajorCategories.ToArray)

        If cmbMajorCategory.Items.Count > 0 Then
            cmbMajorCategory.SelectedIndex = 0
        End If

    End Sub

    Private Sub PriceTierChangeItemPriceTierGroup_WizardPageLeave(sender As Object, e As PageEventArgs) Handles Me.WizardPageLeave


    End Sub

    Private Sub cmbMajorCategory_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbMajorCategory.SelectedIndexChanged

        ' The minor list is rebuilt from the new major selection. With no minor selected,
        ' UpdateDataGridView filters items by the major category.
        cmbMinorCategory.Items.Clear()
        If cmbMajorCategory.SelectedIndex > -1 Then
            cmbMinorCategory.Items.AddRange(CType(cmbMajorCategory.SelectedItem, MajorCategory).MinorCategories.ToArray)
        End If

        UpdateDataGridView()

    End Sub

    Private Sub cmbMinorCategory_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbMinorCategory.SelectedIndexChanged

        UpdateDataGridView()

    End Sub

    ''' <summary>
    ''' Checks that both categories are chosen and that every row has a source tier, then asks for
    ''' confirmation and starts the worker.
    ''' </summary>
    Private Sub cmdSaveChangesYes_Click(sender As Object, e As EventArgs) Handles cmdSaveChangesYes.Click

        If Me.cmbMajorCategory.SelectedIndex = -1 Then

            MessageBox.Show("You must select a Major Category to complete this action", "Data Missing", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub

        End If

        If Me.cmbMinorCategory.SelectedIndex = -1 Then

            MessageBox.Show("You must select a Minor Category to complete this action", "Data Missing", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub

        End If

        ' Commits any combo cell still being edited, so the DataTable holds the last choice before
        ' the null check below.
        dgvPriceTierGroupAssignments.EndEdit()

        For Each dataRow As DataRow In DirectCast(dgvPriceTierGroupAssignments.DataSource, DataTable).Rows

            ' Column 1 holds the source tier's Id. Any empty row stops the save with nothing
            ' changed.
            If dataRow.IsNull(1) Then
                MessageBox.Show("You must set a Source Price Tier for each New Price Tier", "Data Missing", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

        Next

        ' Keyed by every tier of the target group, so each tier has an entry even if no grid row
        ' sets it.
        Dim tierMappings As New Dictionary(Of PriceTier, PriceTier)

        ' Populate all rows with nulls
        For Each newPriceTier As PriceTier In Me.PriceTierGroup.PriceTiers
            tierMappings.Add(newPriceTier, Nothing)
        Next

        If Me.dgvPriceTierGroupAssignments.DataSource IsNot Nothing Then

            ' Override nulls
            For Each mapping As DataRow In DirectCast(dgvPriceTierGroupAssignments.DataSource, DataTable).Rows

                If Not mapping.IsNull(1) Then
                    ' The cell holds a Guid because the combo column's ValueMember is Id. That
                    ' Guid is resolved to a PriceTier through the concept's full tier lookup.
                    tierMappings(CType(mapping(0), PriceTier)) = Concept.GetAllPriceTiers()(CType(mapping(1), Guid))
                End If

            Next

        End If


        If MessageBox.Show("Are you sure you want to change all the items in the selected categories to this price tier group, this action can not be undone.", "Confirm Price Tier Group Change", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then

            Me.pgUpdatingItems.Style = ProgressBarStyle.Marquee
            Me.pgUpdatingItems.Visible = True

            ' Disabled while the worker runs so the save cannot start twice. The completion
            ' handler turns it back on only after an error.
            cmdSaveChangesYes.Enabled = False

            bwMakeChanges.RunWorkerAsync(New BackgroundArguments With {.SelectedMajor = DirectCast(Me.cmbMajorCategory.SelectedItem, MajorCategory), .SelectedMinor = DirectCast(Me.cmbMinorCategory.SelectedItem, MinorCategory), .TierMappings = tierMappings})

        End If

    End Sub

    Private Sub bwMakeChanges_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bwMakeChanges.DoWork

        Dim args As BackgroundArguments = CType(e.Argument, BackgroundArguments)

        ' With a minor category the change is applied to the minor category only. Otherwise it is
        ' applied to the whole major category.
        If args.SelectedMajor IsNot Nothing AndAlso args.SelectedMinor Is Nothing Then

            args.SelectedMajor.SetPriceTierGroup(Me.PriceTierGroup, args.TierMappings)

        ElseIf args.SelectedMajor IsNot Nothing AndAlso args.SelectedMinor IsNot Nothing Then

            args.SelectedMinor.SetPriceTierGroup(Me.PriceTierGroup, args.TierMappings)

        End If

        ' Reloads the concept's items after the change, still on the worker thread, before the
        ' completion handler runs.
        Concept.LoadItems(False)

    End Sub

    Private Sub bwMakeChanges_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwMakeChanges.RunWorkerCompleted

        'If we are not on the UI thread, invoke on the main thread before finishing the wizard
        If Me.InvokeRequired Then
            ' Calls this same handler again on the UI thread with the same arguments and leaves
            ' the current call.
            Invoke(New System.ComponentModel.RunWorkerCompletedEventHandler(AddressOf bwMakeChanges_RunWorkerCompleted), sender, e)
            Return
        End If

        ' On failure the progress bar is hidden and save is turned back on, so the user can retry
        ' without leaving the page.
        If e.Error IsNot Nothing Then
            Me.pgUpdatingItems.Visible = False
            cmdSaveChangesYes.Enabled = True
            MessageBox.Show(e.Error.Message, "Price Tier Group Change", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        ' Reached only when the worker raised no error.
        Frame.Finish()

    End Sub

#End Region

#Region "Methods"

    ''' <summary>
    ''' Rebuilds the mapping grid and the source tier choices for the current category selection. It
    ''' is called after either category combo changes.
    ''' </summary>
    Private Sub UpdateDataGridView()

        If Me.dgvPriceTierGroupAssignments.DataSource IsNot Nothing Then
            ' Empties the previous table's rows before a new table is built and bound.
            DirectCast(Me.dgvPriceTierGroupAssignments.DataSource, DataTable).Rows.Clear()
        End If

        Dim dt As New DataTable("Mappings")

        dt.Columns.Add("New Price Tier", GetType(PriceTier))
        ' Typed Guid to match the combo column's ValueMember, so a chosen tier is stored as its
        ' Id.
        dt.Columns.Add("Source Price Tier", GetType(Guid))

        For Each newPriceTier As PriceTier In Me.PriceTierGroup.PriceTiers
            dt.Rows.Add(newPriceTier, Nothing)
        Next

        Me.dgvPriceTierGroupAssignments.Columns(0).DataPropertyName = "New Price Tier"
        Me.dgvPriceTierGroupAssignments.Columns(1).DataPropertyName = "Source Price Tier"
        With DirectCast(Me.dgvPriceTierGroupAssignments.Columns(1), DataGridViewComboBoxColumn)
            .DisplayMember = "Name"
            .ValueMember = "Id"
        End With

        ''Only populate source price tier for items in that category. 
        ''This populates a sorted list of price tier groups size of items in each of those price tier groups pattern matches possible price tiers to show

        Dim builder As QueryBuilder = (New Item).QueryBuilder

        Dim paramCategoryId As New SqlClient.SqlParameter("@CategoryId", Guid.Empty)
        ' Adds a computed column: a subquery that counts all items sharing the current row's price
        ' tier group, across every category.
        builder.Schema.Rows.Add("(Select Count(*) from [MELVAVEL.Items] Where PriceTierGroupId = " & builder.GetQualifiedColumn("PriceTierGroupId") & ") as 'ItemsInSamePriceTierGroup'", "ItemsInSamePriceTierGroup")

        ' Without a major selection the grid keeps its old binding and the save button keeps its
        ' current state.
        If Me.cmbMajorCategory.SelectedIndex >= 0 Then

            If Me.cmbMinorCategory.SelectedIndex >= 0 Then
                builder.AppendWhere(builder.GetQualifiedColumn("MinorCategoryId") & " = @CategoryId")
                ' The parameter value is set here and below, in the same branch that adds the
                ' matching filter.
                paramCategoryId.Value = DirectCast(Me.cmbMinorCategory.SelectedItem, MinorCategory).ID
            Else
                builder.AppendWhere(builder.GetQualifiedColumn("MajorCategoryId") & " = @CategoryId")
                paramCategoryId.Value = DirectCast(Me.cmbMajorCategory.SelectedItem, MajorCategory).ID
            End If

            Dim itemsPerPriceTierGroupSorted As New Dictionary(Of Guid, Integer)

            Using dataTable As DataTable = CType(Me.Concept, TorreTo.Data.DataObject).Connection.ExecuteDataTable(builder.GetSelectQuery(), paramCategoryId)

                If dataTable IsNot Nothing AndAlso dataTable.Rows.Count > 0 Then

                    For Each row As DataRow In dataTable.Rows

                        ' The target group is skipped, so its own tiers are never offered as
                        ' sources.
                        If CType(row("PriceTierGroupId"), Guid) <> Me.PriceTierGroup.ID Then
                            ' Each group is kept once with its item count, and is read back
                            ' below in ascending order of how many items use it.
                            itemsPerPriceTierGroupSorted(CType(row("PriceTierGroupId"), Guid)) = CInt(row("ItemsInSamePriceTierGroup"))
                        End If

                    Next

                End If

            End Using

            ''Populate price tiers to possible price tier list, for each possible price tier group add its price tiers
            Dim possiblePriceTierGroups As DataGridViewComboBoxColumn = DirectCast(Me.dgvPriceTierGroupAssignments.Columns(1), DataGridViewComboBoxColumn)

            ' Emptied so choices left from an earlier category selection are not offered.
            possiblePriceTierGroups.Items.Clear()

            ''Ordered by usage
            For Each priceTierGroupId As Guid In (From kv In itemsPerPriceTierGroupSorted Order By kv.Value Select kv.Key)

                If priceTierGroupId <> Me.PriceTierGroup.ID Then
                    ' Disabled tiers are left out, so they cannot be chosen as a source.
                    Dim possiblePriceTiers = (From pt In Me.Concept.PriceTierGroups(priceTierGroupId).PriceTiers Where Not pt.Disabled = True Select pt).ToList
                    possiblePriceTierGroups.Items.AddRange(possiblePriceTiers.ToArray)
                End If

            Next

            'Disable the finish button if there are no possible price tier groups
            cmdSaveChangesYes.Enabled = possiblePriceTierGroups.Items.Count > 0

            ' Bound only after the combo items are filled, so each source cell can show its value
            ' from the current list.
            dgvPriceTierGroupAssignments.DataSource = dt

            With dgvPriceTierGroupAssignments.Columns(0)
                ' Example: a grid 400 pixels wide gives the read-only tier column 400 / 2 - 10 =
                ' 190 pixels, and the source column fills the rest.
                .Width = dgvPriceTierGroupAssignments.Width / 2 - 10
                .ReadOnly = True
            End With

            With dgvPriceTierGroupAssignments.Columns(1)
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            End With

        End If

    End Sub

    ''' <summary>
    ''' Sets the page title and save button image each time the page is entered.
    ''' </summary>
    Private Sub SetPropertiesFromResources()

        Me.Title = "Change item price tier groups by category"
        Me.cmdSaveChangesYes.Image = PriceTiers.Images.price_shield_warn_48x48

        ' The save button stays disabled until UpdateDataGridView finds at least torreto tier.
        cmdSaveChangesYes.Enabled = False

    End Sub

#End Region

End Class
