Imports System.ComponentModel

Namespace Shell.Wizard

    ''' <summary>
    ''' The combo column of the wizard grids: its cells are WizardComboBoxCells.
    ''' </summary>
    <ToolboxItem(False)>
    Public Class WizardComboBoxColumn
        Inherits DataGridViewComboBoxColumn

        Public Sub New()
            CellTemplate = New WizardComboBoxCell()
        End Sub

    End Class

    ''' <summary>
    ''' A combo cell that shows the DisplayMember of the item whose ValueMember is the cell's value,
    ''' commits the ValueMember of the item picked (the null value when none is), and opens its list
    ''' on a click on its arrow, as .NET's combo cell does. Mono's shows the value itself, parses the
    ''' picked text, or an empty cell's empty text, with the value's converter, opens blank and only
    ''' on a key.
    ''' </summary>
    Public Class WizardComboBoxCell
        Inherits DataGridViewComboBoxCell

        ''' <summary>An item's member by name; the item itself where it has no such member.</summary>
        Private Shared Function Member(ByVal item As Object, ByVal name As String) As Object
            Dim prop As PropertyDescriptor = If(String.IsNullOrEmpty(name), Nothing, TypeDescriptor.GetProperties(item).Find(name, True))
            Return If(prop Is Nothing, item, prop.GetValue(item))
        End Function

        Protected Overrides Function GetFormattedValue(ByVal value As Object, ByVal rowIndex As Integer, ByRef cellStyle As DataGridViewCellStyle, ByVal valueTypeConverter As TypeConverter, ByVal formattedValueTypeConverter As TypeConverter, ByVal context As DataGridViewDataErrorContexts) As Object
            For Each item As Object In Items
                If Object.Equals(Member(item, ValueMember), value) Then Return Convert.ToString(Member(item, DisplayMember))
            Next
            Return MyBase.GetFormattedValue(value, rowIndex, cellStyle, valueTypeConverter, formattedValueTypeConverter, context)
        End Function

        Public Overrides Function ParseFormattedValue(ByVal formattedValue As Object, ByVal cellStyle As DataGridViewCellStyle, ByVal formattedValueTypeConverter As TypeConverter, ByVal valueTypeConverter As TypeConverter) As Object
            For Each item As Object In Items
                If Object.Equals(Convert.ToString(Member(item, DisplayMember)), formattedValue) Then Return Member(item, ValueMember)
            Next
            If Object.Equals(cellStyle.NullValue, formattedValue) Then Return cellStyle.DataSourceNullValue
            Return MyBase.ParseFormattedValue(formattedValue, cellStyle, formattedValueTypeConverter, valueTypeConverter)
        End Function

        Public Overrides Sub InitializeEditingControl(ByVal rowIndex As Integer, ByVal initialFormattedValue As Object, ByVal dataGridViewCellStyle As DataGridViewCellStyle)
            MyBase.InitializeEditingControl(rowIndex, initialFormattedValue, dataGridViewCellStyle)
            Dim combo As ComboBox = DirectCast(DataGridView.EditingControl, ComboBox)
            If DataSource Is Nothing Then combo.DisplayMember = DisplayMember
            combo.SelectedIndex = combo.FindStringExact(Convert.ToString(initialFormattedValue))
        End Sub

        ''' <summary>Not handed to the combo as Mono does: on a cell already in edit (EditOnEnter) it dropped the list at the click on the cell, so the click on the arrow closed it. The list drops on a click on the arrow alone.</summary>
        Protected Overrides Sub OnMouseDown(ByVal e As DataGridViewCellMouseEventArgs)
        End Sub

        ''' <summary>A value equal to the held one changes nothing and raises no CellValueChanged, as on .NET; Mono's cell compares by reference, so an edit ended without a pick raised it for the same value.</summary>
        Protected Overrides Function SetValue(ByVal rowIndex As Integer, ByVal value As Object) As Boolean
            Return Object.Equals(GetValue(rowIndex), value) OrElse MyBase.SetValue(rowIndex, value)
        End Function

        Protected Overrides Sub OnMouseClick(ByVal e As DataGridViewCellMouseEventArgs)
            MyBase.OnMouseClick(e)
            If e.Button <> MouseButtons.Left OrElse Me.ReadOnly OrElse e.X < DataGridView.GetCellDisplayRectangle(ColumnIndex, e.RowIndex, False).Width - 18 Then Return
            If IsInEditMode OrElse DataGridView.BeginEdit(True) Then DirectCast(DataGridView.EditingControl, ComboBox).DroppedDown = True
        End Sub

    End Class

End Namespace
