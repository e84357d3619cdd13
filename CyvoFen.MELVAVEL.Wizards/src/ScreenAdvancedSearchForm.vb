' Builds a SQL-like filter string from search text and three combo-box choices and hands it out
' through the FilterChanged event. The constructor stores the concept and an optional screen-type
' lock, and Load fills the combos from the concept, each led by an "All ..." text entry. Find
' reads the combos back, telling a real Project or ScreenTier object apart from that text by its
' runtime type.
Imports Cyvofen.MELVAVEL.DataObjects

Public Class ScreenAdvancedSearchForm
    Private m_EnforceScreenType As Boolean = False
    Private m_EnforceScreenTypeType As Screen.ScreenTypes = Screen.ScreenTypes.General
    Private m_Concept As Concept
    Private ReadOnly Property Concept() As Concept
        Get
            Return m_Concept
        End Get
    End Property

    Public Sub New(ByVal WorkingConcept As Concept, ByVal InitialSearchText As String, Optional ByVal EnforceScreenType As Boolean = False, Optional ByVal EnforceScreenTypeType As Screen.ScreenTypes = Nothing)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_Concept = WorkingConcept
        txtSearchText.Text = InitialSearchText
        m_EnforceScreenType = EnforceScreenType
        m_EnforceScreenTypeType = EnforceScreenTypeType
    End Sub

    Public Event FilterChanged(ByVal NewFilter As String)

    Private Sub ScreenAdvancedSearchForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Load needs the concept to fill the tier and project lists, so a missing one stops the
        ' form before any combo is filled.
        If Concept Is Nothing Then Throw New NullReferenceException("Concept is nothing")
        With Concept
            ' Screen Type
            If m_EnforceScreenType Then
                cmbScreenType.Enabled = False
                ' The enforced type becomes the only, disabled entry, which cmdFind_Click then
                ' picks up by its text; a value outside these three cases leaves the combo blank,
                ' so no type clause is added.
                Select Case m_EnforceScreenTypeType
                    Case Screen.ScreenTypes.General
                        cmbScreenType.Items.Add("General")
                        cmbScreenType.Text = "General"
                    Case Screen.ScreenTypes.Modifier
                        cmbScreenType.Items.Add("Modifier")
                        cmbScreenType.Text = "Modifier"
                    Case Screen.ScreenTypes.Coupon
                        cmbScreenType.Items.Add("Coupon")
                        cmbScreenType.Text = "Coupon"
                End Select
            Else
                cmbScreenType.Items.Add("All Screen Types")
                cmbScreenType.Items.Add("General")
                cmbScreenType.Items.Add("Modifier")
                cmbScreenType.Items.Add("Coupon")
                cmbScreenType.SelectedIndex = 0
            End If

            ' ScreenTiers
            cmbScreenTier.Items.Add("All Screen Tiers")
            ' Tiers go in as objects rather than text, which lets cmdFind_Click test
            ' SelectedItem's type and read its ID.
            cmbScreenTier.Items.AddRange(.GetAllScreenTiers.ToArray)
            cmbScreenTier.SelectedIndex = 0

            ' Projects
            cmbProject.Items.Add("All Projects")
            cmbProject.Items.AddRange(.Projects.ToArray)
            cmbProject.SelectedIndex = 0
        End With
    End Sub

    Private Sub cmdFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFind.Click
        Dim builder As New System.Text.StringBuilder()

        ' For input abc this gives (ScreenName LIKE '%abc%' OR ScreenDescription LIKE '%abc%' OR
        ' ProjectName LIKE '%abc%'), and every later clause is ANDed onto it.
        builder.Append(String.Format("(ScreenName LIKE '%{0}%' OR ScreenDescription LIKE '%{0}%' OR ProjectName LIKE '%{0}%')", StringUtilities.GetSQLSafeString(txtSearchText.Text)))

        If cmbProject.SelectedItem.GetType Is GetType(Project) Then
            builder.Append(String.Format(" AND ProjectId = '{0}'", CType(cmbProject.SelectedItem, Project).ID))
        End If

        If cmbScreenTier.SelectedItem.GetType Is GetType(ScreenTier) Then
            builder.Append(String.Format(" AND ScreenTierId = '{0}'", CType(cmbScreenTier.SelectedItem, ScreenTier).ID))
        Else
            ' With the "All Screen Tiers" text selected, the tier clause is still added, requiring
            ' an empty-Guid ScreenTierId.
            builder.Append(String.Format(" AND ScreenTierId = '{0}'", Guid.Empty))
        End If

        ' Matching on displayed text ties these labels to the strings added in Load; renaming one
        ' there alone drops the type clause.
        Select Case cmbScreenType.Text
            Case "General"
                builder.Append(String.Format(" AND ScreenType = {0}", Convert.ToInt32(Screen.ScreenTypes.General)))
            Case "Modifier"
                builder.Append(String.Format(" AND ScreenType = {0}", Convert.ToInt32(Screen.ScreenTypes.Modifier)))
            Case "Coupon"
                builder.Append(String.Format(" AND ScreenType = {0}", Convert.ToInt32(Screen.ScreenTypes.Coupon)))
            Case "All Screen Types"
                ' Do Nothing
        End Select

        RaiseEvent FilterChanged(builder.ToString)

        builder = Nothing
    End Sub

    Private Sub cmdDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDone.Click
        ' Dispose ends the form, so another search needs a new instance.
        Me.Hide()
        Me.Dispose()
    End Sub
End Class
