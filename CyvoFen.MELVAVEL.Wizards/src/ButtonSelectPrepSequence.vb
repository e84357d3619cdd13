''' <summary>
''' A wizard page that sets which prep sequence a button uses, with optional per-site overrides. Its
''' context (concept, button or screen button, button properties, wizard mode) is read from the
''' wizard frame's session by key, and the button properties object is edited in place. On page
''' entry it fills the main prep-sequence combo, the default list and the site grid, then chooses
''' the next page. Combo and grid edits write straight back to the session's button properties.
''' Search text and the site-group combo both drive one row filter on the grid.
''' </summary>
<System.ComponentModel.ToolboxItem(False)> _
Public Class ButtonSelectPrepSequence

#Region " Private Properties "
    ''' <summary>
    ''' Each session-backed property reads its key from the frame on every access and returns
    ''' Nothing when no frame is attached.
    ''' </summary>
    Private ReadOnly Property Concept As Cyvofen.MELVAVEL.DataObjects.Concept
        Get
            If Me.Frame IsNot Nothing Then
                Return Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Concept)("ConceptRef")
            Else
                Return Nothing
            End If
        End Get
    End Property
    Private ReadOnly Property Button As Cyvofen.MELVAVEL.DataObjects.Button
        Get
            If Me.Frame IsNot Nothing Then
                Return Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Button)("ButtonRef")
            Else
                Return Nothing
            End If
        End Get
    End Property
    Private ReadOnly Property ScreenButton As Cyvofen.MELVAVEL.DataObjects.ScreenButton
        Get
            If Me.Frame IsNot Nothing Then
                Return Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.ScreenButton)("ScreenButtonRef")
            Else
                Return Nothing
            End If
        End Get
    End Property
    ''' <summary>
    ''' Falls back to the screen button's name when no plain button is in the session.
    ''' </summary>
    Private ReadOnly Property ButtonName As String
        Get
            If Button Is Nothing Then
                Return ScreenButton.Name
            Else
                Return Button.Name
            End If
        End Get
    End Property
    ''' <summary>
    ''' The setter writes to the same session key the getter reads, so the assigned object becomes
    ''' the one every later access and edit uses.
    ''' </summary>
    Private Property ButtonProperties As Cyvofen.MELVAVEL.DataObjects.ButtonProperties
        Get
            If Me.Frame IsNot Nothing Then
                Return Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.ButtonProperties)("ButtonPropertiesRef")
            Else
                Return Nothing
            End If
        End Get
        Set(ByVal value As Cyvofen.MELVAVEL.DataObjects.ButtonProperties)
            Me.Frame.WizardSession("ButtonPropertiesRef") = value
        End Set
    End Property
    ''' <summary>
    ''' With no frame this returns Nothing, which becomes the enum's default value, so the mode
    ''' check in SetPropertiesFromResources takes its non-modify branch.
    ''' </summary>
    Private ReadOnly Property WizardMode As WizardUtilities.WizardMode
        Get
            If Me.Frame IsNot Nothing Then
                Return Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
            Else
                Return Nothing
            End If
        End Get
    End Property
#End Region


    ''' <summary>
    ''' Fills the wizard frame's host area.
    ''' </summary>
    Private Sub ButtonSelectPrepSequence_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = System.Windows.Forms.DockStyle.Fill

    End Sub
    Private Sub ButtonSelectPrepSequence_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        SetPropertiesFromResources()

        ' For screen buttons the session's button properties are replaced before anything reads
        ' them, so the combo selection and site grid below reflect the screen button's own
        ' properties.
        If ScreenButton IsNot Nothing Then
            ButtonProperties = ScreenButton.ButtonProperties
        End If

        ' Prep sequences are loaded on the concept before either combo or the grid copies them.
        Concept.LoadPrepSequences()

        cmbPrepSequences.Items.Clear()
        ' Index 0 is the "None" entry, and cmbPrepSequences_SelectedIndexChanged treats it as
        ' clearing the prep sequence.
        cmbPrepSequences.Items.Add("None")
        cmbPrepSequences.Items.AddRange(Concept.PrepSequences.ToArray())

        ' Setting SelectedIndex raises cmbPrepSequences_SelectedIndexChanged, which writes the
        ' matched item back to ButtonProperties. If no item's ID matches, no index is set here.
        If ButtonProperties.PrepSequence IsNot Nothing Then
            For Each p In cmbPrepSequences.Items
                If p.GetType Is GetType(Cyvofen.MELVAVEL.DataObjects.PrepSequence) Then
                    ' ID is read late-bound from the list item and compared with the stored
                    ' sequence's ID, so a match depends on the ID and not on the object instance.
                    If CType(p.ID, Guid) = ButtonProperties.PrepSequence.ID Then
                        cmbPrepSequences.SelectedIndex = cmbPrepSequences.Items.IndexOf(p)
                        Exit For
                    End If
                End If
            Next
        Else
            cmbPrepSequences.SelectedIndex = 0
        End If

        ' Must run after ButtonProperties has been settled above, because each grid row asks it
        ' for that site's current override.
        LoadData()

        cmbSiteGroup.Items.Clear()
        cmbSiteGroup.Items.Add("Show all site group(s)")
        If Concept.Groups.Count > 0 Then
            cmbSiteGroup.Items.AddRange(Concept.Groups.ToArray())
        End If
        ' Selecting index 0 raises cmbSiteGroup_SelectedIndexChanged, which clears the filter and
        ' shows every grid row.
        cmbSiteGroup.SelectedIndex = 0

        lblErrorMessage.Visible = False

        SetNextPage()

        Cursor.Current = System.Windows.Forms.Cursors.Default


    End Sub
    Private Sub ButtonSelectPrepSequence_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave

    End Sub

    Private Sub cmbPrepSequences_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPrepSequences.SelectedIndexChanged
        ' Both "None" (0) and no selection (-1) clear the prep sequence, so only a real list entry
        ' is stored.
        If cmbPrepSequences.SelectedIndex = 0 Or cmbPrepSequences.SelectedIndex = -1 Then
            ButtonProperties.PrepSequence = Nothing
        Else
            ButtonProperties.PrepSequence = DirectCast(cmbPrepSequences.SelectedItem, Cyvofen.MELVAVEL.DataObjects.PrepSequence)
        End If
    End Sub

    Private Sub lnkHelpLink_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelpLink.LinkClicked
        Me.Frame.HelpDialog.Show()
    End Sub

    ''' <summary>
    ''' Replaces the edited site's override. An existing entry for that site is removed first, so
    ''' each site keeps at most one override, and then a fresh entry marked as updated is added. Any
    ''' exception inside is swallowed.
    ''' </summary>
    Private Sub dgvPrepOverride_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPrepOverride.CellValueChanged
        Try
            If e.RowIndex > -1 Then
                ' The site is looked up through the grid row's SiteName cell, so that cell must
                ' hold a key the concept's site collection accepts.
                Dim site As Cyvofen.MELVAVEL.DataObjects.Site = Concept.Sites.Item(dgvPrepOverride.Rows(e.RowIndex).Cells("SiteName").Value)
                Dim prepOverrideId As Guid = Guid.Empty
                Dim found As Boolean = False
                If Not ButtonProperties.PrepSequenceOverride Is Nothing And ButtonProperties.PrepSequenceOverride.Count > 0 Then
                    For Each sp As Cyvofen.MELVAVEL.DataObjects.ButtonPropertiesPrepSequenceOverride In ButtonProperties.PrepSequenceOverride
                        If sp.SiteId = site.ID Then
                            found = True
                            ButtonProperties.PrepSequenceOverride.Remove(sp, True)
                            Exit For
                        End If
                    Next
                End If
                Try
                    ' If the cell value cannot be cast to a Guid, the id stays Guid.Empty. That is
                    ' the same ID given to the "Use Default Prep Sequence" entry in LoadData.
                    prepOverrideId = DirectCast(dgvPrepOverride.Rows(e.RowIndex).Cells(e.ColumnIndex).Value, Guid)
                Catch ex As Exception
                    'The value has not been selected
                End Try
                ButtonProperties.PrepSequenceOverride.Add(AddToPrepSequenceOverride(site.ID, prepOverrideId))
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Builds an override record tied to the current button properties' ID and flagged IsUpdated.
    ''' </summary>
    Private Function AddToPrepSequenceOverride(ByVal SiteId As Guid, ByVal PrepSequenceId As Guid) As Cyvofen.MELVAVEL.DataObjects.ButtonPropertiesPrepSequenceOverride
        Dim prepSequenceOverride As New Cyvofen.MELVAVEL.DataObjects.ButtonPropertiesPrepSequenceOverride
        prepSequenceOverride.SiteId = SiteId
        prepSequenceOverride.PrepSequenceId = PrepSequenceId
        prepSequenceOverride.ButtonPropertyId = ButtonProperties.ID
        prepSequenceOverride.IsUpdated = True
        Return prepSequenceOverride
    End Function
    ''' <summary>
    ''' Puts a "Use Default Prep Sequence" entry with an empty Guid ID first, then the concept's
    ''' sequences. It then fills one grid row per site, with group IDs and names as comma-joined
    ''' text for filtering, and sorts the rows by site name.
    ''' </summary>
    Private Sub LoadData() 'New Loading structure created on page load for add or modify
        Dim defaultPrepSequence As New Cyvofen.MELVAVEL.DataObjects.PrepSequence
        defaultPrepSequence.Name = "Use Default Prep Sequence"
        defaultPrepSequence.ID = Guid.Empty
        With cboPrepSequence
            .Items.Clear()
            .Items.Add(defaultPrepSequence)
            .Items.AddRange(Concept.PrepSequences.ToArray())
            .DisplayMember = "Name"
            .ValueMember = "Id"
        End With
        defaultPrepSequence = Nothing

        'Setup dgvPrepOverride with columns of sites and combo box of Prep Sequences
        dgvPrepOverride.Rows.Clear()
        For Each site As Cyvofen.MELVAVEL.DataObjects.Site In Concept.Sites
            dgvPrepOverride.Rows.Add(site.SiteNumber, site.Name, site.Description, Me.GetSiteGroupIds(site), Me.GetSiteGroupNames(site), ButtonProperties.GetSitePrepSequence(site))
        Next
        dgvPrepOverride.Sort(dgvPrepOverride.Columns("SiteName"), System.ComponentModel.ListSortDirection.Ascending)

    End Sub

    Private Function GetSiteGroupIds(ByVal Site As Cyvofen.MELVAVEL.DataObjects.Site) As String
        Dim sb As New Text.StringBuilder()

        For Each g As Cyvofen.MELVAVEL.DataObjects.SiteGroup In Site.Groups
            sb.Append(g.ID.ToString()).Append(", ")
        Next
        ' Each group adds ", ", so Length - 2 is the last comma. For groups A and B the text is
        ' "A, B, ", and removing one character there gives "A, B " with the final space kept. With
        ' no groups it returns empty.
        If sb.Length > 0 Then
            Return sb.Remove(sb.Length - 2, 1).ToString()
        Else
            Return String.Empty
        End If
    End Function
    Private Function GetSiteGroupNames(ByVal Site As Cyvofen.MELVAVEL.DataObjects.Site) As String
        Dim sb As New Text.StringBuilder()

        For Each g As Cyvofen.MELVAVEL.DataObjects.SiteGroup In Site.Groups
            sb.Append(g.Name).Append(", ")
        Next

        If sb.Length > 0 Then
            Return sb.Remove(sb.Length - 2, 1).ToString()
        Else
            Return String.Empty
        End If
    End Function

    Private Sub SetPropertiesFromResources()
        Me.Title = "Set the prep sequence"
        ' Both modify branches format the same header. Any other mode uses the adding header.
        If WizardMode = WizardUtilities.WizardMode.WizardModify Then
            If Button IsNot Nothing Then
                Me.HeaderTitle = String.Format(CyvoFen.MELVAVEL.Wizards.Resources.Generic.Text.WizardHeader_Managing, ButtonName)
            Else
                Me.HeaderTitle = String.Format(CyvoFen.MELVAVEL.Wizards.Resources.Generic.Text.WizardHeader_Managing, ButtonName)
            End If
        Else
            Me.HeaderTitle = String.Format(CyvoFen.MELVAVEL.Wizards.Resources.Generic.Text.WizardHeader_Adding, ButtonName)
        End If
        Me.lnkHelpLink.Text = CyvoFen.MELVAVEL.Wizards.Resources.Generic.Text.HelpLinkText_WhatShouldIDo
        ' The help dialog's title and text are set here so that lnkHelpLink_LinkClicked only needs
        ' to show it.
        Me.Frame.HelpDialog.Title = lnkHelpLink.Text
        Me.Frame.HelpDialog.HelpText = CyvoFen.MELVAVEL.Wizards.Resources.Buttons.Text.ButtonSelectPrepSequence_HelpText
    End Sub

    Private Sub txtSearchWords_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearchWords.TextChanged
        ApplyFilter(sender.Text)
    End Sub
    Private Sub cmbSiteGroup_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSiteGroup.SelectedIndexChanged
        If sender.SelectedItem IsNot Nothing Then
            If sender.SelectedIndex > 0 Then
                ' The group's ID string is passed as the filter, so it matches rows whose
                ' SiteGroupNumber cell (the comma-joined group IDs) contains it. Search text and
                ' group selection share ApplyFilter, so whichever changed last decides which rows
                ' are visible.
                ApplyFilter(DirectCast(sender.SelectedItem, Cyvofen.MELVAVEL.DataObjects.SiteGroup).ID.ToString())
            Else
                ApplyFilter(String.Empty)
            End If
        End If
    End Sub
    Private Sub ApplyFilter(ByVal newFilter As String)
        ' A row stays visible when the filter appears, ignoring case, in any of site name, site
        ' description, group IDs or group names. For example "north" shows a site described as
        ' "North Mall". An empty filter shows all rows.
        If newFilter.Length > 0 Then

            For Each row As System.Windows.Forms.DataGridViewRow In dgvPrepOverride.Rows
                If Not (Convert.ToString(row.Cells("SiteName").Value).ToLower().Contains(newFilter.ToLower()) OrElse Convert.ToString(row.Cells("SiteDescription").Value).ToLower().Contains(newFilter.ToLower())) AndAlso _
                    Not Convert.ToString(row.Cells("SiteGroupNumber").Value).ToLower().Contains(newFilter.ToLower()) AndAlso _
                    Not Convert.ToString(row.Cells("SiteGroupName").Value).ToLower().Contains(newFilter.ToLower()) Then
                    row.Visible = False
                Else
                    row.Visible = True
                End If
            Next
        Else
            For Each row As System.Windows.Forms.DataGridViewRow In dgvPrepOverride.Rows
                row.Visible = True
            Next
        End If
    End Sub

    ''' <summary>
    ''' Picks the page after this one. Screen buttons go to advanced options. Add and navigation
    ''' buttons go to modifier action selection. All other types go to project selection, and all
    ''' but final project-reporting buttons also store ButtonNextPage for the step after it. For a
    ''' final project-reporting button this code leaves any ButtonNextPage already in the session
    ''' unchanged.
    ''' </summary>
    Private Sub SetNextPage()
        Dim b As Cyvofen.MELVAVEL.DataObjects.Button = Button
        ' A plain button in the session takes priority. The screen button's own button is used
        ' only when no plain button is present.
        If b Is Nothing And Not ScreenButton Is Nothing Then
            b = ScreenButton.Button
        End If
        If Not ScreenButton Is Nothing Then
            NextPage = GetType(ButtonSelectAdvancedOptions)
            ' Screen buttons replace ButtonPropertiesRef with the screen button's own properties.
            ' Page entry has already set the same value before the lists were filled.
            Me.Frame.WizardSession("ButtonPropertiesRef") = Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.ScreenButton)("ScreenButtonRef").ButtonProperties
        Else
            Select Case b.ButtonType
                Case Cyvofen.MELVAVEL.DataObjects.Button.ButtonTypes.Add
                    NextPage = GetType(ButtonModifierSelectAction)
                Case Cyvofen.MELVAVEL.DataObjects.Button.ButtonTypes.Navigation
                    NextPage = GetType(ButtonModifierSelectAction)
                Case Cyvofen.MELVAVEL.DataObjects.Button.ButtonTypes.Modifier
                    Me.Frame.WizardSession("ButtonNextPage") = GetType(ButtonFunctionSelectAdvancedOptions)
                    NextPage = GetType(ButtonSelectProject)
                Case Cyvofen.MELVAVEL.DataObjects.Button.ButtonTypes.Final
                    If ButtonProperties.FunctionType = Cyvofen.MELVAVEL.DataObjects.ButtonProperties.FunctionTypes.ProjectReporting Then
                        NextPage = GetType(ButtonSelectProject)
                    Else
                        Me.Frame.WizardSession("ButtonNextPage") = GetType(ButtonFunctionSelectAdvancedOptions)
                        NextPage = GetType(ButtonSelectProject)
                    End If
                Case Else
                    Me.Frame.WizardSession("ButtonNextPage") = GetType(ButtonFunctionSelectAdvancedOptions)
                    NextPage = GetType(ButtonSelectProject)


            End Select
        End If
    End Sub
End Class
