''' <summary>
''' Shows the concept's active sites that subscribe to the session's TaxRateTierRef and lets the
''' user move each one to another active tier. The ViewSubscriptionPage flag selects the purpose,
''' either managing subscriptions or clearing the tier before it is turned off. Every grid edit
''' writes the new tier ID onto the site and records the site by site number in an htSites hashtable
''' held in the session. Because MustValidateForm is set, ValidateForm runs before the page is left.
''' In turn-off mode it rejects the page until every active site of the tier has an entry in
''' htSites.
''' </summary>
Public Class TaxRateTierSiteSubscription

#Region "Properties"

    Private ReadOnly Property TaxRateTier() As Cyvofen.MELVAVEL.DataObjects.TaxRateTier
        Get
            Return Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.TaxRateTier)("TaxRateTierRef")
        End Get
    End Property

    ''' <summary>
    ''' True if this page is only used to view subscriptions otherwise this page is used to reassign
    ''' all sites to a different tax rate tier before the concept can be turned off. 
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private ReadOnly Property ViewSubscriptionPage() As Boolean
        Get
            Return Frame.GetSession(Of Boolean)("ViewSubscriptionPage")
        End Get
    End Property

    ''' <summary>
    ''' The concept that contains the tax rate tier being modified.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Property Concept() As Cyvofen.MELVAVEL.DataObjects.Concept
        Get
            Return Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Concept)("ConceptRef")
        End Get
        Set(ByVal value As Cyvofen.MELVAVEL.DataObjects.Concept)
            Frame.WizardSession("ConceptRef") = value
        End Set
    End Property
#End Region


#Region "Methods"


    Private Sub TaxRateTierSiteSubscription_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
        'prevent user from moving off page without changing all the Sites tax rate tiers
        Me.MustValidateForm = True
        ' This is created at Load rather than on page entry, so reassignments already recorded are
        ' not cleared when the page is entered again.
        Me.Frame.WizardSession("htSites") = New Hashtable
        SetNextPage()
    End Sub


    Private Sub TaxRateTierSiteSubscription_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        Dim site As Cyvofen.MELVAVEL.DataObjects.Site


        Me.lblErrorMessage.Visible = False

        SetPropertiesFromResource()
        'Load Tiers for all comboboxes.
        With Me.cboTaxRateTier
            .Items.Clear()
            ' Only active tiers are offered. Name is displayed and Id is the value, which the
            ' change handler casts to Guid.
            .Items.AddRange(Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Concept)("ConceptRef").TaxRateTiers.GetActive().ToArray)
            .DisplayMember = "Name"
            .ValueMember = "Id"
        End With


        'Add Sites to datagrid view.
        dgvSites.Rows.Clear()


        RemoveHandler Me.dgvSites.CellValueChanged, AddressOf dgvSites_CellValueChanged ' Mono's grid raises it for the values Rows.Add fills in; .NET's does not
        ' Only active sites whose TaxRateTierID equals the current tier's ID are listed. The four
        ' values fill the row's columns in order, and the last one is the tier selection.
        For Each site In Me.Concept.Sites.GetActive.Where(Function(x) x.TaxRateTierID.Equals(Me.TaxRateTier.ID)).ToList
            Me.dgvSites.Rows.Add(site.ID, site.SiteNumber, site.Name, site.TaxRateTierID)
        Next
        AddHandler Me.dgvSites.CellValueChanged, AddressOf dgvSites_CellValueChanged


        ' EditOnEnter opens a cell for editing as soon as it is entered, so the tier dropdown
        ' needs no extra click.
        Me.dgvSites.EditMode = DataGridViewEditMode.EditOnEnter
        Me.dgvSites.Columns.Item("SiteName").DefaultCellStyle.BackColor = Color.Gainsboro


        ' This is repeated on entry because the ViewSubscriptionPage flag is read from the session
        ' each time and may differ from its value at Load.
        SetNextPage()


    End Sub


    Private Sub dgvSites_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSites.CellValueChanged

        Dim site As Cyvofen.MELVAVEL.DataObjects.Site

        Try
            ' The site is found in the concept by the row's SiteID cell. Any exception, for
            ' example from a header row index or a value that does not convert to Guid, ends the
            ' handler without rethrowing, so that row is not recorded in htSites.
            site = Me.Concept.Sites.Item(dgvSites.Rows.Item(e.RowIndex).Cells.Item("SiteID").Value)
            site.TaxRateTierID = CType(dgvSites.Rows.Item(e.RowIndex).Cells.Item(e.ColumnIndex).Value, Guid)
            ' Entries are keyed by site number, so editing the same site twice overwrites one
            ' entry. Even reselecting the original tier counts as recorded.
            Me.Frame.GetSession(Of Hashtable)("htSites")(site.SiteNumber) = site
        Catch
            Exit Sub
        End Try


    End Sub

    Private Sub SetPropertiesFromResource()

        If Me.ViewSubscriptionPage Then
            Me.Title = "Manage tax rate tier subscriptions"
            Me.HeaderTitle = String.Format("Managing '{0}'", Me.TaxRateTier.Name)
            lblSiteTaxRateTier.Text = "Subscribe a site to a tax rate tier from the drop down menu "
            Me.lblDescriptionInformation.Text = "Sites can only subscribe to one tax rate tier at a time. You can manage what tax rate tier a site subscribes to from this screen or in the sites wizard."
        Else
            Me.Title = "Assign sites to a different tax rate tier"
            Me.HeaderTitle = String.Format("Turning Off '{0}'", Me.TaxRateTier.Name)
            lblSiteTaxRateTier.Text = "Pick a different tax rate tier for each site"
            Me.lblDescriptionInformation.Text = "You cannot turn off a tax rate tier if it has subscribers. Reassign the subscribers to another tax rate tier before continuing."
        End If

        Me.lblErrorMessage.Text = "* No sites currently subscribe to this tax rate tier."
        ' This counts all of the tier's Sites, while the grid lists only active ones.
        Me.lblErrorMessage.Visible = Me.TaxRateTier.Sites.Count = 0

    End Sub

    Private Sub SetNextPage()
        If Me.ViewSubscriptionPage Then
            Me.NextPage = GetType(TaxRateTierSelectSiteSubscriptionSaveExit)
        Else
            Me.NextPage = GetType(TaxRateTierTurnOnOff)
        End If
    End Sub

#End Region


#Region "Events"
#End Region

#Region "Override Methods"

    Public Overrides Function ValidateForm() As Boolean
        Dim errMsg As New Text.StringBuilder
        Dim bIsValid As Boolean = True
        Me.lblErrorMessage.Text = String.Empty

        If Not Me.ViewSubscriptionPage Then
            'a site of the tax rate tier has not been moved to another tier
            If Me.TaxRateTier.Sites.GetActive.Any(Function(x) Not Me.Frame.GetSession(Of Hashtable)("htSites").ContainsKey(x.SiteNumber)) Then
                errMsg.AppendLine("* You must reassign all subscribers to another tax rate tier")
                bIsValid = False
            End If
        End If

        Me.lblErrorMessage.Text = errMsg.ToString
        ' This overwrites the no-subscribers message set on entry, and the label shows only when
        ' there is an error.
        Me.lblErrorMessage.Visible = (Me.lblErrorMessage.Text.Length > 0)

        Return bIsValid


    End Function
#End Region



End Class
