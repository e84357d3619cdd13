' Wizard page that picks a button's default modifier type and lets each site override it in a
' grid. Everything it reads and writes lives in the wizard frame's session: the concept, button,
' screen button, button properties and wizard mode. The private properties return Nothing when no
' frame is attached. On page enter it sets the header and help text, selects the stored default
' type, fills the grid with one row per site, fills the site-group filter and chooses the next
' page. On leave it writes the combo index back as the default type. A grid edit replaces that
' site's override entry at once, and the search box and group combo both narrow the grid through
' one filter routine.
Imports Cyvofen.MELVAVEL.DataObjects


Public Class ButtonChooseModifierType

#Region "Private Properties"

    Private ReadOnly Property Concept() As Concept
        Get
            Return If(Not (Me.Frame Is Nothing), Me.Frame.GetSession(Of Concept)("ConceptRef"), Nothing)
        End Get
    End Property
    Private ReadOnly Property Button() As Button
        Get
            Return If(Not (Me.Frame Is Nothing), Me.Frame.GetSession(Of Button)("ButtonRef"), Nothing)
        End Get
    End Property
    Private ReadOnly Property ScreenButton() As ScreenButton
        Get
            Return If(Not (Me.Frame Is Nothing), Me.Frame.GetSession(Of ScreenButton)("ScreenButtonRef"), Nothing)
        End Get
    End Property
    Private ReadOnly Property ButtonName() As String
        Get
            Return If(Not (Me.Button Is Nothing), Me.Button.Name, Nothing)
        End Get
    End Property
    Private ReadOnly Property ButtonProperties() As ButtonProperties
        Get
            Return If(Not (Me.Frame Is Nothing), Me.Frame.GetSession(Of ButtonProperties)("ButtonPropertiesRef"), Nothing)
        End Get
    End Property
    Private ReadOnly Property WizardMode() As WizardUtilities.WizardMode
        Get
            ' For this value type, the Nothing branch yields the enum's default value rather than
            ' a null.
            Return If(Not (Me.Frame Is Nothing), Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode"), Nothing)
        End Get
    End Property

#End Region

#Region "Page Events"

    Private Sub ButtonChooseModifierType_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
        ' Without the default entry the combo holds three texts, so indexes 0 to 2 stand for keys
        ' 1 to 3. Page enter and leave rely on the stored ModifierType being this index.
        LoadButtonModifierTypes(Me.cmbModifierTypes, False)
    End Sub

    Private Sub ButtonChooseModifierType_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        ' The wait cursor covers the grid rebuild and is set back to the default at the end of
        ' this handler.
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Call SetPropertiesFromResources()
        ' The enum value is used directly as the combo index, so a stored 1 selects "Main Item". A
        ' value outside 0 to 2 cannot be selected in this three-entry list.
        cmbModifierTypes.SelectedIndex = CInt(ButtonProperties.ModifierType)
        ' The grid is rebuilt from ButtonProperties on every page enter, so what it shows always
        ' reflects the stored overrides.
        LoadData()

        cmbSiteGroup.Items.Clear()
        ' Entry 0 means no filter and real groups start at index 1, which
        ' cmbSiteGroup_SelectedIndexChanged relies on.
        cmbSiteGroup.Items.Add("Show all site group(s)")
        If Concept.Groups.Count > 0 Then
            cmbSiteGroup.Items.AddRange(Concept.Groups.ToArray())
        End If
        ' Clearing the items leaves the index at -1, so this assignment raises
        ' SelectedIndexChanged and clears the filter, making every row visible again.
        cmbSiteGroup.SelectedIndex = 0
        lblErrorMessage.Visible = False
        SetNextPage()
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    Private Sub ButtonChooseModifierType_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
        ' This reverses the mapping used on page enter: the combo index is cast straight to the
        ' enum.
        ButtonProperties.ModifierType = CType(Me.cmbModifierTypes.SelectedIndex, Cyvofen.MELVAVEL.DataObjects.ButtonProperties.ModifierButtonTypes)
    End Sub
    ''' <summary>
    ''' Help link.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub lnkHelpLink_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelpLink.LinkClicked
        ' Shows the dialog whose title and text SetPropertiesFromResources set on page enter.
        Me.Frame.HelpDialog.Show()
    End Sub

    ''' <summary>
    ''' Stores the site level modifier type override chosen in the grid.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgvModifierTypeOverride_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvModifierTypeOverride.CellValueChanged
        Try
            ' Header cells report row index -1 and carry no site.
            If e.RowIndex > -1 Then
                ' The site is looked up in Concept.Sites using the value of the row's SiteName
                ' cell.
                Dim Site As Site = Concept.Sites.Item(dgvModifierTypeOverride.Rows(e.RowIndex).Cells("SiteName").Value)
                Dim blnModified As Boolean = False
                ' Any existing override for this site is dropped first so each site keeps a single
                ' entry. Exit For stops the loop right after the removal.
                If Not ButtonProperties.ModifierTypeOverride Is Nothing And ButtonProperties.ModifierTypeOverride.Count > 0 Then
                    For Each objModiferType As ButtonPropertiesButtonModifierTypeOverride In ButtonProperties.ModifierTypeOverride
                        If objModiferType.SiteId = Site.ID Then
                            blnModified = True
                            ButtonProperties.ModifierTypeOverride.Remove(objModiferType, True)
                            Exit For
                        End If
                    Next
                End If
                Dim ModifierType As Integer
                Try
                    ' The cell holds its entry's text, whose index in the grid's list is its key.
                    ' Grid keys run 0 to 3 because that list includes "Use Default", so
                    ' subtracting 1 maps them onto the same index-based values as the default
                    ' combo: "Use Default" (0) is stored as -1 and "Main Item" (2) as 1.
                    ModifierType = Me.cboModifierType.Items.IndexOf(dgvModifierTypeOverride.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) - 1
                Catch ex As Exception
                End Try

                ' A new override is always appended, including for "Use Default", which is stored
                ' as -1. If IndexOf threw, ModifierType keeps its initial 0.
                ButtonProperties.ModifierTypeOverride.Add(AddToModifierTypeOverride(Site.ID, ModifierType))
            End If
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "Private Methods"
    ''' <summary>
    ''' Builds a new override record tied to the current ButtonProperties ID, with IsUpdated set to
    ''' True.
    ''' </summary>
    Private Function AddToModifierTypeOverride(ByVal SiteId As Guid,
                                                ByVal ModifierType As Integer) As ButtonPropertiesButtonModifierTypeOverride

        ' Called when a cell value changed.
        Dim ModifierTypeOverride As New ButtonPropertiesButtonModifierTypeOverride
        ModifierTypeOverride.SiteId = SiteId
        ModifierTypeOverride.ButtonModifierType = ModifierType
        ModifierTypeOverride.ButtonPropertyId = ButtonProperties.ID
        ModifierTypeOverride.IsUpdated = True

        Return ModifierTypeOverride

    End Function

    ''' <summary>
    ''' With loadDefault, the four texts sit at indexes 0 to 3, equal to their keys. Without it, the
    ''' three texts sit at 0 to 2, one less than their keys. Only the texts are added, so each key
    ''' survives only as a position.
    ''' </summary>
    Private Sub LoadButtonModifierTypes(ByVal ctl As Object, Optional ByVal loadDefault As Boolean = False)

        Dim ComboList As New List(Of KeyValuePair(Of Integer, String))
        With ComboList
            If loadDefault Then .Add(New KeyValuePair(Of Integer, String)(0, "Use Default Modifier Type"))
            .Add(New KeyValuePair(Of Integer, String)(1, "Normal - This modifier will be an option for an item that will print on a prep ticket and guest check."))
            .Add(New KeyValuePair(Of Integer, String)(2, "Main Item - This modifier will be tracked as a seperate item on reports."))
            .Add(New KeyValuePair(Of Integer, String)(3, "Main Item In Check File Only - This modifier will be tracked on reports but will not print on a guest check as a sales item."))
        End With

        ' ctl is late-bound so the same list can feed both the ComboBox and the grid's
        ' DataGridViewComboBoxColumn, which both expose Items, ValueMember and DisplayMember.
        ' Mono's combo cell shows and commits an entry's text, parsed by the held value's
        ' converter, so the lists hold the texts and the grid's cells hold them too.
        ctl.Items.Clear()
        ctl.Items.AddRange((From entry In ComboList Select entry.Value).ToArray)
        ctl.ValueMember = "Key"
        ctl.DisplayMember = "Value"

    End Sub
    Private Sub LoadData()
        ' Load the modifier types.
        Me.LoadButtonModifierTypes(Me.cboModifierType, True)
        Me.dgvModifierTypeOverride.Rows.Clear()
        ' Rows are added in Concept.Sites order and then sorted by site name.
        For Each Site As Site In Concept.Sites
            ' The row holds the site number, name, description, group IDs, group names and
            ' modifier text. The modifier cell takes the text at the index GetSiteModifierType
            ' returns, which must fall within 0 to 3 for this four-entry list.
            Me.dgvModifierTypeOverride.Rows.Add(Site.SiteNumber, _
                                                Site.Name, _
                                                Site.Description, _
                                                GetSiteGroupIds(Site), _
                                                GetSiteGroupNames(Site), _
                                                Me.cboModifierType.Items(ButtonProperties.GetSiteModifierType(Site)))
        Next
        ' sort list.
        Me.dgvModifierTypeOverride.Sort(Me.dgvModifierTypeOverride.Columns("SiteName"), System.ComponentModel.ListSortDirection.Ascending)
    End Sub
    ''' <summary>
    ''' Joins the group IDs with ", " and then removes only the comma of the last separator. IDs A
    ''' and B give "A, B, " and then "A, B ". A site with no groups gives an empty string.
    ''' </summary>
    Private Function GetSiteGroupIds(ByVal Site As Site) As String
        Dim retVal As New System.Text.StringBuilder
        For Each SiteGroup As SiteGroup In Site.Groups
            retVal.Append(SiteGroup.ID.ToString()).Append(", ")
        Next
        If retVal.Length > 0 Then
            Return retVal.Remove(retVal.Length - 2, 1).ToString()
        Else
            Return String.Empty
        End If

    End Function

    ''' <summary>
    ''' Builds the same joined form as GetSiteGroupIds, but from the group names.
    ''' </summary>
    Private Function GetSiteGroupNames(ByVal Site As Site) As String
        Dim retVal As New System.Text.StringBuilder
        For Each SiteGroup As SiteGroup In Site.Groups
            retVal.Append(SiteGroup.Name).Append(", ")
        Next
        If retVal.Length > 0 Then
            Return retVal.Remove(retVal.Length - 2, 1).ToString()
        Else
            Return String.Empty
        End If
    End Function
    ''' <summary>
    ''' Applies the next page to go to when the finish button is clicked. This proc is also called when adding and editing buttons.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetNextPage()
        ' Option routing is the default next page, and it changes only when the concept has no
        ' prep categories.
        Me.NextPage = GetType(ButtonChooseOptionRouting)

        ' This reads the session directly, so unlike the guarded properties it needs Frame to be
        ' set.
        Dim blnHasPrepCategoriess As Boolean = Me.Frame.GetSession(Of Concept)("ConceptRef").PrepCategories.Count > 0
        If Not blnHasPrepCategoriess Then
            If (Me.Frame.GetSession(Of ScreenButton)("ScreenButtonRef") Is Nothing) Then
                ' Without a screen button in the session, the modifier action page follows. With
                ' one, the advanced modifier options page follows.
                Me.NextPage = GetType(ButtonModifierSelectAction)
            Else
                Me.NextPage = GetType(ButtonSelectAdvancedModifierOptions)
            End If
        End If

    End Sub


    ''' <summary>
    ''' Sets the title, subtitle, description, etc based on the mode (add, edit, manage, etc) this wizard instance was started from.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetPropertiesFromResources()
        Me.Title = "What type of modifier do you want to add?"
        ' Both branches under WizardModify produce the same Managing header. Any other mode uses
        ' the Adding header.
        If WizardMode = WizardUtilities.WizardMode.WizardModify Then
            If Button IsNot Nothing Then 'Managing a button
                Me.HeaderTitle = String.Format(CyvoFen.MELVAVEL.Wizards.Resources.Generic.Text.WizardHeader_Managing, ButtonName)
            Else 'Managing a keyword
                Me.HeaderTitle = String.Format(CyvoFen.MELVAVEL.Wizards.Resources.Generic.Text.WizardHeader_Managing, ButtonName)
            End If
        Else  'Adding a button\keyword
            Me.HeaderTitle = String.Format(CyvoFen.MELVAVEL.Wizards.Resources.Generic.Text.WizardHeader_Adding, ButtonName)
        End If

        Me.lnkHelpLink.Text = CyvoFen.MELVAVEL.Wizards.Resources.Generic.Text.HelpLinkText_WhatShouldIDo
        ' The help dialog is configured here, so its title always matches the link text.
        Me.Frame.HelpDialog.Title = lnkHelpLink.Text


        Me.Frame.HelpDialog.HelpText = CyvoFen.MELVAVEL.Wizards.Resources.Buttons.Text.ChooseButtonModifierType_HelpLinkText


    End Sub

    ' Search box.
    Private Sub txtSearchWords_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearchWords.TextChanged
        ' sender is late-bound, and its Text is the search term. Because ApplyFilter resets every
        ' row's visibility, the search replaces any site-group filter.
        ApplyFilter(sender.Text)
    End Sub
    'Site group filter.
    Private Sub cmbSiteGroup_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSiteGroup.SelectedIndexChanged
        If sender.SelectedItem IsNot Nothing Then
            ' Index 0 is the "Show all" entry, so choosing it clears the filter.
            If sender.SelectedIndex > 0 Then
                ' The group's ID text is matched against the group-ID column that GetSiteGroupIds
                ' built.
                ApplyFilter(CType(sender.SelectedItem, Cyvofen.MELVAVEL.DataObjects.SiteGroup).ID.ToString())
            Else
                ApplyFilter(String.Empty)
            End If
        End If
    End Sub
    Private Sub ApplyFilter(ByVal newFilter As String)
        ' A row stays visible if the filter appears, ignoring case, in its site name, description,
        ' group IDs or group names. An empty filter shows every row. Each call sets every row's
        ' visibility, so the latest search or group choice wins.
        If newFilter.Length > 0 Then
            For Each row As DataGridViewRow In dgvModifierTypeOverride.Rows
                If Convert.ToString(row.Cells("SiteName").Value).ToLower().Contains(newFilter.ToLower()) _
                   OrElse Convert.ToString(row.Cells("SiteDescription").Value).ToLower().Contains(newFilter.ToLower()) _
                  OrElse Convert.ToString(row.Cells("SiteGroupNumber").Value).ToLower().Contains(newFilter.ToLower()) _
                   OrElse Convert.ToString(row.Cells("SiteGroupName").Value).ToLower().Contains(newFilter.ToLower()) Then
                    row.Visible = True
                Else
                    row.Visible = False
                End If
            Next
        Else
            For Each row As DataGridViewRow In dgvModifierTypeOverride.Rows
                row.Visible = True
            Next
        End If
    End Sub
#End Region

End Class
