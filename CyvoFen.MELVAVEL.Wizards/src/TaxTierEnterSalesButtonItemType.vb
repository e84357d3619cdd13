Imports Cyvofen.MELVAVEL.DataObjects
Imports CyvoFen.MELVAVEL.Wizards.Resources
Imports TorreTo.Shell.Wizard

Public Class TaxTierEnterSalesButtonItemType

    '**************************************************************************
    'Class Level Properties
    '**************************************************************************
    'Private Properties
    '*****************************
    Private ReadOnly Property Concept() As Concept
        Get
            ' Returns Nothing until the page has a Frame.
            If Not Frame Is Nothing Then _
                Return Frame.GetSession(Of Concept)("ConceptRef")
            Return Nothing
        End Get
    End Property
    Private ReadOnly Property TaxTier() As TaxTier
        Get
            If Not Frame Is Nothing Then _
                Return Frame.GetSession(Of TaxTier)("TaxTierRef")
            Return Nothing
        End Get
    End Property
    Private ReadOnly Property WizardMode() As WizardUtilities.WizardMode
        Get
            Return Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        End Get
    End Property
    Private Property TaxTable() As DataTable
        Get
            Return Frame.GetSession(Of DataTable)("MinorTaxes.DataTable")
        End Get
        Set(ByVal value As DataTable)
            ' Stored in the wizard session so later pages use the same table.
            Frame.WizardSession("MinorTaxes.DataTable") = value
        End Set
    End Property

    '**************************************************************************
    'Class Level Events
    '**************************************************************************
    'Code Generated Events
    '*****************************
    Private Sub TaxTierEnterSalesButtonItemType_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
    End Sub
    Private Sub TaxTierEnterSalesButtonItemType_WizardPageEnter(ByVal sender As System.Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        Me.SetPropertiesFromResource()
        Me.PopulateMajorCombo()
        Me.PopulateSalesType()
        ' Selecting index 0 in PopulateMajorCombo already loads the grid before the sales types
        ' are bound, so the grid is loaded again here once the combo column has its value list.
        Me.LoadData()
        Me.SetNextPage()
    End Sub
    Private Sub cmbMajorCategory_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMajorCategory.SelectedIndexChanged
        ' An index of -1 means no major category, and LoadData needs one.
        If Me.cmbMajorCategory.SelectedIndex <> -1 Then _
            Call Me.LoadData()
    End Sub
    Private Sub dgvTaxMinor_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvTaxMinor.CellValueChanged
        Dim tMajorID As Guid
        Dim x As Integer
        Try
            If TaxTier Is Nothing Then Exit Sub
            If e.RowIndex > -1 Then
                ' The combo column is named "SalesButtonItemType", not SalesButtonType, so cells
                ' are read by that name. The choice goes to the tier, found by major Number and
                ' the row's MinorNumber, and to the shared table, so LoadData shows it again after
                ' the major category changes. The cell holds the type's name, stored as its number.
                TaxTier.MajorCategories(DirectCast(cmbMajorCategory.SelectedItem, MajorCategory).Number).MinorCategories(dgvTaxMinor.Rows(e.RowIndex).Cells("MinorNumber").Value).SalesButtonItemType = SalesType("Name", dgvTaxMinor.Rows(e.RowIndex).Cells("SalesButtonItemType").Value)("SalesButtonItemType")
                For x = 0 To Me.TaxTable.Rows.Count - 1
                    tMajorID = TaxTable.Rows(x)("MajorId")
                    ' A row must match major, minor ID and minor number. Every matching row gets
                    ' the value.
                    If tMajorID = DirectCast(cmbMajorCategory.SelectedItem, MajorCategory).ID _
                        And TaxTable.Rows(x)("MinorId") = dgvTaxMinor.Rows(e.RowIndex).Cells("MinorId").Value _
                        And TaxTable.Rows(x)("MinorNumber") = dgvTaxMinor.Rows(e.RowIndex).Cells("MinorNumber").Value Then _
                        TaxTable.Rows(x)("SalesButtonItemType") = SalesType("Name", dgvTaxMinor.Rows(e.RowIndex).Cells("SalesButtonItemType").Value)("SalesButtonItemType")
                Next
            End If
        Catch
        End Try
    End Sub

    '**************************************************************************
    'Class Level Methods
    '**************************************************************************
    'Private Methods
    '*****************************
    Private Sub LoadData()
        Dim x As Integer
        Dim tMajorID As Guid
        Me.dgvTaxMinor.Rows.Clear()
        For x = 0 To Me.TaxTable.Rows.Count - 1
            tMajorID = TaxTable.Rows(x)("MajorId")
            If tMajorID = DirectCast(cmbMajorCategory.SelectedItem, MajorCategory).ID Then _
                Me.dgvTaxMinor.Rows.Add(Me.TaxTable.Rows(x)("MajorId"), _
                    Me.TaxTable.Rows(x)("MinorId"), _
                    Me.TaxTable.Rows(x)("MinorNumber"), _
                    Me.TaxTable.Rows(x)("MinorName"), _
                    SalesType("SalesButtonItemType", Me.TaxTable.Rows(x)("SalesButtonItemType"))?.Item("Name"))
        Next
    End Sub
    Private Sub PopulateMajorCombo()
        ' The combo is filled only on the first page entry, so coming back keeps the earlier
        ' selection.
        If cmbMajorCategory.Items.Count < 1 Then
            For Each mj As MajorCategory In Concept.MajorCategories
                Me.cmbMajorCategory.Items.Add(mj)
            Next
            If cmbMajorCategory.Items.Count > 0 Then _
                cmbMajorCategory.SelectedIndex = 0
        End If
    End Sub
    Private Sub PopulateSalesType()
        Dim dt As New DataTable
        With dt
            .Columns.Add("Name", GetType(String))
            .Columns.Add("SalesButtonItemType", GetType(Integer))
            ' These integers are what the tier and the shared table store. A table value outside
            ' 0, 1, 6 and 7 has no matching item in the combo cell.
            .Rows.Add("No Override", 0)
            .Rows.Add("Taxed", 1)
            .Rows.Add("Tax Included", 6)
            .Rows.Add("Not Taxed", 7)
        End With
        ' Mono's combo cell shows the held value, parses a pick with that value's converter and
        ' selects the held value in its drop-down only among Items, so the column lists the types'
        ' names and the cells hold the picked name, stored as its number through this table.
        m_SalesTypes = dt
        With SalesButtonType
            .Items.Clear()
            .Items.AddRange((From entry As DataRow In dt.Rows Select entry("Name")).ToArray)
            .DisplayMember = "Name"
            .ValueMember = "SalesButtonItemType"
        End With
    End Sub
    Private m_SalesTypes As DataTable
    ''' <summary>The sales type whose column holds the value; Nothing if none or no list yet.</summary>
    Private Function SalesType(ByVal column As String, ByVal value As Object) As DataRow
        Return m_SalesTypes?.Rows.Cast(Of DataRow).FirstOrDefault(Function(entry) entry(column).Equals(value))
    End Function
    Private Sub SetNextPage()
        Me.NextPage = GetType(TaxTierEnterMenuTaxes)
    End Sub
    Private Sub SetPropertiesFromResource()
        Me.Title = "Set up overridable sales button item tax types"
        Select Case WizardMode
            Case WizardUtilities.WizardMode.WizardModify
                ' Every mode but Modify gets the adding header.
                Me.HeaderTitle = String.Format(Generic.Text.WizardHeader_Managing, TaxTier.Name)
            Case Else
                Me.HeaderTitle = String.Format(Generic.Text.WizardHeader_Adding, TaxTier.Name)
        End Select
    End Sub
End Class
