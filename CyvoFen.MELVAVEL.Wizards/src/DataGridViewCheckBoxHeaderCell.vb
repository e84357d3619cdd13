Public Class DataGridViewCheckBoxHeaderCell
    Inherits DataGridViewColumnHeaderCell

    ''' <summary>
    ''' Raised only by a click inside the checkbox area, with the state after the toggle.
    ''' </summary>
    Public Event CheckBoxClicked(ByVal sender As Object, ByVal e As DataGridViewCheckBoxHeaderCellEventArgs)


#Region "Properities and member variables"
    ' Position relative to the DataGridView
    Private m_CheckBoxLocation As Point = New Point

    ' Size of CheckBox
    Private m_CheckBoxSize As Size = New Size

    ' Boundary of checkBox
    Private m_CheckBoxBounds As Rectangle = New Rectangle

    ' Location of the cell
    Private m_CellLocation As Point = New Point

    ' Intially set the CheckBox to unchecked
    Private m_CheckBoxState As VisualStyles.CheckBoxState = VisualStyles.CheckBoxState.UncheckedNormal

    ' Store TriState CheckBox's position state 
    Private m_CheckBoxAlignment As HorizontalAlignment = HorizontalAlignment.Left

    ' Store TriState CheckBox's value states 
    Private m_IsChecked As TriState = TriState.[False]


    Public Property CheckBoxAlignment() As HorizontalAlignment
        Get
            Return Me.m_CheckBoxAlignment
        End Get
        Set(ByVal value As HorizontalAlignment)
            If Me.m_CheckBoxAlignment <> value Then
                ' The alignment has changed.
                ' Set the field and notify the CheckBox to be repainted.
                Me.m_CheckBoxAlignment = value
                If Me.DataGridView IsNot Nothing Then
                    Me.DataGridView.InvalidateCell(Me)
                End If
            End If
        End Set ' CheckBoxAlignment
    End Property


    ''' <summary>
    ''' UseDefault is the mixed state. A new value repaints the cell when the header is attached to
    ''' a grid; the same value does nothing.
    ''' </summary>
    Public Property [Checked]() As TriState
        Get
            Return m_IsChecked
        End Get
        Set(ByVal value As TriState)
            If Me.m_IsChecked <> value Then
                Me.m_IsChecked = value
                If Not (Me.DataGridView Is Nothing) Then
                    Me.DataGridView.InvalidateCell(Me)
                End If
            End If
        End Set
    End Property


    Private ReadOnly Property CheckBoxState() As VisualStyles.CheckBoxState
        Get

            ' CheckedNormal is returned only when the stored value is none of the three TriState
            ' members.
            Dim bEnabled As Boolean = True, State As VisualStyles.CheckBoxState = VisualStyles.CheckBoxState.CheckedNormal

            ' A disabled grid switches all three states to their disabled look.
            If Not DataGridView Is Nothing AndAlso Not DataGridView.Enabled Then
                bEnabled = False
            End If

            If (bEnabled) Then
                Select Case m_IsChecked
                    Case Microsoft.VisualBasic.TriState.True
                        State = VisualStyles.CheckBoxState.CheckedNormal
                    Case Microsoft.VisualBasic.TriState.False
                        State = VisualStyles.CheckBoxState.UncheckedNormal
                    Case Microsoft.VisualBasic.TriState.UseDefault
                        State = VisualStyles.CheckBoxState.MixedNormal
                End Select
            Else
                Select Case m_IsChecked
                    Case Microsoft.VisualBasic.TriState.True
                        State = VisualStyles.CheckBoxState.CheckedDisabled
                    Case Microsoft.VisualBasic.TriState.False
                        State = VisualStyles.CheckBoxState.UncheckedDisabled
                    Case Microsoft.VisualBasic.TriState.UseDefault
                        State = VisualStyles.CheckBoxState.MixedDisabled
                End Select
            End If


            Return State

        End Get
    End Property
#End Region


    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal checkBoxAlignment As HorizontalAlignment)
        MyBase.New()
        Me.CheckBoxAlignment = checkBoxAlignment
    End Sub


    ''' <summary>
    ''' Sets the header from one column's cells, and with no rows nothing changes. If the first
    ''' row's cell is DBNull, the header becomes False. Otherwise the first row's value is the
    ''' reference and any different value makes the header mixed. For example, True, True, False
    ''' gives UseDefault, while all True gives True.
    ''' </summary>
    Public Sub UpdateState(ByVal dgvInput As DataGridView, ByVal column As Integer)

        ' Determine new value
        ' Assume checked
        If dgvInput.Rows.Count > 0 Then
            Dim newState As TriState = TriState.[False]
            If Not Me.DataGridView.Rows(0).Cells(column).Value Is DBNull.Value Then
                newState = CType(Me.DataGridView.Rows(0).Cells(column).Value, TriState)
                ' Set header according to contents of cells
                Dim dgvr As DataGridViewRow
                For Each dgvr In Me.DataGridView.Rows
                    ' The first test always holds inside this block, so the Else branch is reached
                    ' only for a DBNull cell. That cell makes the header mixed unless the
                    ' reference value is False.
                    If Not Me.DataGridView.Rows(0).Cells(column).Value Is System.DBNull.Value AndAlso Not dgvr.Cells(column).Value Is System.DBNull.Value Then
                        If dgvr.Cells(column).Value <> newState Then
                            ' Multiple values - indeterminate state
                            newState = TriState.UseDefault
                            Exit For
                        End If
                    Else
                        ' Only some items have a valid value - indeterminate state
                        If newState <> TriState.[False] Then
                            newState = TriState.UseDefault
                            Exit For
                        End If
                    End If
                Next dgvr
            End If
            Me.[Checked] = newState
        End If
    End Sub


    ''' <summary>
    ''' Paints the header with its box where CheckBoxAlignment puts it, centred in height, and keeps
    ''' the box's place and size for OnMouseClick. Beside a box on the left, the text and sort glyph
    ''' start right of the box.
    ''' </summary>
    Protected Overrides Sub Paint(ByVal graphics As Graphics, ByVal clipBounds As Rectangle, ByVal cellBounds As Rectangle, ByVal rowIndex As Integer, ByVal dataGridViewElementState As DataGridViewElementStates, ByVal value As Object, ByVal formattedValue As Object, ByVal errorText As String, ByVal cellStyle As DataGridViewCellStyle, ByVal advancedBorderStyle As DataGridViewAdvancedBorderStyle, ByVal paintParts As DataGridViewPaintParts)
        m_CellLocation = cellBounds.Location
        m_CheckBoxSize = CheckBoxRenderer.GetGlyphSize(graphics, Me.CheckBoxState)
        Select Case m_CheckBoxAlignment
            Case HorizontalAlignment.Left
                m_CheckBoxLocation.X = cellBounds.X + 3
            Case HorizontalAlignment.Center
                m_CheckBoxLocation.X = cellBounds.X + (cellBounds.Width - m_CheckBoxSize.Width) \ 2
            Case Else
                m_CheckBoxLocation.X = cellBounds.Right - m_CheckBoxSize.Width - 3
        End Select
        m_CheckBoxLocation.Y = cellBounds.Y + (cellBounds.Height - m_CheckBoxSize.Height) \ 2

        MyBase.Paint(graphics, clipBounds, cellBounds, rowIndex, dataGridViewElementState, value, formattedValue, errorText, cellStyle, advancedBorderStyle, paintParts And Not DataGridViewPaintParts.ContentForeground)
        If m_CheckBoxAlignment = HorizontalAlignment.Left Then cellBounds = Rectangle.FromLTRB(m_CheckBoxLocation.X + m_CheckBoxSize.Width, cellBounds.Y, cellBounds.Right, cellBounds.Bottom)
        MyBase.Paint(graphics, clipBounds, cellBounds, rowIndex, dataGridViewElementState, value, formattedValue, errorText, cellStyle, advancedBorderStyle, paintParts And DataGridViewPaintParts.ContentForeground)
        CheckBoxRenderer.DrawCheckBox(graphics, m_CheckBoxLocation, Me.CheckBoxState)
    End Sub

    ''' <summary>
    ''' Mono's grid hands a click on a column header to its ColumnHeaderMouseClick only, never to the
    ''' header cell, so the cell takes its column's header clicks from there (.NET's grid hands the same
    ''' click to both, so a click the cell has had is not taken again). Nor does it repaint a
    ''' header whose cell is replaced, so the grid is repainted here, which places the new box.
    ''' </summary>
    Protected Overrides Sub OnDataGridViewChanged()
        MyBase.OnDataGridViewChanged()
        If Me.DataGridView IsNot Nothing Then
            AddHandler Me.DataGridView.ColumnHeaderMouseClick, AddressOf DataGridView_ColumnHeaderMouseClick
            Me.DataGridView.Invalidate()
        End If
    End Sub

    Private m_LastClick As DataGridViewCellMouseEventArgs

    Private Sub DataGridView_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs)
        If DirectCast(sender, DataGridView).Columns(e.ColumnIndex).HeaderCell Is Me AndAlso e IsNot m_LastClick Then Me.OnMouseClick(e)
    End Sub

    Protected Overrides Sub OnMouseClick(ByVal e As DataGridViewCellMouseEventArgs)
        m_LastClick = e

        ' e.X and e.Y are relative to the cell. Adding the cell location puts the click in the
        ' same coordinates as the checkbox location, and the bounds test includes all four edges.
        Dim clickLocation As Point = New Point(e.X + m_CellLocation.X, e.Y + m_CellLocation.Y)

        If clickLocation.X >= m_CheckBoxLocation.X AndAlso _
                clickLocation.X <= m_CheckBoxLocation.X + m_CheckBoxSize.Width AndAlso _
                clickLocation.Y >= m_CheckBoxLocation.Y AndAlso _
                clickLocation.Y <= m_CheckBoxLocation.Y + m_CheckBoxSize.Height Then

            ' A click on a mixed or unchecked box gives True, and only True gives False. The field
            ' is written directly, and the cell is then repainted.
            If m_IsChecked = Microsoft.VisualBasic.TriState.True Then
                m_IsChecked = Microsoft.VisualBasic.TriState.False
            Else
                m_IsChecked = Microsoft.VisualBasic.TriState.True
            End If
            If Me.DataGridView IsNot Nothing Then
                Me.DataGridView.InvalidateCell(Me)
            End If

            Me.OnCheckBoxClicked()
        End If
        ' Base handling runs for every click, whether or not it hit the checkbox.
        MyBase.OnMouseClick(e)

    End Sub

    Protected Overridable Sub OnCheckBoxClicked()
        Dim newCheckedEvent As New DataGridViewCheckBoxHeaderCellEventArgs(Me.m_IsChecked)
        RaiseEvent CheckBoxClicked(Me, newCheckedEvent)
    End Sub


End Class

Public Class DataGridViewCheckBoxHeaderCellEventArgs
    Inherits EventArgs

    Private m_IsChecked As TriState = TriState.[False]
    ''' <summary>
    ''' The state is fixed at construction, so handlers cannot change it through these arguments.
    ''' </summary>
    Public Sub New(ByVal [checked] As TriState)
        Me.m_IsChecked = [checked]
    End Sub

    Public ReadOnly Property [Checked]() As TriState
        Get
            Return Me.m_IsChecked
        End Get
    End Property
End Class
