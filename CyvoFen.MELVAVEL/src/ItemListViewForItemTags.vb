' Shows the items linked to item tags in a details list and reopens an item wizard when a row is
' double-clicked. SetData fills one row for each DataRow, keeps that row in the item's Tag, and
' sizes the columns. LaunchWizard loads the chosen item into the wizard session. After an OK it
' rebuilds the table, either for CurrentItemTag alone or merged across every tag of
' CurrentItemTagType, and labels each row with its tag name. RootWorkItem must be set before
' LaunchWizard runs, because every service lookup goes through it.
Imports Cyvofen.MELVAVEL.Wizards
Imports Cyvofen.MELVAVEL.DataObjects
Imports System.Guid
Imports TorreTo.CompositeUI.SmartParts
<SmartPart()> _
Partial Public Class ItemListViewForItemTags
    Inherits VistaListView

    ''' <summary>
    ''' This is read only when CurrentItemTag is Nothing after the wizard closes, so it must be set
    ''' in that case; all of its tags are then reloaded.
    ''' </summary>
    Public CurrentItemTagType As ItemTagType
    ''' <summary>
    ''' When set, the reload after the wizard shows only this tag's items; when Nothing, it shows
    ''' the items of all tags of CurrentItemTagType.
    ''' </summary>
    Public CurrentItemTag As ItemTag

    Public Overrides Property Text() As String
        Get
            Return m_Text
        End Get
        Set(ByVal value As String)
            m_Text = value
        End Set
    End Property

    ReadOnly Property Icon() As System.Drawing.Image
        Get
            Return Resources.Items.Images.barcode_24
        End Get
    End Property

    ''' <summary>
    ''' Holds the work item whose ConceptService supplies the current concept; LaunchWizard uses it
    ''' without a check.
    ''' </summary>
    WriteOnly Property RootWorkItem() As TorreTo.CompositeUI.WorkItem
        Set(ByVal value As TorreTo.CompositeUI.WorkItem)
            m_InnerRootWorkItem = value
        End Set
    End Property
#Region "Private Members"
    Private m_Text As String = "Item List - Item Tags"
    Private m_InnerRootWorkItem As TorreTo.CompositeUI.WorkItem = Nothing
#End Region

    Sub New()
        InitializeComponents()
    End Sub

    'Add items to the list view
    Private Sub InitializeComponents()
        Me.View = Windows.Forms.View.Details
        Me.Dock = DockStyle.Fill
        Me.FullRowSelect = True
        Me.GridLines = True
        Me.Columns.Add("Name", -1)
        Me.Columns.Add("Description", -1)
        Me.Columns.Add("Number", -2)
        Me.Columns.Add("Major", -1)
        Me.Columns.Add("Minor", -1)
        Me.Columns.Add("Project", -1)
        Me.Columns.Add("ItemTag", -2)
    End Sub

    ''' <summary>
    ''' Rebuilds the list from a table with Name, Description, Number, Major, Minor, Project and
    ''' ItemTag columns; a Nothing or empty table leaves the list empty with header-sized columns.
    ''' </summary>
    Public Sub SetData(ByVal dt As DataTable)
        Dim dr As DataRow
        Dim Item As ListViewItem
        Dim col As ColumnHeader

        Me.SuspendLayout()
        'Hide the list while loading
        Me.Visible = False
        Me.Items.Clear()

        If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
            For Each dr In dt.Rows
                ' The values become subitems in the same order as the headers added in
                ' InitializeComponents, so the two must be kept in step.
                Item = Me.Items.Add(dr.Item("Name").ToString)
                Item.SubItems.Add(dr.Item("Description").ToString)
                Item.SubItems.Add(dr.Item("Number"))
                Item.SubItems.Add(dr.Item("Major"))
                Item.SubItems.Add(dr.Item("Minor"))
                Item.SubItems.Add(dr.Item("Project"))
                Item.SubItems.Add(dr.Item("ItemTag"))
                ' The DataRow is kept so the double-click handler can read its ItemId column.
                Item.Tag = dr
                Item = Nothing
            Next
        End If

        ' With rows present, columns fit their content; with none, they fit their headers so the
        ' titles stay readable.
        For Each col In Me.Columns
            If Items.Count > 0 Then
                col.Width = -1
            Else
                col.Width = -2
            End If
        Next
        ' The Number column and the last column (ItemTag) are always sized to their headers,
        ' overriding the loop above.
        Columns(2).Width = -2
        Columns(Columns.Count - 1).Width = -2
        Me.Visible = True
        Me.ResumeLayout()

        ' Lets pending window messages run so the refreshed list is painted before control
        ' returns.
        System.Windows.Forms.Application.DoEvents()

    End Sub

    Private Sub ItemListViewForItemTags_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DoubleClick
        ' Only a single selection opens the wizard; the row's Tag is the DataRow stored by
        ' SetData, indexed here by its ItemId column.
        If Me.SelectedItems.Count = 1 Then
            ' Launch the edit action wizard with this item
            LaunchWizard(GetType(ItemSelectItemTags), Me.SelectedItems.Item(0).Tag("ItemId"))
        End If
    End Sub

    Friend Sub LaunchWizard(ByVal StartPage As System.Type, ByVal ItemId As Guid)
        ' Display the catalog item wizard
        Using wizard As New TorreTo.Shell.Wizard.AeroWizard

            Dim itemTable As DataTable
            Dim tagItemTable As DataTable
            Dim CurrentTag As ItemTag
            Dim CurrentRow As DataRow
            With wizard
                .Title = "Item"
                .HeaderImage = Resources.Items.Images.barcode_48
                .Frame.WizardSession("WizardMode") = WizardMode.Modify
                .Frame.SetSession("ConceptRef", m_InnerRootWorkItem.Services.Get(Of ConceptService).CurrentConcept)
                ' An empty Guid skips loading, so the wizard opens with no ItemRef in its session.
                If ItemId <> Guid.Empty Then
                    m_InnerRootWorkItem.Services.Get(Of ConceptService).CurrentConcept.Items.Item(ItemId).Load(True)
                    .Frame.WizardSession("ItemRef") = m_InnerRootWorkItem.Services.Get(Of ConceptService).CurrentConcept.Items.Item(ItemId)
                End If
                .Frame.Go(StartPage)
                If .ShowDialog(Me) = DialogResult.OK Then
                    m_InnerRootWorkItem.Services.Get(Of ConceptService).CurrentConcept = m_InnerRootWorkItem.Services.Get(Of ConceptService).CurrentConcept
                    If CurrentItemTag Is Nothing Then
                        itemTable = Nothing
                        ' If the tag type has no tags, itemTable stays Nothing and SetData shows an
                        ' empty list.
                        For Each CurrentTag In CurrentItemTagType.ItemTags
                            ' Each tag's items are fetched as their own table and given an ItemTag
                            ' column holding the tag's name. They are then merged into the first
                            ' table fetched, which collects the rows of all tags.
                            tagItemTable = m_InnerRootWorkItem.Services.Get(Of ConceptService).CurrentConcept.GetItemTableForItemTags(CurrentTag.ID.ToString)
                            tagItemTable.Columns.Add("ItemTag")
                            For Each CurrentRow In tagItemTable.Rows
                                CurrentRow.Item("ItemTag") = CurrentTag.Name
                            Next
                            If itemTable Is Nothing Then
                                itemTable = tagItemTable
                            Else
                                itemTable.Merge(tagItemTable)
                            End If
                        Next
                        Me.SetData(itemTable)
                    Else
                        itemTable = m_InnerRootWorkItem.Services.Get(Of ConceptService).CurrentConcept.GetItemTableForItemTags(CurrentItemTag.ID.ToString)
                        itemTable.Columns.Add("ItemTag")
                        For Each CurrentRow In itemTable.Rows
                            CurrentRow.Item("ItemTag") = CurrentItemTag.Name
                        Next
                        Me.SetData(itemTable)
                    End If
                    ' After an OK the wizard can ask for the item report, which runs for the whole
                    ' current concept, selected by its name.
                    If .Frame.GetSession(Of Boolean)("ShowItemReport") Then
                        m_InnerRootWorkItem.RootWorkItem.Commands("Reports.Run").Execute("Concept Item Report", String.Format("ConceptName={0}", m_InnerRootWorkItem.Services.Get(Of ConceptService).CurrentConcept.Name))
                    End If
                End If
            End With
        End Using
    End Sub
End Class
