' Adds lookups by each element's integer Number to the named, timestamped list. Contains and the
' Integer indexer scan in list order and stop at the first match, so when numbers repeat only the
' earliest element is found. The GetActive, GetDisabled and GetModifiedSince overloads put the
' base results into a new list of this type so the number lookups work on them too.
' GetNextAvailableNumber finds the lowest number, at or above a start value, that no element
' holds.
Imports System
Imports System.Collections.Generic

Public Class NumberedObjectList(Of T As NumberedObject)
    Inherits Cyvofen.MELVAVEL.DataObjects.NamedTimestampedObjectList(Of T)

    Public Overloads Function Contains(ByVal Number As Integer) As Boolean
        Dim b As Boolean = False
        For Each o As NumberedObject In Me
            If o.Number = Number Then
                b = True
                Exit For
            End If
        Next
        Contains = b
    End Function

    ''' <summary>
    ''' Returns the first element whose Number matches, or Nothing when none does, which is also the
    ''' result on an empty list.
    ''' </summary>
    Public Default Overloads ReadOnly Property ItemByNumber(ByVal Number As Integer) As T
        Get
            ItemByNumber = Nothing
            For Each o As NumberedObject In Me
                If o.Number = Number Then
                    ItemByNumber = o
                    Exit For
                End If
            Next
        End Get
    End Property

    ''' <summary>
    ''' The item with this ID, or Nothing (the by-number default hides the base's by-ID one).
    ''' </summary>
    Public Default Overloads ReadOnly Property ItemByNumber(ByVal ID As Guid) As T
        Get
            ItemByNumber = MyBase.Item(ID)
        End Get
    End Property

    ''' <summary>
    ''' Each call builds a fresh list from the base result, so adding to or removing from it leaves
    ''' this list's membership unchanged.
    ''' </summary>
    Public Overloads Function GetActive() As NumberedObjectList(Of T)
        Dim tos As New NumberedObjectList(Of T)
        tos.AddRange(MyBase.GetActive())
        GetActive = tos
    End Function

    Public Overloads Function GetDisabled() As NumberedObjectList(Of T)
        Dim tos As New NumberedObjectList(Of T)
        tos.AddRange(MyBase.GetDisabled())
        GetDisabled = tos
    End Function

    Public Overloads Function GetModifiedSince(ByVal TargetDate As Date) As NumberedObjectList(Of T)
        Dim tos As New NumberedObjectList(Of T)
        tos.AddRange(MyBase.GetModifiedSince(TargetDate))
        GetModifiedSince = tos
    End Function

    ''' <summary>
    ''' Example: with numbers 1, 2 and 4, the default start gives 3 and a start of 4 gives 5; an
    ''' empty list gives the start itself.
    ''' </summary>
    Public Function GetNextAvailableNumber(Optional ByVal StartNumber As Integer = 1)
        Dim iNumber As Integer = 0
        Dim d As New Dictionary(Of Integer, Boolean)(MyBase.Count)
        For Each o As NumberedObject In Me
            ' Assigning through the indexer rather than calling Add means two elements with the
            ' same number don't throw.
            d.Item(o.Number) = True
        Next

        Dim iNextNumber As Integer = StartNumber
        Dim b As Boolean = False
        While True
            If Not d.TryGetValue(iNextNumber, b) Then
                iNumber = iNextNumber
                Exit While
            Else
                iNextNumber += 1
            End If
        End While

        GetNextAvailableNumber = iNumber
    End Function

End Class
