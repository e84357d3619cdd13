' Shows items with up to ten prices for one price tier and reopens an item wizard when a row is
' double-clicked. SetData places each of the current concept's price levels in a fixed price
' column chosen by its PriceNumber and titles that column with the level's name. LaunchWizard
' reloads the table for CurrentPriceTierId after an OK and retitles the view. Both need
' RootWorkItem set first, since the concept and its price levels come from its ConceptService.
Imports System.ComponentModel
Imports Cyvofen.MELVAVEL.Wizards
Imports Cyvofen.MELVAVEL.DataObjects
Imports System.Guid
Imports TorreTo.CompositeUI.SmartParts
<SmartPart()> _
Public Class ItemListViewForPriceTier
    Inherits VistaListView

    Public Overrides Property Text() As String
        Get
            Return m_Text
        End Get
        Set(ByVal value As String)
            m_Text = value
        End Set
    End Property

    ReadOnly Property Icon() As System.Drawing.Image
        Get
            Return Resources.PriceTiers.Images.PriceTier_24x24
        End Get
    End Property

    WriteOnly Property RootWorkItem() As TorreTo.CompositeUI.WorkItem
        Set(ByVal value As TorreTo.CompositeUI.WorkItem)
            m_InnerRootWorkItem = value
        End Set
    End Property
#Region "Private Members"
    ''' <summary>
    ''' Set by the caller before LaunchWizard; the id selects the table to reload and the name goes
    ''' into the view's title.
    ''' </summary>
    Public CurrentPriceTierId As Guid
    Public CurrentPriceTierName As String
    Private m_Text As String = "Item List"
    Private m_InnerRootWorkItem As TorreTo.CompositeUI.WorkItem = Nothing
#End Region

    Sub New()
        InitializeComponents()
    End Sub

    'Add items to the list view
    Private Sub InitializeComponents()
        Me.View = Windows.Forms.View.Details
        Me.Dock = DockStyle.Fill
        Me.FullRowSelect = True
        Me.GridLines = True
        Me.Columns.Add("Name")
        Me.Columns.Add("Number")
        Me.Columns.Add("Price1")
        Me.Columns.Add("Price2")
        Me.Columns.Add("Price3")
        Me.Columns.Add("Price4")
        Me.Columns.Add("Price5")
        Me.Columns.Add("Price6")
        Me.Columns.Add("Price7")
        Me.Columns.Add("Price8")
        Me.Columns.Add("Price9")
        Me.Columns.Add("Price10")
    End Sub

    ''' <summary>
    ''' Expects a table with Name, Number and a Price&lt;n&gt; column for each price level's
    ''' PriceNumber.
    ''' </summary>
    Public Sub SetData(ByVal dt As DataTable)
        Dim dr As DataRow
        Dim Item As ListViewItem
        Dim col As ColumnHeader

        Me.SuspendLayout()
        Me.Items.Clear()
        ' Column x+1 holds Price<x>: column 0 is Name and column 1 is Number, so Price1 sits at
        ' index 2 and Price10 at index 11. The headers are reset before each load.
        For x As Integer = 1 To 10
            Me.Columns(x + 1).Text = "Price" + x.ToString
        Next
        ' Load the price lists to the rows
        If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
            For Each dr In dt.Rows
                Item = Me.Items.Add(dr.Item("Name").ToString)
                Item.SubItems.Add(dr.Item("Number"))
                ' Each price level fills the cell under its PriceNumber's column, read from the row's
                ' Price<n> column, so the table needs a column for each level's PriceNumber.
                For x As Integer = 1 To 10
                    ' Ten blank cells are added first, so every price column has a cell even for
                    ' levels the concept lacks.
                    Item.SubItems.Add("")
                Next
                For Each pl As PriceLevel In m_InnerRootWorkItem.Services.Get(Of ConceptService).CurrentConcept.PriceLevels
                    ' Example: a level with PriceNumber 3 writes the row's Price3 value into
                    ' subitem 4, which sits under the third price column.
                    Item.SubItems(pl.PriceNumber + 1).Text = dr.Item("Price" + pl.PriceNumber.ToString).ToString
                Next
                Item.Tag = dr
                Item = Nothing
            Next
            ' Once rows are loaded, columns with no matching level read NA and the others take
            ' their level's name; an empty table keeps the Price<n> headers.
            For x As Integer = 1 To 10
                Me.Columns(x + 1).Text = "NA"
            Next
            For Each p As PriceLevel In m_InnerRootWorkItem.Services.Get(Of ConceptService).CurrentConcept.PriceLevels
                Me.Columns(p.PriceNumber + 1).Text = p.Name
            Next

        End If

        For Each col In Me.Columns
            If Items.Count > 0 Then
                col.Width = -1
            Else
                col.Width = -2
            End If
            ' After the content or header fit, the column's actual pixel width is read back and
            ' raised to at least 100.
            If col.Width < 100 Then col.Width = 100
        Next

        Me.ResumeLayout()

    End Sub

    Private Sub ItemListViewForPriceTier_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DoubleClick
        ' Only one selected row opens the wizard, which starts on the ItemSelectModifyAction page
        ' with the ItemId taken from that row's DataRow.
        If Me.SelectedItems.Count = 1 Then
            ' Launch the edit action wizard with this item
            LaunchWizard(GetType(ItemSelectModifyAction), Me.SelectedItems.Item(0).Tag("ItemId"))
        End If
    End Sub

    Friend Sub LaunchWizard(ByVal StartPage As System.Type, ByVal ItemId As Guid)
        ' Display the catalog item wizard
        Using wizard As New TorreTo.Shell.Wizard.AeroWizard
            With wizard
                .Title = "Item"
                .HeaderImage = Resources.Items.Images.barcode_48
                .Frame.WizardSession("WizardMode") = WizardMode.Modify
                .Frame.SetSession("ConceptRef", m_InnerRootWorkItem.Services.Get(Of ConceptService).CurrentConcept)
                ' An empty Guid opens the wizard without loading an item or setting ItemRef.
                If ItemId <> Guid.Empty Then
                    m_InnerRootWorkItem.Services.Get(Of ConceptService).CurrentConcept.Items.Item(ItemId).Load(True)
                    .Frame.WizardSession("ItemRef") = m_InnerRootWorkItem.Services.Get(Of ConceptService).CurrentConcept.Items.Item(ItemId)
                End If
                .Frame.Go(StartPage)
                If .ShowDialog(Me) = DialogResult.OK Then
                    m_InnerRootWorkItem.Services.Get(Of ConceptService).CurrentConcept = m_InnerRootWorkItem.Services.Get(Of ConceptService).CurrentConcept
                    ' After an OK the list is rebuilt from the tier's current item table, and the
                    ' title names the tier.
                    Me.SetData(m_InnerRootWorkItem.Services.Get(Of ConceptService).CurrentConcept.GetItemTableForPriceTier(CurrentPriceTierId.ToString))
                    Me.Text = String.Format("Item List - Price Tier '{0}'", CurrentPriceTierName)
                    If .Frame.GetSession(Of Boolean)("ShowItemReport") Then
                        m_InnerRootWorkItem.RootWorkItem.Commands("Reports.Run").Execute("Concept Item Report", String.Format("ConceptName={0}", m_InnerRootWorkItem.Services.Get(Of ConceptService).CurrentConcept.Name))
                    End If
                End If
            End With
        End Using
    End Sub
End Class
