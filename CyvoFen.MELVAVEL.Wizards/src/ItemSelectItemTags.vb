' Implements a wizard page where the user ticks which tags apply to the current item, one tag type
' at a time. On entering the page, the header and next page are set, the item's tag links are
' loaded and the tag-type combo is filled. Choosing a type rebuilds the grid, and ticking or
' unticking a row adds or removes links in the concept. The concept and item are read from the
' wizard session on every access, so all handlers share the same objects.
Imports CyvoFen.MELVAVEL.DataObjects
Imports TorreTo.Data
Imports TorreTo.Shell.Wizard

Public Class ItemSelectItemTags

#Region "Properties"
    Private ReadOnly Property Concept() As Concept
        Get
            Return Me.Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property

    Private ReadOnly Property Item() As Item
        Get
            Return Me.Frame.GetSession(Of Item)("ItemRef")
        End Get
    End Property

#End Region

#Region "Event Handling"

    Private Sub ItemSelectItemTags_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
    End Sub

    Private Sub ItemSelectItemTags_WizardPageEnter(ByVal sender As Object, ByVal e As PageEventArgs) Handles Me.WizardPageEnter
        ' Form fields setup by configuration
        SetPropertiesFromResources()

        ' Load page data
        LoadData()
    End Sub

    Private Sub ItemSelectItemTags_WizardPageLeave(ByVal sender As Object, ByVal e As PageEventArgs) Handles Me.WizardPageLeave
    End Sub

    ''' <summary>
    ''' Rebuilds the grid for the chosen type, one row per tag, with the checkbox ticked when a link
    ''' already exists.
    ''' </summary>
    Private Sub cmbItemTagType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbItemTagType.SelectedIndexChanged

        If cmbItemTagType.SelectedIndex < 0 OrElse cmbItemTagType.SelectedItem Is Nothing Then
            Exit Sub
        End If

        Dim itemTagType As ItemTagType = CType(cmbItemTagType.SelectedItem, ItemTagType)

        ' Clear the grid and bind new availability list
        dgvItemTags.Rows.Clear()

        For Each itemTag As ItemTag In itemTagType.ItemTags
            dgvItemTags.Rows.Add(itemTag.ID, itemTag.Name, IsTagAssigned(itemTag.ID))
        Next

        dgvItemTags.Refresh()

    End Sub

    Private Sub dgvItemTags_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvItemTags.CellValueChanged
        ' Ignores header-row changes, edits outside the checkbox column, and changes made when the
        ' wizard session is gone.
        If e.RowIndex = -1 OrElse e.ColumnIndex <> dgvItemTags.Columns("clmnApplyTag").Index OrElse Me.Frame.WizardSession Is Nothing Then Exit Sub

        ' Column 0 holds the tag ID placed there by the row add in the combo handler.
        Dim itemTagID As Guid = CType(dgvItemTags.Rows(e.RowIndex).Cells(0).Value, Guid)

        ' A tick adds a link between this tag and the current item.
        If dgvItemTags.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = True Then
            Me.Concept.ItemTagItems.Add(New ItemTagItem With {.ItemTagID = itemTagID, .ItemID = Me.Item.ID})
        Else
            ' Unticking removes every link matching the tag and item. The matches are copied with
            ' ToList first, so the collection is not changed while it is being enumerated.
            If (From t As ItemTagItem In Me.Concept.ItemTagItems Where t.ItemTagID = itemTagID AndAlso t.ItemID = Me.Item.ID).Any Then
                Dim existingTagItems = (From t As ItemTagItem In Me.Concept.ItemTagItems Where t.ItemTagID = itemTagID AndAlso t.ItemID = Me.Item.ID).ToList

                For Each existingTagItem In existingTagItems
                    Me.Concept.ItemTagItems.Remove(existingTagItem, True)
                Next
            End If
        End If

    End Sub

#End Region

#Region "Methods"

    Private Sub LoadData()
        ' In copy mode, links are not reloaded from storage, so the ones already held in the
        ' concept stay.
        If Not (Me.Frame.WizardSession.Item("WizardMode") = WizardUtilities.WizardMode.WizardCopy) Then
            Me.Concept.LoadItemTagItems(Me.Item.ID)
        End If

        cmbItemTagType.Items.Clear()
        cmbItemTagType.Items.AddRange(Me.Concept.ItemTagTypes.ToArray)

        ' Bind combo and text fields
        cmbItemTagType.ValueMember = "ID"
        cmbItemTagType.DisplayMember = "NumberName"

        dgvItemTags.Rows.Clear()
        ' Setting index 0 raises SelectedIndexChanged, which fills the grid. With no tag types,
        ' the grid stays empty.
        If cmbItemTagType.Items.Count > 0 Then
            cmbItemTagType.SelectedIndex = 0
        End If
        cmbItemTagType.Focus()

    End Sub

    Private Function IsTagAssigned(ByVal itemTagId As Guid) As Boolean

        ' True when the concept holds at least one link for this tag and the current item.
        If (From t As ItemTagItem In Me.Concept.ItemTagItems Where t.ItemTagID = itemTagId AndAlso t.ItemID = Me.Item.ID).Any() Then
            Return True
        End If

        Return False

    End Function

    Private Sub SetPropertiesFromResources()

        dgvItemTags.AllowUserToDeleteRows = False

        Me.Title = "Assign Item Tags"

        ' Modify mode shows the managing header and any other mode shows the adding header, both
        ' filled with the item name.
        If Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode") = WizardUtilities.WizardMode.WizardModify Then
            Me.HeaderTitle = String.Format(Resources.Generic.Text.WizardHeader_Managing, Item.Name)
        Else
            Me.HeaderTitle = String.Format(Resources.Generic.Text.WizardHeader_Adding, Item.Name)
        End If

        Me.NextPage = GetType(ItemSaveExit)

    End Sub

#End Region


End Class
