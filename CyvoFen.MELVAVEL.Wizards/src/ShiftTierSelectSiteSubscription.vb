Imports System.ComponentModel
Imports System.Text
Imports CyvoFen.MELVAVEL.DataObjects
Imports TorreTo.Data
Imports TorreTo.Shell.Wizard
Imports System.Windows.Forms

<ToolboxItem(False)> _
Public Class ShiftTierSelectSiteSubscription
    Inherits SegoeUIWizardPage

    Private ReadOnly Property ShiftTier As ShiftTier
        Get
            Return Frame.GetSession(Of ShiftTier)("ShiftTierRef")
        End Get
    End Property

    Private ReadOnly Property Sites As Hashtable
        Get
            Return Frame.GetSession(Of Hashtable)("htSites")
        End Get
    End Property

    Private ReadOnly Property ViewSubscriptionPage As Boolean
        Get
            Return Frame.GetSession(Of Boolean)("ViewSubscriptionPage")
        End Get
    End Property

    Private Sub ShiftTierSelectSiteSubscription_Load(ByVal sender As Object, ByVal e As  System.EventArgs) Handles MyBase.Load
        ' The table is created on Load, not on page enter, so choices made on an earlier visit
        ' survive going back and forth while this page instance lives.
        Frame.WizardSession("htSites") = New Hashtable

        Dock = DockStyle.Fill
        MustValidateForm = True

        'Part of on_load we need to set up the correct next page.
        SetNextPage()
    End Sub

    Private Sub ShiftTierSelectSiteSubscription_WizardPageEnter(ByVal sender As Object, ByVal e As PageEventArgs) Handles MyBase.WizardPageEnter
        lblErrorMessage.Visible = False

        SetPropertiesFromResources()

        With cboShiftTier
            .Items.Clear()
            ' Only active tiers are offered as choices.
            .Items.AddRange((Frame.GetSession(Of Concept)("ConceptRef").ShiftTiers.GetActive()).ToArray())
            .DisplayMember = "Name"
            .ValueMember = "Id"
        End With

        'Loads the sites from the shift tier into the data grid. 
        dgvSites.Rows.Clear()
        RemoveHandler dgvSites.CellValueChanged, AddressOf dgvSites_CellValueChanged ' Mono's grid raises it for the values Rows.Add fills in; .NET's does not
        For Each tierSite As Site In ShiftTier.Sites
            ' The third cell holds ShiftTierID, which the combo column matches against its
            ' ValueMember "Id".
            dgvSites.Rows.Add(New Object() {tierSite.SiteNumber, tierSite.Name, tierSite.ShiftTierID})
        Next
        AddHandler dgvSites.CellValueChanged, AddressOf dgvSites_CellValueChanged

        ' ViewSubscriptionPage can change between visits, so the next page is chosen again on
        ' every enter.
        SetNextPage()
    End Sub

    Private Sub dgvSites_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSites.CellValueChanged
        Dim changedSite As Site
        Try
            ' Sites are found by the name in the SiteName cell, so site names must be unique
            ' within the tier. Any exception here is swallowed, and that edit never reaches
            ' htSites.
            changedSite = ShiftTier.Sites.Item(dgvSites.Rows(e.RowIndex).Cells("SiteName").Value)
            changedSite.ShiftTierID = dgvSites.Rows(e.RowIndex).Cells(e.ColumnIndex).Value

            ' Keyed by SiteNumber, so repeated edits to one site leave a single entry holding the
            ' latest choice.
            If Not Sites.ContainsKey(changedSite.SiteNumber) Then
                Sites.Add(changedSite.SiteNumber, changedSite)
            Else
                Sites(changedSite.SiteNumber) = changedSite
            End If

        Catch
            ' suppress error
        End Try
    End Sub


    Public Overrides Function ValidateForm() As Boolean

        Dim sb As New StringBuilder
        Dim valid As Boolean = True
        'Part of validation process we need to have errors reset everytime. 
        lblErrorMessage.Text = String.Empty

        If Not ViewSubscriptionPage Then 'Check if we are turning on a shift tier.
            ' cycle through each site and make sure that the hash table has a shift tier associated to it. If not, it could 
            ' be a mistake on the user's part and they should be forced to review their selection.
            For Each tierSite As Site In ShiftTier.Sites
                ' A site must have been edited and moved off this tier. The check runs only when
                ' turning a tier off.
                If Sites.ContainsKey(tierSite.SiteNumber) = False OrElse tierSite.ShiftTierID = ShiftTier.ID Then
                    sb.AppendLine(String.Format("* The '{0}' site needs to be changed to a different shift tier.", tierSite.Name))
                    valid = False
                End If
            Next
        End If

        'Sets message if errors exist.  
        lblErrorMessage.Text = sb.ToString
        lblErrorMessage.Visible = lblErrorMessage.Text.Length > 0

        Return valid
    End Function

    Private Sub SetPropertiesFromResources()
        'Sets properties based on whether or not we are turning the shift tier on or off. Text for Labels are diffent based on these conditions.
        If ViewSubscriptionPage Then
            Me.Title = "Manage shift tier subscriptions"
            Me.HeaderTitle = String.Format("Managing '{0}'", ShiftTier.Name)
            lblSiteShiftTier.Text = "Subscribe a site to a different shift tier from the drop down menu"
            lblDescriptionInformation.Text = "Sites can only subscribe to one shift tier at a time. You can manage the shift tier a site subscribes to from this screen or in the sites wizard."
        Else
            Me.Title = "Assign sites to a different shift tier"
            Me.HeaderTitle = String.Format("Turning off '{0}'", ShiftTier.Name)
            lblSiteShiftTier.Text = "Pick a different shift tier for each site"
            lblDescriptionInformation.Text = "You cannot turn off a shift tier if it has subscribers. Reassign the subscribers to another shift tier before continuing."
        End If
        lblErrorMessage.Text = "* No sites currently subscribe to this shift tier."
        ' This reuses the error label for the empty notice. It runs after the label is hidden on
        ' page enter, so it wins when there are no sites.
        lblErrorMessage.Visible = (ShiftTier.Sites.Count = 0)
    End Sub

    Private Sub SetNextPage()
        If ViewSubscriptionPage Then
            NextPage = GetType(ShiftTierSaveExit)
        Else
            NextPage = GetType(ShiftTierTurnOnOff)
        End If
    End Sub
End Class
