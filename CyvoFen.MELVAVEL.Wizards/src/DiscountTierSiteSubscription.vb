' Wizard page that lists the sites subscribed to the session's discount tier and lets the user
' move each one to another active tier of the session's concept. Each grid edit goes to
' dgvSites_CellValueChanged, which writes the new tier id onto the site and records that site,
' keyed by site number, in the session table "htSites". DiscountTierTurnOnOff later reads the same
' table to save the moved sites. The ViewSubscriptionPage flag picks the mode: viewing leads to
' DiscountTierSaveExit with no checks, while turning a tier off leads to DiscountTierTurnOnOff,
' and ValidateForm first requires every subscriber to be moved.
Imports CyvoFen.MELVAVEL.DataObjects
Imports CyvoFen.MELVAVEL.Wizards.Resources

Public Class DiscountTierSiteSubscription

#Region "Constructors"

#End Region

#Region "Variables"

#End Region

#Region "Properties"

    ''' <summary>
    ''' Gets the Concept from the Wizard Session
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private ReadOnly Property Concept As Concept
        Get
            Return Me.Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property

    ''' <summary>
    ''' Gets the Discount Tier from the Wizard Session
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private ReadOnly Property DiscountTier As DiscountTier
        Get
            Return Me.Frame.GetSession(Of DiscountTier)("DiscountTierRef")
        End Get
    End Property

    ''' <summary>
    ''' Hashtable to save what actions were performed
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Property Sites As Hashtable
        Get
            ' The table is kept in the wizard session, not in a field, so the table set here is
            ' the same one DiscountTierTurnOnOff reads after this page.
            Return Me.Frame.GetSession(Of Collections.Hashtable)("htSites")
        End Get
        Set(ByVal value As Hashtable)
            Me.Frame.WizardSession("htSites") = value
        End Set
    End Property

    ''' <summary>
    ''' Gets if the current wizard session is saving changes
    ''' or if it's merely viewing subscriptions
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private ReadOnly Property ViewSubscriptionPage() As Boolean
        Get
            Return Me.Frame.GetSession(Of Boolean)("ViewSubscriptionPage")
        End Get
    End Property

#End Region

#Region "Methods"
#End Region

#Region "Event Handlers"

    Private Sub DiscountTierSiteSubscription_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
        Me.MustValidateForm = True
        ' A new table on each load drops any site changes recorded in an earlier run of this page.
        Sites = New Collections.Hashtable

        SetNextPage()
    End Sub

    Private Sub DiscountTierSiteSubscription_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        lblErrorMessage.Visible = False
        SetPropertiesFromResources()

        With cboDiscountTier
            .Items.Clear()
            ' Only the concept's active tiers are offered. The GetActive result is cast to a List
            ' so its items can be added as an array, and the combo shows Name while using Id as
            ' the value.
            .Items.AddRange(CType(Concept.DiscountTiers.GetActive, System.Collections.Generic.List(Of DiscountTier)).ToArray)
            .DisplayMember = "Name"
            .ValueMember = "Id"
        End With

        ' Clearing first keeps a second visit to the page from adding the subscribers twice.
        dgvSites.Rows.Clear()

        RemoveHandler dgvSites.CellValueChanged, AddressOf dgvSites_CellValueChanged ' Mono's grid raises it for the values Rows.Add fills in; .NET's does not
        For Each Site As Site In DiscountTier.Sites
            ' The third cell holds the site's current tier id; editing it raises CellValueChanged
            ' and records the change.
            dgvSites.Rows.Add(New Object() {Site.SiteNumber, Site.Name, Site.DiscountTierID})
        Next
        AddHandler dgvSites.CellValueChanged, AddressOf dgvSites_CellValueChanged
        ' This is called on every entry because the session's ViewSubscriptionPage flag may have
        ' changed since the page loaded.
        SetNextPage()
    End Sub

    ''' <summary>
    ''' Sets Next Page
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetNextPage()
        If ViewSubscriptionPage Then
            Me.NextPage = GetType(DiscountTierSaveExit)
        Else
            Me.NextPage = GetType(DiscountTierTurnOnOff)
        End If
    End Sub

    ''' <summary>
    ''' Validates information in form 
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function ValidateForm() As Boolean
        Dim bReturn As Boolean
        Dim sError As New System.Text.StringBuilder

        bReturn = True
        lblErrorMessage.Text = String.Empty

        ' Only the turn-off path checks sites; in view mode the page always passes.
        If ViewSubscriptionPage = False Then
            For Each site As Site In DiscountTier.Sites
                ' A subscriber fails if the grid never recorded it, or if its tier id still equals
                ' this tier's id. For example, with sites A and B and only A moved, B's line is
                ' appended and the method returns False.
                If Sites.ContainsKey(site.SiteNumber) = False OrElse site.DiscountTierID = DiscountTier.Id Then
                    sError.AppendLine(String.Format("* {0} needs to be changed to a different discount tier.", site.Name))
                    bReturn = False
                End If
            Next
        End If

        lblErrorMessage.Text = sError.ToString
        lblErrorMessage.Visible = lblErrorMessage.Text.Length > 0

        Return bReturn

    End Function

#Region "Grid"
    ''' <summary>
    ''' Records the discount tier selected for a site
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgvSites_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSites.CellValueChanged
        Try
            ' The site is found in the tier's Sites by the row's SiteName cell, and that same
            ' object is changed and then stored in the table.
            Dim site As Site = DiscountTier.Sites.Item(dgvSites.Rows(e.RowIndex).Cells("SiteName").Value)
            site.DiscountTierID = dgvSites.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
            If Me.Sites.ContainsKey(site.SiteNumber) = False Then
                Me.Sites.Add(site.SiteNumber, site)
            Else
                Me.Sites.Item(site.SiteNumber) = site
            End If
        Catch
            Return
        End Try

    End Sub
#End Region
#End Region

#Region "Private Methods"
    Private Sub SetPropertiesFromResources()
        If ViewSubscriptionPage Then
            Title = "Manage discount tier subscriptions"
            HeaderTitle = String.Format("Managing '{0}'", DiscountTier.Name)
            lblSiteDiscountTier.Text = "Subscribe a site to a different discount tier from the drop down menu"
            lblDescriptionInformation.Text = "Sites can only subscribe to one discount tier at a time. You can manage what discount tier a site subscribes to from this screen or in the sites wizard."
        Else
            Title = "Assign sites to a different discount tier"
            HeaderTitle = String.Format("Turning Off '{0}'", DiscountTier.Name)
            lblSiteDiscountTier.Text = "Pick a different discount tier for each site"
            lblDescriptionInformation.Text = "You cannot turn off a discount tier if it has subscribers. Reassign the subscribers to another discount tier before continuing."
        End If

        lblErrorMessage.Text = "* No sites currently subscribe to this discount tier."
        ' The message is always set, but it is visible only when the tier has no subscribers.
        lblErrorMessage.Visible = DiscountTier.Sites.Count = 0
    End Sub
#End Region

End Class
