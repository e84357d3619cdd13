' Lists the concept's active screens with an editable name in the current wizard language, stored
' under the key "<screen ID>.Name". SetNextPage begins the bulk sequence from here: buttons, then
' coupons, then items, then save-and-exit. Each page is skipped when the concept has no active
' entries of that kind.
Imports CyvoFen.MELVAVEL.DataObjects
Imports CyvoFen.MELVAVEL.Wizards.Resources

Public Class LanguagesEnterBulkLanguageStringScreen
    Inherits LanguagesEnterBulkLanguageString

    Protected Overrides Sub SetPropertiesFromResources()
        MyBase.SetPropertiesFromResources()
        Me.Title = "Assing a new screen name for each language"
        Me.lblSearch.Text = Languages.Text.LanguagesEnterBulkLanguages_lblSearchScreen
    End Sub

    Protected Overrides Sub LoadData()
        Dim dt As New DataTable
        ' Before rebinding, the old DataView is disposed, so repeated LoadData calls do not keep
        ' stale views.
        If dgvSearchResults.DataSource IsNot Nothing Then
            DirectCast(dgvSearchResults.DataSource, DataView).Dispose()
            dgvSearchResults.DataSource = Nothing
        End If

        With dt.Columns
            .Add("ObjectId", GetType(Guid))
            .Add("ObjectName")
            .Add("ObjectDescription")
            .Add("ProjectName")
            ' Unlike the item and button pages, ProjectId is typed as Guid here.
            .Add("ProjectId", GetType(Guid))
            .Add(Language.Name)
        End With

        Concept.LoadScreens(False)

        For Each screen As Screen In Concept.Screens.GetActive

            ' In copy mode, a screen without a translation gets one built from its current name. A
            ' screen called "Home", for example, starts with "Home" in the language column.
            If WizardMode = WizardUtilities.WizardMode.WizardCopy Then
                Dim key = screen.ID.ToString & ".Name"
                If Not Language.Strings.ContainsKey(key) Then
                    Dim newstring As New LanguageString(screen.ID, Language.ID, "Name", screen.Name)
                    Language.Strings.Add(key, newstring)
                End If
            End If

            ' The grid value comes from the string this language holds for the screen, the one the
            ' cell is written back to on leave. A screen with none shows an empty translation.
            If Language.Strings.ContainsKey(screen.ID.ToString & ".Name") Then
                dt.Rows.Add(screen.ID, screen.Name, screen.Description, screen.Project.Name, screen.Project.ID, Language.Strings(screen.ID.ToString & ".Name").Text)
            Else
                dt.Rows.Add(screen.ID, screen.Name, screen.Description, screen.Project.Name, screen.Project.ID, String.Empty)
            End If
        Next

        With dgvSearchResults
            .DataSource = New DataView(dt)
            .Columns("ObjectId").Visible = False
            ' The original-name column is headed with the default language's name.
            .Columns("ObjectName").HeaderText = Concept.DefaultLanguage.Name
            .Columns("ObjectName").AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            .Columns("ObjectDescription").HeaderText = "Description"
            .Columns("ObjectDescription").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .Columns("ProjectName").HeaderText = "Project"
            .Columns("ProjectName").AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            .Columns("ProjectId").Visible = False
            .Columns(Language.Name).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        End With
    End Sub

    ''' <summary>
    ''' Buttons come first, and each kind of object with no active entries is skipped. A concept
    ''' with only items goes straight to the item page.
    ''' </summary>
    Protected Overrides Sub SetNextPage()
        If Concept.Buttons.GetActive.Count > 0 Then
            Me.NextPage = GetType(LanguagesEnterBulkLanguageStringButton)
        ElseIf Concept.Coupons.GetActive.Count > 0 Then
            Me.NextPage = GetType(LanguagesEnterBulkLanguageStringCoupon)
        ElseIf Concept.Items.GetActive.Count > 0 Then
            Me.NextPage = GetType(LanguagesEnterBulkLanguageStringItem)
        Else
            Me.NextPage = GetType(LanguagesSaveExit)
        End If
    End Sub
End Class
