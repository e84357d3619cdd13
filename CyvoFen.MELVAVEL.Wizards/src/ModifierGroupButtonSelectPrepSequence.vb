' A wizard page that lets the user pick, for each modifier in a modifier group, a prep sequence
' that overrides the default. The page shares state with the wizard only through the frame's
' session: each property below reads an object stored under a string key, and ButtonProperties
' also writes one back. Entering the page sets titles and help text, loads the concept's prep
' sequences, then fills the combo and the grid while m_IsLoading suppresses edit handling. After
' loading, each grid edit finds the matching modifier and assigns the chosen prep sequence object
' to it.
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Data
Imports TorreTo.Shell.Wizard
Imports System.Text

<System.ComponentModel.ToolboxItem(False)> _
Public Class ModifierGroupButtonSelectPrepSequence

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Each access reads the session again, so the value is whatever is stored under "ConceptRef"
    ''' at that moment.
    ''' </summary>
    Private ReadOnly Property Concept As Concept
        Get
            Return Me.Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property

    Private ReadOnly Property Button As Button
        Get
            Return Me.Frame.GetSession(Of Button)("ButtonRef")
        End Get
    End Property

    Private ReadOnly Property ScreenButton As ScreenButton
        Get
            Return Me.Frame.GetSession(Of ScreenButton)("ScreenButtonRef")
        End Get
    End Property

    Private ReadOnly Property ModifierGroup As ModifierGroup
        Get
            Return Me.Frame.GetSession(Of ModifierGroup)("ModifierGroupRef")
        End Get
    End Property

    ''' <summary>
    ''' The setter writes under the same key the getter reads, so any later read of
    ''' "ButtonPropertiesRef" returns the new object.
    ''' </summary>
    Private Property ButtonProperties As ButtonProperties
        Get
            Return Me.Frame.GetSession(Of ButtonProperties)("ButtonPropertiesRef")
        End Get
        Set(ByVal value As ButtonProperties)
            Me.Frame.WizardSession("ButtonPropertiesRef") = value
        End Set
    End Property

    ''' <summary>
    ''' Starts True so that CellValueChanged ignores the events raised while LoadData adds rows;
    ''' page entry clears it only after loading finishes.
    ''' </summary>
    Private m_IsLoading As Boolean = True
    Private ReadOnly Property WizardMode As WizardUtilities.WizardMode
        Get
            Return Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        End Get
    End Property

    Private Sub ModifierGroupButtonSelectPrepSequence_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill
        ' The next page is fixed once at load, whatever prep sequences are chosen.
        SetNextPage()
    End Sub

    Private Sub ModifierGroupButtonSelectPrepSequence_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        ' Headers come first; then prep sequences are loaded on the concept, because LoadData
        ' reads Concept.PrepSequences to fill the combo.
        SetPropertiesFromResources()
        Concept.LoadPrepSequences()
        m_IsLoading = True
        LoadData()
        m_IsLoading = False
        lblErrorMessage.Visible = False
    End Sub

    Private Sub ModifierGroupButtonSelectPrepSequence_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
    End Sub

    Private Sub lnkHelpLink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelpLink.LinkClicked
        Me.Frame.HelpDialog.Show()
    End Sub


    Private Sub dgvPrepOverride_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPrepOverride.CellValueChanged
        If (Not m_IsLoading) Then
            ' Column 0 holds the modifier ID and the edited cell holds a prep sequence ID,
            ' matching the order of values that LoadData passes to Rows.Add.
            Dim modifierGroupButtonID As Guid = CType(dgvPrepOverride.Item(0, e.RowIndex).Value, Guid)
            Dim modGroupButton As ModifierGroupButton = (From btn In ModifierGroup.Modifiers Where btn.ID = modifierGroupButtonID
                                                        Select btn).FirstOrDefault
            Dim prepSequenceID As Guid = CType(dgvPrepOverride.Item(e.ColumnIndex, e.RowIndex).Value, Guid)
            ' The ID is matched against the combo's items, which include the placeholder added in
            ' LoadData; if no item matches, FirstOrDefault yields Nothing and the override is set
            ' to Nothing.
            modGroupButton.PrepSequenceOverride = (From ps In cboPrepSequence.Items.Cast(Of PrepSequence)()
                                          Where ps.ID = prepSequenceID
                                          Select ps).FirstOrDefault
        End If
    End Sub

    ''' <summary>
    ''' Builds an override record for one site and prep sequence, tied to the current
    ''' ButtonProperties ID and flagged as updated.
    ''' </summary>
    Private Function AddToPrepSequenceOverride(ByVal SiteId As Guid, ByVal PrepSequenceId As Guid) As ButtonPropertiesPrepSequenceOverride
        Dim override As New ButtonPropertiesPrepSequenceOverride
        override.SiteId = SiteId
        override.PrepSequenceId = PrepSequenceId
        override.ButtonPropertyId = Me.ButtonProperties.ID
        override.IsUpdated = True

        Return override
    End Function

    Private Sub LoadData()
        With cboPrepSequence
            Dim nullPrepSeq As PrepSequence = New PrepSequence
            nullPrepSeq.Name = "Use Default Prep Sequence"
            nullPrepSeq.ID = Guid.Empty

            ' Clearing before refilling keeps repeated page entries from duplicating items; the
            ' placeholder always sits at index 0.
            .Items.Clear()
            .Items.Add(nullPrepSeq)
            .Items.AddRange(Me.Concept.PrepSequences.ToArray)
            .DisplayMember = "Name"
            .ValueMember = "Id"
        End With

        ' Each row's fourth value is the modifier's current override ID, which CellValueChanged
        ' reads back after an edit.
        dgvPrepOverride.Rows.Clear()
        For Each btn In Me.ModifierGroup.Modifiers
            dgvPrepOverride.Rows.Add(btn.ID, _
                                     btn.Button.Name, _
                                     btn.Button.Description, _
                                     btn.PrepSequenceOverride.ID)
        Next
    End Sub

    ''' <summary>
    ''' Joins group IDs with ", "; Remove deletes one character two places from the end, so groups A
    ''' and B give "A, B, " and then "A, B ".
    ''' </summary>
    Private Function GetSiteGroupIds(ByVal Site As Site) As String
        Dim str As New StringBuilder()
        For Each sg As SiteGroup In Site.Groups
            str.Append(sg.ID.ToString).Append(", ")
        Next
        If (str.Length > 0) Then
            Return str.Remove(str.Length - 2, 1).ToString()
        Else
            Return String.Empty
        End If
    End Function

    ''' <summary>
    ''' Same joining and trimming as GetSiteGroupIds, using group names instead of IDs.
    ''' </summary>
    Private Function GetSiteGroupNames(ByVal Site As Site) As String
        Dim str As New StringBuilder()
        For Each sg As SiteGroup In Site.Groups
            str.Append(sg.Name).Append(", ")
        Next
        If (str.Length > 0) Then
            Return str.Remove(str.Length - 2, 1).ToString()
        Else
            Return String.Empty
        End If
    End Function

    Private Sub SetNextPage()
        Me.NextPage = GetType(ModifierGroupUpdateButtonSubscribers)
    End Sub

    Private Sub SetPropertiesFromResources()
        Me.Title = "Set the prep sequence"

        ' In modify mode the header uses the Managing format whether or not a Button is in
        ' session; other modes use the Adding format.
        If (Me.WizardMode = WizardUtilities.WizardMode.WizardModify) Then
            If (Not Button Is Nothing) Then
                Me.HeaderTitle = String.Format(Resources.Generic.Text.WizardHeader_Managing, ModifierGroup.Name)
            Else
                Me.HeaderTitle = String.Format(Resources.Generic.Text.WizardHeader_Managing, ModifierGroup.Name)
            End If
        Else
            Me.HeaderTitle = String.Format(Resources.Generic.Text.WizardHeader_Adding, ModifierGroup.Name)
        End If

        Me.lnkHelpLink.Text = Resources.Generic.Text.HelpLinkText_WhatShouldIDo
        ' The help dialog's title mirrors the link text set just above.
        Me.Frame.HelpDialog.Title = Me.lnkHelpLink.Text
        Me.Frame.HelpDialog.HelpText = Resources.Buttons.Text.ButtonSelectPrepSequence_HelpText
    End Sub

    Private Sub ApplyFilter(ByVal newFilter As String)
        ' Filtering is a case-insensitive substring test over four named cells, so "north" keeps a
        ' row whose SiteName is "North Plant"; an empty filter shows every row.
        If (newFilter.Length > 0) Then
            For Each row As DataGridViewRow In dgvPrepOverride.Rows
                If (row.Cells("SiteName").Value.ToString.ToLower.Contains(newFilter.ToLower) _
                    OrElse row.Cells("SiteDescription").Value.ToString.ToLower.Contains(newFilter.ToLower) _
                    OrElse row.Cells("SiteGroupNumber").Value.ToString.ToLower.Contains(newFilter.ToLower) _
                    OrElse row.Cells("SiteGroupName").Value.ToString.ToLower.Contains(newFilter.ToLower)) Then
                    row.Visible = True
                Else
                    row.Visible = False
                End If
            Next
        Else
            For Each row As DataGridViewRow In dgvPrepOverride.Rows
                row.Visible = True
            Next
        End If
    End Sub

End Class
