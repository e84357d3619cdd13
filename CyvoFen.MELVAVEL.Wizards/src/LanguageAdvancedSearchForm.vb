' Builds a row-filter string from free search text and combo-box choices and hands it to listeners
' through FilterChanged. The constructor stores the concept and mode and seeds the search box.
' Load fills the project and category combos from the concept, and picking a major category
' refills the minor list. Find always starts with a LIKE clause over the text and adds AND clauses
' only for real selections, while Done closes the form.
Option Explicit On
Option Strict On

Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Data
Imports System.Text

Public Class LanguageAdvancedSearchForm

#Region "Private Member Vars"
    Private m_Concept As Concept
    ''' <summary>
    ''' Mode chosen by the caller: it sets which columns the text is matched against and whether the
    ''' category combos are filled and used at all.
    ''' </summary>
    Private m_Translation As TranslationType
#End Region


#Region "Defined Types"
    Public Enum TranslationType
        DeployableObject
        DeployableObjectWithCategories
    End Enum

#End Region

#Region "Properties"
    Private ReadOnly Property Concept As Concept
        Get
            Return (m_Concept)
        End Get
    End Property

    Private ReadOnly Property Translation As TranslationType
        Get
            Return (m_Translation)
        End Get
    End Property
#End Region

#Region "Constructors"
    Public Sub New(ByVal WorkingConcept As Concept, ByVal InitialSearchText As String, Optional ByVal WorkingTranslation As TranslationType = TranslationType.DeployableObject)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        m_Concept = WorkingConcept
        m_Translation = WorkingTranslation

        Me.txtSearchText.Text = InitialSearchText
    End Sub
#End Region

#Region "Events"

    Public Event FilterChanged(ByVal NewFilter As String)

#End Region

#Region "Methods"


    Private Sub LanguageAdvancedSearchForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Every list on the form is filled from the concept, so loading stops here rather than
        ' showing empty lists.
        If (Me.Concept Is Nothing) Then Throw (New System.NullReferenceException("Concept is nothing"))

        Me.cmbProject.Items.Add("All Projects")
        Me.cmbProject.Items.AddRange(Me.Concept.Projects.ToArray)
        ' Index 0 is the placeholder string, and Find adds no project clause for it because it
        ' tests the item's type.
        Me.cmbProject.SelectedIndex = 0

        If (Me.Translation = TranslationType.DeployableObjectWithCategories) Then
            Me.cmbMajor.Items.Add("All Major Categories")
            Me.cmbMajor.Items.AddRange(Me.Concept.MajorCategories.ToArray)
            Me.cmbMajor.SelectedIndex = 0

            Me.cmbMajor.Enabled = True
            Me.cmbMinor.Enabled = True
        Else
            ' The placeholder is added before the index is set, so the SelectedIndexChanged
            ' handler sees a String item, not Nothing.
            Me.cmbMajor.Items.Add("All Major Categories")
            Me.cmbMajor.SelectedIndex = 0

            Me.cmbMinor.Items.Add("All Minor Categories")
            Me.cmbMinor.SelectedIndex = 0

            Me.cmbMajor.Enabled = False
            Me.cmbMinor.Enabled = False
        End If

    End Sub

    Private Sub cmbMajor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMajor.SelectedIndexChanged
        ' A real MajorCategory enables the minor list; the placeholder string leaves it with only
        ' its own placeholder.
        If (Me.cmbMajor.SelectedItem.GetType Is GetType(MajorCategory)) Then
            Me.cmbMinor.Enabled = True
            Me.cmbMinor.Items.Clear()
            Me.cmbMinor.Items.Add("All Minor Categories")
            Me.cmbMinor.Items.AddRange(CType(Me.cmbMajor.SelectedItem, MajorCategory).MinorCategories.ToArray)
            Me.cmbMinor.SelectedIndex = 0
        Else
            Me.cmbMinor.Items.Clear()
            Me.cmbMinor.Items.Add("All Minor Categories")
            Me.cmbMinor.Enabled = False
            Me.cmbMinor.SelectedIndex = 0
        End If
    End Sub

    Private Sub cmdFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFind.Click
        Dim _Filter As New StringBuilder

        If (Me.Translation = TranslationType.DeployableObject) Then
            ' The same cleaned text fills all three {0} slots, so "pump" gives "( ObjectName LIKE
            ' '%pump%' OR ObjectDescription LIKE '%pump%' OR ProjectName LIKE '%pump%' )".
            _Filter.Append(String.Format("( ObjectName LIKE '%{0}%' OR ObjectDescription LIKE '%{0}%' OR ProjectName LIKE '%{0}%' )", StringUtilities.GetSQLSafeString(Me.txtSearchText.Text)))
        ElseIf (Me.Translation = TranslationType.DeployableObjectWithCategories) Then
            _Filter.Append(String.Format("( ObjectName LIKE '%{0}%' OR ObjectDescription LIKE '%{0}%' OR ItemName LIKE '%{0}%' OR ProjectName LIKE '%{0}%' )", StringUtilities.GetSQLSafeString(Me.txtSearchText.Text)))
        Else
            _Filter.Append("")
        End If


        ' Category clauses are only added in category mode, because only then do the combos hold
        ' real categories.
        If (Me.Translation = TranslationType.DeployableObjectWithCategories) Then
            If (Me.cmbMajor.SelectedItem.GetType Is GetType(MajorCategory)) Then _Filter.Append(String.Format(" AND MajorCategoryId = '{0}'", DirectCast(cmbMajor.SelectedItem, MajorCategory).ID))
            If (Me.cmbMinor.SelectedItem.GetType Is GetType(MinorCategory)) Then _Filter.Append(String.Format(" AND MinorCategoryId = '{0}'", DirectCast(cmbMinor.SelectedItem, MinorCategory).ID))
        End If
        ' Each added clause starts with " AND", which works because one of the two modes has
        ' always added the text clause first. A project with ID 7 appends " AND ProjectId = '7'".
        If (Me.cmbProject.SelectedItem.GetType Is GetType(Project)) Then _Filter.Append(String.Format(" AND ProjectId = '{0}'", DirectCast(cmbProject.SelectedItem, Project).ID))

        ' The form stays open after raising the event, so the user can change the choices and
        ' search again.
        RaiseEvent FilterChanged(_Filter.ToString)

        _Filter = Nothing
    End Sub


    Private Sub cmdDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDone.Click
        ' Dispose runs after Hide, so this instance can't be shown again.
        Me.Hide()
        Me.Dispose()
    End Sub
#End Region

End Class
