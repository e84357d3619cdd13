Imports System.Text
Imports Cyvofen.MELVAVEL.Wizards.WizardUtilities
Imports Cyvofen.MELVAVEL.DataObjects
Imports System.Data.SqlClient
Imports TorreTo.Shell.Wizard

<System.ComponentModel.ToolboxItem(False)> _
Public Class SiteEnterPrepCategories

#Region "Declarations / Ctor"
    Private ReadOnly Property Concept() As Cyvofen.MELVAVEL.DataObjects.Concept
        Get
            If Not Me.Frame Is Nothing Then
                ' Returns Nothing until the page is hosted in a wizard frame.
                Return Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Concept)("ConceptRef")
            End If
            Return Nothing
        End Get
    End Property

    Private ReadOnly Property Site() As Cyvofen.MELVAVEL.DataObjects.Site
        Get
            If Not Me.Frame Is Nothing Then
                Return Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Site)("SiteRef")
            End If
            Return Nothing
        End Get
    End Property

    Private ReadOnly Property MaxPrepCategoryCount() As Integer
        Get
            Return 64
        End Get
    End Property

#End Region

#Region "Events"
    Private Sub SiteEnterPrepCategories_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = Windows.Forms.DockStyle.Fill
        Me.MustValidateForm = True
        Me.NextPage = GetType(SiteMapPrepCategories)

    End Sub

    Private Sub SiteEnterPrepCategories_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageEnter
        ' Configure page properites using resource values
        SetPropertiesFromResources()

        ' Populate the grid with values from the site
        dgvPrepCategories.Rows.Clear()

        ' The grid is rebuilt from the site on every page entry, ordered by number.
        For Each prepCat As Cyvofen.MELVAVEL.DataObjects.SitePrepCategory In Me.Site.PrepCategories.OrderBy(Function(x) x.Number)
            dgvPrepCategories.Rows.Add(New Object() {prepCat.ID, prepCat.Number, prepCat.Name})
        Next

        ' Turn off the ability to add rows if we already have THE MAX (i.e. 64)
        If Me.Site.PrepCategories.Count >= Me.MaxPrepCategoryCount Then
            dgvPrepCategories.AllowUserToAddRows = False
        Else
            dgvPrepCategories.AllowUserToAddRows = True
        End If
    End Sub

    Private Sub dgvPrepCategories_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPrepCategories.CellValueChanged
        ' If the last row is populated with the max number of prep categories,
        ' turn off the ability for the user to add more
        Dim rowCount As Integer = 0
        ' Rows.Count is used, less the new-row placeholder while adding is allowed.
        rowCount = dgvPrepCategories.Rows.Count - CInt(IIf(dgvPrepCategories.AllowUserToAddRows, 1, 0))

        ' With 64 rows counted, adding is turned off; with 63 it stays on.
        dgvPrepCategories.AllowUserToAddRows = (rowCount < Me.MaxPrepCategoryCount)

        ' Any failure while copying the name, such as an empty number cell, is swallowed and
        ' leaves the category's name unchanged.
        Try
            If Not Me.Site Is Nothing Then
                If Not dgvPrepCategories.Rows(e.RowIndex).Cells("PrepCategoryName").Value Is Nothing Then
                    Me.Site.PrepCategories.ItemByNumber(CType(dgvPrepCategories.Rows(e.RowIndex).Cells("PrepCategoryNumber").Value, Integer)).Name = dgvPrepCategories.Rows(e.RowIndex).Cells("PrepCategoryName").Value.ToString
                End If
            End If
        Catch
            ' Catch the few times where have a Nothing Name (sometimes the event is raised twice in a row)
        End Try
    End Sub

    Private Sub dgvPrepCategories_UserAddedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles dgvPrepCategories.UserAddedRow
        ' Mono also raises this when the current cell enters the new row (e.Row), before anything
        ' is typed; a row was added only when the row above e.Row has no category yet.
        If Not Me.Site Is Nothing AndAlso Me.Site.PrepCategories.Count < e.Row.Index Then
            With Me.Site.PrepCategories.Add(New SitePrepCategory(Guid.NewGuid))
                ' Numbers continue from the highest existing one, so gaps are not refilled:
                ' numbers 1, 2 and 5 give 6.
                .Number = Me.Site.PrepCategories.Select(Function(x) x.Number).Max() + 1
                ' e.Row is the new-row placeholder, so the row the user just typed into is one
                ' index above it. CellValueChanged uses that row's number cell to find the
                ' category.
                Me.dgvPrepCategories.Rows.Item(e.Row.Index - 1).Cells("PrepCategoryNumber").Value = .Number
            End With
        End If
    End Sub

    Private Sub dgvPrepCategories_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles dgvPrepCategories.DataError
        ' Suppress the (default) error message dialog caused by the grid editor conflicting with the UserAddedRow event
    End Sub

    Private Sub lnkHelp_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelp.LinkClicked
        Me.Frame.HelpDialog.Show()
    End Sub

    Private Sub SetPropertiesFromResources()
        ' Set the display properties from the resx (support L10n)
        lblErrorMessage.Visible = False
        Me.Title = "Set up site prep categories"
        lblDescription.Text = Resources.Concept.Text.ConceptEnterPrepCategories_DescriptionText
        lnkHelp.Text = Resources.Concept.Text.ConceptEnterPrepCategories_HelpLinkText
        Me.Frame.HelpDialog.Title = lnkHelp.Text
        Me.Frame.HelpDialog.HelpText = Resources.Concept.Text.ConceptEnterPrepCategories_HelpText

        ' Set the title based on the mode
        If Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode") = WizardUtilities.WizardMode.WizardModify Then
            Me.HeaderTitle = String.Format("Managing '{0}'", Me.Site.Name)
            ' Existing categories cannot be deleted while modifying a site.
            dgvPrepCategories.AllowUserToDeleteRows = False
        Else
            Me.HeaderTitle = String.Format("Adding '{0}'", Me.Site.Name)
        End If
    End Sub
#End Region

#Region "IWizardPage Implementation"
    Public Overrides Function ValidateForm() As Boolean
        Dim isValid As Boolean = True

        Dim sberror As New StringBuilder
        Me.lblErrorMessage.Text = String.Empty

        isValid = Me.ValidatePrepCategories(sberror)

        Me.lblErrorMessage.Text = sberror.ToString()
        ' The error label is shown only when validation appended a message.
        Me.lblErrorMessage.Visible = (Me.lblErrorMessage.Text.Length > 0)

        Return isValid
    End Function

#End Region

#Region "Private Methods"

    ''' <summary>
    ''' Returns True only when there is at least one category and no duplicate names; messages are
    ''' appended to sbError.
    ''' </summary>
    Private Function ValidatePrepCategories(ByRef sbError As StringBuilder) As Boolean
        Dim isValid As Boolean = False

        If Me.Site.PrepCategories.Count < 1 Then
            sbError.AppendLine("* At least one prep category must be entered.")
        Else
            ' if we have more than one prep category with the same value, show the user the 
            ' first duplicate found. The item is in the list if we have 
            ' a count greater than zero
            Dim dupes As List(Of String) = Me.Site.PrepCategories.Select(Function(x) x.Name.ToLower()).ToList.GroupBy(Function(s) s).SelectMany(Function(grp) grp.Skip(1)).ToList()
            ' Names are compared case-insensitively, so "Dairy" and "dairy" clash. Every extra
            ' occurrence is listed, so three copies give two entries, but only the first is
            ' reported.
            If dupes.Count > 0 Then
                sbError.AppendLine(String.Format("* The '{0}' prep category was entered more than once. Please rename one of the categories.", dupes(0).ToString))
            Else
                isValid = True
            End If
        End If
        Return isValid
    End Function

#End Region
End Class
