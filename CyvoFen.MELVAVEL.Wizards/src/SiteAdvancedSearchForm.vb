' Turns search criteria chosen against one Concept into a SQL-style filter string, which is handed
' to listeners through FilterChanged together with ProjectChanged and SiteGroupChanged. The
' constructor stores the concept and seeds the controls. Load fills the group, project, tier type
' and state lists from that concept, and the tier-type and state handlers rebuild the dependent
' tier and city lists. Find rebuilds the whole filter on every click, and Done hides and disposes
' the form. The concept must be supplied before Load runs, because Load throws when it is missing.
Option Strict On
Option Explicit On
Imports System.Text
Imports CyvoFen.MELVAVEL.DataObjects
Imports TorreTo.Data

''' <summary>
''' A dialog that allows the current user to specify advanced search criteria
''' </summary>
Public Class SiteAdvancedSearchForm
    ''' <summary>
    ''' Set only by the constructor and read by every handler through the Concept property.
    ''' </summary>
    Private m_Concept As Concept

    ''' <summary>
    ''' Gets the concept that is the basis for the searching.
    ''' </summary>
    Private ReadOnly Property Concept() As Concept
        Get
            Return m_Concept
        End Get
    End Property

    ''' <summary>
    ''' Creates a new instance of this class
    ''' </summary>
    ''' <param name="WorkingConcept">The current top-level site concept.</param>
    Public Sub New(ByVal WorkingConcept As Concept, ByVal InitialSearchText As String, ByVal CanFilterGroups As Boolean)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_Concept = WorkingConcept

        txtSearchText.Text = InitialSearchText
        ' Disabled combos are still filled on Load and stay on their "All" entry, so Find then
        ' adds empty-Guid project and group conditions.
        cmbSiteGroup.Enabled = CanFilterGroups
        cmbProject.Enabled = CanFilterGroups
   
    End Sub

    Private Sub SiteAdvancedSearchForm_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        If Concept Is Nothing Then
            Throw New NullReferenceException("Concept is nothing")
        End If

        With Concept
            'Populate Options
            cmbSiteGroup.Items.Add("All Site Groups")
            ' Real objects follow the text placeholder at index 0, and Find tells a real choice
            ' from the placeholder by the item's type.
            cmbSiteGroup.Items.AddRange(.Groups.ToArray)
            cmbSiteGroup.SelectedIndex = 0

            'Populate Projects
            cmbProject.Items.Add("All Projects")
            cmbProject.Items.AddRange(.Projects.ToArray)
            cmbProject.SelectedIndex = 0

            'Populate Tier Types
            cmbTierType.Items.Add("All Tier Types")
            ' These labels must match the lower-cased Case strings in
            ' cmbTierType_SelectedIndexChanged, or the tier list falls back to "All Tiers".
            ' Setting SelectedIndex to 0 below fires that handler, which fills cmbTier for the
            ' first time.
            cmbTierType.Items.Add("Price Tier")
            cmbTierType.Items.Add("Screen Tier")
            cmbTierType.Items.Add("Shift Tier")
            cmbTierType.Items.Add("Discount Tier")
            cmbTierType.Items.Add("Tax Tier")
            cmbTierType.Items.Add("Tax Rate Tier")
            cmbTierType.SelectedIndex = 0

            'Populate Locations
            cmbState.Items.Add("All States")
            ' Setting SelectedIndex to 0 below fires cmbState_SelectedIndexChanged, which fills
            ' cmbCity with its "All Cities" entry.
            cmbState.Items.AddRange(GetSiteStates.ToArray)
            cmbState.SelectedIndex = 0
        End With
    End Sub

    Private Sub cmbTierType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTierType.SelectedIndexChanged
        cmbTier.Items.Clear()
        Select Case cmbTierType.Text.ToLower
            Case "price tier"
                ' Only the placeholder is added here, so choosing Price Tier adds no tier
                ' condition in Find.
                cmbTier.Items.Add("All Price Tiers")
            Case "screen tier"
                cmbTier.Items.Add("All Screen Tiers")
                cmbTier.Items.AddRange(Concept.GetAllScreenTiers().ToArray)
            Case "shift tier"
                cmbTier.Items.Add("All Shift Tiers")
                cmbTier.Items.AddRange(Concept.ShiftTiers.ToArray)
            Case "discount tier"
                cmbTier.Items.Add("All Discount Tiers")
                cmbTier.Items.AddRange(Concept.DiscountTiers.ToArray)
            Case "tax tier"
                cmbTier.Items.Add("All Tax Tiers")
                cmbTier.Items.AddRange(Concept.TaxTiers.ToArray)
            Case "tax rate tier"
                cmbTier.Items.Add("All Tax Rate Tiers")
                cmbTier.Items.AddRange(Concept.TaxRateTiers.ToArray)
            Case Else
                cmbTier.Items.Add("All Tiers")
        End Select
        ' Every branch adds one placeholder first, so index 0 always exists.
        cmbTier.SelectedIndex = 0
    End Sub

    Private Sub cmbState_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbState.SelectedIndexChanged
        cmbCity.Items.Clear()
        cmbCity.Items.Add("All Cities")
        ' Index 0 is "All States", so cities are listed only for a real state. Any earlier city
        ' choice is dropped because the list is rebuilt.
        If cmbState.SelectedIndex > 0 Then
            cmbCity.Items.AddRange(GetSiteCitiesByState(cmbState.Text).ToArray)
        End If
        cmbCity.SelectedIndex = 0
    End Sub

    Private Sub cmdFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFind.Click
        Dim Filter As New StringBuilder
        ' The escaped search text fills all five LIKE clauses, so "Main" gives SiteName LIKE
        ' '%Main%' OR SiteDescription LIKE '%Main%' and so on. Empty text gives '%%', which
        ' matches any non-null value.
        Filter.Append(String.Format("(SiteName LIKE '%{0}%' OR SiteDescription LIKE '%{0}%' OR SiteNumber LIKE '%{0}%' OR SiteCity LIKE '%{0}%' OR SiteState LIKE '%{0}%')", StringUtilities.GetSQLSafeString(txtSearchText.Text)))
        ' GetType must equal Project exactly, so the "All Projects" string, or any subclass, takes
        ' the Else branch.
        If cmbProject.SelectedItem.GetType Is GetType(Project) Then
            Filter.Append(String.Format(" AND ProjectId = '{0}'", DirectCast(cmbProject.SelectedItem, Project).ID))
            RaiseEvent ProjectChanged(DirectCast(cmbProject.SelectedItem, Project).ID)
        Else
            ' The project and group clauses are always appended, and with the placeholder selected
            ' they require the empty Guid.
            Filter.Append(String.Format(" AND ProjectId = '{0}'", Guid.Empty.ToString))
            RaiseEvent ProjectChanged(Guid.Empty)
        End If

        If cmbSiteGroup.SelectedItem.GetType Is GetType(SiteGroup) Then
            Filter.Append(String.Format(" AND SiteGroupId = '{0}'", DirectCast(cmbSiteGroup.SelectedItem, SiteGroup).ID))
            RaiseEvent SiteGroupChanged(DirectCast(cmbSiteGroup.SelectedItem, SiteGroup).ID)
        Else
            Filter.Append(String.Format(" AND SiteGroupId = '{0}'", Guid.Empty.ToString))
            RaiseEvent SiteGroupChanged(Guid.Empty)
        End If

        ' If cmbTier still shows its placeholder string, no branch matches and no tier clause is
        ' added.
        If cmbTierType.SelectedIndex > 0 Then
            If cmbTier.SelectedItem.GetType Is GetType(PriceTier) Then
                Filter.Append(String.Format(" AND PriceTierId = '{0}'", DirectCast(cmbTier.SelectedItem, PriceTier).ID))
            ElseIf cmbTier.SelectedItem.GetType Is GetType(ScreenTier) Then
                Filter.Append(String.Format(" AND ScreenTierId = '{0}'", DirectCast(cmbTier.SelectedItem, ScreenTier).ID))
            ElseIf cmbTier.SelectedItem.GetType Is GetType(ShiftTier) Then
                Filter.Append(String.Format(" AND ShiftTierId = '{0}'", DirectCast(cmbTier.SelectedItem, ShiftTier).ID))
            ElseIf cmbTier.SelectedItem.GetType Is GetType(DiscountTier) Then
                Filter.Append(String.Format(" AND DiscountTierId = '{0}'", DirectCast(cmbTier.SelectedItem, DiscountTier).ID))
            ElseIf cmbTier.SelectedItem.GetType Is GetType(TaxTier) Then
                Filter.Append(String.Format(" AND TaxTierId = '{0}'", DirectCast(cmbTier.SelectedItem, TaxTier).ID))
            ElseIf cmbTier.SelectedItem.GetType Is GetType(TaxRateTier) Then
                Filter.Append(String.Format(" AND TaxRateTierId = '{0}'", DirectCast(cmbTier.SelectedItem, TaxRateTier).ID))
            End If
        End If

        If cmbState.SelectedIndex > 0 Then
            ' Quotes are doubled by hand, so St. John's becomes St. John''s.
            Filter.Append(String.Format(" AND SiteState = '{0}'", cmbState.Text.Replace("'", "''")))
        End If

        If cmbCity.SelectedIndex > 0 Then
            Filter.Append(String.Format(" AND SiteCity = '{0}'", cmbCity.Text.Replace("'", "''")))
        End If
        ' Raised after ProjectChanged and SiteGroupChanged, so listeners receive those first.
        RaiseEvent FilterChanged(Filter.ToString)
    End Sub

    Private Sub cmdDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDone.Click
        ' The disposed form cannot be shown again, so each search needs a new instance.
        Me.Hide()
        Me.Dispose()
    End Sub

    Private Function GetSiteStates() As List(Of String)
        Dim StateList As New List(Of String)
        For Each CurrentSite As Site In Concept.Sites
            ' States are upper-cased before the duplicate check, so "ny" and "NY" become one
            ' entry. Blank states are skipped.
            If Not StateList.Contains(CurrentSite.Address.State.ToUpper) AndAlso CurrentSite.Address.State.Length > 0 Then
                StateList.Add(CurrentSite.Address.State.ToUpper)
            End If
        Next
        Return StateList
    End Function
    Private Function GetSiteCitiesByState(ByVal State As String) As List(Of String)
        Dim CityList As New List(Of String)
        For Each CurrentSite As Site In Concept.Sites
            ' The state comparison ignores case, but cities are deduplicated with case, so
            ' "Albany" and "ALBANY" both appear.
            If CurrentSite.Address.State.ToUpper = State.ToUpper Then
                If Not CityList.Contains(CurrentSite.Address.City) AndAlso CurrentSite.Address.City.Length > 0 Then
                    CityList.Add(CurrentSite.Address.City)
                End If
            End If
        Next
        Return CityList
    End Function

    ''' <summary>
    ''' Listeners must subscribe before Find is clicked, since nothing is stored for later readers.
    ''' </summary>
    Event FilterChanged(ByVal NewFilter As String)
    Event ProjectChanged(ByVal NewProjectId As Guid)
    Event SiteGroupChanged(ByVal NewSiteGroupId As Guid)
End Class
