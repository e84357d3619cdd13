' Shows a read-only grid of how the session concept's prep categories map to the session site's
' categories. The Concept and Site properties look up "ConceptRef" and "SiteRef" in the frame
' session and return Nothing when there is no frame. Each time the page is entered, the titles are
' set and the grid is rebuilt from scratch.
Imports System.ComponentModel

<ToolboxItem(False)> _
Public Class ViewSitePrepCategoryMapping
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

#Region " Properties "
    Private ReadOnly Property Concept() As Cyvofen.MELVAVEL.DataObjects.Concept
        Get
            If Frame IsNot Nothing Then
                Return Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Concept)("ConceptRef")
            Else
                Return Nothing
            End If
        End Get
    End Property
    Private ReadOnly Property Site() As Cyvofen.MELVAVEL.DataObjects.Site
        Get
            If Frame IsNot Nothing Then
                Return Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Site)("SiteRef")
            Else
                Return Nothing
            End If
        End Get
    End Property
#End Region

#Region " Form "

    Private Sub ViewSitePrepCategoryMapping_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill
    End Sub
    Private Sub ViewSitePrepCategoryMapping_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        SetPropertiesFromResources()
        LoadPrepCategoryGrid()
    End Sub

#End Region

#Region " Methods "
    Private Sub LoadPrepCategoryGrid()
        dgvPrepCategories.Rows.Clear()

        ' The emptiness check uses the site's categories, but the rows come from the concept's
        ' categories.
        If Site.PrepCategories.Count > 0 Then
            For Each prepCat As Cyvofen.MELVAVEL.DataObjects.PrepCategory In Concept.PrepCategories
                Dim prepCategory As String = Site.GetPrepCategoryName(prepCat.ID, prepCat.ID, True)
                Dim prepCategoryNumber As String = Nothing

                ' The site name is expected in the form "12 - Grill", where IndexOf("-") is 3. The
                ' 1-based Mid(s, 1, 2) gives "12", and Mid(s, 6) gives "Grill".
                If prepCategory.Contains("-") Then
                    prepCategoryNumber = Mid(prepCategory, 1, prepCategory.IndexOf("-") - 1)
                    ' Number.ToString("000") pads the concept number, so 7 becomes "007". CInt
                    ' turns "12" into 12, and it fails if the text before the dash is not numeric.
                    dgvPrepCategories.Rows.Add(prepCat.Number.ToString("000"), prepCat.Name, prepCategoryNumber, Mid(prepCategory, prepCategory.IndexOf("-") + 3), CInt(prepCategoryNumber))
                Else
                    ' With no dash, the site number cell stays Nothing and the whole name goes in
                    ' the fourth cell.
                    dgvPrepCategories.Rows.Add(prepCat.Number.ToString("000"), prepCat.Name, prepCategoryNumber, prepCategory)
                End If
            Next

            ' This sorts ascending on the PrepCategoryNumber column, and the header glyph is then
            ' set to match.
            dgvPrepCategories.Sort(dgvPrepCategories.Columns("PrepCategoryNumber"), System.ComponentModel.ListSortDirection.Ascending)
            dgvPrepCategories.Columns("PrepCategoryNumber").HeaderCell.SortGlyphDirection = SortOrder.Ascending
        Else
            ' A single placeholder row fills the first two cells when the site has no categories.
            dgvPrepCategories.Rows.Add("No prep categories are mapped.", "")
        End If

    End Sub

    Private Sub SetPropertiesFromResources()
        Title = "Site prep category mapping"
        HeaderTitle = String.Format("Viewing site prep category mapping for '{0}'", Site.Name)
    End Sub

#End Region

End Class
