''' <summary>
''' A list of PosiMenuItem whose Add hands back the item it just appended, read from the last index.
''' </summary>
Public Class PosiMenuItemList
    Inherits List(Of PosiMenuItem)
    Public Sub New()

    End Sub
    Public Overloads Function Add(ByVal item As PosiMenuItem) As PosiMenuItem
        MyBase.Add(item)
        Return Me.Item(Me.Count - 1)
    End Function
End Class
