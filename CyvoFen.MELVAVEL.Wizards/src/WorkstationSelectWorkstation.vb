' Shows a wizard page where the user picks a workstation to add to the current site. The grid
' lists only the concept's workstations that have an empty SiteID and are not already in the site,
' and the search box filters them by name. The page reads the site, concept and mode from the
' frame's WizardSession. A pick comes from double-clicking a row or from creating a workstation in
' a nested wizard, and it is written back under "WorkstationRef" before the frame is finished.
' Each time the page is entered, the labels are reset, the grid is rebuilt and sorted by name, and
' the current search text is applied again.
Imports System.ComponentModel
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Shell.Wizard

<ToolboxItem(False)> _
Public Class WorkstationSelectWorkstation
    Inherits SegoeUIWizardPage

#Region "Member Variables"
    ''' <summary>
    ''' Both icons are copied from resources when the page is built. Each row shows yellow for a
    ''' disabled workstation or green for an enabled one. Both icons are disposed along with the
    ''' page.
    ''' </summary>
    Private m_secure_green_16x16 As Bitmap = New Bitmap(Global.CyvoFen.MELVAVEL.Wizards.Resources.Shields.secure_green_16x16)
    Private m_secure_yellow_16x16 As Bitmap = New Bitmap(Global.CyvoFen.MELVAVEL.Wizards.Resources.Shields.secure_yellow_16x16)

#End Region

#Region "Properties"
    ''' <summary>
    ''' These properties store nothing on the page. Each one reads or writes the frame's
    ''' WizardSession by key, so other pages of the same wizard see the same values. Note that
    ''' Concept uses the key "ConceptRef".
    ''' </summary>
    Private ReadOnly Property SiteRef() As Site
        Get
            Return Me.Frame.GetSession(Of Site)("SiteRef")
        End Get
    End Property
    Private Property WorkstationRef() As Workstation
        Get
            Return Me.Frame.GetSession(Of Workstation)("WorkstationRef")
        End Get
        Set(value As Workstation)
            Me.Frame.WizardSession("WorkstationRef") = value
        End Set
    End Property
    Private Property Concept() As Concept
        Get
            Return Me.Frame.GetSession(Of Concept)("ConceptRef")
        End Get
        Set(value As Concept)
            Me.Frame.WizardSession("ConceptRef") = value
        End Set
    End Property
    Private Property WizardMode() As WizardUtilities.WizardMode
        Get
            Return Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        End Get
        Set(value As WizardUtilities.WizardMode)
            Me.Frame.WizardSession("WizardMode") = value
        End Set
    End Property

#End Region

#Region "Form Events"

    Private Sub Form_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' The order matters. LoadData binds the grid, so the "WorkstationName" column only exists for
    ''' Sort after that call. ApplyFilter runs last so that text already in the search box still
    ''' narrows the freshly loaded rows.
    ''' </summary>
    Private Sub Form_WizardPageEnter(sender As Object, e As PageEventArgs) Handles Me.WizardPageEnter
        SetControlPropertiesFromResource()

        'Load Grid with search results
        cmdAdd.Visible = Not (Me.WizardMode = WizardUtilities.WizardMode.WizardCopy)
        ' In copy mode the add button and its label are hidden, and the double-click handler
        ' returns at once. The page then only displays workstations.
        lblManageWorkstation.Visible = Not (Me.WizardMode = WizardUtilities.WizardMode.WizardCopy)
        LoadData()
        dgvSearchResults.Sort(dgvSearchResults.Columns("WorkstationName"), System.ComponentModel.ListSortDirection.Ascending)
        ApplyFilter()

    End Sub

    Private Sub Form_WizardPageLeave(sender As Object, e As PageEventArgs) Handles Me.WizardPageLeave
    End Sub

    Private Sub txtSearchWords_TextChanged(sender As Object, e As EventArgs) Handles txtSearchWords.TextChanged

        ApplyFilter()

    End Sub

    ''' <summary>
    ''' Opens a nested modal wizard that starts at WorkstationEnterName and is seeded with this
    ''' wizard's site, concept and mode. Only an OK result copies the nested session's
    ''' WorkstationRef into this session and finishes this frame. A cancel leaves the page
    ''' unchanged.
    ''' </summary>
    Private Sub cmdAdd_Click(sender As Object, e As EventArgs) Handles cmdAdd.Click

        Dim IncomingWorkstationName As String = String.Empty

        Using wizard As New TorreTo.Shell.Wizard.AeroWizard
            With wizard
                .Title = "Add a workstation"
                .HeaderImage = Global.CyvoFen.MELVAVEL.Wizards.Resources.PNG_eVista_48x48.computer_48x48
                .Frame.WizardSession.Add("SiteRef", Me.SiteRef)
                .Frame.WizardSession.Add("ConceptRef", Concept)
                .Frame.WizardSession.Add("WizardMode", Me.WizardMode)
                ' Replaces the copied mode, so the nested pages always run as an add whatever mode
                ' this wizard is in.
                .Frame.WizardSession("WizardMode") = WizardUtilities.WizardMode.WizardAdd

                .Frame.Go(GetType(WorkstationEnterName))
                If (.ShowDialog(Me.ParentForm) = DialogResult.OK) Then
                    Me.WorkstationRef = .Frame.GetSession(Of Workstation)("WorkstationRef")
                    Me.Frame.Finish()
                End If
            End With
        End Using
    End Sub
    
    ''' <summary>
    ''' The hidden WorkstationId cell holds the ID as text. It is parsed back to a Guid and used as
    ''' the key into Concept.Workstations. A RowIndex of -1, the header row, is ignored.
    ''' </summary>
    Private Sub dgvSearchResults_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSearchResults.CellDoubleClick
        If (Me.WizardMode = WizardUtilities.WizardMode.WizardCopy) Then Exit Sub
        If e.RowIndex >= 0 Then
            Me.WorkstationRef = Concept.Workstations(New Guid(dgvSearchResults.Rows(e.RowIndex).Cells("WorkstationId").Value.ToString))
            Me.Frame.Finish()
        End If
    End Sub
#End Region

#Region "Methods"

    ''' <summary>
    ''' Builds a new DataTable on every call, so rows reflect the concept's current workstations.
    ''' Year and month values are stored in hidden columns next to the visible short dates.
    ''' </summary>
    Private Sub LoadData()

        ' create the datatable
        Dim myGridTable As New DataTable
        Dim myGridRow As DataRow
        Dim myGridView As DataView
        Dim myEnabledImage As Drawing.Image

        myGridTable.Columns.Add("GroupEnabledImage", GetType(Bitmap))
        myGridTable.Columns.Add("WorkstationName")
        myGridTable.Columns.Add("WorkstationId")
        myGridTable.Columns.Add("HostName")
        myGridTable.Columns.Add("IPAddress")
        myGridTable.Columns.Add("MacAddresses")
        myGridTable.Columns.Add("DIFSAssigned")
        myGridTable.Columns.Add("DateCreated")
        myGridTable.Columns.Add("CreatedYear")
        myGridTable.Columns.Add("CreatedMonth")
        myGridTable.Columns.Add("DateModified")
        myGridTable.Columns.Add("ModifiedYear")
        myGridTable.Columns.Add("ModifiedMonth")
        myGridTable.Columns.Add("Enabled")
        ' A row is only added when the site does not contain the workstation. The same Contains
        ' call then fills this column, so its value is False for every row shown.
        myGridTable.Columns.Add("AssociateWorkstation", GetType(Boolean))

        myEnabledImage = Nothing

        'Create the rows and add them to the datatable
        Me.dgvSearchResults.ReadOnly = False
        Dim ws As Workstation
        Dim ipBuffer As String
        Dim assignedBuffer As String
        Dim macBuffer As String

        For Each ws In Me.Concept.Workstations
            ' A workstation is listed only if it belongs to no site (empty SiteID) and the current
            ' site's list does not already hold its ID.
            If ws.SiteID = Guid.Empty AndAlso (Not Me.SiteRef.Workstations.Contains(ws.ID)) Then
                If ws.Disabled Then
                    myEnabledImage = m_secure_yellow_16x16
                Else
                    myEnabledImage = m_secure_green_16x16
                End If

                macBuffer = String.Empty
                ipBuffer = String.Empty
                assignedBuffer = String.Empty
                ' Each NIC appends its MAC, its IP and a Y or N flag followed by ":". For example,
                ' an assigned NIC followed by an unassigned one builds "Y:N:", which is trimmed
                ' below to "Y:N".
                For Each currentNic As Nic In ws.Nics
                    macBuffer += currentNic.MacAddress.ToString
                    ipBuffer += currentNic.IPAddress.ToString
                    If currentNic.Assigned Then
                        assignedBuffer += "Y:"
                    Else
                        assignedBuffer += "N:"
                    End If
                    If macBuffer <> "" Then
                        macBuffer += ", "
                    End If
                    If ipBuffer <> "" Then
                        ipBuffer += ", "
                    End If
                Next
                ' Each NIC leaves a trailing ", " on both lists, so the last two characters are
                ' cut. For example, two NICs with MACs A and B give "A, B, ", which becomes "A,
                ' B". assignedBuffer drops its ":" instead, so "Y:" becomes "Y".
                If (macBuffer <> "") Then macBuffer = Mid(macBuffer, 1, macBuffer.Length - 2)
                If (ipBuffer <> "") Then ipBuffer = Mid(ipBuffer, 1, ipBuffer.Length - 2)
                If (assignedBuffer <> "") Then assignedBuffer = Mid(assignedBuffer, 1, assignedBuffer.Length - 1)

                ' add the row and populate it
                myGridRow = myGridTable.Rows.Add(myEnabledImage, ws.Name, ws.ID, ws.HostName, ipBuffer, macBuffer, assignedBuffer, ws.CreatedDate.ToShortDateString, ws.CreatedDate.Year, ws.CreatedDate.Month, ws.ModifiedDate.ToShortDateString, ws.ModifiedDate.Year, ws.ModifiedDate.Month, Not ws.Disabled, Me.SiteRef.Workstations.Contains(ws.ID))
            End If
        Next

        ' Binding through a DataView lets ApplyFilter change RowFilter without rebuilding the
        ' table.
        myGridView = New DataView(myGridTable)
        Me.dgvSearchResults.DataSource = myGridView

        With Me.dgvSearchResults
            .Columns("GroupEnabledImage").HeaderText = String.Empty
            .Columns("GroupEnabledImage").ReadOnly = True
            .Columns("GroupEnabledImage").Width = 18

            .Columns("WorkstationName").HeaderText = "Name"
            .Columns("WorkstationName").ReadOnly = True
            .Columns("WorkstationName").AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill

            .Columns("WorkstationId").Visible = False

            .Columns("HostName").HeaderText = "Computer Name"
            .Columns("HostName").ReadOnly = True
            .Columns("HostName").AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells

            .Columns("IPAddress").HeaderText = "IP Address"
            .Columns("IPAddress").ReadOnly = True
            .Columns("IPAddress").AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells

            .Columns("MacAddresses").HeaderText = "Mac Address"
            .Columns("MacAddresses").AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
            .Columns("MacAddresses").ReadOnly = True

            .Columns("DIFSAssigned").HeaderText = "NSCS"
            .Columns("DIFSAssigned").ReadOnly = True
            .Columns("DIFSAssigned").AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells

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

            ' DateModified is already hidden above. Copy mode also hides DateCreated, leaving
            ' name, host and address details visible.
            If (Me.WizardMode = WizardUtilities.WizardMode.WizardCopy) Then
                .Columns("DateCreated").Visible = False
                .Columns("DateModified").Visible = False
            End If
        End With

    End Sub

    Private Sub ApplyFilter()

        ' Puts the cleaned search text between % wildcards in a LIKE expression. For example,
        ' "lab" gives "(WorkstationName LIKE '%lab%')", which keeps any name containing "lab". An
        ' empty box gives '%%', which keeps every row.
        ApplyFilter(String.Format("(WorkstationName LIKE '%{0}%')", StringUtilities.GetSQLSafeString(Me.txtSearchWords.Text)))

    End Sub

    ''' <summary>
    ''' Does nothing until LoadData has bound a DataView, as can happen when TextChanged fires
    ''' before the page is entered. If the DataView rejects the expression, the exception is caught
    ''' and the previous RowFilter stays in effect.
    ''' </summary>
    Private Sub ApplyFilter(NewFilter As String)
        If Not Me.dgvSearchResults.DataSource Is Nothing Then
            Try
                CType(Me.dgvSearchResults.DataSource, System.Data.DataView).RowFilter = NewFilter
            Catch Ex As Exception
            End Try
        End If
    End Sub

    Private Sub SetControlPropertiesFromResource()
        lblHeaderText.Text = "Search by workstation name or description"
        Me.Title = "Select an un-associated workstation to add" & " to this site"

        ' Chooses the "managing" or "adding" header format from resources according to the
        ' session's mode. The site name is filled in as the format argument.
        If Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode") = WizardUtilities.WizardMode.WizardModify Then
            Me.HeaderTitle = String.Format(Global.CyvoFen.MELVAVEL.Wizards.Resources.Generic.Text.WizardHeader_Managing, Me.SiteRef.Name)
        Else
            Me.HeaderTitle = String.Format(Global.CyvoFen.MELVAVEL.Wizards.Resources.Generic.Text.WizardHeader_Adding, Me.SiteRef.Name)
        End If

        Me.cmdAdd.Description = "Create a new workstation and add it to this site."
        Me.cmdAdd.Image = Global.CyvoFen.MELVAVEL.Wizards.Resources.PNG_eVista_48x48.computer_48x48
    End Sub

#End Region

    ''' <summary>
    ''' Releases the two bitmap copies created when the fields were initialised.
    ''' </summary>
    Private Sub WorkstationSelectWorkstation_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        m_secure_green_16x16.Dispose()
        m_secure_yellow_16x16.Dispose()
    End Sub

End Class
