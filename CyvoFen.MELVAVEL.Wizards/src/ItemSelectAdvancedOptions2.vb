' A wizard page that edits an item's default prep minutes and its per-site prep-time overrides,
' working on the item, concept and mode held in the wizard frame's session. On entry it sets the
' titles and copies the item's prep minutes into the text box. It also fills the grid with one row
' per concept site, pre-filled with any existing override, loads the site-group combo and fixes
' the next page. Search words and the group combo hide grid rows that do not match. On leaving,
' the text box is written back to the item and the item's override list is rebuilt from the grid,
' while ValidateForm checks the text box.
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Data
Imports WizardUtilities
Imports System.Text
Imports CyvoFen.MELVAVEL.Wizards.Resources
Imports System.ComponentModel

''' <summary>
''' Item Advanced Options Wizard Page
''' </summary>
''' <remarks></remarks>
<ToolboxItem(False)>
Public Class ItemSelectAdvancedOptions2

    Private ReadOnly Property WizardMode As WizardMode
        Get
            Return Frame.GetSession(Of WizardMode)("WizardMode")
        End Get
    End Property

    Private ReadOnly Property Item As Item
        Get
            ' Returns Nothing when the page is not hosted in a frame; LoadData, SaveData and the
            ' entry handler dereference these values unchecked, so they rely on a frame being
            ' present.
            If Frame IsNot Nothing Then
                Return Frame.GetSession(Of Item)("ItemRef")
            End If
            Return Nothing
        End Get
    End Property

    Private ReadOnly Property Concept As Concept
        Get
            If Frame IsNot Nothing Then
                Return Frame.GetSession(Of Concept)("ConceptRef")
            End If
            Return Nothing
        End Get

    End Property

    Private ReadOnly Property ScreenButton As ScreenButton
        Get
            If Frame IsNot Nothing Then
                Return Frame.GetSession(Of ScreenButton)("ScreenButtonRef")
            End If
            Return Nothing
        End Get
    End Property

    'Get or set the item prep time override
    Private Property ItemPrepTimeOverride As ItemPrepTimeOverride
        Get
            ' The getter and setter share the session key, so a value set here is what GetSession
            ' later returns.
            If Frame IsNot Nothing Then
                Return Me.Frame.GetSession(Of ItemPrepTimeOverride)("ItemPrepTimeOverrideRef")
            End If
            Return Nothing
        End Get
        Set(value As ItemPrepTimeOverride)
            Me.Frame.WizardSession("ItemPrepTimeOverrideRef") = value
        End Set
    End Property

    Private Sub ItemSelectAdvancedOptions2_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dock = DockStyle.Fill
        MustValidateForm = True

    End Sub

    Private Sub ItemSelectAdvancedOptions2_WizardPageEnter(sender As Object, e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        SetPropertiesFromResources()
        ItemPropertiesToGui(Me.Frame.GetSession(Of Item)("ItemRef"))
        lblErrorMessage.Text = ""

        ' The rows are loaded before the combo is filled, because setting SelectedIndex below
        ' raises SelectedIndexChanged and runs ApplyFilter over the grid.
        LoadData()
        cmbSiteGroup.Items.Clear()
        cmbSiteGroup.Items.Add("Show all site group(s)")
        ' The combo holds SiteGroup objects after the plain "show all" string at index 0, which is
        ' why ApplyFilter only casts when the index is above 0.
        If Concept.Groups.Count > 0 Then
            cmbSiteGroup.Items.AddRange(Concept.Groups.ToArray)
        End If

        ' Index 0 is the "show all" entry, so each visit starts with no group filter applied.
        cmbSiteGroup.SelectedIndex = 0
        lblErrorMessage.Visible = False
        SetNextPage()
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    Private Sub ItemSelectAdvancedOptions2_WizardPageLeave(sender As Object, e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
        ' The text box is written back first, then the grid; both change the same session item.
        GuiToItemProperties(Me.Frame.GetSession(Of Item)("ItemRef"))
        SaveData()
    End Sub

    ''' <summary>
    ''' Both link handlers open the same help dialog of the frame.
    ''' </summary>
    Private Sub lnkWhatDoTheseSettingsDo_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Me.Frame.HelpDialog.Show()
    End Sub

    Private Sub lnkHelpLink_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Me.Frame.HelpDialog.Show()
    End Sub

    ''' <summary>
    ''' Only builds the override; the caller adds it to the item's list.
    ''' </summary>
    Private Function AddToItemPrepMinutesOverride(siteid As Guid, itemid As Guid, prepTimeMinutes As String) As ItemPrepTimeOverride
        Dim newItemPrepTimeOverride = New ItemPrepTimeOverride
        newItemPrepTimeOverride.ItemID = itemid
        newItemPrepTimeOverride.SiteId = siteid
        newItemPrepTimeOverride.PrepMinutes = prepTimeMinutes
        Return newItemPrepTimeOverride
    End Function

    Private Sub dgvPrepTimeOverride_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles dgvPrepTimeOverride.CellValidating
        ' Validate the PrepMinutes entry is a valid #
        If e.ColumnIndex = 5 Then
            ' Column 5 is the sixth value passed to Rows.Add in LoadData, the prep-time column.
            ' For example, "abc" fails TryParse and leaves 0, so it is rejected; "0" and "-3" are
            ' rejected too; "" passes and means no override for that site; "12" passes.
            Dim s As String = e.FormattedValue
            Dim prepMinutes As Integer
            Integer.TryParse(s, prepMinutes)
            If prepMinutes <= 0 AndAlso s <> String.Empty Then
                Me.dgvPrepTimeOverride.CancelEdit()
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub txtSearchWords_TextChanged(sender As Object, e As EventArgs) Handles txtSearchWords.TextChanged
        ApplyFilter()
    End Sub

    Private Sub cmbSiteGroup_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbSiteGroup.SelectedIndexChanged
        ApplyFilter()
    End Sub

    Private Sub ApplyFilter()

        ' Both the search text and the cell values are lowered, so the Contains matches ignore
        ' case.
        Dim searchString = txtSearchWords.Text.ToLower ' set filter string to Textbox Text (the search words entered)

        Dim dgvRow As DataGridViewRow

        For Each dgvRow In dgvPrepTimeOverride.Rows

            If cmbSiteGroup.SelectedIndex > 0 Then ' if a Site Group is selected, run search words table against selected group
                ' The SiteGroupNumber cell holds every group ID of the site joined by commas, so
                ' Contains matches a site in any of its groups; a cell of "a, b" matches a
                ' selected group "b".
                Dim selectedGroup As String = CType(cmbSiteGroup.SelectedItem, SiteGroup).ID.ToString.ToLower

                If searchString.Length > 0 Then ' if search string is not empty, We look for site groups AND words entered
                    ' A row shows when the search text appears in the site number, name or
                    ' description and the row also belongs to the selected group; otherwise it is
                    ' hidden.
                    If (dgvRow.Cells("SiteNumber").Value.ToString.ToLower.Contains(searchString) And dgvRow.Cells("SiteGroupNumber").Value.ToString.ToLower.Contains(selectedGroup)) Then
                        dgvRow.Visible = True
                    ElseIf (dgvRow.Cells("SiteName").Value.ToString.ToLower.Contains(searchString) And dgvRow.Cells("SiteGroupNumber").Value.ToString.ToLower.Contains(selectedGroup)) Then
                        dgvRow.Visible = True
                    ElseIf (dgvRow.Cells("SiteDescription").Value.ToString.ToLower.Contains(searchString) And dgvRow.Cells("SiteGroupNumber").Value.ToString.ToLower.Contains(selectedGroup)) Then
                        dgvRow.Visible = True
                    Else
                        dgvRow.Visible = False
                    End If
                Else ' search string is empty, we just filter on sitegroup
                    ' With no search words, only group membership decides visibility.
                    If dgvRow.Cells("SiteGroupNumber").Value.ToString.ToLower.Contains(selectedGroup) Then
                        dgvRow.Visible = True
                    Else
                        dgvRow.Visible = False
                    End If

                End If
            Else ' if sitegroup is not selected, run search words against all sites
                If searchString.Length > 0 Then ' if search string is not empty, We look for words entered
                    ' With no group selected, a row shows when any of the three text cells
                    ' contains the search words.
                    If (dgvRow.Cells("SiteNumber").Value.ToString.ToLower.Contains(searchString)) Then
                        dgvRow.Visible = True
                    ElseIf (dgvRow.Cells("SiteName").Value.ToString.ToLower.Contains(searchString)) Then
                        dgvRow.Visible = True
                    ElseIf (dgvRow.Cells("SiteDescription").Value.ToString.ToLower.Contains(searchString)) Then
                        dgvRow.Visible = True
                    Else
                        dgvRow.Visible = False
                    End If
                Else ' search string is empty, remove filters
                    ' When the search text is empty and no group is selected, all rows are shown
                    ' again.
                    dgvRow.Visible = True
                End If
            End If
        Next
    End Sub

#Region "Methods"

    ''' <summary>
    ''' Sets the page properties
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetPropertiesFromResources()
        Title = "Set up advanced item properties (optional)"


        'Set the header and description
        If Me.Frame.GetSession(Of WizardMode)("WizardMode") = WizardMode.WizardModify Or WizardMode = WizardMode.WizardMultiRecordChange Then
            If Me.Frame.GetSession(Of Concept)("ConceptRef").Items.Count > 0 Then
                HeaderTitle = String.Format("Managing '{0}'", Me.Frame.GetSession(Of Item)("ItemRef").Name)
            Else
                HeaderTitle = String.Format("Adding '{0}'", Me.Frame.GetSession(Of Item)("ItemRef").Name)
            End If

        Else
            HeaderTitle = String.Format("Adding '{0}'", Me.Frame.GetSession(Of Item)("ItemRef").Name)
        End If

    End Sub

    Private Sub LoadData()

        ' Clearing first stops rows from piling up when the page is entered again.
        dgvPrepTimeOverride.Rows.Clear()

        For Each Site As Site In Concept.Sites
            ' When several overrides share the site ID, only the first is shown; with none, the
            ' cell stays blank.
            Dim prepMinutesOverride As ItemPrepTimeOverride = Item.PrepMinutesOverrides.Where(Function(x) (x.SiteId.Equals(Site.ID))).FirstOrDefault
            Dim prepMinutesText As String

            If prepMinutesOverride Is Nothing Then
                prepMinutesText = Nothing
            Else
                prepMinutesText = CType(prepMinutesOverride.PrepMinutes, String)
            End If

            ' The value order must match the grid columns: number, name, description, group IDs,
            ' group names, prep time (index 5, checked in CellValidating) and the site ID that
            ' SaveData reads back.
            dgvPrepTimeOverride.Rows.Add(Site.SiteNumber, Site.Name, Site.Description, GetSiteGroupIds(Site), GetSiteGroupNames(Site), prepMinutesText, Site.ID)

        Next

        ' Rows are listed by site name in ascending order.
        dgvPrepTimeOverride.Sort(dgvPrepTimeOverride.Columns("SiteName"), System.ComponentModel.ListSortDirection.Ascending)
    End Sub

    Private Function GetSiteGroupIds(Site As Site) As String
        Dim idlist As New StringBuilder

        For Each siteGroup In Site.Groups
            idlist.Append(siteGroup.ID.ToString()).Append(", ")
        Next

        If idlist.Length > 0 Then
            ' Remove takes out only the last comma: for two groups, "A, B, " has length 6, so
            ' index 4 goes and "A, B " is returned.
            Return idlist.Remove(idlist.Length - 2, 1).ToString()
        End If

        ' A site with no groups gets an empty cell, which matches no selected group in
        ' ApplyFilter.
        Return String.Empty
    End Function

    Private Function GetSiteGroupNames(Site As Site) As String
        Dim namelist As New StringBuilder

        For Each siteGroup In Site.Groups
            namelist.Append(siteGroup.Name).Append(", ")
        Next

        If namelist.Length > 0 Then
            Return namelist.Remove(namelist.Length - 2, 1).ToString()
        End If

        Return String.Empty
    End Function

    Private Sub ItemPropertiesToGui(ByVal Properties As Item)
        With Properties
            ' A zero value shows as "0" in the text box.
            txtPrepMinutes.Text = CStr(.PrepMinutes)
        End With
    End Sub

    Private Sub GuiToItemProperties(ByVal Properties As Item)
        With Properties
            ' Empty text resets the minutes to 0; text that does not parse leaves the item
            ' unchanged, and ValidateForm reports that case.
            If Me.txtPrepMinutes.Text.Length > 0 Then
                Dim numericValue As Integer = 0
                If Integer.TryParse(Me.txtPrepMinutes.Text, numericValue) Then
                    .PrepMinutes = Me.txtPrepMinutes.Text
                End If
            Else
                .PrepMinutes = 0
            End If
        End With
    End Sub

    Private Sub SetNextPage()
        ' This page always leads to the same next page, whatever the mode.
        NextPage = GetType(ItemSelectAdvancedAdditionalOptions)
    End Sub

    ''' <summary>
    ''' Rebuilds the item's per-site prep time overrides from the grid: one override per site whose
    ''' Prep Time cell holds minutes; a blank cell means no override.
    ''' </summary>
    Private Sub SaveData()
        ' Clearing first means a cell emptied in the grid drops that site's override.
        Item.PrepMinutesOverrides.Clear(False)
        For Each row As DataGridViewRow In dgvPrepTimeOverride.Rows
            ' Appending String.Empty turns a cell holding Nothing into "", so blank cells add no
            ' override.
            Dim prepMinutes As String = CStr(row.Cells("PrepTime").Value & String.Empty)
            If prepMinutes.Length > 0 Then
                ' The site ID comes from the last column filled in LoadData and is cast back to a
                ' Guid; the owning item's ID is stamped on each override.
                Item.PrepMinutesOverrides.Add(AddToItemPrepMinutesOverride(CType(row.Cells("SiteID").Value, Guid), Item.ID, prepMinutes))
            End If
        Next
    End Sub

#End Region

#Region " IWizardPage Members "

    Public Overloads Overrides Function ValidateForm() As Boolean

        Dim isValid = True
        Dim msg As New StringBuilder
        ' Empty text is valid; "12a" fails and adds a message, and the label is shown only when
        ' some message was collected.
        If Me.txtPrepMinutes.Text.Length > 0 Then
            Dim numericValue As Integer = 0
            If Not Integer.TryParse(Me.txtPrepMinutes.Text, numericValue) Then
                msg.AppendLine("* Prep Minutes number must be numeric.")
                isValid = False
            End If
        End If
        Me.lblErrorMessage.Text = msg.ToString
        Me.lblErrorMessage.Visible = Me.lblErrorMessage.Text.Length > 0
        ' Return validation result
        Return isValid

    End Function

#End Region

End Class
