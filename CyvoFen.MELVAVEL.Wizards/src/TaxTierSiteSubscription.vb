' Shows each site subscribed to the session tier "TaxTierRef" in a grid and lets the user point it
' at another active tier. Every edited site is collected in the session Hashtable "htSites", keyed
' by site number. The session flag "ViewSubscriptionPage" chooses between two views. The manage
' view moves on to save and exit. The turn-off view moves on to the turn-on/off page, and its
' ValidateForm blocks leaving while any subscribed site is unedited or still points at the tier
' being turned off.
Imports CyvoFen.MELVAVEL.WizardUtilities
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Shell.Wizard
Imports TorreTo.Shell

<System.ComponentModel.ToolboxItem(False)> _
Public Class TaxTierSiteSubscription
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

#Region " PROPERTIES "

    ''' <summary>
    ''' These properties read the session on every access, so they return whatever other pages last
    ''' stored there.
    ''' </summary>
    Private ReadOnly Property TaxTier() As TaxTier
        Get
            Return Me.Frame.GetSession(Of TaxTier)("TaxTierRef")
        End Get
    End Property

    Private ReadOnly Property Sites() As Hashtable
        Get
            Return Me.Frame.GetSession(Of Hashtable)("htSites")
        End Get
    End Property

    Private ReadOnly Property ViewSubscriptionPage() As Boolean
        Get
            Return Me.Frame.GetSession(Of Boolean)("ViewSubscriptionPage")
        End Get
    End Property

#End Region

#Region " PAGE EVENTS "

    ''' <summary>
    ''' On Load Event
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TaxTierSiteSubscription_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill
        MustValidateForm = True
        ' The Hashtable is created in Load rather than on page entry, so edits from an earlier
        ' visit are still there when the user comes back.
        Me.Frame.WizardSession("htSites") = New Hashtable
        SetNextPage()
    End Sub

    ''' <summary>
    ''' On Entering Page
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TaxTierSiteSubscription_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter

        ' Hidden first; SetPropertiesFromResource then shows the no-subscribers notice only when
        ' the tier has no sites.
        lblErrorMessage.Visible = False

        SetPropertiesFromResource()

        With cboTaxTier
            .Items.Clear()
            ' Only active tiers are offered, as TaxTier objects displayed by Name.
            .Items.AddRange(Me.Frame.GetSession(Of Concept)("ConceptRef").TaxTiers.GetActive.ToArray)
            .DisplayMember = "Name"
            .ValueMember = "Id"
        End With

        dgvSites.Rows.Clear()
        RemoveHandler dgvSites.CellValueChanged, AddressOf dgvSites_CellValueChanged ' Mono's grid raises it for the values Rows.Add fills in; .NET's does not
        For Each oSite As Site In TaxTier.Sites
            dgvSites.Rows.Add(oSite.SiteNumber, oSite.Name, oSite.TaxTierID)
        Next
        ' The handler is reattached only after the fill, so only the user's later edits reach
        ' htSites.
        AddHandler dgvSites.CellValueChanged, AddressOf dgvSites_CellValueChanged

        dgvSites.Columns.Item("SiteName").DefaultCellStyle.BackColor = Color.Gainsboro

        ' The next page is set again on entry because ViewSubscriptionPage may have changed since
        ' Load.
        SetNextPage()
    End Sub

#End Region

#Region " CONTROL EVENTS "

    Private Sub dgvSites_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSites.CellValueChanged
        Try
            ' The row's SiteName cell is the key into the tier's Sites, and the edited cell's
            ' value, cast to Guid, becomes that site's TaxTierID. The empty Catch swallows any
            ' failure, such as a key with no site or a value that is not a Guid, and htSites is
            ' then left unchanged.
            Dim oSite As Site = TaxTier.Sites.Item(dgvSites.Rows(e.RowIndex).Cells("SiteName").Value)
            oSite.TaxTierID = CType(dgvSites.Rows(e.RowIndex).Cells(e.ColumnIndex).Value, Guid)
            ' Add-or-replace by site number keeps a single entry when the same row is edited more
            ' than once.
            If Not Sites.ContainsKey(oSite.SiteNumber) Then
                Sites.Add(oSite.SiteNumber, oSite)
            Else
                Sites(oSite.SiteNumber) = oSite
            End If
        Catch
        End Try
    End Sub

#End Region

#Region " PRIVATE METHODS "

    ''' <summary>
    ''' Set Display Values 
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetPropertiesFromResource()
        If ViewSubscriptionPage Then
            Me.Title = "Manage tax tier subscriptions"
            Me.HeaderTitle = String.Format("Managing '{0}'", TaxTier.Name)
            lblSiteTaxTier.Text = "Subscribe a site to a tax tier from the drop down menu "
            lblDescriptionInformation.Text = "Sites can only subscribe to one tax tier at a time. You can manage what tax tier a site subscribes to from this screen or in the sites wizard."
        Else
            Me.Title = "Assign sites to a different tax tier"
            Me.HeaderTitle = String.Format("Turning Off '{0}'", TaxTier.Name)
            lblSiteTaxTier.Text = "Pick a different tax tier for each site"
            lblDescriptionInformation.Text = "You cannot turn off a tax tier if it has subscribers. Reassign the subscribers to another tax tier before continuing."
        End If
        lblErrorMessage.Text = "* No sites currently subscribe to this tax tier."
        ' The notice is shown only when the tier has no subscribed sites.
        lblErrorMessage.Visible = TaxTier.Sites.Count = 0
    End Sub

    Private Sub SetNextPage()
        ' The manage view finishes the wizard; the turn-off view returns to the turn-on/off page.
        If ViewSubscriptionPage Then
            Me.NextPage = GetType(TaxTierSaveExit)
        Else
            Me.NextPage = GetType(TaxTierTurnOnOff)
        End If
    End Sub

#End Region

#Region " FORM VALIDATION "

    ''' <summary>
    ''' Validate form information and data
    ''' </summary>
    ''' <returns>True if form is valid, False if it is not</returns>
    ''' <remarks></remarks>
    Public Overrides Function ValidateForm() As Boolean
        Dim bIsValid As Boolean = True
        Dim SitesNotAssignedToTaxTierSB As New System.Text.StringBuilder
        lblErrorMessage.Text = String.Empty

        ' Only the turn-off view is checked, so the manage view always passes, with the label
        ' cleared and hidden. Example: tier T has sites A and B, and the user moves only A to tier
        ' U. A is in htSites with U's ID and passes. B is not in htSites, so one error line is
        ' added and the result is False. A site edited back to T also fails the ID comparison.
        If Not ViewSubscriptionPage Then
            For Each oSite As Site In TaxTier.Sites
                If Not Sites.ContainsKey(oSite.SiteNumber) OrElse oSite.TaxTierID = TaxTier.ID Then
                    SitesNotAssignedToTaxTierSB.AppendLine(String.Format("* {0} needs to be changed to a different tax tier.", oSite.Name))
                    bIsValid = False
                End If
            Next
        End If

        lblErrorMessage.Text = SitesNotAssignedToTaxTierSB.ToString
        ' The label stays visible only when at least one error line was added.
        lblErrorMessage.Visible = lblErrorMessage.Text.Length > 0
        Return bIsValid
    End Function

#End Region
End Class
