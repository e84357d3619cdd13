''' <summary>
''' A wizard page that shows the concept's global items in a read-only grid, narrows the list as the
''' user types, and on a double-click links the chosen global item to a concept item and moves on.
''' The working objects are kept in the frame's wizard session under string keys, so other wizard
''' pages read and write the same global item, item, concept and mode. Entering the page puts a
''' fresh global item into the session. A double-click creates a new item unless the wizard is in
''' copy mode, where the session's existing item is relinked instead. When more than one language is
''' active, the language page is shown before the major/minor page.
''' </summary>
Public Class GlobalItemSelectGlobalItem

#Region "Private Members"
  ''' <summary>
  ''' Filled only by LoadExistingGlobalItems; Load replaces it with an empty table that has no
  ''' columns, and the grid is bound to the concept's table, not to this one.
  ''' </summary>
  Private m_GlobalItemsTable As DataTable
#End Region

#Region "Properties"

  Private Property GlobalItemsTable() As DataTable
    Get
      Return m_GlobalItemsTable
    End Get
    Set(ByVal value As DataTable)
      m_GlobalItemsTable = value
    End Set
  End Property
  'To support working item object 
  Private Property GlobalItem() As Cyvofen.MELVAVEL.DataObjects.GlobalItem
    Get
      ' Each get reads the session again, so a value stored by another page under "GlobalItemRef"
      ' is seen at once.
      Return Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.GlobalItem)("GlobalItemRef")
    End Get
    Set(ByVal value As Cyvofen.MELVAVEL.DataObjects.GlobalItem)
      Me.Frame.WizardSession("GlobalItemRef") = value
    End Set
  End Property

  Private Property Item() As Cyvofen.MELVAVEL.DataObjects.Item
    Get
      Return Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Item)("ItemRef")
    End Get
    Set(ByVal value As Cyvofen.MELVAVEL.DataObjects.Item)
      Me.Frame.WizardSession("ItemRef") = value
    End Set
  End Property


  'To support working concept object 
  Private ReadOnly Property Concept() As Cyvofen.MELVAVEL.DataObjects.Concept
    Get
      Return Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Concept)("ConceptRef")
    End Get
  End Property

  Private ReadOnly Property WizardMode() As WizardUtilities.WizardMode
    Get
      ' Read on every double-click to decide whether a new item is created or the session's item
      ' is reused.
      Return Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
    End Get
  End Property

#End Region

#Region "Form Level Processing"

  Private Sub GlobalItemSelectGlobalItem_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
    Me.Dock = DockStyle.Fill
    Me.GlobalItemsTable = New DataTable
    ' DefaultView is the same view object each time for a table, so the row filter set by
    ' ApplyFilter stays on the concept's table view after this page.
    dgvSearchResults.DataSource = Concept.GlobalItemsDataTable.DefaultView()
    FormatDGVSearchResults()
  End Sub

  Private Sub GlobalItemSelectGlobalItem_WizardPageEnter(ByVal sender As System.Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
    ' Replaces any global item left in the session each time the page is entered.
    GlobalItem = New Cyvofen.MELVAVEL.DataObjects.GlobalItem

    SetPropertiesFromResource()
  End Sub

  Private Sub dgvSearchResults_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvSearchResults.CellDoubleClick
    Dim row As DataGridViewRow
    ' A RowIndex of -1 is the header row, so double-clicking a header does nothing.
    If e.RowIndex >= 0 Then
      row = dgvSearchResults.Rows(e.RowIndex)
      ' A global item already linked in this concept is refused and the page stays open.
      If Concept.IsGlobalItemBeingUsed(New Guid(row.Cells("GlobalItemId").Value.ToString)) Then
        MsgBox("That Global Item is already linked to an item in this concept, select another Global Item and try again.", MsgBoxStyle.OkOnly)
      Else
        ' In copy mode the item already in the session keeps its other data and only gets the new
        ' global item link.
        If WizardMode <> WizardUtilities.WizardMode.WizardCopy Then
          Me.Item = Concept.CreateItem()
        End If
        Me.Item.GlobalItemID = New Guid(row.Cells("GlobalItemId").Value.ToString)
        Me.Item.LoadGlobalItem()
        If Me.Concept.Languages.GetActive.Count > 1 Then
          ' The language page reads the item from "DeployableObjectRef" and goes on to the page
          ' stored in "NextPage".
          Me.Frame.WizardSession("DeployableObjectRef") = Me.Item
          Me.Frame.WizardSession("NextPage") = GetType(ItemSelectMajorMinor)
          Me.Frame.Go(GetType(LanguageEnterLanguageString))
        Else
          Me.Frame.Go(GetType(ItemSelectMajorMinor))
        End If
      End If
    End If
  End Sub

#End Region

#Region "Private Methods"

  Private Sub CreateTableSchema(ByRef GlobalItemsDataTable As DataTable)
    With GlobalItemsDataTable.Columns
      .Add("GlobalItemId", GetType(System.Guid))
      .Add("GlobalItemName")


      .Add("GlobalItemDescription")
      .Add("GlobalItemNumber", GetType(Integer))
      .Add("GlobalItemAlternateNumber", GetType(Integer))
      .Add("IsDirty", GetType(System.Boolean))
      .Add("HasDuplicateNamedItem", GetType(System.Boolean))
      .Add("ConceptNames")
    End With
  End Sub

  ''' <summary>
  ''' Starts an output row whenever GlobalItemNumber differs from the previous row, so duplicates
  ''' collapse only when adjacent; for numbers 5,5,7 two rows are made. A row numbered 0 is always
  ''' counted as new, because 0 also marks the start. Rows go into Me.GlobalItemsTable, not the
  ''' parameter.
  ''' </summary>
  Private Sub LoadExistingGlobalItems(ByRef GlobalItemsDataTable As DataTable)
    Dim GlobalItemNumber As Integer = 0
    Dim OldGlobalItemNumber As Integer = 0
    Dim NewRow As DataRow

    Dim first As Boolean

    'build a good set without duplicates
    Dim concepts As String = ""
    Dim currentRowIsNew As Boolean
    currentRowIsNew = False
    first = False
    For Each row As DataRow In Concept.GlobalItemsDataTable.Rows
      GlobalItemNumber = CInt(row.Item("GlobalItemNumber"))
      If OldGlobalItemNumber = 0 Then
        currentRowIsNew = True
        OldGlobalItemNumber = GlobalItemNumber
      ElseIf OldGlobalItemNumber <> GlobalItemNumber Then
        currentRowIsNew = True
        OldGlobalItemNumber = GlobalItemNumber
      Else
        currentRowIsNew = False
      End If

      If currentRowIsNew = True Then
        NewRow = Me.GlobalItemsTable.NewRow
        NewRow("GlobalItemId") = row("GlobalItemId")
        NewRow("GlobalItemName") = row.Item("GlobalItemName")
        NewRow("GlobalItemDescription") = row.Item("GlobalItemDescription")
        NewRow("GlobalItemNumber") = row.Item("GlobalItemNumber")
        NewRow("GlobalItemAlternateNumber") = row.Item("GlobalItemAlternateNumber")
        NewRow("HasDuplicateNamedItem") = Concept.GlobalItems.HasDuplicateNamedItem(CInt(NewRow("GlobalItemNumber")), row.Item("GlobalItemName").ToString)
        ' Gathers every row with the same number to list its concepts; rows for 5 in concepts A
        ' and B give "A,B".
        Dim ConceptsArray() As DataRow = Concept.GlobalItemsDataTable.Select("GlobalItemNumber = " & row.Item("GlobalItemNumber").ToString)
        For Each ConceptRow As DataRow In ConceptsArray
          If concepts = "" Then
            concepts = ConceptRow.Item("ConceptName").ToString
          Else
            concepts = concepts & "," & ConceptRow.Item("ConceptName").ToString
          End If
        Next
        NewRow("ConceptNames") = concepts
        Me.GlobalItemsTable.Rows.Add(NewRow)
        ' Cleared so the next global item's list does not carry names over.
        concepts = ""
      End If
    Next
  End Sub

  ''' <summary>
  ''' Expects the bound table to have all these column names, including OriginalGlobalItemNumber.
  ''' </summary>
  Private Sub FormatDGVSearchResults()
    ' doesn't like !(ReadOnly = dataGridView1.ReadOnly) !!!! - MUST change in the .Designer.vb !!!!!
    dgvSearchResults.ReadOnly = True
    dgvSearchResults.Columns("GlobalItemId").Visible = False
    dgvSearchResults.Columns("IsDirty").Visible = False
    dgvSearchResults.Columns("HasDuplicateNamedItem").Visible = False
    dgvSearchResults.Columns("GlobalItemName").HeaderText = "Item"
    dgvSearchResults.Columns("GlobalItemDescription").HeaderText = "Description"
    dgvSearchResults.Columns("GlobalItemNumber").HeaderText = "Number"
    dgvSearchResults.Columns("GlobalItemAlternateNumber").HeaderText = "Alternate Number"
    dgvSearchResults.Columns("ConceptNames").HeaderText = "Concepts"
    dgvSearchResults.Columns("OriginalGlobalItemNumber").Visible = False
  End Sub

#End Region

#Region "Text Change Event"

  Private Sub txtSearchWords_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtSearchWords.TextChanged
    ApplyFilter()
  End Sub

#End Region

#Region "Search and Filter Logic"
  Private Sub ApplyFilter()
    ' Numeric text also matches the number columns exactly, so "12" finds names or descriptions
    ' containing 12 and items numbered 12; single quotes are doubled to keep the expression valid.
    If Integer.TryParse(txtSearchWords.Text, Nothing) Then
      ApplyFilter(String.Format(" (GlobalItemName LIKE '%{0}%' OR GlobalItemDescription LIKE '%{0}%' OR GlobalItemNumber = '{0}' OR GlobalItemAlternateNumber = '{0}' ) ", txtSearchWords.Text.Replace("'", "''")))
    Else
      ApplyFilter(String.Format(" (GlobalItemName LIKE '%{0}%' OR GlobalItemDescription LIKE '%{0}%') ", StringUtilities.GetSQLSafeString(txtSearchWords.Text)))
    End If

  End Sub

  Private Sub ApplyFilter(ByVal NewFilter As String)
    ' The cast holds because Load binds the grid to a DataView.
    If dgvSearchResults.DataSource IsNot Nothing Then
      Try
        ' An invalid expression throws from this setter; the exception is swallowed, so typing
        ' goes on without an error.
        CType(dgvSearchResults.DataSource, DataView).RowFilter = NewFilter
      Catch ex As Exception
        ' bad filter, so ignore until the filter is fixed
      End Try

    End If
  End Sub

#End Region

  ''' <summary>
  ''' Runs on each page entry, setting the add button image and the page titles.
  ''' </summary>
  Private Sub SetPropertiesFromResource()
    cmdAddGlobalItem.Image = CyvoFen.MELVAVEL.Wizards.Resources.Items.Images.items_add_48x48
    Me.Title = "Find the global item you want to link to the concept item"
    Me.HeaderTitle = "Linking global item"
  End Sub

End Class
