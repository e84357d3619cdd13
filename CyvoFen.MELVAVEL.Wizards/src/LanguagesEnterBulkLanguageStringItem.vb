' Shows every active item of the concept with its number, project and an editable name in the
' current wizard language, keyed by "<item ID>.Name". In copy mode it first creates any missing
' translation from the item's own name. Filtering searches name, description, number and project.
' This is the last bulk translation page: SetNextPage goes either to the subscription page or to
' save-and-exit.
Imports CyvoFen.MELVAVEL.DataObjects
Imports CyvoFen.MELVAVEL.Wizards.Resources

Public Class LanguagesEnterBulkLanguageStringItem
    Inherits LanguagesEnterBulkLanguageString

    Protected Overrides Sub SetPropertiesFromResources()
        MyBase.SetPropertiesFromResources()
        Me.Title = "Assign a new item name for each language"
        Me.lblSearch.Text = Languages.Text.LanguagesEnterBulkLanguages_lblSearchItem
    End Sub

    Protected Overrides Sub LoadData()
        Dim MyDataTable As New DataTable
        Dim strObj As String = String.Empty
        Dim item As Item
        Dim newstring As LanguageString

        ' The previous DataView is disposed and unbound first, so each reload builds from a fresh
        ' table.
        If dgvSearchResults.DataSource IsNot Nothing Then
            DirectCast(dgvSearchResults.DataSource, DataView).Dispose()
            dgvSearchResults.DataSource = Nothing
        End If

        With MyDataTable.Columns
            .Add("ObjectId", GetType(Guid))
            .Add("ObjectName")
            .Add("ObjectDescription")
            .Add("ItemNumber")
            .Add("ProjectName")
            .Add("ProjectId")
            .Add("MajorCategoryId")
            .Add("MinorCategoryId")
            ' The language column must stay last, because the read-only loop below leaves only the
            ' final column editable.
            .Add(Language.Name)
        End With

        Concept.LoadItems(False)

        For Each item In Concept.Items.GetActive
            strObj = item.ID.ToString & ".Name"
            ' Only in copy mode are missing strings created from item.Name. Existing translations
            ' keep their text.
            If WizardMode = WizardUtilities.WizardMode.WizardCopy Then
                If Not Language.Strings.ContainsKey(strObj) Then
                    newstring = New LanguageString(item.ID, Language.ID, "Name", item.Name)
                    Language.Strings.Add(strObj, newstring)
                End If
            End If

            ' With no string present, the row gets eight values and the language cell is left
            ' DBNull.
            If Language.Strings.ContainsKey(strObj) Then
                MyDataTable.Rows.Add(item.ID, item.Name, item.Description, item.Number, item.Project.Name, item.Project.ID, item.MajorCategoryID, item.MinorCategoryID, Language.Strings(strObj).Text)
            Else
                MyDataTable.Rows.Add(item.ID, item.Name, item.Description, item.Number, item.Project.Name, item.Project.ID, item.MajorCategoryID, item.MinorCategoryID)
            End If
        Next

        dgvSearchResults.DataSource = New DataView(MyDataTable, String.Empty, String.Empty, DataViewRowState.CurrentRows)

        ' With nine columns, indices 0 to 7 are locked and only the language column at index 8 can
        ' be edited.
        For fieldIndex As Integer = 0 To Me.dgvSearchResults.Columns.Count - 2
            dgvSearchResults.Columns(fieldIndex).ReadOnly = True
        Next

        With dgvSearchResults
            .Columns("ObjectId").Visible = False
            ' The original-name column is headed with the default language's name, which sets it
            ' beside the translated column.
            .Columns("ObjectName").HeaderText = Concept.DefaultLanguage.Name
            .Columns("ObjectName").AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            .Columns("ObjectDescription").HeaderText = "Description"
            .Columns("ObjectDescription").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .Columns("ItemNumber").HeaderText = "Number"
            .Columns("ItemNumber").AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
            .Columns("ProjectName").HeaderText = "Project"
            .Columns("ProjectName").AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            .Columns("ProjectId").Visible = False
            .Columns("MajorCategoryId").Visible = False
            .Columns("MinorCategoryId").Visible = False
            .Columns(Language.Name).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        End With
    End Sub

    ''' <summary>
    ''' Items come last in the bulk sequence, so no further string page follows here.
    ''' </summary>
    Protected Overrides Sub SetNextPage()
        If Me.Frame.GetSession(Of Boolean)("ViewSubscriptionPage") Then
            Me.NextPage = GetType(LanguagesSiteSubscription)
        Else
            Me.NextPage = GetType(LanguagesSaveExit)
        End If
    End Sub

    ''' <summary>
    ''' Unlike the button page, this filter matches ItemNumber instead of ItemName. The text passes
    ''' through GetSQLSafeString before it goes into each LIKE pattern.
    ''' </summary>
    Protected Overrides Sub ApplyFilter()
        If dgvSearchResults.DataSource IsNot Nothing Then
            ApplyFilter(String.Format("ObjectName LIKE '%{0}%' OR ObjectDescription LIKE '%{0}%' OR ItemNumber LIKE '%{0}%' OR ProjectName LIKE '%{0}%' ", StringUtilities.GetSQLSafeString(txtSearchWords.Text)))
        End If
    End Sub

    ''' <summary>
    ''' An existing visible advanced search form is reused. A new one is placed at the parent form's
    ''' location and re-filters this grid through FilterChanged.
    ''' </summary>
    Protected Overrides Sub lnkAdvancedSearch_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAdvancedSearch.LinkClicked
        If m_AdvancedSearchForm Is Nothing OrElse Not m_AdvancedSearchForm.Visible Then
            m_AdvancedSearchForm = New LanguageAdvancedSearchForm(Concept, txtSearchWords.Text, LanguageAdvancedSearchForm.TranslationType.DeployableObjectWithCategories)
            m_AdvancedSearchForm.Location = ParentForm.Location
            m_AdvancedSearchForm.Show(ParentForm)
            AddHandler m_AdvancedSearchForm.FilterChanged, AddressOf Me.ApplyFilter
        End If
    End Sub
End Class
