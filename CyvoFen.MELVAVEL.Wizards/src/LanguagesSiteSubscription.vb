' A wizard page that shows the sites subscribing to the language in session key "LanguageRef" and
' lets the user move each site to another tier through an editable grid. Load resets the "htSites"
' session table. Each grid edit then writes the new tier id onto the matching Site and stores that
' site in the table, keyed by site number, so later pages see only the edited sites.
' ViewSubscriptionPage chooses the mode. Manage mode continues to LanguagesSaveExit. Turn-off mode
' continues to LanguagesTurnOnOff and passes validation only once every site has been moved off
' the tier.
Imports CyvoFen.MELVAVEL.DataObjects
Imports TorreTo.Shell.Wizard
Imports TorreTo.Data

<System.ComponentModel.ToolboxItem(False)> _
Public Class LanguagesSiteSubscription
    Inherits SegoeUIWizardPage

#Region "Properties"

    ''' <summary>
    ''' Reads the tier being managed from the wizard session, and gives Nothing while the page has
    ''' no frame.
    ''' </summary>
    Private ReadOnly Property Language As Language
        Get
            If Me.Frame IsNot Nothing Then
                Return Me.Frame.GetSession(Of Language)("LanguageRef")
            End If

            Return Nothing
        End Get
    End Property
    Private ReadOnly Property Sites As Hashtable
        Get
            If Me.Frame IsNot Nothing Then
                Return Me.Frame.GetSession(Of Hashtable)("htSites")
            End If

            Return Nothing
        End Get
    End Property
    ''' <summary>
    ''' Returning Nothing from a Boolean property yields False, so a page without a frame behaves as
    ''' turn-off mode.
    ''' </summary>
    Private ReadOnly Property ViewSubscriptionPage As Boolean
        Get
            If Me.Frame IsNot Nothing Then
                Return Me.Frame.GetSession(Of Boolean)("ViewSubscriptionPage")
            End If

            Return Nothing
        End Get
    End Property

#End Region

#Region "Methods"

    Private Sub LanguagesSiteSubscription_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' A new table on each load discards reassignments from any earlier pass. The grid handler
        ' and ValidateForm both index into it, so it must exist before either runs.
        Me.Frame.WizardSession("htSites") = New Hashtable()
        Me.Dock = DockStyle.Fill
        Me.MustValidateForm = True

        SetNextPage()

    End Sub
    Private Sub LanguagesSiteSubscription_WizardPageEnter(sender As Object, e As PageEventArgs) Handles Me.WizardPageEnter

        lblErrorMessage.Visible = False

        SetPropertiesFromResources()

        With cboLanguageTier
            .Items.Clear()
            ' Only the concept's active tiers are offered, and Id is the value that the combo
            ' column writes back into the grid cell.
            .Items.AddRange(Me.Frame.GetSession(Of Concept)("ConceptRef").Languages.GetActive().ToArray())
            .DisplayMember = "Name"
            .ValueMember = "Id"
        End With

        dgvSites.Rows.Clear()

        RemoveHandler dgvSites.CellValueChanged, AddressOf dgvSites_CellValueChanged ' Mono's grid raises it for the values Rows.Add fills in; .NET's does not
        For Each s As Site In Language.Sites
            ' The third column starts at the site's current tier id, so an untouched row still
            ' points at the tier being managed.
            dgvSites.Rows.Add(New Object() {s.SiteNumber, s.Name, s.Language.ID})
        Next
        AddHandler dgvSites.CellValueChanged, AddressOf dgvSites_CellValueChanged

        SetNextPage()
    End Sub

    Private Sub dgvSites_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles dgvSites.CellValueChanged

        ' Any failure is swallowed, such as a header row index of -1, a name not found in the
        ' tier's sites, or a value that cannot be converted. The edit then goes unrecorded in the
        ' table.
        Try
            ' The Site is looked up by the row's SiteName cell, and the edited cell's value
            ' becomes its language id.
            Dim site As Site = Language.Sites.Item(dgvSites.Rows(e.RowIndex).Cells("SiteName").Value)
            site.Language.Id = dgvSites.Rows(e.RowIndex).Cells(e.ColumnIndex).Value

            ' Keying by site number means that editing the same row twice replaces the earlier
            ' entry instead of adding a duplicate.
            If Not Sites.ContainsKey(site.SiteNumber) Then
                Sites.Add(site.SiteNumber, site)
            Else
                Sites(site.SiteNumber) = site
            End If
        Catch

        End Try

    End Sub

    Private Sub SetPropertiesFromResources()

        If Me.ViewSubscriptionPage Then

            Me.Title = "Manage language tier subscriptions"
            Me.HeaderTitle = String.Format("Managing '{0}'", Language.Name)

            lblLanguageTier.Text = "Subscribe a site to a different language tier from the drop down menu"
            lblDescriptionInformation.Text = "Sites can only subscribe to one language tier at a time. You can manage the language tier a site subscribes to from this screen or in the sites wizard."

        Else

            Me.Title = "Assign sites to a different language tier"
            Me.HeaderTitle = String.Format("Turning Off '{0}'", Language.Name)

            lblLanguageTier.Text = "Pick a different language tier for each site"
            lblDescriptionInformation.Text = "You cannot turn off a language tier if it has subscribers. Reassign the subscribers to another language tier before continuing."

        End If

        lblErrorMessage.Text = "* No sites currently subscribe to this language."
        ' The warning is visible only when the tier has no subscribing sites.
        lblErrorMessage.Visible = Language.Sites.Count = 0
    End Sub
    Private Sub SetNextPage()
        If Me.ViewSubscriptionPage = True Then
            Me.NextPage = GetType(CyvoFen.MELVAVEL.Wizards.LanguagesSaveExit)
        Else
            Me.NextPage = GetType(CyvoFen.MELVAVEL.Wizards.LanguagesTurnOnOff)
        End If
    End Sub
    ''' <summary>
    ''' In turn-off mode, a site fails if it was never edited or if its id still equals the tier's.
    ''' For example, three sites with two moved yields one error line and False. Manage mode always
    ''' passes.
    ''' </summary>
    Public Overrides Function ValidateForm() As Boolean
        Dim blValid As Boolean = True

        Dim sb As New Text.StringBuilder()
        lblErrorMessage.Text = String.Empty

        If Not Me.ViewSubscriptionPage Then
            For Each site As Site In Language.Sites
                If Not Sites.ContainsKey(site.SiteNumber) OrElse site.Language.Id = Language.Id Then
                    sb.AppendLine(String.Format("* {0} needs to be changed to a different language tier.", site.Name))
                    blValid = False
                End If
            Next
        End If


        lblErrorMessage.Text = sb.ToString()
        ' An empty builder hides the label, so a passing form leaves no stale message.
        lblErrorMessage.Visible = lblErrorMessage.Text.Length > 0

        Return blValid
    End Function
#End Region

End Class
