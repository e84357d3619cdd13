''' <summary>
''' Shows a dialog where a caller-supplied list of inventory items is edited in a grid, chiefly
''' their inventory numbers, and then saved. The caller sets Items, CurrentConcept and
''' ShowDuplicatesMessage before showing it. On load, Items is bound to the grid, and FormatGrid
''' orders the bound columns and adds a button column. Clicking that button writes the lowest free
''' number in the item's category range into the row's Number cell. OK runs Save, which checks
''' CurrentConcept.Items for repeated numbers and saves each item in Items only when there are none,
''' then closes with an OK result.
''' </summary>
Public Class ItemMaintenance

    Const DuplicatesMessage As String = "Duplicate inventory numbers exist in inventory items. Please enter a new inventory number for each item."
    Const ValidationMessage As String = "Validation failed: duplicate inventory numbers exist."
    Const SaveMessage As String = "Saving inventory items, be patient this may take a few minutes."

    Public Property ShowDuplicatesMessage() As Boolean
        Get
            Return _ShowDuplicatesMessage
        End Get
        Set(ByVal value As Boolean)
            _ShowDuplicatesMessage = value
        End Set
    End Property
    Private _ShowDuplicatesMessage As Boolean

    Public Property Items() As List(Of Cyvofen.MELVAVEL.DataObjects.Item)
        Get
            Return _items
        End Get
        Set(ByVal value As List(Of Cyvofen.MELVAVEL.DataObjects.Item))
            _items = value
        End Set
    End Property
    Private _items As List(Of Cyvofen.MELVAVEL.DataObjects.Item)

    Public Property CurrentConcept() As Cyvofen.MELVAVEL.DataObjects.Concept
        Get
            Return _CurrentConcept
        End Get
        Set(ByVal value As Cyvofen.MELVAVEL.DataObjects.Concept)
            _CurrentConcept = value
        End Set
    End Property
    Private _CurrentConcept As Cyvofen.MELVAVEL.DataObjects.Concept

    ''' <summary>
    ''' When Save finds duplicates it returns False, so the dialog stays open showing the validation
    ''' message; on success the wait cursor Save set is reset before closing.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If Save() Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Cursor = System.Windows.Forms.Cursors.Default
            Me.Close()
        End If
    End Sub

    Private Sub ItemMaintenance_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The flag is read only here, so it must be set before the form loads.
        If Me.ShowDuplicatesMessage Then
            Me.lblErrorMessage.Text = DuplicatesMessage
        Else
            Me.lblErrorMessage.Text = ""
        End If

        ' The grid generates a column per bound property, and FormatGrid relies on their header
        ' text to place or hide them.
        dgvItems.DataSource = Me.Items
        FormatGrid()
    End Sub

    Private Sub FormatGrid()
        Dim dgvcButton As New DataGridViewButtonColumn
        dgvcButton.Name = "Get Next Available Inventory Number"
        dgvItems.Columns.Add(dgvcButton)

        Dim col As DataGridViewColumn
        For Each col In dgvItems.Columns
            With col
                Select Case .HeaderText
                    Case "Name"
                        .DisplayIndex = 1
                        .ReadOnly = True
                        .DefaultCellStyle.BackColor = Color.Gainsboro
                    Case "Description"
                        .DisplayIndex = 2
                        .ReadOnly = True
                        .DefaultCellStyle.BackColor = Color.Gainsboro
                    Case "Number"
                        .DisplayIndex = 3
                        ' Mono binds a list that is no IBindingList with every column read-only.
                        .ReadOnly = False
                    Case "Get Next Available Inventory Number"
                        .ToolTipText = "Get Next Available Inventory Number"
                        .Width = 60
                        .DisplayIndex = 4
                    ' Every bound column not listed above is hidden.
                    Case Else
                        .Visible = False
                End Select
            End With
        Next col
    End Sub

    Private Function Save() As Object
        ' Groups the concept's items by Number and keeps groups of two or more: numbers 5, 5 and 7
        ' give one group, for 5, which blocks the save.
        Dim lstDupeElements = (From item In Me.CurrentConcept.Items _
                               Order By item.Number _
                               Group item By item.Number Into dup = Group _
                               Where dup.Count > 1 _
                               Select dup).ToList

        If lstDupeElements.Count = 0 Then

            Me.Cursor = Cursors.WaitCursor
            Me.Enabled = False
            Me.lblErrorMessage.Text = SaveMessage

            Dim item As Cyvofen.MELVAVEL.DataObjects.Item
            For Each item In Me.Items
                item.Save(True)
                ' Lets the form repaint while the items save one by one; the form is disabled
                ' meanwhile, so no user input is handled.
                Application.DoEvents()
            Next
            Return True
        Else
            Me.lblErrorMessage.Text = ValidationMessage
            Return False
        End If

    End Function

    Private Sub dgvItems_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvItems.CellClick
        ' Clicks on the column header (row -1) or on the row header (column -1) are ignored.
        If e.ColumnIndex > -1 And e.RowIndex > -1 Then
            Dim dgv As DataGridView = sender
            Select Case dgv.Columns(e.ColumnIndex).Name
                Case "Get Next Available Inventory Number"
                    ' The row index is used as an index into Items, relying on the grid rows
                    ' keeping the list's order.
                    Dim item As Cyvofen.MELVAVEL.DataObjects.Item = Items(e.RowIndex)
                    dgv.Rows(e.RowIndex).Cells("Number").Value = GetNextAvailableNumber(item)
            End Select
        End If
    End Sub

    Private Function GetNextAvailableNumber(ByVal item As Cyvofen.MELVAVEL.DataObjects.Item) As Integer
        Dim CurConceptItemNumList = (From i In Me.CurrentConcept.Items Select i.Number).ToList

        Dim theStart As Integer
        Dim theEnd As Integer

        ' The major category's range is used when both its bounds are nonzero, else the minor
        ' category's, else the lowest to highest number in the concept: major 0 and 0 with minor
        ' 200 and 210 searches 200 to 209. theEnd below theStart would give Range a negative
        ' count, which throws.
        If item.MajorCategory.InventoryStart <> 0 AndAlso item.MajorCategory.InventoryEnd <> 0 Then
            theStart = item.MajorCategory.InventoryStart
            theEnd = item.MajorCategory.InventoryEnd

        ElseIf item.MinorCategory.InventoryStart <> 0 AndAlso item.MinorCategory.InventoryEnd <> 0 Then
            theStart = item.MinorCategory.InventoryStart
            theEnd = item.MinorCategory.InventoryEnd

        Else
            ' Here both ends are numbers already taken, so a free number can only fall strictly
            ' between them.
            theStart = (From i In Me.CurrentConcept.Items Select i.Number).Min
            theEnd = (From i In Me.CurrentConcept.Items Select i.Number).Max

        End If


        ' Range yields theEnd - theStart values starting at theStart, so theEnd itself is never
        ' offered: start 100, end 105 gives 100 to 104, and with 100, 101 and 103 taken the result
        ' is 102. If none is free, the item keeps its current number.
        Dim available = Enumerable.Range(theStart, theEnd - theStart).Except(CurConceptItemNumList).DefaultIfEmpty(item.Number).Min

        Return CInt(available)


    End Function

End Class
