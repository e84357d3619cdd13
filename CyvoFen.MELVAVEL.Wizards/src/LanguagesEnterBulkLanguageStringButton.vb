' Lists every active button of the concept in a grid, with one editable column for the button's
' name in the current wizard language, then picks the wizard page that comes next. LoadData builds
' a new DataTable and looks up each translation under the key "<button ID>.Name". In copy mode it
' first adds any missing strings, seeded from the button's own name. ApplyFilter and the advanced
' search form both narrow the grid's DataView by text. SetNextPage moves on to coupons, then
' items, then the save page.
Imports CyvoFen.MELVAVEL.DataObjects
Imports CyvoFen.MELVAVEL.Wizards.Resources

Public Class LanguagesEnterBulkLanguageStringButton
    Inherits LanguagesEnterBulkLanguageString

    Protected Overrides Sub SetPropertiesFromResources()
        MyBase.SetPropertiesFromResources()
        Me.Title = "Assign a new button name for each language"
        Me.lblSearch.Text = Languages.Text.LanguagesEnterBulkLanguages_lblSearchButton
    End Sub

    Protected Overrides Sub LoadData()
        Dim MyDataTable As New DataTable
        Dim strObj As String = String.Empty
        Dim btn As Button
        Dim newstring As LanguageString

        ' LoadData may run again on the same page, so the old view is disposed and unbound before
        ' a new table replaces it. The cast expects the grid to be bound to a DataView.
        If dgvSearchResults.DataSource IsNot Nothing Then
            DirectCast(dgvSearchResults.DataSource, DataView).Dispose()
            dgvSearchResults.DataSource = Nothing
        End If

        With MyDataTable.Columns
            .Add("ObjectId", GetType(Guid))
            .Add("ObjectName")
            .Add("ObjectDescription")
            .Add("ItemName")
            .Add("ProjectId")
            .Add("ProjectName")
            .Add("MajorCategoryId")
            .Add("MinorCategoryId")
            .Add(Language.Name)
        End With

        Concept.LoadButtons(False)

        For Each btn In Concept.Buttons.GetActive
            strObj = btn.ID.ToString & ".Name"
            ' In copy mode, a button with no string for this language gets one that holds its
            ' current name. A button named "Start" therefore shows "Start" ready for editing. A
            ' string that already exists is not overwritten.
            If WizardMode = WizardUtilities.WizardMode.WizardCopy Then
                If Not Language.Strings.ContainsKey(strObj) Then
                    newstring = New LanguageString(btn.ID, Language.ID, "Name", btn.Name)
                    Language.Strings.Add(strObj, newstring)
                End If
            End If

            ' A row with no string passes one value fewer, so its language cell stays DBNull. A
            ' button with no project gets empty strings for ProjectId and ProjectName.
            If Language.Strings.ContainsKey(strObj) Then
                If btn.Project IsNot Nothing Then
                    MyDataTable.Rows.Add(btn.ID, btn.Name, btn.Description, btn.Item.Name, btn.Project.ID, btn.Project.Name, btn.Item.MajorCategoryID, btn.Item.MinorCategoryID, Language.Strings(strObj).Text)
                Else
                    MyDataTable.Rows.Add(btn.ID, btn.Name, btn.Description, btn.Item.Name, String.Empty, String.Empty, btn.Item.MajorCategoryID, btn.Item.MinorCategoryID, Language.Strings(strObj).Text)
                End If
            Else
                If btn.Project IsNot Nothing Then
                    MyDataTable.Rows.Add(btn.ID, btn.Name, btn.Description, btn.Item.Name, btn.Project.ID, btn.Project.Name, btn.Item.MajorCategoryID, btn.Item.MinorCategoryID)
                Else
                    MyDataTable.Rows.Add(btn.ID, btn.Name, btn.Description, btn.Item.Name, String.Empty, String.Empty, btn.Item.MajorCategoryID, btn.Item.MinorCategoryID)
                End If
            End If
        Next

        dgvSearchResults.DataSource = New DataView(MyDataTable, String.Empty, String.Empty, DataViewRowState.CurrentRows)

        ' Count - 2 locks every column except the last, the language column added last above. With
        ' nine columns, indices 0 to 7 become read-only and index 8 stays editable.
        For fieldIndex As Integer = 0 To dgvSearchResults.Columns.Count - 2
            dgvSearchResults.Columns(fieldIndex).ReadOnly = True
        Next

        With dgvSearchResults
            .Columns("ObjectId").Visible = False
            .Columns("ObjectName").HeaderText = "Name"
            .Columns("ObjectName").AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            .Columns("ObjectDescription").HeaderText = "Description"
            .Columns("ObjectDescription").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .Columns("ItemName").HeaderText = "Item Name"
            .Columns("ItemName").AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            .Columns("ProjectId").Visible = False
            .Columns("ProjectName").HeaderText = "Project"
            .Columns("ProjectName").AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            .Columns("MajorCategoryId").Visible = False
            .Columns("MinorCategoryId").Visible = False
            .Columns(Me.Language.Name).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        End With
    End Sub

    ''' <summary>
    ''' When the session flag is set, the subscription page comes next. Otherwise the first of
    ''' coupons or items with active entries comes next, and the save-and-exit page is the fallback.
    ''' </summary>
    Protected Overrides Sub SetNextPage()
        If Me.Frame.GetSession(Of Boolean)("ViewSubscriptionPage") Then
            Me.NextPage = GetType(LanguagesSiteSubscription)
        Else
            If Concept.Coupons.GetActive.Count > 0 Then
                Me.NextPage = GetType(LanguagesEnterBulkLanguageStringCoupon)
            ElseIf Concept.Items.GetActive.Count > 0 Then
                Me.NextPage = GetType(LanguagesEnterBulkLanguageStringItem)
            Else
                Me.NextPage = GetType(LanguagesSaveExit)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The search text goes through GetSQLSafeString into four LIKE patterns. Typing "box", for
    ''' example, gives ObjectName LIKE '%box%' OR ObjectDescription LIKE '%box%' and so on.
    ''' </summary>
    Protected Overrides Sub ApplyFilter()
        If dgvSearchResults.DataSource IsNot Nothing Then
            ApplyFilter(String.Format("ObjectName LIKE '%{0}%' OR ObjectDescription LIKE '%{0}%' OR ItemName LIKE '%{0}%' OR ProjectName LIKE '%{0}%' ", StringUtilities.GetSQLSafeString(txtSearchWords.Text)))
        End If
    End Sub

    ''' <summary>
    ''' A new form opens only if none exists or the last one is hidden. Its FilterChanged event is
    ''' wired to ApplyFilter, so its changes re-filter this grid.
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
