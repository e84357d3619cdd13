Imports System.ComponentModel
Imports CyvoFen.MELVAVEL.DataObjects
Imports TorreTo.Shell.Wizard


''' <summary>
''' Assigns a tax rate tier to each active site. Next is blocked until every active site in the concept
''' has a tier.
''' </summary>
Public Class TaxRateTierSelectSiteSubscription
    Inherits SegoeUIWizardPage

#Region " Properties "

    Private ReadOnly Property Sites() As NamedTimestampedObjectList(Of Site)
        Get
            Return Concept.Sites
        End Get
    End Property

    Private Property Concept() As Concept
        Get
            Return Frame.GetSession(Of Concept)("ConceptRef")
        End Get
        Set(ByVal value As Concept)
            Frame.WizardSession("ConceptRef") = value
        End Set

    End Property

#End Region

#Region "Page Events"

    Private Sub TaxRateTierSelectSiteSubscription_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Initialize the page and set the dock mode and set the form to require validation before
        'allowing Next to be clicked.
        Me.Dock = DockStyle.Fill
        MustValidateForm = True

        'Create a session object that will be used to keep track of the restaurants that are being modified       
        Frame.WizardSession("htSites") = New Hashtable()
        SetNextPage()
    End Sub

    Private Sub TaxRateTierSelectSiteSubscription_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        lblErrorMessage.Visible = False
        SetPropertiesFromResource()

        Dim col As DataGridViewComboBoxColumn
        Dim currentSite As Site

        col = cboTaxRateTier

        col.Items.Clear()

        'This line will add the list of tax rate tiers to the combobox and 
        'add the items as objects and not just string.  That way we don't
        'have to did into the items again and again.
        col.Items.AddRange(Concept.TaxRateTiers.GetActive().ToArray())
        col.DisplayMember = "Name"
        col.ValueMember = "Id"

        col = Nothing

        ' Rows are rebuilt on every entry, so edits survive only in the Site objects.
        dgvSites.Rows.Clear()

        ' ValidateForm checks the same active sites that are shown here.
        For Each currentSite In Concept.Sites.GetActive()

            dgvSites.Rows.Add(currentSite.ID, currentSite.SiteNumber, currentSite.Name, currentSite.TaxRateTierID)

        Next

        dgvSites.EditMode = DataGridViewEditMode.EditOnEnter

        dgvSites.Columns("SiteName").DefaultCellStyle.BackColor = Color.Gainsboro

        SetNextPage()

    End Sub


    Private Sub dgvSites_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSites.CellValueChanged
        Try
            Dim currentSite As Site

            currentSite = Sites.Item(dgvSites.Rows(e.RowIndex).Cells("SiteID").Value)
            ' The tier column is the only visible editable column, so the value written here is a
            ' tier Id. Any failure in this block leaves the Site unchanged without notice.
            currentSite.TaxRateTierID = dgvSites.Rows(e.RowIndex).Cells(e.ColumnIndex).Value

        Catch

        End Try
    End Sub

    Private Sub dgvSites_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles dgvSites.DataError
        'Do nothing here
    End Sub

    Private Sub SetPropertiesFromResource()

        'Set the Title text for the page
        Title = "Manage tax rate tier site subscriptions"
        HeaderTitle = "Manage Site Subscriptions"

        lblSiteTaxRateTier.Text = "Subscribe a site to a tax rate tier from the drop down menu "
        lblDescriptionInformation.Text = "Sites can only subscribe to one tax rate tier at a time."

    End Sub

    Private Sub SetNextPage()
        NextPage = GetType(TaxRateTierSelectSiteSubscriptionSaveExit)
    End Sub

#End Region

#Region "Validation"

    Public Overrides Function ValidateForm() As Boolean

        Dim result As Boolean = True
        Dim message As New Text.StringBuilder

        lblErrorMessage.Text = String.Empty

        For Each currentSite As Site In Concept.Sites.GetActive()
            ' Guid.Empty means no tier. Each unassigned site adds one line; for example, two such
            ' sites give two lines and a False result.
            If currentSite.TaxRateTierID = Guid.Empty Then
                message.AppendLine(String.Format("* {0} must have a tax rate tier.", currentSite.Name))
                result = False
            End If
        Next

        lblErrorMessage.Text = message.ToString
        lblErrorMessage.Visible = lblErrorMessage.Text.Length > 0

        Return result

    End Function

#End Region

End Class
