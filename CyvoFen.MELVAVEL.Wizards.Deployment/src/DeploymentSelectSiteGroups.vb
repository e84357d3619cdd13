' Lists the active site groups of the session's concept in a searchable grid and stores the chosen
' group in the session under "SiteGroupRef". On each page entry the page sets its title and next
' page, reloads the groups into a DataTable wrapped in a DataView, and then reapplies the search
' text as a RowFilter. Leaving the page or double-clicking a row writes the selected group to the
' session. ValidateForm requires a selected row. The two shield bitmaps are shared by every row
' and are disposed with the page.
Imports System.Text
Imports Cyvofen.MELVAVEL.DataObjects

Public Class DeploymentSelectSiteGroups
    ''' <summary>
    ''' These two instances are handed to every row's status cell by GetStatusImage and are released
    ''' in the Disposed handler.
    ''' </summary>
    Private m_secure_green_16x16 As Bitmap = New Bitmap(CyvoFen.MELVAVEL.Wizards.Resources.Shields.secure_green_16x16)
    Private m_secure_yellow_16x16 As Bitmap = New Bitmap(CyvoFen.MELVAVEL.Wizards.Resources.Shields.secure_yellow_16x16)
#Region "Properties"

    ''' <summary>
    ''' Reads and writes the session entry directly, so a concept set by an earlier page is the one
    ''' used here.
    ''' </summary>
    Private Property Concept() As Concept
        Get
            Return Me.Frame.GetSession(Of Concept)("ConceptRef")
        End Get
        Set(ByVal value As Concept)
            Me.Frame.WizardSession("ConceptRef") = value
        End Set
    End Property

    Private Property SiteGroup() As SiteGroup
        Get
            Return Me.Frame.GetSession(Of SiteGroup)("SiteGroupRef")
        End Get
        Set(ByVal value As SiteGroup)
            Me.Frame.WizardSession("SiteGroupRef") = value
        End Set
    End Property

#End Region

#Region "Event Handlers"

    Private Sub DeploymentSelectSiteGroups_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill
        Me.MustValidateForm = True
    End Sub

    Private Sub DeploymentSelectSiteGroups_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        m_secure_green_16x16.Dispose()
        m_secure_yellow_16x16.Dispose()
    End Sub

    Private Sub DeploymentSelectSiteGroups_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        ' The order matters. LoadData replaces the grid's DataSource, so ApplyFilter must run
        ' afterwards to apply the current search text to the new DataView.
        SetPropertiesFromResource()
        LoadData()
        ApplyFilter()
    End Sub

    ''' <summary>
    ''' MultiSelect is off, so SelectedRows(0) is the only one. Leaving (Back) with no selected row
    ''' keeps the site group already in the session.
    ''' </summary>
    Private Sub DeploymentSelectSiteGroups_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
        If dgvSearchResults.SelectedRows.Count = 0 Then Return
        'Set the selected site group
        Me.Frame.WizardSession("SiteGroupRef") = Concept.Groups.Item(New Guid(dgvSearchResults.SelectedRows(0).Cells("SiteGroupId").Value.ToString))
    End Sub

    Private Sub txtSearchWords_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearchWords.TextChanged
        ApplyFilter()
    End Sub

    Private Sub dgvSearchResults_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSearchResults.CellDoubleClick
        If e.RowIndex >= 0 Then
            'Set the selected site group
            Me.Frame.WizardSession("SiteGroupRef") = Concept.Groups.Item(New Guid(dgvSearchResults.SelectedRows(0).Cells("SiteGroupId").Value.ToString))

            'Since someone cound doubleclick on a cell in the header row, I only want
            '   to go next, if we got a real row. Without the if statement, that ROW -1
            '   will cause an error
            Me.Frame.Go(Me.NextPage)
        End If

    End Sub

#End Region

#Region "Methods"
    Private Sub LoadData()
        'Load the groups
        Concept.LoadGroups(False)

        'Set up the dataview
        Dim dt As New DataTable
        dt.Columns.Add("GroupEnabledImage", GetType(Bitmap))
        dt.Columns.Add("SiteGroupName")
        dt.Columns.Add("SiteGroupId")
        dt.Columns.Add("SiteGroupDescription")

        'Load the data table
        Dim gSiteGroup As SiteGroup
        ' Only groups returned by GetActive become rows. Each row's shield follows that group's
        ' Disabled flag: yellow when it is disabled, green otherwise.
        For Each gSiteGroup In Concept.Groups.GetActive
            dt.Rows.Add(New Object() _
                                    {GetStatusImage(gSiteGroup.Disabled), _
                                    gSiteGroup.Name, _
                                    gSiteGroup.ID, _
                                    gSiteGroup.Description})
        Next
        ' Binding through a DataView lets ApplyFilter narrow the visible rows with RowFilter
        ' without rebuilding the table.
        Dim dv As New DataView(dt)

        dgvSearchResults.DataSource = dv

        With dgvSearchResults
            .Columns("GroupEnabledImage").HeaderText = String.Empty
            .Columns("GroupEnabledImage").ReadOnly = True
            .Columns("GroupEnabledImage").Width = 18
            .Columns("SiteGroupName").HeaderText = "Name"
            .Columns("SiteGroupName").ReadOnly = True
            .Columns("SiteGroupName").Width = 200
            ' The column is hidden but kept, because the selection handlers read "SiteGroupId"
            ' from the selected row.
            .Columns("SiteGroupId").Visible = False
            .Columns("SiteGroupDescription").HeaderText = "Description"
            .Columns("SiteGroupDescription").ReadOnly = True
            .Columns("SiteGroupDescription").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        End With
    End Sub

    Private Function GetStatusImage(ByVal Disabled As Boolean) As Drawing.Image
        If Disabled Then
            Return m_secure_yellow_16x16
        Else
            Return m_secure_green_16x16
        End If
    End Function

    Private Sub ApplyFilter()
        ' Example: the text O'Neil gives (SiteGroupName LIKE '%O''Neil%' OR SiteGroupDescription
        ' LIKE '%O''Neil%'). Empty text gives '%%' patterns, which place no restriction on the
        ' text.
        ApplyFilter(String.Format("(SiteGroupName LIKE '%{0}%' OR SiteGroupDescription LIKE '%{0}%')", GetSQLSafeString(txtSearchWords.Text)))
    End Sub

    Private Sub ApplyFilter(ByVal NewFilter As String)
        ' DataSource is Nothing until LoadData has bound the DataView. A TextChanged event that
        ' comes before that does nothing.
        If dgvSearchResults.DataSource IsNot Nothing Then
            Try
                ' An expression the DataView rejects raises an exception here, and the catch
                ' ignores it without reporting anything.
                DirectCast(dgvSearchResults.DataSource, DataView).RowFilter = NewFilter
            Catch ex As Exception
                ' Some of the characters are not allowed in a 
                ' search. I've tried using the raw value, but
                ' I still got the error
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Next needs a selected row; the search text may have filtered every row out.
    ''' </summary>
    Public Overrides Function ValidateForm() As Boolean
        Return dgvSearchResults.SelectedRows.Count > 0
    End Function

    Private Sub SetPropertiesFromResource()
        lblHeaderText.Text = "Search by site group or description"
        Me.Title = "Select the site group to deploy"
        ' The double-click handler passes this page type to Frame.Go.
        Me.NextPage = GetType(Wizards.Deployment.DeploymentSelectExportMethod)
    End Sub
    ''' <summary>
    ''' Brackets the LIKE wildcards and doubles single quotes, so the user's text stays a literal
    ''' inside the quoted pattern. For example, 50%* becomes 50[%][*].
    ''' </summary>
    Private Function GetSQLSafeString(ByVal strSQL As String) As Object
        Dim sb As New StringBuilder
        Dim Ch As Char
        For I As Integer = 0 To strSQL.Length - 1
            Ch = strSQL.Chars(I)
            If Ch = "*" Or Ch = "%" Or Ch = "[" Or Ch = "]" Or Ch = "{" Or Ch = "}" Then
                sb.Append("[").Append(Ch).Append("]")
            ElseIf Ch = "'" Then
                sb.Append("''")
            Else
                sb.Append(Ch)
            End If
        Next
        Return sb.ToString
    End Function
#End Region

End Class
