' Builds a filter expression for project searches from free text, an optional year and an optional
' month, and passes it to listeners through FilterChanged. The form does not apply the filter
' itself. A Concept must be passed to the constructor, and Load throws if it is Nothing. Choosing
' a specific year enables the month list. Done hides and disposes the form without raising the
' event.
Imports Cyvofen.MELVAVEL.DataObjects

Public Class ProjectAdvancedSearchForm
    Inherits System.Windows.Forms.Form

    Private m_Concept As Concept
    Private ReadOnly Property Concept() As Concept
        Get
            Return m_Concept
        End Get
    End Property

    Public Sub New(ByVal WorkingConcept As Concept, ByVal InitialSearchText As String)
        InitializeComponent()
        Me.m_Concept = WorkingConcept
        Me.txtSearchText.Text = InitialSearchText
    End Sub

    Public Event FilterChanged(ByVal NewFilter As String)

    Private Sub ProjectAdvancedSearchForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Me.Concept Is Nothing Then
            Throw New NullReferenceException("Concept is nothing")
        End If

        Me.cmbYear.Items.Add("All Years")
        ' The year list counts down from the current year to 2007 after "All Years". For example,
        ' in 2025 the years 2025 through 2007 fill indices 1 to 19.
        For loopYear As Integer = Now.Year To 2007 Step -1
            Me.cmbYear.Items.Add(loopYear)
        Next

        Me.cmbMonth.Items.Add("All Months")
        Me.cmbMonth.Items.Add("January")
        Me.cmbMonth.Items.Add("Febuary")
        Me.cmbMonth.Items.Add("March")
        Me.cmbMonth.Items.Add("April")
        Me.cmbMonth.Items.Add("May")
        Me.cmbMonth.Items.Add("June")
        Me.cmbMonth.Items.Add("July")
        Me.cmbMonth.Items.Add("August")
        Me.cmbMonth.Items.Add("September")
        Me.cmbMonth.Items.Add("October")
        Me.cmbMonth.Items.Add("November")
        Me.cmbMonth.Items.Add("December")

        ' Changing the index from its initial -1 raises SelectedIndexChanged, which disables the
        ' month list and selects "All Months".
        Me.cmbYear.SelectedIndex = 0
    End Sub

    Private Sub cmbYear_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbYear.SelectedIndexChanged
        ' The month list is usable only when a specific year is chosen. Both branches reset it to
        ' "All Months".
        If Me.cmbYear.SelectedIndex > 0 Then
            Me.cmbMonth.Enabled = True
            Me.cmbMonth.SelectedIndex = 0
        Else
            Me.cmbMonth.Enabled = False
            Me.cmbMonth.SelectedIndex = 0
        End If
    End Sub

    Private Sub cmdFind_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdFind.Click
        Dim filterBuilder As New System.Text.StringBuilder

        ' Passes the search text through GetSQLSafeString before embedding it. A match on either
        ' the project name or the description satisfies this clause.
        filterBuilder.Append(String.Format("(ProjectName LIKE '%{0}%' OR ProjectDescription LIKE '%{0}%')", 
            StringUtilities.GetSQLSafeString(txtSearchText.Text)))

        If Me.cmbYear.SelectedIndex > 0 Then
            filterBuilder.Append(String.Format(" AND (CreatedYear = '{0}' OR ModifiedYear = '{0}')",
                Me.cmbYear.Text.Replace("'", "''")))

            If Me.cmbMonth.SelectedIndex > 0 Then
                ' Uses the month's list index as the value, so March at index 3 yields
                ' CreatedMonth = '3'.
                filterBuilder.Append(String.Format(" AND (CreatedMonth = '{0}' OR ModifiedMonth = '{0}')",
                    Me.cmbMonth.SelectedIndex))
            End If
        End If

        RaiseEvent FilterChanged(filterBuilder.ToString)

        filterBuilder = Nothing
    End Sub

    Private Sub cmdDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDone.Click
        Me.Hide()
        Me.Dispose()
    End Sub
End Class
