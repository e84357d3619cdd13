' Shows the workstations of the site held in the wizard session as a filterable grid, and lets the
' user add, modify or remove them, applying each change at once to SiteRef.Workstations. State is
' shared with the hosting wizard through the Frame.WizardSession keys "SiteRef", "ConceptRef",
' "WizardMode" and "WorkstationRef". On page entry the grid is rebuilt by LoadData, sorted by name
' and filtered. Adding and modifying each open a nested AeroWizard with its own session seeded
' from this one. After a dialog closes with OK, the grid is reloaded with its sort kept and the
' filter reapplied. In copy mode the add command is hidden, double-click editing is ignored and
' the date columns are hidden.
Imports TorreTo.Shell.Wizard
<System.ComponentModel.ToolboxItem(False)> _
Public Class SiteManageWorkstations
    Inherits SegoeUIWizardPage

#Region "Embedded images (for datagridview)"

    ''' <summary>
    ''' Built again on every right-click on a row, and the previous menu is disposed first, so at
    ''' most one menu is alive at a time.
    ''' </summary>
    Dim m_ItemMenu As ContextMenuStrip
    ''' <summary>
    ''' Copies of the resource shield images that this page owns, so the Disposed handler can free
    ''' them; every grid row points at one of these two instances rather than its own bitmap.
    ''' </summary>
    Private m_secure_green_16x16 As Bitmap = New Bitmap(CyvoFen.MELVAVEL.Wizards.Resources.Shields.secure_green_16x16)
    Private m_secure_yellow_16x16 As Bitmap = New Bitmap(CyvoFen.MELVAVEL.Wizards.Resources.Shields.secure_yellow_16x16)

#End Region

#Region "Properties"

    ''' <summary>
    ''' Read-only because the site is put into the session by whoever starts the wizard; returns
    ''' Nothing when the page is not yet hosted in a frame.
    ''' </summary>
    Private ReadOnly Property SiteRef() As Cyvofen.MELVAVEL.DataObjects.Site
        Get
            If Me.Frame IsNot Nothing Then
                Return Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Site)("SiteRef")
            End If
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' The setter writes straight into the session without checking Frame, so it must only be used
    ''' while the page is hosted.
    ''' </summary>
    Private Property WorkstationRef() As Cyvofen.MELVAVEL.DataObjects.Workstation
        Get
            If Me.Frame IsNot Nothing Then
                Return Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Workstation)("WorkstationRef")
            End If
            Return Nothing
        End Get
        Set(ByVal value As Cyvofen.MELVAVEL.DataObjects.Workstation)
            Me.Frame.WizardSession.Item("WorkstationRef") = value
        End Set
    End Property

    Private Property Concept() As Cyvofen.MELVAVEL.DataObjects.Concept
        Get
            If Me.Frame IsNot Nothing Then
                Return Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Concept)("ConceptRef")
            End If
            Return Nothing
        End Get
        Set(ByVal NewValue As Cyvofen.MELVAVEL.DataObjects.Concept)
            Me.Frame.WizardSession.Item("ConceptRef") = NewValue
        End Set
    End Property

    ''' <summary>
    ''' Without a frame the getter returns the enum's default (zero) value, since Nothing converts
    ''' to the default of a value type.
    ''' </summary>
    Private Property WizardMode() As WizardUtilities.WizardMode
        Get
            If Me.Frame IsNot Nothing Then
                Return Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
            End If
            Return Nothing
        End Get
        Set(ByVal NewValue As WizardUtilities.WizardMode)
            Me.Frame.WizardSession.Item("WizardMode") = NewValue
        End Set
    End Property

#End Region

#Region "Form controls ... shown/hide, click, change, etc."


    ''' <summary>
    ''' The concept's workstations are loaded once, when the control loads, and not again on each
    ''' page entry.
    ''' </summary>
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill
        Concept.LoadWorkstations(True)
    End Sub

    ''' <summary>
    ''' The next page is chosen again on every entry, so a change to UseSitePrepCategories made on
    ''' another page takes effect here.
    ''' </summary>
    Private Sub Form_WizardPageEnter(ByVal sender As Object, ByVal e As PageEventArgs) Handles Me.WizardPageEnter
        SetControlPropertiesFromResource()
        If Concept.UseSitePrepCategories Then
            Me.NextPage = GetType(SiteEnterPrepCategories)
        Else
            Me.NextPage = GetType(SiteEnterRelatedObjects)
        End If
        cmdAdd.Visible = WizardMode <> WizardUtilities.WizardMode.WizardCopy
        lblManageWorkstation.Visible = WizardMode <> WizardUtilities.WizardMode.WizardCopy

        ' LoadData must run before the sort, because the "WorkstationName" column only exists once
        ' the grid is bound; ApplyFilter follows because LoadData binds a new, unfiltered
        ' DataView.
        LoadData()

        dgvSearchResults.Sort(dgvSearchResults.Columns("WorkstationName"), System.ComponentModel.ListSortDirection.Ascending)
        ApplyFilter()
    End Sub

    ''' <summary>
    ''' Nothing is saved on leave; add, modify and remove have already changed SiteRef.Workstations
    ''' directly.
    ''' </summary>
    Private Sub Form_WizardPageLeave(ByVal sender As Object, ByVal e As PageEventArgs) Handles Me.WizardPageLeave

    End Sub

    ''' <summary>
    ''' Refilters on every keystroke; the grid is not reloaded.
    ''' </summary>
    Private Sub txtSearchWords_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearchWords.TextChanged
        ApplyFilter()
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Dim WorkstationNameAdded As String = String.Empty
        ' The child wizard gets a fresh session, so Add cannot hit an existing key. The mode is
        ' copied and then overwritten with WizardAdd, which leaves this page's own session mode
        ' unchanged.
        Using wizard As New AeroWizard
            With wizard
                .Title = "Add a workstation"
                .HeaderImage = CyvoFen.MELVAVEL.Wizards.Resources.PNG_eVista_48x48.computer_48x48
                .Frame.WizardSession.Add("SiteRef", SiteRef)
                .Frame.WizardSession.Add("ConceptRef", Concept)
                .Frame.WizardSession.Add("WizardMode", WizardMode)
                .Frame.WizardSession.Item("WizardMode") = WizardUtilities.WizardMode.WizardAdd
                .Frame.Go(GetType(WorkstationSelectWorkstation))

                If .ShowDialog(Me.ParentForm) = Windows.Forms.DialogResult.OK Then
                    ' The child wizard leaves the chosen or created workstation under its own
                    ' "WorkstationRef" key, and only on OK is it appended to the site.
                    WorkstationNameAdded = .Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Workstation)("WorkstationRef").Name
                    SiteRef.Workstations.Add(.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Workstation)("WorkstationRef"))
                    ' ReloadKeepingSort calls LoadData back, which replaces the DataView, so the
                    ' filter has to be applied again.
                    WizardUtilities.ReloadKeepingSort(dgvSearchResults, AddressOf LoadData)
                    ApplyFilter()
                End If
            End With
        End Using
    End Sub

    Private Sub dgvSearchResults_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSearchResults.CellDoubleClick
        ' Copy mode is review-only, so double-click editing is ignored.
        If WizardMode = WizardUtilities.WizardMode.WizardCopy Then
            Exit Sub
        End If

        ' Ignore our "hidden" group header. 
        If e.RowIndex >= 0 Then
            Dim ClickedRow As DataGridViewRow = Me.dgvSearchResults.Rows(e.RowIndex)
            ' The concept's current workstations are searched first; if the ID is not there, the
            ' full list is searched as a fallback. The result is also stored in this page's own
            ' session.
            WorkstationRef = Concept.Workstations.Item(New Guid(ClickedRow.Cells("WorkstationId").Value.ToString))
            If WorkstationRef Is Nothing Then
                WorkstationRef = Concept.WorkstationsLoadAll.Item(New Guid(ClickedRow.Cells("WorkstationId").Value.ToString))
            End If
            Dim WorkstationName As String = String.Empty
            Using wizard As New AeroWizard
                With wizard
                    .Title = "Managing a workstation"
                    .HeaderImage = CyvoFen.MELVAVEL.Wizards.Resources.PNG_eVista_48x48.computer_48x48
                    .Frame.WizardSession.Add("WorkstationRef", WorkstationRef)
                    .Frame.WizardSession.Add("SiteRef", SiteRef)
                    .Frame.WizardSession.Add("ConceptRef", Concept)
                    .Frame.WizardSession.Add("WizardMode", WizardMode)
                    .Frame.WizardSession.Item("WizardMode") = WizardUtilities.WizardMode.WizardModify
                    .Frame.Go(GetType(WorkstationEnterName))

                    If .ShowDialog(Me.ParentForm) = Windows.Forms.DialogResult.OK Then

                        ' After OK, the site's copy of the edited workstation, found by ID,
                        ' reloads its associated objects so the rebuilt grid shows the changes.
                        SiteRef.Workstations.Item(.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Workstation)("WorkstationRef").ID).LoadAssociatedObjects()

                        WizardUtilities.ReloadKeepingSort(dgvSearchResults, AddressOf LoadData)
                        ApplyFilter()
                    End If

                End With
            End Using
        End If

    End Sub

    Private Sub LoadData()

        'datatable code
        Dim dt As New DataTable
        dt.Columns.Add("GroupEnabledImage", GetType(System.Drawing.Bitmap))
        dt.Columns.Add("WorkstationName")
        dt.Columns.Add("WorkstationId")
        dt.Columns.Add("HostName")
        dt.Columns.Add("IPAddress")
        dt.Columns.Add("MacAddresses")
        dt.Columns.Add("DIFSAssigned")
        dt.Columns.Add("DateCreated")
        dt.Columns.Add("CreatedYear")
        dt.Columns.Add("CreatedMonth")
        dt.Columns.Add("DateModified")
        dt.Columns.Add("ModifiedYear")
        dt.Columns.Add("ModifiedMonth")
        dt.Columns.Add("Enabled")
        dt.Columns.Add("AssociateWorkstation", GetType(Boolean))
        Dim GroupEnabledImage As Image = Nothing
        ' The grid itself is left editable; individual columns are then marked read-only once the
        ' grid is bound.
        dgvSearchResults.ReadOnly = False
        For Each Item As Cyvofen.MELVAVEL.DataObjects.Workstation In SiteRef.Workstations

            'Determine group enabled icon status
            If Item.Disabled = True Then
                GroupEnabledImage = m_secure_yellow_16x16
            Else
                GroupEnabledImage = m_secure_green_16x16
            End If
            Dim strIPAddress As String = String.Empty
            Dim strMacAddress As String = String.Empty
            Dim objAssigned As String = String.Empty

            ' Each NIC's text is followed by ", " only once the string is non-empty. For MACs A
            ' and B the text runs "A", "A, ", "A, B", "A, B, ", and the trim below gives "A, B".
            For Each objNic As Cyvofen.MELVAVEL.DataObjects.Nic In Item.Nics
                'MAC and IP Address Comma Delimited
                strMacAddress += objNic.MacAddress.ToString
                strIPAddress += objNic.IPAddress.ToString

                'Assigned Y/N
                If objNic.Assigned Then
                    objAssigned += "Y:"
                Else
                    objAssigned += "N:"
                End If

                If strMacAddress <> "" Then strMacAddress += ", "
                If strIPAddress <> "" Then strIPAddress += ", "
            Next
            ' Drops the last two characters, the trailing ", " added after the final NIC; a
            ' workstation with no NICs keeps an empty string.
            If strMacAddress <> "" Then strMacAddress = Mid(strMacAddress, 1, strMacAddress.Length - 2)

            If strIPAddress <> "" Then strIPAddress = Mid(strIPAddress, 1, strIPAddress.Length - 2)
            ' objAssigned gets one flag per NIC, each followed by ":", so the trailing ":" is
            ' trimmed, e.g. "Y:N:" becomes "Y:N".
            If objAssigned <> "" Then objAssigned = Mid(objAssigned, 1, objAssigned.Length - 1)

            ' Enabled is stored as the inverse of Disabled, and the yellow shield chosen above
            ' marks the same disabled case.
            dt.Rows.Add(GroupEnabledImage, Item.Name, Item.ID, Item.HostName, strIPAddress, strMacAddress, _
                            objAssigned, Item.CreatedDate.ToShortDateString, Item.CreatedDate.Year, _
                            Item.CreatedDate.Month, Item.ModifiedDate.ToShortDateString, Item.ModifiedDate.Year, _
                            Item.ModifiedDate.Month, Not Item.Disabled, SiteRef.Workstations.Contains(Item.ID))
        Next

        'Set datasource
        Dim dv As DataView = New DataView(dt)
        ' Binding through a DataView lets ApplyFilter change RowFilter without rebuilding the
        ' table.
        dgvSearchResults.DataSource = dv
        'Format datagridview
        With dgvSearchResults

            .Columns("GroupEnabledImage").HeaderText = String.Empty
            .Columns("GroupEnabledImage").ReadOnly = True
            .Columns("GroupEnabledImage").Width = 18

            .Columns("WorkstationName").HeaderText = "Name"
            .Columns("WorkstationName").ReadOnly = True
            .Columns("WorkstationName").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

            .Columns("WorkstationId").Visible = False

            .Columns("HostName").HeaderText = "Computer Name"
            .Columns("HostName").ReadOnly = True
            .Columns("HostName").AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

            .Columns("IPAddress").HeaderText = "IP Address"
            .Columns("IPAddress").ReadOnly = True
            .Columns("IPAddress").AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

            .Columns("MacAddresses").HeaderText = "Mac Address"
            .Columns("MacAddresses").AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns("MacAddresses").ReadOnly = True

            .Columns("DIFSAssigned").HeaderText = "NSCS"
            .Columns("DIFSAssigned").ReadOnly = True
            .Columns("DIFSAssigned").AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

            .Columns("DateCreated").HeaderText = "Created"
            .Columns("DateCreated").ReadOnly = True

            .Columns("DateModified").HeaderText = "Modified"
            .Columns("DateModified").ReadOnly = True
            .Columns("DateModified").Visible = False

            .Columns("CreatedYear").Visible = False

            .Columns("CreatedMonth").Visible = False

            .Columns("ModifiedYear").Visible = False

            .Columns("ModifiedMonth").Visible = False

            .Columns("Enabled").ReadOnly = True
            .Columns("Enabled").Visible = False

            .Columns("AssociateWorkstation").HeaderText = "Member"
            .Columns("AssociateWorkstation").Visible = False
            .Columns("AssociateWorkstation").SortMode = DataGridViewColumnSortMode.Automatic

            ' Copy mode shows fewer columns; DateModified is already hidden in every mode, and
            ' only DateCreated changes here.
            If WizardMode = WizardUtilities.WizardMode.WizardCopy Then
                .Columns("DateCreated").Visible = False
                .Columns("DateModified").Visible = False

            End If
        End With

    End Sub

#End Region

#Region "Search/filtering"

    Private Sub ApplyFilter()
        ' The search text is wrapped as a substring match on the name. For example, "lab" gives
        ' (WorkstationName LIKE '%lab%'), and empty text gives '%%', which matches every name.
        ApplyFilter(String.Format("(WorkstationName LIKE '%{0}%')", StringUtilities.GetSQLSafeString(txtSearchWords.Text)))
    End Sub

    ''' <summary>
    ''' DataSource is Nothing until LoadData has run once, so early text changes do nothing. If the
    ''' expression is rejected, the previous RowFilter stays in effect.
    ''' </summary>
    Private Sub ApplyFilter(ByVal NewFilter As String)
        ' Is the datagridview, which works as a bit of a control
        ' here, already databound to us ... This can happen if
        ' the user hasn't visited the particular tab.
        If dgvSearchResults.DataSource IsNot Nothing Then
            Try
                CType(dgvSearchResults.DataSource, DataView).RowFilter = NewFilter
            Catch ex As Exception
                ' if this fails, we're fine with the old search parameters ... certain
                ' letters in the old search string can cause exceptions in the rowfilter
                ' string formatter ( ie % signs )
            End Try

        End If
    End Sub
#End Region

#Region "Utility functions"

    Private Sub SetControlPropertiesFromResource()
        lblHeaderText.Text = "Search by workstation name or description"

        ' The mode is read straight from the session here. Copy mode gets the review title, while
        ' add and modify both get the manage title.
        If Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode") = WizardUtilities.WizardMode.WizardCopy Then
            Me.Title = "Review workstations for this site"
        Else
            Me.Title = "Add or manage workstations for this site"
        End If

        ' Only modify mode uses the "Managing" header format; add and copy both use the "Adding"
        ' one. Both insert SiteRef.Name, so the site must be in the session by now.
        If Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode") = WizardUtilities.WizardMode.WizardModify Then
            Me.HeaderTitle = String.Format(CyvoFen.MELVAVEL.Wizards.Resources.Generic.Text.WizardHeader_Managing, SiteRef.Name)
        Else
            Me.HeaderTitle = String.Format(CyvoFen.MELVAVEL.Wizards.Resources.Generic.Text.WizardHeader_Adding, SiteRef.Name)
        End If

        cmdAdd.Description = "Select from a list of un-associated workstations or create a new workstation."
        cmdAdd.Image = CyvoFen.MELVAVEL.Wizards.Resources.PNG_eVista_48x48.computer_48x48
    End Sub

#End Region

#Region "Context menu handling"

    Private Sub dgvSearchResults_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvSearchResults.CellMouseClick
        ' Only right-clicks on data rows open the menu; the header row has a negative index.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If e.RowIndex >= 0 Then
                If m_ItemMenu IsNot Nothing Then m_ItemMenu.Dispose()
                m_ItemMenu = New ContextMenuStrip
                m_ItemMenu.Items.Add("Remove workstation", Nothing, AddressOf RemoveWorkstation)
                ' The row index is captured when the menu opens, and RemoveWorkstation uses it to
                ' find the row.
                m_ItemMenu.Items(0).Tag = e.RowIndex     'The tag element contains a custom value that can be accessed from the click handler
                ' The clicked row alone is selected, to show which row the menu acts on.
                CType(sender, DataGridView).ClearSelection()
                CType(sender, DataGridView).Rows(e.RowIndex).Selected = True
                m_ItemMenu.Show(Cursor.Position)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The sender is the menu item, whose late-bound Tag holds the row index. The workstation's
    ''' GUID is read from the hidden WorkstationId cell, its position in the site list is found by
    ''' that GUID, and the concept's matching workstation, if any, gets its SiteID cleared. The
    ''' workstation is then removed from the site, and the grid row is removed directly instead of
    ''' reloading.
    ''' </summary>
    Private Sub RemoveWorkstation(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim index As Integer
        Dim SelectedRowGUID As String = Me.dgvSearchResults.Rows(sender.tag).Cells("WorkstationId").Value.ToString
        index = SiteRef.Workstations.IndexOf(SiteRef.Workstations.Item(New Guid(SelectedRowGUID)))
        Dim ConceptWorkstation As Cyvofen.MELVAVEL.DataObjects.Workstation = Concept.Workstations.Item(New Guid(SelectedRowGUID))
        If ConceptWorkstation IsNot Nothing Then ConceptWorkstation.SiteID = Guid.Empty
        SiteRef.Workstations.RemoveAt(index)
        Me.dgvSearchResults.Rows.Remove(Me.dgvSearchResults.Rows(sender.tag))
    End Sub

#End Region

    ''' <summary>
    ''' Frees the two bitmaps this page created; a bitmap handed to a DataTable row is not freed
    ''' separately.
    ''' </summary>
    Private Sub SiteManageWorkstations_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        m_secure_green_16x16.Dispose()
        m_secure_yellow_16x16.Dispose()
    End Sub

End Class
