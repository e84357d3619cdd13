''' <summary>
''' Collects search text plus optional button type, major and minor category, and project choices,
''' and turns them into a filter string of LIKE and equality clauses that it sends to listeners
''' through FilterChanged when Find is clicked. The constructors store the concept and any
''' button-type restriction. Load fills the combo boxes from that restriction and from the concept's
''' categories and projects, and choosing a major category refills the minor list. The concept must
''' be supplied before Load runs, or Load throws. Done hides and disposes the form.
''' </summary>
Public Class ButtonAdvancedSearchForm

#Region " Member Variables"
    ''' <summary>
    ''' When True, Load locks the type combo to the single type in m_EnforceButtonTypeType, and this
    ''' check runs before the dictionary is looked at.
    ''' </summary>
    Private m_EnforceButtonType As Boolean = False
    Private m_EnforceButtonTypeType As DataObjects.Button.ButtonTypes = DataObjects.Button.ButtonTypes.Sales
    ''' <summary>
    ''' Only the keys are read, each as a ButtonTypes value. A non-empty dictionary limits the type
    ''' choices in Load and drops ItemName from the text search in cmdFind_Click.
    ''' </summary>
    Private m_EnforceButtonTypeTypes As New Dictionary(Of Integer, DataObjects.Button.ButtonTypes)
#End Region

#Region " Properties "

    Private m_Concept As DataObjects.Concept
    Private ReadOnly Property Concept() As DataObjects.Concept
        Get
            Return m_Concept
        End Get
    End Property

#End Region

#Region " Constructors "
    ''' <summary>
    ''' Single-type constructor. The dictionary stays empty, so the text search still includes
    ''' ItemName.
    ''' </summary>
    Public Sub New(ByVal WorkingConcept As DataObjects.Concept, ByVal InitialSearchText As String, Optional ByVal EnforceButtonType As Boolean = False, Optional ByVal EnforceButtonTypeType As DataObjects.Button.ButtonTypes = DataObjects.Button.ButtonTypes.Sales)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_Concept = WorkingConcept
        Me.txtSearchText.Text = InitialSearchText

        m_EnforceButtonType = EnforceButtonType
        m_EnforceButtonTypeType = EnforceButtonTypeType

    End Sub
    ''' <summary>
    ''' Multi-type constructor. m_EnforceButtonType stays False, so Load takes the dictionary
    ''' branch.
    ''' </summary>
    Public Sub New(ByVal WorkingConcept As DataObjects.Concept, ByVal InitialSearchText As String, ByVal EnforceButtonTypeTypes As Dictionary(Of Integer, DataObjects.Button.ButtonTypes))

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_Concept = WorkingConcept
        Me.txtSearchText.Text = InitialSearchText

        ' Passing Nothing here makes the Count checks in Load and cmdFind_Click throw.
        m_EnforceButtonTypeTypes = EnforceButtonTypeTypes

    End Sub
#End Region

#Region " Events"
    ''' <summary>
    ''' Raised with a string such as " (ButtonName LIKE '%abc%' OR ...) AND ButtonType = n" for the
    ''' receiving code to apply.
    ''' </summary>
    Public Event FilterChanged(ByVal NewFilter As String)
#End Region

    Private Sub ButtonAdvancedSearchForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Concept Is Nothing Then Throw New NullReferenceException("Concept is nothing")
        With Concept

            If m_EnforceButtonType Then
                ' The disabled combo holds one name, and cmdFind_Click reads that name back from
                ' Text.
                cmbButtonType.Enabled = False
                Select Case m_EnforceButtonTypeType
                    Case MELVAVEL.DataObjects.Button.ButtonTypes.Sales
                        cmbButtonType.Items.Add("Sales")
                        cmbButtonType.Text = "Sales"
                    Case MELVAVEL.DataObjects.Button.ButtonTypes.Modifier
                        cmbButtonType.Items.Add("Modifier")
                        cmbButtonType.Text = "Modifier"
                    Case MELVAVEL.DataObjects.Button.ButtonTypes.Function
                        cmbButtonType.Items.Add("Function")
                        cmbButtonType.Text = "Function"
                    Case MELVAVEL.DataObjects.Button.ButtonTypes.FunctionModifier
                        cmbButtonType.Items.Add("Function Modifier")
                        cmbButtonType.Text = "Function Modifier"
                End Select

            ElseIf m_EnforceButtonTypeTypes.Count > 0 Then
                ' "All Button Types" comes first, then one entry for each key. Each Text
                ' assignment replaces the previous one, so the last key enumerated is the initial
                ' choice. A key matching none of the four cases adds nothing.
                Me.cmbButtonType.Items.Add("All Button Types")
                For Each Type As DataObjects.Button.ButtonTypes In m_EnforceButtonTypeTypes.Keys
                    Select Case Type
                        Case MELVAVEL.DataObjects.Button.ButtonTypes.Sales
                            cmbButtonType.Items.Add("Sales")
                            cmbButtonType.Text = "Sales"
                        Case MELVAVEL.DataObjects.Button.ButtonTypes.Modifier
                            cmbButtonType.Items.Add("Modifier")
                            cmbButtonType.Text = "Modifier"
                        Case MELVAVEL.DataObjects.Button.ButtonTypes.Function
                            cmbButtonType.Items.Add("Function")
                            cmbButtonType.Text = "Function"
                        Case MELVAVEL.DataObjects.Button.ButtonTypes.FunctionModifier
                            cmbButtonType.Items.Add("Function Modifier")
                            cmbButtonType.Text = "Function Modifier"
                    End Select
                Next

            Else
                ' Index 0 selects "All Button Types", which cmdFind_Click's Case Else turns into
                ' an OR over all four types.
                Me.cmbButtonType.Items.Add("All Button Types")
                Me.cmbButtonType.Items.Add("Sales")
                Me.cmbButtonType.Items.Add("Modifier")
                Me.cmbButtonType.Items.Add("Function")
                Me.cmbButtonType.Items.Add("Function Modifier")
                Me.cmbButtonType.SelectedIndex = 0
            End If


            ' The index-0 placeholders are plain strings, so the type checks in
            ' cmbMajor_SelectedIndexChanged and cmdFind_Click treat them as no filter. Setting
            ' SelectedIndex raises SelectedIndexChanged, which fills cmbMinor before the form is
            ' shown.
            Me.cmbMajor.Items.Add("All Major Categories")
            Me.cmbMajor.Items.AddRange(.MajorCategories.ToArray)
            Me.cmbMajor.SelectedIndex = 0

            Me.cmbProject.Items.Add("All Projects")
            Me.cmbProject.Items.AddRange(.Projects.ToArray)
            Me.cmbProject.SelectedIndex = 0

        End With
    End Sub
    Private Sub cmbMajor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMajor.SelectedIndexChanged
        ' The comparison is on the exact runtime type, so only a MajorCategory instance enables
        ' the minor list.
        If Me.cmbMajor.SelectedItem.GetType Is GetType(MELVAVEL.DataObjects.MajorCategory) Then
            Me.cmbMinor.Enabled = True
            Me.cmbMinor.Items.Clear()
            Me.cmbMinor.Items.Add("All Minor Categories")
            Me.cmbMinor.Items.AddRange(DirectCast(Me.cmbMajor.SelectedItem, MELVAVEL.DataObjects.MajorCategory).MinorCategories.ToArray)
            Me.cmbMinor.SelectedIndex = 0
        Else
            ' The single placeholder gives cmdFind_Click a string rather than a category, so no
            ' minor clause is added.
            Me.cmbMinor.Items.Clear()
            Me.cmbMinor.Items.Add("All Minor Categories")
            Me.cmbMinor.Enabled = False
            Me.cmbMinor.SelectedIndex = 0
        End If
    End Sub
    ''' <summary>
    ''' Appends the text clause first, then an AND clause for each chosen major category, minor
    ''' category and project, and last a button type clause, which is always added.
    ''' </summary>
    Private Sub cmdFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFind.Click
        Dim sFilter As New System.Text.StringBuilder

        ' In restricted mode, ItemName is left out of the search. The text passes through
        ' GetSQLSafeString and sits between % wildcards, so "cola" gives ButtonName LIKE '%cola%'.
        If m_EnforceButtonTypeTypes.Count > 0 Then
            sFilter.Append( _
                       String.Format(" (ButtonName LIKE '%{0}%' OR ButtonDescription LIKE '%{0}%' OR ProjectName LIKE '%{0}%') ", _
                       StringUtilities.GetSQLSafeString(Me.txtSearchText.Text)))
        Else
            sFilter.Append( _
                       String.Format(" (ButtonName LIKE '%{0}%' OR ButtonDescription LIKE '%{0}%' OR ItemName LIKE '%{0}%' OR ProjectName LIKE '%{0}%') ", _
                       StringUtilities.GetSQLSafeString(Me.txtSearchText.Text)))
        End If
        If Me.cmbMajor.SelectedItem.GetType Is GetType(MELVAVEL.DataObjects.MajorCategory) Then
            ' The category ID is wrapped in single quotes, so it is compared as text.
            sFilter.Append( _
                String.Format(" AND MajorCategoryId = '{0}' ", _
                              DirectCast(Me.cmbMajor.SelectedItem, MELVAVEL.DataObjects.MajorCategory).ID))
        End If

        If Me.cmbMinor.SelectedItem.GetType Is GetType(MELVAVEL.DataObjects.MinorCategory) Then
            sFilter.Append( _
                String.Format(" AND MinorCategoryId = '{0}' ", _
                              DirectCast(Me.cmbMinor.SelectedItem, MELVAVEL.DataObjects.MinorCategory).ID))
        End If

        If Me.cmbProject.SelectedItem.GetType Is GetType(MELVAVEL.DataObjects.Project) Then
            ' The project clause follows the same pattern as the category clauses, using the
            ' selected Project's ID.
            sFilter.Append( _
                String.Format(" AND ProjectId = '{0}' ", _
                              DirectCast(Me.cmbProject.SelectedItem, MELVAVEL.DataObjects.Project).ID))
        End If

        ' The match is on the displayed text, so these names must equal those added in Load. For
        ' example, "Sales" appends " AND ButtonType = " followed by the integer value of
        ' ButtonTypes.Sales.
        Select Case Me.cmbButtonType.Text
            Case "Sales"
                sFilter.Append( _
                    String.Format(" AND ButtonType = {0}", System.Convert.ToInt32(MELVAVEL.DataObjects.Button.ButtonTypes.Sales)))
            Case "Modifier"
                sFilter.Append( _
                    String.Format(" AND ButtonType = {0}", System.Convert.ToInt32(MELVAVEL.DataObjects.Button.ButtonTypes.Modifier)))
            Case "Function"
                sFilter.Append( _
                    String.Format(" AND ButtonType = {0}", System.Convert.ToInt32(MELVAVEL.DataObjects.Button.ButtonTypes.Function)))
            Case "Function Modifier"
                sFilter.Append( _
                    String.Format(" AND ButtonType = {0}", System.Convert.ToInt32(MELVAVEL.DataObjects.Button.ButtonTypes.FunctionModifier)))
            Case Else
                ' "All Button Types" lands here and matches all four types, whatever keys the
                ' dictionary holds.
                sFilter.Append( _
                    String.Format(" AND (ButtonType = {0} OR ButtonType = {1} OR ButtonType = {2} OR ButtonType = {3})", _
                                  System.Convert.ToInt32(MELVAVEL.DataObjects.Button.ButtonTypes.Sales), _
                                  System.Convert.ToInt32(MELVAVEL.DataObjects.Button.ButtonTypes.Modifier), _
                                  System.Convert.ToInt32(MELVAVEL.DataObjects.Button.ButtonTypes.Function), _
                                  System.Convert.ToInt32(MELVAVEL.DataObjects.Button.ButtonTypes.FunctionModifier)))
        End Select

        ' The form stays open after raising the event, so the user can refine the search and click
        ' Find again.
        RaiseEvent FilterChanged(sFilter.ToString)
    End Sub
    Private Sub cmdDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDone.Click
        ' The form is hidden, then disposed, so the instance cannot be shown again.
        Me.Hide()
        Me.Dispose()
    End Sub
End Class
