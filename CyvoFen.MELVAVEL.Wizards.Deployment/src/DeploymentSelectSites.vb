' A wizard page that lets the user tick one or more active sites of the session's concept for
' deployment. On page entry it builds a DataTable of those sites, pre-ticking any already in the
' session site list, binds it to the grid through a DataView, sorts by name and applies the search
' filter. Each edit of the search box rebuilds a RowFilter that matches the escaped text against
' five columns. On leaving, if validation passes, the ticked grid rows are resolved by their
' hidden Guid into a new session site list, and validation demands at least one tick.
Imports CyvoFen.MELVAVEL.Wizards.Resources
Imports System.Text

Public Class DeploymentSelectSites
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

    ''' <summary>
    ''' Kept in the shared wizard session under "ConceptRef", so every page reads and writes the
    ''' same concept.
    ''' </summary>
    Private Property Concept() As Cyvofen.MELVAVEL.DataObjects.Concept
        Get
            Return Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Concept)("ConceptRef")
        End Get
        Set(ByVal value As Cyvofen.MELVAVEL.DataObjects.Concept)
            Frame.WizardSession("ConceptRef") = value
        End Set
    End Property

    ''' <summary>
    ''' The selection lives in the session under "SiteListRef". IsChecked treats Nothing as no prior
    ''' selection.
    ''' </summary>
    Private Property SiteList() As List(Of Cyvofen.MELVAVEL.DataObjects.Site)
        Get
            Return Me.Frame.GetSession(Of List(Of Cyvofen.MELVAVEL.DataObjects.Site))("SiteListRef")
        End Get
        Set(ByVal value As List(Of Cyvofen.MELVAVEL.DataObjects.Site))
            Me.Frame.WizardSession("SiteListRef") = value
        End Set
    End Property


    ''' <summary>
    ''' Each page instance creates its own copies, released in the Disposed handler.
    ''' </summary>
    Private m_secure_green_16x16 As New Bitmap(Shields.secure_green_16x16)
    Private m_secure_yellow_16x16 As New Bitmap(Shields.secure_yellow_16x16)

    Private Sub DeploymentSelectSites_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill
        Me.MustValidateForm = True
        Me.NextPage = GetType(DeploymentSelectExportMethod)
    End Sub

    Private Sub DeploymentSelectSites_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        m_secure_green_16x16.Dispose()
        m_secure_yellow_16x16.Dispose()
    End Sub

    ''' <summary>
    ''' LoadData must run first: the sort needs the SiteName column and ApplyFilter does nothing
    ''' until a DataSource is bound.
    ''' </summary>
    Private Sub DeploymentSelectSites_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageEnter
        SetPropertiesFromResource()
        LoadData()
        dgvSearchResults.Sort(dgvSearchResults.Columns("SiteName"), System.ComponentModel.ListSortDirection.Ascending)
        ApplyFilter()
    End Sub

    Private Sub DeploymentSelectSites_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageLeave
        ' On failed validation the session list is left untouched.
        If ValidateForm() Then
            SiteList = New List(Of Cyvofen.MELVAVEL.DataObjects.Site)
            ' Grid rows follow the DataView, so a ticked site hidden by the current search is not
            ' in Rows and is not added.
            For Each r As DataGridViewRow In dgvSearchResults.Rows
                ' A DBNull cell is skipped before the comparison with True.
                If r.Cells("Select").Value IsNot DBNull.Value Then
                    If r.Cells("Select").Value = True Then
                        ' The hidden SiteId cell maps the row back to the concept's own Site
                        ' object.
                        SiteList.Add(Concept.Sites(CType(r.Cells("SiteId").Value, Guid)))
                    End If
                End If
            Next
        End If
    End Sub

    Private Sub txtSearchWords_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearchWords.TextChanged
        ApplyFilter()
    End Sub

    Private Sub LoadData()
        Dim dt As New DataTable
        With dt
            .Columns.Add("Select", GetType(Boolean))
            .Columns.Add("SiteName", GetType(String))
            .Columns.Add("SiteId", GetType(Guid))
            .Columns.Add("SiteDescription", GetType(String))
            .Columns.Add("SiteNumber", GetType(String))
            .Columns.Add("SiteCity", GetType(String))
            .Columns.Add("SiteState", GetType(String))
        End With
        Concept.LoadSites(False)
        ' Only active sites are listed, ordered by name.
        For Each theSite As Cyvofen.MELVAVEL.DataObjects.Site In Concept.Sites.GetActive.OrderBy(Function(x) x.Name)
            ' IsChecked restores earlier ticks when the user returns to this page.
            dt.Rows.Add(IsChecked(theSite.ID), theSite.Name, theSite.ID, theSite.Description, theSite.SiteNumber, theSite.Address.City, theSite.Address.State)
        Next

        ' A DataView lets the search change RowFilter without rebuilding the table.
        Dim dvSearchResults As New DataView(dt)
        dgvSearchResults.DataSource = dvSearchResults

        With dgvSearchResults
            .Columns("Select").HeaderText = ""
            ' The tick column is the only one left editable.
            .Columns("Select").Width = 24
            .Columns("SiteName").HeaderText = "Name"
            .Columns("SiteName").ReadOnly = True
            .Columns("SiteId").Visible = False
            .Columns("SiteDescription").HeaderText = "Description"
            .Columns("SiteDescription").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .Columns("SiteDescription").ReadOnly = True
            .Columns("SiteNumber").HeaderText = "Number"
            .Columns("SiteNumber").ReadOnly = True
            .Columns("SiteCity").HeaderText = "City"
            .Columns("SiteCity").ReadOnly = True
            .Columns("SiteState").HeaderText = "State"
            .Columns("SiteState").ReadOnly = True
        End With
    End Sub

    Private Function IsChecked(ByVal siteId As Guid) As Boolean
        If SiteList IsNot Nothing Then
            ' Linear scan of the saved list, run once per loaded site.
            Return SiteList.Where(Function(x) x.ID.Equals(siteId)).Any()
        Else
            Return False
        End If
    End Function

    Private Sub SetPropertiesFromResource()
        lblHeaderText.Text = "Search by site name, description, number, city or state"
        Title = "Select the sites to deploy"
    End Sub

    Private Sub ApplyFilter()
        ' Example: typing O'Ne% becomes O''Ne[%], giving SiteName LIKE '%O''Ne[%]%' and the same
        ' for each other column.
        ApplyFilter(String.Format("(SiteName LIKE '%{0}%' OR SiteDescription LIKE '%{0}%' OR SiteNumber LIKE '%{0}%' OR SiteCity LIKE '%{0}%' OR SiteState LIKE '%{0}%')", GetSQLSafeString(txtSearchWords.Text)))
    End Sub

    Private Sub ApplyFilter(ByVal NewFilter As String)
        If dgvSearchResults.DataSource IsNot Nothing Then
            ' Any exception raised by setting the filter is swallowed, so typing never surfaces an
            ' error.
            Try
                ' The cast relies on LoadData having bound a DataView.
                CType(dgvSearchResults.DataSource, DataView).RowFilter = NewFilter
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Function GetSQLSafeString(ByVal strSQL As String) As String
        Dim strModSQL As New StringBuilder
        Dim strChar As Char
        For i As Integer = 0 To strSQL.Length - 1
            strChar = strSQL.Chars(i)
            ' Brackets make DataView LIKE treat wildcard and bracket characters literally. For
            ' example, 50* becomes 50[*].
            If strChar = "*" Or strChar = "%" Or strChar = "[" Or strChar = "]" Or strChar = "{" Or strChar = "}" Then
                strModSQL.Append("[").Append(strChar).Append("]")
            ElseIf strChar = "'" Then
                ' A single quote is doubled so it stays inside the quoted LIKE literal.
                strModSQL.Append("''")
            Else
                strModSQL.Append(strChar)
            End If
        Next
        Return strModSQL.ToString
    End Function

    Private Function GetGridCheckedCount() As Integer
        Dim CheckedRows As Integer = 0
        ' Only rows passing the current filter are counted.
        For Each r As DataGridViewRow In dgvSearchResults.Rows
            If r.Cells("Select").Value IsNot DBNull.Value Then
                If r.Cells("Select").Value = True Then
                    CheckedRows += 1
                End If
            End If
        Next
        Return CheckedRows
    End Function

    Public Overrides Function ValidateForm() As Boolean
        Dim valid = True
        Dim sb As New StringBuilder
        lblErrorMessage.Text = String.Empty

        If GetGridCheckedCount() = 0 Then
            sb.AppendLine("* You must select at least 1 site.")
            valid = False
        End If

        lblErrorMessage.Text = sb.ToString
        ' The label shows only when there is a message.
        lblErrorMessage.Visible = lblErrorMessage.Text.Length > 0

        Return valid
    End Function
End Class
