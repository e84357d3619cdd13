' Shows each active menu of the session's concept in a grid, with one checkbox column per tax
' level of the session's tax tier, and writes each checkbox change back into that tier's menu
' taxes. LoadData builds a DataTable keyed by menu ID, fills it from the tier, binds it to the
' grid, and gives each used tax column a checkbox header that sets the whole column at once. Edits
' are committed as soon as a cell becomes dirty, so CellValueChanged fires on every click. A
' shared flag keeps a header-driven bulk change from recomputing the header state once per row.
' The next page depends on the wizard mode and a session flag.
Option Strict On
Option Explicit On
Option Infer Off

Imports System.ComponentModel
Imports TorreTo.Shell.Wizard
Imports CyvoFen.MELVAVEL.Wizards.WizardUtilities
Imports CyvoFen.MELVAVEL.DataObjects
Imports TorreTo.Data
Imports TorreTo.Shell

<ToolboxItem(False)> _
Public Class TaxTierEnterMenuTaxes
    Inherits SegoeUIWizardPage

#Region " Private Members "

    ''' <summary>
    ''' True only while dgvCheckBoxHeader_CheckBoxClicked is setting every row of one column, so
    ''' CellValueChanged skips updating that column's header state for each row.
    ''' </summary>
    Private m_HeaderCheckBoxClick As Boolean = False

#End Region

#Region " Properties "

    Private ReadOnly Property Concept() As Concept
        Get
            ' Concept gives Nothing when the page has no frame, while TaxTier and WizardMode read
            ' the frame without this check.
            If Me.Frame IsNot Nothing Then
                Return Me.Frame.GetSession(Of Concept)("ConceptRef")
            End If
            Return Nothing
        End Get
    End Property

    Private ReadOnly Property TaxTier() As TaxTier
        Get
            Return Me.Frame.GetSession(Of TaxTier)("TaxTierRef")
        End Get
    End Property

    Private ReadOnly Property WizardMode() As WizardMode
        Get
            Return Me.Frame.GetSession(Of WizardMode)("WizardMode")
        End Get
    End Property

#End Region

#Region " Page Events "

    Private Sub TaxTierEnterMenuTaxes_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill
        Me.SetNextPage()
    End Sub

    Private Sub TaxTierEnterMenuTaxes_WizardPageEnter(ByVal sender As Object, ByVal e As PageEventArgs) Handles MyBase.WizardPageEnter
        Me.SetPropertiesFromResource()
        lblNote.Visible = False
        Me.LoadData()
        ' Runs again on every entry so the choice follows the session values at the time the page
        ' is shown, not only those present at load.
        Me.SetNextPage()
    End Sub

    Private Sub dgvMenuTax_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvMenuTax.CurrentCellDirtyStateChanged
        ' Committing while the cell is still dirty makes a checkbox click raise CellValueChanged
        ' at once, instead of waiting until the cell loses focus.
        Me.dgvMenuTax.CommitEdit(DataGridViewDataErrorContexts.Commit)
    End Sub

    Private Sub dgvMenuTax_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvMenuTax.CellValueChanged
        Try
            If e.RowIndex >= 0 Then
                ' Only the grid columns from TaxTier1 to TaxTier4 are handled, and they must sit
                ' in the same order as the bound DataTable.
                If e.ColumnIndex >= Me.dgvMenuTax.Columns("TaxTier1").Index AndAlso e.ColumnIndex <= Me.dgvMenuTax.Columns("TaxTier4").Index Then
                    Dim objTaxTierMenu As TaxTierMenu = Nothing
                    If Me.TaxTier.MenuTaxesDictionary.TryGetValue(CType(Me.dgvMenuTax.Rows(e.RowIndex).Cells(Me.dgvMenuTax.Columns("MenuId").Index).Value, Guid), objTaxTierMenu) Then
                        ' The tax is picked by grid index minus 2. TaxTier1 at index 3 reads
                        ' Taxes(1), and TaxTier4 at index 6 reads Taxes(4).
                        objTaxTierMenu.Taxes(e.ColumnIndex - 2).TaxFlag = CType(Me.dgvMenuTax.Rows(e.RowIndex).Cells(e.ColumnIndex).Value, Boolean)
                    End If
                    ' the ifs causes a Recursive loop...
                    If Not m_HeaderCheckBoxClick Then
                        Dim checkBoxHeader As DataGridViewCheckBoxHeaderCell = CType(Me.dgvMenuTax.Columns(e.ColumnIndex).HeaderCell, DataGridViewCheckBoxHeaderCell)
                        checkBoxHeader.UpdateState(Me.dgvMenuTax, e.ColumnIndex)
                    End If
                End If
            End If
        Catch
        End Try
    End Sub

    Private Sub cmdAddMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAddMenu.Click
        Using aeroWizard As New AeroWizard
            aeroWizard.Title = "Add a menu"
            aeroWizard.HeaderImage = Resources.Menu.Images.Menu_48x48
            ' The nested wizard gets the same concept through its session. On OK the grid is
            ' rebuilt so a new menu appears with its default taxes.
            aeroWizard.Frame.WizardSession("ConceptRef") = Me.Concept
            aeroWizard.Frame.Go(GetType(MenuSelectCreateAction))
            If aeroWizard.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                Me.LoadData()
            End If
        End Using
    End Sub

    Private Sub dgvCheckBoxHeader_CheckBoxClicked(ByVal sender As Object, ByVal e As DataGridViewCheckBoxHeaderCellEventArgs)
        Dim columnIndex As Integer = CType(sender, DataGridViewCheckBoxHeaderCell).ColumnIndex
        m_HeaderCheckBoxClick = True
        For Each row As DataGridViewRow In dgvMenuTax.Rows
            ' Each assignment raises CellValueChanged, so the tier's tax flags are updated through
            ' the same path as a manual click.
            row.Cells(columnIndex).Value = e.Checked
        Next
        m_HeaderCheckBoxClick = False
        ' Redraws the cell under edit so it shows the value set by the loop.
        Me.dgvMenuTax.RefreshEdit()
    End Sub

#End Region

#Region " Private Methods "

    Private Sub LoadData()
        ' set datagrid data
        ' MenuID
        ' MenuNumber
        ' MenuName
        ' Tax1
        ' Tax2
        ' Tax...
        Dim dataTable As New DataTable
        ' Tax columns start at index 3 because MenuId, MenuNumber and MenuName take indices 0 to
        ' 2.
        Const firstTaxColumn As Integer = 3
        Dim dataColumns(0) As DataColumn
        With dataTable
            .Columns.Add("MenuId", GetType(Guid))
            .Columns.Add("MenuNumber", GetType(Integer))
            .Columns.Add("MenuName", GetType(String))
            .Columns.Add("TaxTier1", GetType(Boolean))
            .Columns.Add("TaxTier2", GetType(Boolean))
            .Columns.Add("TaxTier3", GetType(Boolean))
            .Columns.Add("TaxTier4", GetType(Boolean))
            dataColumns(0) = .Columns(0)
            ' With MenuId as the key, Rows.Contains below can skip a menu ID that was already
            ' added.
            .PrimaryKey = dataColumns
        End With
        Concept.LoadMenus(False)
        If Concept.Menus.Count > 0 Then
            ' Defaults are created for every menu of the concept before any are read. Only active
            ' menus get a row.
            TaxTier.CreateDefaultsForMenus(Concept.Menus, TaxTier.TaxLevels, False)
            For Each menu As Menu In Concept.Menus.GetActive()
                If Not dataTable.Rows.Contains(menu.ID) Then
                    dataTable.Rows.Add(New Object() {menu.ID, menu.Number, menu.Name})
                End If
            Next
            For Each dr As DataRow In dataTable.Rows
                Dim columnIndex As Integer = firstTaxColumn
                For Each taxlevel As TaxLevel In TaxTier.TaxLevels   ' Reads all TaxLevel like 1,2,3
                    ' Levels fill the columns in order from index 3. A tier with two levels fills
                    ' TaxTier1 and TaxTier2 and leaves TaxTier3 and TaxTier4 empty.
                    dr(columnIndex) = TaxTier.GetMenuTax(CType(dr("MenuId"), Guid), taxlevel.TaxNumber)    ' get the value of all ordered tax and enable them
                    columnIndex += 1
                Next
            Next
        Else
            ' With no menus, the grid is still bound to the empty table and only this note tells
            ' the user why.
            Me.lblNote.Visible = True
        End If
        ' Set Data Source
        Me.dgvMenuTax.DataSource = dataTable
        For Each column As DataGridViewColumn In Me.dgvMenuTax.Columns
            ' Only MenuName and the first TaxLevels.Count tax columns stay visible. With two
            ' levels, indices 2 to 4 are shown; MenuId, MenuNumber, TaxTier3 and TaxTier4 are
            ' hidden and read-only.
            If column.Index < Me.dgvMenuTax.Columns("MenuName").Index OrElse column.Index >= Me.dgvMenuTax.Columns("TaxTier1").Index + TaxTier.TaxLevels.Count Then
                column.Visible = False
                column.ReadOnly = True
            Else
                column.Visible = True
                column.ReadOnly = False
            End If
        Next
        With dgvMenuTax
            .Columns("MenuName").HeaderText = "Menu"
            .Columns("MenuName").ReadOnly = True
            .Columns("MenuName").AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns("MenuName").DefaultCellStyle.BackColor = Color.Gainsboro
        End With
        Dim taxColumn As DataGridViewColumn
        Dim taxColumnIndex As Integer = firstTaxColumn
        For Each taxlevel As TaxLevel In TaxTier.TaxLevels
            ' change edit control to checkbox
            taxColumn = Me.dgvMenuTax.Columns(taxColumnIndex)
            Dim checkBoxHeader As New DataGridViewCheckBoxHeaderCell(HorizontalAlignment.Left)
            taxColumn.HeaderCell = checkBoxHeader
            ' The new header's state is refreshed against the rows just bound, before its click
            ' handler is attached.
            checkBoxHeader.UpdateState(Me.dgvMenuTax, taxColumn.Index)
            AddHandler checkBoxHeader.CheckBoxClicked, New DataGridViewCheckBoxHeaderCell.CheckBoxClickedEventHandler(AddressOf dgvCheckBoxHeader_CheckBoxClicked)
            taxColumn.HeaderText = taxlevel.Name
            taxColumnIndex += 1
        Next
    End Sub

    Private Sub SetNextPage()
        Select Case Me.WizardMode
            Case WizardMode.WizardAdd
                ' In add mode the subscription page is never chosen, whatever the session flag
                ' says.
                Me.NextPage = GetType(TaxTierEnterMenuTaxCodes)
            Case Else
                If Me.Frame.GetSession(Of Boolean)("ViewSubscriptionPage") Then
                    Me.NextPage = GetType(TaxTierSiteSubscription)
                Else
                    Me.NextPage = GetType(TaxTierEnterMenuTaxCodes)
                End If
        End Select
    End Sub

    Private Sub SetPropertiesFromResource()
        Me.Title = "Set up tax rules for menus"
        Me.lblHeader.Text = "Select the taxes that apply to each menu"
        If Me.WizardMode = WizardMode.WizardModify Then
            ' The tier's name appears in the header in both modes. Only the verb changes between
            ' managing and adding.
            Me.HeaderTitle = String.Format("Managing '{0}'", Me.TaxTier.Name)
        Else
            Me.HeaderTitle = String.Format("Adding '{0}'", Me.TaxTier.Name)
        End If
        ' commnd buttons
        Me.cmdAddMenu.Image = Resources.Menu.Images.Menu_Green_Add_48x48
        ' The shared description resource is formatted with "menu" as its object word.
        Me.cmdAddMenu.Description = String.Format(Resources.Generic.Text.CmdAddObjectDescription, "menu")
    End Sub

#End Region

End Class
