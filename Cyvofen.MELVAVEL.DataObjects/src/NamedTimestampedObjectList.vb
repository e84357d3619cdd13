Imports TorreTo.Data

''' <summary>
''' Collection class for named timestamped objects
''' </summary>
''' <typeparam name="T">Object type</typeparam>
''' <remarks></remarks>
Public Class NamedTimestampedObjectList(Of T As NamedTimestampedObject)
    Inherits NamedObjectList(Of T)

    ''' <summary>
    ''' GetActive returns a list of active objects
    ''' </summary>
    ''' <returns>List of active objects</returns>
    ''' <remarks></remarks>
    Public Shadows Function GetActive() As NamedTimestampedObjectList(Of T)
        ' Returns a new list holding the same object references; this list is unchanged.
        Dim returnList As NamedTimestampedObjectList(Of T) = New NamedTimestampedObjectList(Of T)

        ' Shadows hides the base method, so a call through a NamedObjectList variable reaches
        ' the base version instead.
        For Each tobj As NamedTimestampedObject In Me
            If Not tobj.Disabled Then
                returnList.Add(CType(tobj, T))
            End If
        Next
        Return returnList
    End Function

    ''' <summary>
    ''' GetDisabled returns a list of disabled objects
    ''' </summary>
    ''' <returns>List of disabled objects</returns>
    ''' <remarks></remarks>
    Public Shadows Function GetDisabled() As NamedTimestampedObjectList(Of T)
        Dim returnList As NamedTimestampedObjectList(Of T) = New NamedTimestampedObjectList(Of T)

        For Each tobj As NamedTimestampedObject In Me
            ' Only objects flagged Disabled are returned; an empty list gives an empty result.
            If tobj.Disabled Then
                returnList.Add(CType(tobj, T))
            End If
        Next
        Return returnList
    End Function

    ''' <summary>
    ''' Returns a list of objects that have a modification date on or after the given one
    ''' </summary>
    ''' <param name="TargetDate">Date to compare against</param>
    ''' <returns>List of modified objects</returns>
    ''' <remarks></remarks>
    Public Shadows Function GetModifiedSince(ByVal TargetDate As DateTime) As NamedTimestampedObjectList(Of T)
        Dim returnList As NamedTimestampedObjectList(Of T) = New NamedTimestampedObjectList(Of T)

        For Each tobj As NamedTimestampedObject In Me
            ' The date is inclusive, so an object modified exactly at TargetDate is returned.
            If tobj.ModifiedDate >= TargetDate Then
                returnList.Add(CType(tobj, T))
            End If
        Next
        Return returnList
    End Function

End Class
