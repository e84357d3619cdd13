' Lets the user pick a modifier group for the modifier being edited, reading the concept, button,
' modifier and wizard mode from the shared wizard session. On page entry it sets the header text,
' loads the concept's modifier groups into a grid through a DataView, and filters them by the
' search box. Double-clicking a row stores that group's id on the session modifier and moves to
' the next page. A nested wizard can manage groups, after which the grid is reloaded.
Imports System.Text
Imports TorreTo.Shell
Imports TorreTo.Shell.Wizard
Imports System.Data.SqlTypes
Imports TorreTo.Data
Imports Cyvofen.MELVAVEL.DataObjects
Imports Cyvofen.MELVAVEL.Wizards.WizardUtilities
Imports Resources.Buttons.Text
Imports Cyvofen.MELVAVEL.Wizards.Resources

<System.ComponentModel.ToolboxItem(False)> _
Public Class ButtonModifierSelectModifierGroup
  Inherits SegoeUIWizardPage

  Private ReadOnly Property Concept() As Concept
    Get
      ' The session properties look up their keys on every access, so the calling wizard must have
      ' added "ConceptRef", "ButtonRef", "ModifierRef" and "WizardMode" before this page is
      ' entered.
      Return Frame.GetSession(Of Concept)("ConceptRef")
    End Get
  End Property

  Private ReadOnly Property Button() As Button
    Get
      Return Frame.GetSession(Of Button)("ButtonRef")
    End Get
  End Property

  Private ReadOnly Property Modifier() As Modifier
    Get
      Return Frame.GetSession(Of Modifier)("ModifierRef")
    End Get
  End Property

  Private Property WizardMode() As WizardUtilities.WizardMode
    Get
      Return Frame.GetSession(Of WizardMode)("WizardMode")
    End Get
    Set(ByVal value As WizardUtilities.WizardMode)
      Frame.WizardSession("WizardMode") = value
    End Set
  End Property

  Private Sub ButtonModifierSelectModifierGroup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Dock = DockStyle.Fill
  End Sub

  Private Sub ButtonModifierSelectModifierGroup_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageEnter
    Cursor.Current = Cursors.WaitCursor
    SetControlText()
    LoadData(False)
    ApplyFilter()
    Cursor.Current = Cursors.Default
  End Sub

  Private Sub txtSearchWords_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearchWords.TextChanged
    ApplyFilter()
  End Sub

  Private Sub dgvSearchResults_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSearchResults.CellDoubleClick
    Dim row As DataGridViewRow
    'Check to make sure the user really clicked on a row and not a column header:
    If e.RowIndex >= 0 Then
      row = dgvSearchResults.Rows(e.RowIndex)
      ' The id is written onto the session's Modifier object itself, so the next page sees the
      ' choice through the same session entry.
      Modifier.ModifierGroupId = New Guid(row.Cells("ModifierGroupId").Value.ToString) 'Cache the new ID
      row = Nothing
      Frame.Go(GetType(ButtonModifierSelectModifierGroupButton))
    End If
  End Sub

  Private Sub cmdManageButtonModifier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdManageButtonModifier.Click
    Using aw As New TorreTo.Shell.Wizard.AeroWizard
      With aw
        .Title = "Manage Modifier Groups"
        .HeaderImage = Resources.ModifierGroup.Images.Modifier_24x24
        .Frame.WizardSession.Add("ConceptRef", Concept)
        ' The nested wizard gets its own session holding only the concept and modify mode.
        .Frame.WizardSession.Add("WizardMode", WizardMode.WizardModify)
        .Frame.Go(GetType(ModifierGroupSelectModifierGroup))
        .ShowDialog(ParentForm)
        ' ShowDialog blocks until the nested wizard closes. LoadData then rebinds with only the
        ' Disabled filter, so the search text is not reapplied until it next changes.
        LoadData() 'To refresh the list of modifiers groups
      End With
    End Using
  End Sub

  Private Sub cmdRefreshList_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles cmdRefreshList.LinkClicked
    Cursor = Cursors.WaitCursor
    LoadData(True)
    ApplyFilter()
    Cursor = Cursors.Default
  End Sub

  Private Sub dgvSearchResults_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSearchResults.CellClick
    ' Only data rows in column 4 react; RowIndex -1 is the header row. The message box title is
    ' the group's Name cell.
    If e.ColumnIndex = 4 And e.RowIndex > -1 Then
      MsgBox(Concept.GetModifierList(New Guid(dgvSearchResults.Rows(e.RowIndex).Cells("ModifierGroupId").Value.ToString)), MsgBoxStyle.OkOnly, dgvSearchResults.Rows(e.RowIndex).Cells("Name").Value.ToString)
    End If
  End Sub

  Private Sub LoadData(Optional ByVal RefreshData As Boolean = False)
    Dim ds As DataSet
    If dgvSearchResults.DataSource IsNot Nothing Then
      ' The old DataView is disposed and unbound before a new one is bound, so the grid never
      ' points at a disposed view.
      CType(dgvSearchResults.DataSource, DataView).Dispose()
      dgvSearchResults.DataSource = Nothing
    End If
    ' Page entry passes False and the refresh link passes True, so the RefreshData flag only
    ' reaches GetModifierGroupsTable from the link.
    ds = Concept.GetModifierGroupsTable(RefreshData, False)
    ' The first table is renamed so the later lookups by "ModifierGroups" find it.
    ds.Tables(0).TableName = "ModifierGroups"
    ds.AcceptChanges()

    Dim dv As New DataView(ds.Tables("ModifierGroups"))
    dv.RowFilter = " Disabled = 'False' "
    dgvSearchResults.DataSource = dv

    Dim col As Integer
    ' Grid columns are addressed by the table's column positions, which relies on the grid
    ' generating one column per table column in the same order.
    For col = 0 To ds.Tables("ModifierGroups").Columns.Count - 1
      dgvSearchResults.Columns(col).ReadOnly = True
    Next
    With dgvSearchResults
      .Columns("ModifierGroupId").Visible = False
      .Columns("Disabled").Visible = False
      .Columns("Description").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
      .Columns("Modifiers").HeaderText = "Modifiers (click for full list)"
      .Columns("Modifiers").Width = 180
      .Columns("SearchStrings").Visible = False
    End With
  End Sub

  Private Sub ApplyFilter(ByVal NewFilter As String)
    If dgvSearchResults.DataSource IsNot Nothing Then
      Try
        ' If the filter expression is rejected, the exception is swallowed and the view keeps its
        ' previous filter.
        CType(dgvSearchResults.DataSource, DataView).RowFilter = NewFilter
      Catch ex As Exception
        'If there are issues, do nothing
      End Try
    End If
  End Sub

  Private Sub ApplyFilter()
    ' The search text is escaped and placed in four LIKE patterns. Typing "ch" gives Name LIKE
    ' '%ch%' OR Description LIKE '%ch%' and so on. Empty text gives '%%', which matches any
    ' non-null value.
    ApplyFilter(String.Format("Disabled = 'False' And (Name LIKE '%{0}%' OR " & _
                              "Description LIKE '%{0}%' OR " & _
                              "Modifiers LIKE '%{0}%' OR " & _
                              "SearchStrings LIKE '%{0}%')", _
                              StringUtilities.GetSQLSafeString(txtSearchWords.Text)))
  End Sub

  ''' <summary>
  ''' Joins the group's button names with ", ", so buttons A and B give "A, B". A group without
  ''' buttons gives "&lt;No Modifiers&gt;".
  ''' </summary>
  Private Function GetModifierGroupButtons(ByVal modGroup As ModifierGroup) As String
    Dim sb As New StringBuilder
    Dim mg As ModifierGroupButton
    For Each mg In modGroup.Modifiers
      If sb.Length > 0 Then sb.Append(", ")
      sb.Append(mg.Button.Name)
    Next
    If sb.Length = 0 Then
      sb.Append("<No Modifiers>")
    End If
    Return sb.ToString
  End Function

  Private Sub SetControlText()
    Me.Title = "Select Modifier Group"
    ' The header says "Managing" in modify mode and "Adding" in every other mode.
    If WizardMode = WizardMode.WizardModify Then
      Me.HeaderTitle = "Managing '" & Me.Button.Name & "'"
    Else
      Me.HeaderTitle = "Adding '" & Me.Button.Name & "'"
    End If
    cmdManageButtonModifier.Image = Resources.ModifierGroup.Images.Modifier_Settings_48x48
    cmdManageButtonModifier.Text = Resources.Buttons.Text.ModifierSelectModifierGroup_CmdManageModifierGroupText
    cmdManageButtonModifier.Description = Resources.Buttons.Text.ModifierSelectModifierGroup_CmdManageModifierGroupDescription
  End Sub

End Class
