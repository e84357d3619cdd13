''' <summary>
''' A wizard page for finding a modifier group in the current concept, then either managing it or
''' copying it. Every time the page is entered it sets its titles for the session's wizard mode,
''' loads the concept's modifier groups into a grid with a status icon, and filters the grid by the
''' search box. Double-clicking a row stores the chosen group in the wizard session and moves to the
''' next page. A nested wizard can create a new group, after which the list reloads and narrows to
''' it. All state shared with other pages, such as the concept, the chosen groups and the mode,
''' lives in the frame's WizardSession and is reached through the properties at the end.
''' </summary>
Public Class ModifierGroupSelectModifierGroup
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

#Region "Page Events"

    Sub New()
        InitializeComponent()
    End Sub

    Private Sub ModifierGroupSelectModifierGroup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' The order matters: titles first, then LoadData so the grid has a DataView, then ApplyFilter.
    ''' ApplyFilter does nothing while DataSource is Nothing, and any text left in the search box is
    ''' reapplied.
    ''' </summary>
    Private Sub ModifierGroupSelectModifierGroup_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        SetPropertiesFromResource()
        LoadData()
        ApplyFilter()
    End Sub
#End Region

#Region " Search Results Events "

    Private Sub txtSearchWords_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearchWords.TextChanged
        ApplyFilter()
    End Sub

    ''' <summary>
    ''' The nested wizard gets the same concept under "ConceptRef". After OK, its "ModifierGroupRef"
    ''' entry holds the created group.
    ''' </summary>
    Private Sub cmdAddModifierGroup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAddModifierGroup.Click
        Dim NewModifierGroupName As String = String.Empty

        Using CreateWizard As TorreTo.Shell.Wizard.AeroWizard = New TorreTo.Shell.Wizard.AeroWizard()
            With CreateWizard
                .Title = "Add a Modifier Group"
                .HeaderImage = Resources.ModifierGroup.Images.Modifier_24x24

                .Frame.WizardSession.Add("ConceptRef", Concept)
                .Frame.Go(GetType(ModifierGroupSelectCreateAction))
                If .ShowDialog(Me.ParentForm) = Windows.Forms.DialogResult.OK Then
                    NewModifierGroupName = .Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.ModifierGroup)("ModifierGroupRef").Name
                    With Concept
                        ' The cached table is forced to refresh so the new group appears. Setting
                        ' the search text then raises TextChanged, which filters the list down to
                        ' that name.
                        LoadData(True)
                        txtSearchWords.Text = NewModifierGroupName
                    End With
                End If

            End With
        End Using

    End Sub

    ''' <summary>
    ''' A negative RowIndex means the header was clicked, so nothing is selected.
    ''' </summary>
    Private Sub dgvSearchResults_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSearchResults.CellDoubleClick
        If e.RowIndex >= 0 Then
            With dgvSearchResults.Rows.Item(e.RowIndex)

                If WizardMode = WizardUtilities.WizardMode.WizardCopy Then
                    ' In copy mode a new group is built from the selected one and stored as
                    ' "ModifierGroupRef", and the original is kept as "SourceModifierGroupRef". In
                    ' any other mode the existing group itself is stored and its modifiers are
                    ' loaded.
                    ModifierGroup = Concept.CreateModifierGroup(Concept.ModifierGroups.Item(New Guid(.Cells("ModifierGroupId").Value.ToString)))
                    SourceModifierGroup = Concept.ModifierGroups.Item(New Guid(.Cells("ModifierGroupId").Value.ToString))
                Else
                    ModifierGroup = Concept.ModifierGroups.Item(New Guid(.Cells("ModifierGroupId").Value.ToString))
                    ModifierGroup.LoadModifiers()
                End If

            End With
            ' The next page is reached only after the session holds the chosen group.
            Me.Frame.Go(GetType(ModifierGroupSelectModifyAction))
        End If
    End Sub

    Private Sub dgvSearchResults_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSearchResults.CellClick
        ' Only a cell in column index 4 of a data row opens the message box. It lists the group's
        ' modifiers and uses the row's Name as the caption.
        If e.ColumnIndex = 4 And e.RowIndex > -1 Then
            MsgBox(Concept.GetModifierList(New Guid(dgvSearchResults.Rows(e.RowIndex).Cells("ModifierGroupId").Value.ToString)), _
                   MsgBoxStyle.OkOnly, dgvSearchResults.Rows(e.RowIndex).Cells("Name").Value.ToString)
        End If
    End Sub

    ''' <summary>
    ''' Passing True makes the concept fetch fresh data instead of reusing its cached table.
    ''' </summary>
    Private Sub cmdRefreshList_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles cmdRefreshList.LinkClicked
        Me.Cursor = Cursors.WaitCursor
        LoadData(True)
        ApplyFilter()
        Me.Cursor = Cursors.Default
    End Sub

#End Region

#Region " Helper Functions  "

    ''' <summary>
    ''' Each row's Image cell points to one of these two bitmaps rather than a copy. They are
    ''' disposed only when the page is disposed.
    ''' </summary>
    Private m_secure_green_16x16 As Bitmap = New Bitmap(Resources.Shields.secure_green_16x16)
    Private m_secure_yellow_16x16 As Bitmap = New Bitmap(Resources.Shields.secure_yellow_16x16)


    ''' <summary>
    ''' Each call builds a new DataView over a fresh table and rebinds the grid. The previous view
    ''' is disposed first. RefreshData is passed to GetModifierGroupsTable so the caller chooses
    ''' between cached and refetched data.
    ''' </summary>
    Private Sub LoadData(Optional ByVal RefreshData As Boolean = False)
        Dim SearchBuilder As New System.Text.StringBuilder
        Dim ds As DataSet

        dgvSearchResults.SuspendLayout()

        ' Dispose of existing dataview if it exists
        If Not dgvSearchResults.DataSource Is Nothing Then
            CType(dgvSearchResults.DataSource, DataView).Dispose()
            dgvSearchResults.DataSource = Nothing
        End If

        ds = Concept.GetModifierGroupsTable(RefreshData, False)
        ds.Tables(0).TableName = "ModifierGroups"
        ' Image is not part of the fetched table. It is added here and filled from each row's
        ' Disabled flag: yellow for disabled, green otherwise.
        ds.Tables("ModifierGroups").Columns.Add("Image", GetType(Bitmap))
        For Each dr As DataRow In ds.Tables("ModifierGroups").Rows
            SearchBuilder.Length = 0
            dr("Image") = GetStatusImage(CType(dr("Disabled"), Boolean))
        Next
        ' AcceptChanges marks the filled Image values as unchanged, so the table carries no
        ' pending edits.
        ds.AcceptChanges()

        dgvSearchResults.DataSource = New DataView(ds.Tables("ModifierGroups"))

        ' Grid columns are addressed by the table's column indexes. The grid must have at least as
        ' many columns as the table, in the same order.
        For index As Integer = 0 To ds.Tables("ModifierGroups").Columns.Count - 1
            dgvSearchResults.Columns(index).ReadOnly = True
        Next

        With dgvSearchResults
            .Columns("Image").HeaderText = String.Empty
            .Columns("Image").Width = 18
            .Columns("ModifierGroupId").Visible = False
            .Columns("Modifiers").HeaderText = "Modifiers (click for full list)"
            .Columns("Modifiers").Width = 180
            .Columns("Disabled").Visible = False

            .Columns("Image").DisplayIndex = 0
            .Columns("Name").Width = 180
            .Columns("Count").Width = 50

            ' Description takes whatever width is left after the fixed columns.
            .Columns("Description").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .Columns("SearchStrings").Visible = False
        End With

        dgvSearchResults.ResumeLayout()

    End Sub

    ''' <summary>
    ''' For example, search text abc gives "Name LIKE '%abc%' OR Description LIKE '%abc%' OR …".
    ''' Empty text gives '%%', which matches any row with a non-null value in one of the four
    ''' columns. The text goes through GetSQLSafeString before it is placed between the quotes.
    ''' </summary>
    Private Sub ApplyFilter()
        If Not dgvSearchResults.DataSource Is Nothing Then
            ApplyFilter(String.Format("Name LIKE '%{0}%' OR Description LIKE '%{0}%' OR Modifiers LIKE '%{0}%' OR SearchStrings LIKE '%{0}%' ", _
                                      StringUtilities.GetSQLSafeString(txtSearchWords.Text)))
        End If
    End Sub

    Private Sub ApplyFilter(ByVal NewFilter As String)
        If Not dgvSearchResults.DataSource Is Nothing Then
            Try
                ' If RowFilter throws, the exception is caught here, so a filter that cannot be
                ' parsed raises no error from the page.
                CType(dgvSearchResults.DataSource, DataView).RowFilter = NewFilter
            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub SetPropertiesFromResource()
        Me.Title = "Find the modifier group you want to manage"

        ' Modify mode shows the add-group button. Every other mode is treated as selecting a group
        ' to copy, and the button is hidden.
        If WizardMode = WizardUtilities.WizardMode.WizardModify Then
            ' If we are modifying modifier groups set the wizard attributes accordingly
            Me.Title = "Find the modifier group you want to manage"
            Me.HeaderTitle = "Managing"
            cmdAddModifierGroup.Text = "Add a modifier group"
            cmdAddModifierGroup.Description = String.Format(Resources.Generic.Text.CmdAddObjectDescription, "modifier group")
        Else
            Me.Title = "Select the modifier group you want to copy"
            Me.HeaderTitle = "Adding"
            cmdAddModifierGroup.Visible = False
        End If

        'Export modifiergroup ONCE we leave wizard
        If Not Me.Frame.WizardSession("AlwaysExportModifierGroup") Is Nothing Then
            Me.Frame.WizardSession.Remove("AlwaysExportModifierGroup")
        End If

        cmdAddModifierGroup.Image = Resources.ModifierGroup.Images.Modifier_Green_Add_48x48
    End Sub

    ''' <summary>
    ''' The same two bitmap instances are returned for every row, so no image is created per row.
    ''' </summary>
    Private Function GetStatusImage(ByVal Disabled As Boolean) As Image
        If Disabled Then
            Return m_secure_yellow_16x16
        Else
            Return m_secure_green_16x16
        End If
    End Function

#End Region

#Region " Properties "

    ''' <summary>
    ''' The getter and setter both go through the frame's WizardSession under "ConceptRef", so every
    ''' page of the wizard sees the same value.
    ''' </summary>
    Private Property Concept() As Cyvofen.MELVAVEL.DataObjects.Concept
        Get
            Return Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Concept)("ConceptRef")
        End Get
        Set(ByVal value As Cyvofen.MELVAVEL.DataObjects.Concept)
            Me.Frame.WizardSession("ConceptRef") = value
        End Set
    End Property

    Private Property ModifierGroup() As Cyvofen.MELVAVEL.DataObjects.ModifierGroup
        Get
            Return Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.ModifierGroup)("ModifierGroupRef")
        End Get
        Set(ByVal value As Cyvofen.MELVAVEL.DataObjects.ModifierGroup)
            Me.Frame.WizardSession("ModifierGroupRef") = value
        End Set
    End Property

    Private Property SourceModifierGroup() As Cyvofen.MELVAVEL.DataObjects.ModifierGroup
        Get
            Return Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.ModifierGroup)("SourceModifierGroupRef")
        End Get
        Set(ByVal value As Cyvofen.MELVAVEL.DataObjects.ModifierGroup)
            Me.Frame.WizardSession("SourceModifierGroupRef") = value
        End Set
    End Property

    ''' <summary>
    ''' The mode is read from the session on every access. It decides the page titles and whether a
    ''' double-click copies or modifies the group.
    ''' </summary>
    Private Property WizardMode() As WizardUtilities.WizardMode
        Get
            Return Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        End Get
        Set(ByVal value As WizardUtilities.WizardMode)
            Me.Frame.WizardSession("WizardMode") = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' This frees the two status bitmaps that every grid row shares.
    ''' </summary>
    Private Sub ModifierGroupSelectModifierGroup_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        m_secure_green_16x16.Dispose()
        m_secure_yellow_16x16.Dispose()
    End Sub

End Class
