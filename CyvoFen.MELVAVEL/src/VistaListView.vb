Imports System.Drawing
Imports System.ComponentModel
Imports System.Collections
Imports System.Runtime.InteropServices
Imports System.Windows.Forms

<ToolboxBitmap(GetType(ListView))> _
Public Class VistaListView
	Inherits ListView
#Region " UxTheme Imports "
	Private Declare Unicode Function SetWindowTheme Lib "uxtheme.dll" (ByVal Handle As IntPtr, ByVal Theme As String, ByVal SubIdList As String) As Integer
#End Region
	Public Sub New()
        MyBase.New()
	End Sub

	Private Function IsVistaOrLater() As Boolean
        Return Environment.OSVersion.Platform = PlatformID.Win32NT AndAlso Environment.OSVersion.Version.Major >= 6
	End Function

	Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
		MyBase.OnHandleCreated(e)

		If IsVistaOrLater() Then
			' Applies the Explorer visual style to the native list, only on Windows major version
			' 6 or later. It runs after the base handler, once the handle exists.
			SetWindowTheme(Me.Handle, "explorer", Nothing)
		End If
	End Sub

	Protected Overrides Sub OnVisibleChanged(ByVal e As EventArgs)
			MyBase.OnVisibleChanged(e)
			' Assigning View to itself runs the shadowed setter again, so a Tile view still falls
			' back to LargeIcon on older systems when the control is shown.
			Me.View = Me.View
	End Sub


	<Description("Selects one of five different views that items can be shown in. (Tile is not supported in Windows XP).")> _
	Public Shadows Property View() As System.Windows.Forms.View
		Get
			Return MyBase.View
		End Get
        Set(ByVal value As System.Windows.Forms.View)
            ' Tile is used only on version 6 or later and is replaced by LargeIcon otherwise. In
            ' the designer Tile is kept, so the chosen value stays in the form code.
            If value = System.Windows.Forms.View.Tile AndAlso Not IsVistaOrLater() AndAlso Not DesignMode Then
                value = System.Windows.Forms.View.LargeIcon
            End If
            MyBase.View = value
        End Set

	End Property

	Private sortColumn As Integer = -1

	''' <summary>
	''' Clicking the same column again flips the direction. A new column always starts ascending.
	''' </summary>
	Private Sub VistaListView_ColumnClick(ByVal sender As Object, ByVal e As ColumnClickEventArgs) Handles Me.ColumnClick
		' Determine whether the column is the same as the last column clicked.
		If e.Column <> sortColumn Then
			' Set the sort column to the new column.
			sortColumn = e.Column
			' Set the sort order to ascending by default.
			Me.Sorting = SortOrder.Ascending
		Else
			' Determine what the last sort order was and change it.
            If Me.Sorting = SortOrder.Ascending Then
                Me.Sorting = SortOrder.Descending
            Else
                Me.Sorting = SortOrder.Ascending
            End If
		End If

		Me.Sort()

		' Assigning the sorter sorts the items again with this column and direction.
		Me.ListViewItemSorter = New ListViewItemComparer(e.Column, Me.Sorting)
	End Sub
	' Implements the manual sorting of items by columns.
	Public Class ListViewItemComparer
		Implements IComparer
		Private col As Integer
        Private order As SortOrder
        Public Sub New()
            col = 0
            order = SortOrder.Ascending
        End Sub
        Public Sub New(ByVal column As Integer, ByVal order As SortOrder)
            col = column
            Me.order = order
        End Sub
        ''' <summary>
        ''' If anything throws, such as a missing subitem, the catch falls through and the function
        ''' returns 0, so that pair compares as equal.
        ''' </summary>
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            Try
                Dim returnVal As Integer = -1
                Dim dblValX As Double
                Dim strValX As String = String.Empty
                Dim dblValY As Double
                Dim strValY As String = String.Empty
                If IsNumeric(DirectCast(x, ListViewItem).SubItems(col).Text) Then
                    dblValX = CDbl(DirectCast(x, ListViewItem).SubItems(col).Text)
                    ' Numbers are padded to a fixed text form for comparison against text values.
                    ' For example, 7 becomes "00007.00" and sorts before 12, which becomes
                    ' "00012.00".
                    strValX = dblValX.ToString("00000.00")
                Else
                    strValX = DirectCast(x, ListViewItem).SubItems(col).Text
                End If
                If DirectCast(y, ListViewItem).SubItems.Count <= col Then
                    Return 1
                End If
                If IsNumeric(DirectCast(y, ListViewItem).SubItems(col).Text) Then
                    dblValY = CDbl(DirectCast(y, ListViewItem).SubItems(col).Text)
                    strValY = dblValY.ToString("00000.00")
                Else
                    strValY = DirectCast(y, ListViewItem).SubItems(col).Text
                End If
                ' Two numeric values are compared as numbers; otherwise values are compared as
                ' strings, using a culture-sensitive comparison.
                If IsNumeric(strValX) AndAlso IsNumeric(strValY) Then
                    returnVal = dblValX.CompareTo(dblValY)
                Else
                    returnVal = [String].Compare(strValX, strValY)
                End If
                ' Determine whether the sort order is descending.
                If order = SortOrder.Descending Then
                    ' Descending order only flips the sign of the ascending result.
                    returnVal = returnVal * (-1)
                End If

                Return returnVal
            Catch ex As Exception

            End Try
        End Function
    End Class
End Class
