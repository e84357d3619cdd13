Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Shell.Wizard


Public Class PriceTierSelectSiteSubscription
    Inherits SegoeUIWizardPage
#Region "Property"
    ''' <summary>
    ''' Current Concept.
    ''' </summary>
    ''' <value cref="Concept">Concept</value>
    ''' <returns cref="Concept">Concept</returns>
    ''' <remarks>
    ''' Retrieves a current concept that is set by the main price tier wizard frame 
    ''' </remarks>
    Public ReadOnly Property Concept As Concept
        Get
            ' Only this property guards against a missing Frame. The others use Frame directly.
            If Frame Is Nothing Then Return Nothing
            Return Frame.GetSession(Of Concept)("ConceptRef")
        End Get

    End Property
    ''' <summary>
    ''' Current Price Tier Group.
    ''' </summary>
    ''' <value cref="PriceTierGroup">PriceTierGroup</value>
    ''' <returns cref="PriceTierGroup">PriceTierGroup</returns>
    ''' <remarks>
    ''' Retrieves a current Price Tier Group that is set by the main price tier wizard frame 
    ''' </remarks>
    Public Property PriceTierGroup As PriceTierGroup
        Get
            Return DirectCast(Frame.WizardSession("PriceTierGroupRef"), PriceTierGroup)
        End Get
        Set(ByVal value As PriceTierGroup)
            Frame.WizardSession("PriceTierGroupRef") = value
        End Set
    End Property
    ''' <summary>
    ''' Current Price Tier.
    ''' </summary>
    ''' <value cref="PriceTier">PriceTier</value>
    ''' <returns cref="PriceTier">PriceTier</returns>
    ''' <remarks>
    ''' Retrieves a current Price Tier that is set by this page when a new site is assigned to a higher tier
    ''' </remarks>
    Public Property PriceTier As PriceTier
        Get
            Return DirectCast(Frame.WizardSession("PriceTierRef"), PriceTier)
        End Get
        Set(ByVal value As PriceTier)
            Frame.WizardSession("PriceTierRef") = value
        End Set
    End Property
    ''' <summary>
    ''' Current Wizard Mode of Price Tier wizard.
    ''' </summary>
    ''' <value cref="WizardUtilities.WizardMode">WizardUtilities.WizardMode</value>
    ''' <returns cref="WizardUtilities.WizardMode">WizardUtilities.WizardMode</returns>
    ''' <remarks>WizardMode is retrieved set by the main price tier wizard frame </remarks>
    Public Property WizardMode As WizardUtilities.WizardMode
        Get
            ' Going through CInt accepts the mode whether it was stored as the enum or as an
            ' Integer.
            Return CType(CInt(Me.Frame.WizardSession("WizardMode")), WizardUtilities.WizardMode)
        End Get
        Set(ByVal value As WizardUtilities.WizardMode)
            Frame.WizardSession("WizardMode") = value
        End Set
    End Property
    ''' <summary>
    ''' Current Sites in the Assign to Different Price Tier page.
    ''' </summary>
    ''' <value>Hashtable</value>
    ''' <returns>Hashtable</returns>
    ''' <remarks>Each time a site is assign to a different price tier this Hashtable updated. 
    ''' A sites must be assigned to a different price tier before price tier wizard allows use to turn of the a price tier.
    ''' </remarks>
    Private ReadOnly Property Sites As Hashtable
        Get
            Return Frame.GetSession(Of Hashtable)("htSites")
        End Get
    End Property
    ''' <summary>
    '''  ViewSubscriptionPage Boolean
    ''' </summary>
    ''' <value>ViewSubscriptionPage</value>
    ''' <returns>Boolean</returns>
    ''' <remarks> ViewSubscriptionPage Boolean will determine if this page is showing to manage a subscription or when a price tier is being turned off</remarks>
    Private ReadOnly Property ViewSubscriptionPage As Boolean
        Get
            Return Frame.GetSession(Of Boolean)("ViewSubscriptionPage")
        End Get
    End Property

#End Region
#Region "Events"
    ''' <summary>
    ''' On Page Load set next Page
    ''' </summary>
    ''' <param name="sender">sender object</param>
    ''' <param name="e">Event args</param>
    Private Sub PriceTierSelectSiteSubscription_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Created on Load rather than on WizardPageEnter, so reassignments made earlier survive
        ' leaving and re-entering the page.
        Frame.WizardSession("htSites") = New Hashtable 'Set Sites in price tier group
        Me.Dock = DockStyle.Fill
        Me.MustValidateForm = True
        Me.SetNextPage()
    End Sub
    ''' <summary>
    ''' On Page Enter Load Sites and Price Tiers.
    ''' </summary>
    ''' <param name="sender">sender object</param>
    ''' <param name="e">Event args</param>
    Private Sub PriceTierSelectSiteSubscription_WizardPageEnter(ByVal sender As System.Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        Me.SetPropertiesFromResources()
        Me.LoadPriceTiers()
        Me.LoadSiteGroups()
        Me.LoadDataGrid()
        ' The next page is set again on every entry because ViewSubscriptionPage is read fresh
        ' each time.
        Me.SetNextPage()
    End Sub

    Private Sub PriceTierSelectSiteSubscription_WizardPageLeave(ByVal sender As System.Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
    End Sub
    ''' <summary>
    ''' When user selects a different Group,Price tier or how many items to show per page reload
    ''' </summary>
    ''' <param name="newFilter">string</param>
    Private Sub ApplyFilter(ByVal newFilter As String)
        ' An empty filter shows every row.
        If newFilter.Length > 0 Then
            For Each row As DataGridViewRow In dgvSites.Rows
                ' The SiteGroup cell holds the site's group IDs as comma-separated text, so the
                ' match is a case-insensitive test for a whole ID entry in that text.
                If (", " & row.Cells("SiteGroup").Value.ToString().Trim().ToLower & ",").Contains(", " & newFilter.ToLower & ",") Then
                    row.Visible = True
                Else
                    row.Visible = False
                End If
            Next
        Else
            For Each row As DataGridViewRow In dgvSites.Rows
                row.Visible = True
            Next
        End If

    End Sub
    Private Sub cboSiteGroups_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSiteGroups.SelectedIndexChanged
        If sender.SelectedItem IsNot Nothing Then
            ' Index 0 is the "All Sites" string, which clears the filter.
            If sender.SelectedIndex > 0 Then
                ApplyFilter(DirectCast(sender.SelectedItem, SiteGroup).ID.ToString())
            Else
                ApplyFilter(String.Empty)
            End If
        End If
        ' Resetting to the "Price Tiers" placeholder raises SelectedIndexChanged with index 0,
        ' which applies nothing. Changing the group never reapplies a tier.
        Me.cboPriceTiers.SelectedIndex = 0
    End Sub
    Private Sub cboPriceTiers_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPriceTiers.SelectedIndexChanged
        ' Index 0 is the "Price Tiers" placeholder string, not a PriceTier.
        If sender.SelectedIndex > 0 Then
            'Change all price tier in the view to new the value
            For Each row As DataGridViewRow In Me.dgvSites.Rows
                ' Only rows left visible by the group filter take the bulk tier. Each assignment
                ' raises dgvSites_CellValueChanged for that row.
                If row.Visible Then row.Cells("cboPriceTier").Value = Me.cboPriceTiers.SelectedItem
            Next
        End If
    End Sub
    ''' <summary>
    ''' On each cell which is part of price tier column,assign this price tier to this site,
    '''  assign this site to appropriate price tier group and add this site to sites  hashtable.
    ''' </summary>
    ''' <param name="sender">sender object</param>
    ''' <param name="e">Event args</param>
    Private Sub dgvSites_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSites.CellValueChanged
        Dim tier As PriceTier = Nothing
        Dim site As Cyvofen.MELVAVEL.DataObjects.Site

        Try
            If Not Concept Is Nothing Then
                ' Concept.Sites is looked up by the site name shown in the row.
                site = DirectCast(Concept.Sites.Item(Me.dgvSites.Rows(e.RowIndex).Cells("SiteName").Value), Site)
                ' The cell holds a Guid when set by LoadDataGrid or picked from the cell's
                ' drop-down (ValueMember "Id"). It holds a PriceTier object when the bulk
                ' cboPriceTiers combo writes it, so the Id is read late-bound in that case.
                If TypeOf Me.dgvSites.Rows(e.RowIndex).Cells(e.ColumnIndex).Value Is System.Guid Then
                    tier = Me.PriceTierGroup.PriceTiers.Item(DirectCast(Me.dgvSites.Rows(e.RowIndex).Cells(e.ColumnIndex).Value, System.Guid))
                ElseIf TypeOf Me.dgvSites.Rows(e.RowIndex).Cells(e.ColumnIndex).Value Is String Then
                    ' Mono's combo cell keeps the picked entry's text, the tier's name, not its Id;
                    ' the empty text LoadDataGrid gives a site with no tier names none.
                    tier = Me.PriceTierGroup.PriceTiers.Item(CStr(Me.dgvSites.Rows(e.RowIndex).Cells(e.ColumnIndex).Value))
                    If tier Is Nothing Then Exit Sub
                Else
                    tier = Me.PriceTierGroup.PriceTiers.Item(DirectCast(Me.dgvSites.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.Id, System.Guid))
                End If

                ' This order sets the tier, then re-keys the group entry, then records the site in
                ' Sites. ValidateForm counts a site as reassigned only once it reaches Sites.
                SetPriceTier(site, tier)
                SetPriceTierGroup(site, tier)
                AddSiteToHashtable(site)
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' A cell value that matches no item Id, such as String.Empty for a site with no tier, raises
    ''' DataError. Handling it here stops the grid's default error dialog.
    ''' </summary>
    Private Sub dgvSites_DataError(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles dgvSites.DataError
        'Dont show error , When user is changing live price tier
    End Sub
#End Region
    ''' <summary>
    ''' Filters sites to see which sites are assigned to same Price Tier Group
    ''' </summary>
    ''' <returns>Boolean</returns>
    Public Overrides Function ValidateForm() As Boolean
        Dim result As Boolean = True
        Dim errors As New System.Text.StringBuilder
        lblErrorMessage.Text = String.Empty

        If Not ViewSubscriptionPage Then
            ' In turn-off mode, every site still on PriceTier must have been edited on this page.
            ' A site set back to the same tier does not count.
            For Each site As Cyvofen.MELVAVEL.DataObjects.Site In PriceTier.Sites
                Dim current As PriceTier = Me.PriceTierGroup.GetSiteTier(site)
                ' The key is SiteNumber, the same key AddSiteToHashtable uses.
                If Not Sites.ContainsKey(site.SiteNumber) OrElse (current IsNot Nothing AndAlso current.ID = PriceTier.ID) Then
                    errors.AppendLine(String.Format("* {0} needs to be changed to a different price tier.", site.Name))
                    result = False
                End If
            Next
        Else
            ' Only the counts are compared, not which sites hold a tier.
            If Concept.Sites.Count <> PriceTierGroup.GetSiteTiers.Count Then
                errors.Append(String.Format("All site(s) need to assign Price tier"))
                result = False
            End If
        End If
        lblErrorMessage.Text = errors.ToString
        ' The label stays hidden when there are no errors.
        lblErrorMessage.Visible = lblErrorMessage.Text.Length > 0
        Return result
    End Function

    ''' <summary>
    '''Load all Price Tiers
    ''' </summary>
    Private Sub LoadPriceTiers()

        With Me.cboPriceTier
            .Items.Clear()
            ' Only active tiers are offered in the grid's drop-down.
            .Items.AddRange(Me.PriceTierGroup.PriceTiers.GetActive.ToArray)
            .DisplayMember = "Name"
            .ValueMember = "Id"
        End With

        With Me.cboPriceTiers
            .Items.Clear()
            .Items.Add("Price Tiers")
            ' The placeholder at index 0 shifts every tier's index in this combo by one.
            .Items.AddRange(Me.PriceTierGroup.PriceTiers.GetActive.ToArray)
            .DisplayMember = "Name"
            .ValueMember = "Id"
        End With
        Me.cboPriceTiers.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Load Site Group
    ''' </summary>
    Private Sub LoadSiteGroups()

        With Me.cboSiteGroups
            .Items.Clear()
            .Items.Add("All Sites")
            .Items.AddRange(Me.Concept.Groups.ToArray)
            .DisplayMember = "Name"
            .ValueMember = "Id"
            .SelectedIndex = 0
        End With

    End Sub

    ''' <summary>
    ''' Method to load DataGridView 
    ''' </summary>
    Private Sub LoadDataGrid()
        Me.dgvSites.Rows.Clear()
        RemoveHandler Me.dgvSites.CellValueChanged, AddressOf dgvSites_CellValueChanged ' Mono's grid raises it for the values Rows.Add fills in; .NET's does not
        For Each site As Cyvofen.MELVAVEL.DataObjects.Site In Me.Concept.Sites
            ' Sites on a disabled tier get no row. Sites with no tier in this group get a row with
            ' an empty tier cell.
            If Not Me.PriceTierGroup.GetSiteTier(site) Is Nothing Then
                If Not Me.PriceTierGroup.GetSiteTier(site).Disabled Then
                    ' Values follow the column order SiteNumber, SiteName, cboPriceTier,
                    ' SiteGroup.
                    Me.dgvSites.Rows.Add(site.SiteNumber, site.Name, Me.PriceTierGroup.GetSiteTier(site).ID, GetSiteGroupIds(site))
                End If
            Else
                Me.dgvSites.Rows.Add(site.SiteNumber, site.Name, String.Empty, GetSiteGroupIds(site))
            End If
        Next
        AddHandler Me.dgvSites.CellValueChanged, AddressOf dgvSites_CellValueChanged
        ' Rows are sorted by name after filling, so row order does not follow Concept.Sites.
        Me.dgvSites.Sort(
      Me.dgvSites.Columns("SiteName"), System.ComponentModel.ListSortDirection.Ascending)
    End Sub

    ''' <summary>
    ''' Get list of groupids that is passed in.
    ''' </summary>
    ''' <param name="Site">Site with groups collection</param>
    ''' <returns>String</returns>
    Private Function GetSiteGroupIds(ByVal Site As Site) As String
        Dim sb As New Text.StringBuilder
        For Each g As SiteGroup In Site.Groups
            sb.Append(g.ID.ToString).Append(", ")
        Next
        If sb.Length > 0 Then
            ' This removes only the trailing comma and keeps its space. For groups 3 and 7, "3, 7,
            ' " becomes "3, 7 ".
            Return sb.Remove(sb.Length - 2, 1).ToString
        Else
            Return String.Empty
        End If
    End Function

    ''' <summary>
    ''' Sets the Price tier for the Site.
    ''' </summary>
    ''' <param name="site">Site</param>
    ''' <param name="tier">PriceTier</param>
    ''' <returns>Boolean</returns>
    Private Function SetPriceTier(ByVal site As Site, ByVal tier As PriceTier) As Boolean
        Dim result As Boolean = True
        Try
            site.PriceTiers.Item(Me.PriceTierGroup) = tier
        Catch ex As Exception
            result = False
        End Try
        Return result
    End Function
    ''' <summary>
    '''Sets the Price TierGroup  for the Site.
    ''' </summary>
    ''' <param name="site">Site</param>
    ''' <param name="tier">PriceTier</param>
    ''' <returns>Boolean</returns>
    Private Function SetPriceTierGroup(ByVal site As Site, ByVal tier As PriceTier) As Boolean
        Dim result As Boolean = True
        Dim ptg As PriceTierGroup
        Try
            ' The entry whose key has the same ID as the current group is re-keyed to this page's
            ' PriceTierGroup instance, so later lookups by that instance find it.
            For Each ptg In site.PriceTiers.Keys
                If ptg.ID = Me.PriceTierGroup.ID Then
                    site.PriceTiers.Remove(ptg)
                    ' The loop exits right after changing the collection, so the Keys enumeration
                    ' is never advanced again.
                    site.PriceTiers.Add(Me.PriceTierGroup, tier)
                    Exit For
                End If
            Next
        Catch ex As Exception
            result = False
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Adds the Site to the hashtable p-t-g container
    ''' </summary>
    ''' <param name="site">Site</param>
    ''' <returns>Boolean</returns>
    Private Function AddSiteToHashtable(ByVal site As Site) As Boolean
        Dim result As Boolean = True
        Try
            ' Repeated changes to one site keep a single entry holding the latest Site.
            If Not Me.Sites.ContainsKey(site.SiteNumber) Then
                Me.Sites.Add(site.SiteNumber, site)
            Else
                Me.Sites(site.SiteNumber) = site
            End If
        Catch ex As Exception
            result = False
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Sets Page Texts and Labels from resource files.
    ''' </summary>
    Private Sub SetPropertiesFromResources()
        If Me.ViewSubscriptionPage Then
            Me.Title = "Manage price tier subscriptions"
            Me.HeaderTitle = String.Format("Managing '{0}'", Me.PriceTierGroup.Name)

            '' Labels
            lblSitePriceTier.Text = "Subscribe a site to a different price tier from the drop down menu"
            lblDescriptionInformation.Text = "Sites can only subscribe to one price tier at a time.You can manage what price tier a site subscribes to from this screen or in the sites wizard."

        Else
            Me.Title = "Assign sites to a different price tier"
            Me.HeaderTitle = String.Format("Turning Off '{0}'", Me.PriceTierGroup.Name)

            '' Labels
            lblSitePriceTier.Text = "Pick a different price tier for each site"
            lblDescriptionInformation.Text = "You cannot turn off a price tier if it has subscribers. Reassign the subscribers to another price tier before continuing."

        End If
    End Sub
    ''' <summary>
    ''' SetNextPage When ViewSubscriptionPage is true then PriceTierSaveExit else PriceTierTurnOnOff
    ''' </summary>
    Private Sub SetNextPage()
        If Me.ViewSubscriptionPage Then
            Me.NextPage = GetType(PriceTierSaveExit)
        Else
            Me.NextPage = GetType(PriceTierTurnOnOff)
        End If
    End Sub

End Class
