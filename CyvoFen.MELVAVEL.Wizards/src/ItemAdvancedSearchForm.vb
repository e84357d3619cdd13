''' <summary>
''' Builds a filter expression for item searches from a text box and three dropdowns, and passes it
''' to listeners through FilterChanged rather than running it. The constructor stores the concept
''' and prefills the search text, Load fills the major and project lists from that concept, and
''' choosing a major category refills the minor list. Each list starts with an "All ..." string
''' entry, and a criterion is added only when a data object is selected instead.
''' </summary>
Public Class ItemAdvancedSearchForm
    'member variables
    Private m_Concept As DataObjects.Concept

    'properties
    Private ReadOnly Property Concept() As DataObjects.Concept
        Get
            Return m_Concept
        End Get
    End Property

    Public Sub New(ByVal WorkingConcept As DataObjects.Concept, ByVal InitialSearchText As String)
        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        'init the member variables
        m_Concept = WorkingConcept
        txtSearchText.Text = InitialSearchText
    End Sub

    ''' <summary>
    ''' Raised by Find with the filter text, which opens with the name and description clause and
    ''' appends AND terms; subscribers decide how to apply it.
    ''' </summary>
    Public Event FilterChanged(ByVal NewFilter As String)

    Private Sub ItemAdvancedSearchForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Load fills the combos from the concept given to the constructor, so it cannot proceed
        ' without one.
        If Concept Is Nothing Then
            Throw New System.NullReferenceException("Concept is nothing")
        End If

        With Concept
            cmbMajor.Items.Add("All Major Categories")
            cmbMajor.Items.AddRange(.MajorCategories.ToArray)
            cmbMajor.SelectedIndex = 0

            cmbProject.Items.Add("All Projects")
            cmbProject.Items.AddRange(.Projects.ToArray)
            cmbProject.SelectedIndex = 0
        End With
    End Sub
    Private Sub cmbMajor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMajor.SelectedIndexChanged
        ' The type check tells a real category from the leading string entry; with the string
        ' selected, the minor list keeps only its placeholder and is disabled, so Find adds no
        ' minor-category term.
        If cmbMajor.SelectedItem.GetType Is GetType(DataObjects.MajorCategory) Then
            cmbMinor.Enabled = True
            cmbMinor.Items.Clear()
            cmbMinor.Items.Add("All Minor Categories")
            cmbMinor.Items.AddRange(CType(cmbMajor.SelectedItem, DataObjects.MajorCategory).MinorCategories.ToArray)
            cmbMinor.SelectedIndex = 0
        Else
            cmbMinor.Items.Clear()
            cmbMinor.Items.Add("All Minor Categories")
            cmbMinor.Enabled = False
            cmbMinor.SelectedIndex = 0
        End If
    End Sub

    Private Sub cmdFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFind.Click
        Dim searchquery As New System.Text.StringBuilder

        ' Numeric text also matches ItemOverrideNumber exactly: "42" searches name, description or
        ' override number, while "bolt" searches name and description only.
        If IsNumeric(txtSearchText.Text) Then
            searchquery.Append(String.Format(" (ItemName LIKE '%{0}%' OR ItemDescription LIKE '%{0}%' OR ItemOverrideNumber = '{0}') ", StringUtilities.GetSQLSafeString(txtSearchText.Text)))
        Else
            searchquery.Append(String.Format(" (ItemName LIKE '%{0}%' OR ItemDescription LIKE '%{0}%' ) ", StringUtilities.GetSQLSafeString(txtSearchText.Text)))
        End If

        If cmbMajor.SelectedItem.GetType Is GetType(DataObjects.MajorCategory) Then
            searchquery.Append(String.Format(" AND MajorCategoryId = '{0}' ", CType(cmbMajor.SelectedItem, DataObjects.MajorCategory).ID))
        End If
        If cmbMinor.SelectedItem.GetType Is GetType(DataObjects.MinorCategory) Then
            searchquery.Append(String.Format(" AND MinorCategoryId = '{0}' ", CType(cmbMinor.SelectedItem, DataObjects.MinorCategory).ID))
        End If
        If cmbProject.SelectedItem.GetType Is GetType(DataObjects.Project) Then
            searchquery.Append(String.Format(" AND ProjectId = '{0}' ", CType(cmbProject.SelectedItem, DataObjects.Project).ID))
        End If

        RaiseEvent FilterChanged(searchquery.ToString)
    End Sub

    Private Sub cmdDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDone.Click
        Me.Hide()
        ' Dispose after Hide releases the form, so this instance cannot be shown again.
        Me.Dispose()
    End Sub
End Class
