' Adds GUID-keyed lookup, replacement and removal to a data object list by scanning the elements'
' IDs in list order. When an ID is missing, IndexOf returns -1, Remove returns Nothing and the
' indexer's setter adds the value. GetNewItems collects the elements whose ID equals Guid.Empty.
Imports System
Imports System.Collections.Generic
Imports TorreTo.Data

Public Class UniqueObjectList(Of T As UniqueObject)
    Inherits DataObjectList(Of T)

#Region " Operations "

    Overloads Function Remove(ByVal ID As Guid) As T
        Dim o As T = Nothing
        If Contains(ID) Then
            o = Me.Item(IndexOf(ID))
            RemoveAt(IndexOf(ID))
        End If
        Remove = o
    End Function

    ''' <summary>
    ''' The Int32 argument is used as a list position. In a list of 3, positions 0 through 2 remove
    ''' and return that element, while 3 returns Nothing and removes nothing.
    ''' </summary>
    Overloads Function Remove(ByVal ID As Int32) As T
        Dim o As T = Nothing
        If Count > ID Then
            o = Me.Item(ID)
            RemoveAt(ID)
        End If
        Remove = o
    End Function

    Overloads Function Contains(ByVal ID As Guid) As Boolean
        Dim b As Boolean = False
        For Each o As T In Me
            If o.ID = ID Then
                b = True
                Exit For
            End If
        Next
        Contains = b
    End Function

    ''' <summary>
    ''' Contains runs first, so an absent ID returns -1 without the second scan. When IDs repeat,
    ''' the first match's position is returned.
    ''' </summary>
    Overloads Function IndexOf(ByVal ID As Guid) As Int32
        Dim i As Int32 = -1
        If Contains(ID) Then
            For Each o As T In Me
                If o.ID = ID Then
                    i = Me.IndexOf(o)
                    Exit For
                End If
            Next
        End If
        IndexOf = i
    End Function

    Default Overloads Property Item(ByVal ID As Guid) As T
        Get
            Item = Me.Item(IndexOf(ID))
        End Get
        Set(ByVal Value As T)
            ' When no item has this ID, the value is added instead of replacing one.
            If Contains(ID) Then
                Me.Item(IndexOf(ID)) = Value
            Else
                Add(Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Returns a new array in list order; an empty list or a list with no matches gives a
    ''' zero-length array.
    ''' </summary>
    Function GetNewItems() As T()
        Dim tos As New List(Of T)
        For Each o As T In Me
            If o.ID = Guid.Empty Then
                tos.Add(o)
            End If
        Next
        GetNewItems = tos.ToArray
    End Function

#End Region

End Class
