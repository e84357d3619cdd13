Imports System.Reflection
Imports System.Text

Namespace Data

    ''' <summary>
    ''' A list of data objects that saves its items under a parent ID and deletes the items
    ''' removed from it on the next save.
    ''' </summary>
    Public Class DataObjectList(Of T As DataObject)
        Inherits List(Of T)

        Private ReadOnly m_DeletedItems As New List(Of T)

        Public ReadOnly Property DeletedItems() As List(Of T)
            Get
                Return m_DeletedItems
            End Get
        End Property

        Public Shadows Function Add(ByVal Item As T) As T
            MyBase.Add(Item)
            Return Item
        End Function

        ''' <summary>
        ''' MarkDeleted moves the items to DeletedItems, so the next Save deletes them; else
        ''' the list and DeletedItems are simply emptied.
        ''' </summary>
        Public Overloads Sub Clear(ByVal MarkDeleted As Boolean)
            If MarkDeleted Then
                m_DeletedItems.AddRange(Me)
            Else
                m_DeletedItems.Clear()
            End If
            MyBase.Clear()
        End Sub

        Public Overloads Function Remove(ByVal Item As T, ByVal MarkDeleted As Boolean) As Boolean
            Dim removed As Boolean = MyBase.Remove(Item)
            If removed AndAlso MarkDeleted Then m_DeletedItems.Add(Item)
            Return removed
        End Function

        ''' <summary>
        ''' Deletes the items marked deleted, then saves each item with its parent-ID property
        ''' set to ParentID. Each item saves its associated objects too (they write only what was
        ''' loaded or assigned), as the concept's defaults and the wizards' new children need;
        ''' SaveAll is taken in the callers' form only.
        ''' </summary>
        Public Sub Save(ByVal ParentID As Guid, Optional ByVal SaveAll As Boolean = True)
            For Each o As T In m_DeletedItems
                o.Delete(True)
            Next
            m_DeletedItems.Clear()
            For Each o As T In Me.ToArray()
                SetParentID(o, ParentID)
                o.Save(True)
            Next
        End Sub

        ''' <summary>
        ''' Deletes the items marked deleted, then saves each item as it stands (Save(SaveAll)).
        ''' </summary>
        Public Sub Save(ByVal SaveAll As Boolean)
            For Each o As T In m_DeletedItems
                o.Delete(True)
            Next
            m_DeletedItems.Clear()
            For Each o As T In Me.ToArray()
                o.Save(SaveAll)
            Next
        End Sub

        ''' <summary>
        ''' Deletes every item and every item marked deleted.
        ''' </summary>
        Public Sub Delete()
            For Each o As T In m_DeletedItems.Concat(Me).ToArray()
                o.Delete(True)
            Next
            m_DeletedItems.Clear()
            MyBase.Clear()
        End Sub

        Public Function Dump(ByVal Header As String, ByVal Indent As Integer) As String
            Return DumpItems(Header, Indent, Me)
        End Function

        Friend Shared Function DumpItems(ByVal Header As String, ByVal Indent As Integer, ByVal Items As IEnumerable(Of DataObject)) As String
            Dim sb As New StringBuilder()
            sb.Append(New String(" "c, Math.Max(Indent, 0))).Append(Header).Append(Environment.NewLine)
            For Each o As DataObject In Items
                sb.Append(o.DumpObject(Indent + 2))
            Next
            Return sb.ToString()
        End Function

        ''' <summary>
        ''' Sets the property marked DataObjectListParentId, taking the most derived class's
        ''' first one.
        ''' </summary>
        Friend Shared Sub SetParentID(ByVal Item As DataObject, ByVal ParentID As Guid)
            Dim t As Type = Item.GetType()
            Do While t IsNot Nothing
                For Each p As PropertyInfo In t.GetProperties(BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.DeclaredOnly).OrderBy(Function(x) x.MetadataToken)
                    If p.CanWrite AndAlso p.IsDefined(GetType(DataObjectListParentIdAttribute), True) Then
                        p.SetValue(Item, ParentID, Nothing)
                        Return
                    End If
                Next
                t = t.BaseType
            Loop
        End Sub

    End Class

    ''' <summary>
    ''' A list of named objects, also found by ID or by name.
    ''' </summary>
    Public Class NamedObjectList(Of T As NamedObject)
        Inherits DataObjectList(Of T)

        Public Overloads Function Contains(ByVal ID As Guid) As Boolean
            Return Me.Exists(Function(o) o.ID = ID)
        End Function

        Public Overloads Function Contains(ByVal Name As String) As Boolean
            Return Me.Exists(Function(o) String.Equals(o.Name, Name, StringComparison.OrdinalIgnoreCase))
        End Function

        ''' <summary>
        ''' The item with this ID, or Nothing.
        ''' </summary>
        Default Public Overloads ReadOnly Property Item(ByVal ID As Guid) As T
            Get
                Return Me.Find(Function(o) o.ID = ID)
            End Get
        End Property

        Default Public Overloads ReadOnly Property Item(ByVal Name As String) As T
            Get
                Return Me.Find(Function(o) String.Equals(o.Name, Name, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property

        Default Public Overloads Property Item(ByVal Index As Integer) As T
            Get
                Return MyBase.Item(Index)
            End Get
            Set(ByVal value As T)
                MyBase.Item(Index) = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' A dictionary of data objects that saves its values under a parent ID.
    ''' </summary>
    Public Class DataObjectDictionary(Of TKey, TValue As DataObject)
        Inherits Dictionary(Of TKey, TValue)

        Private ReadOnly m_DeletedItems As New List(Of TValue)

        ''' <summary>
        ''' MarkDeleted has the next Save delete the values now held.
        ''' </summary>
        Public Overloads Sub Clear(ByVal MarkDeleted As Boolean)
            If MarkDeleted Then m_DeletedItems.AddRange(Me.Values)
            MyBase.Clear()
        End Sub

        Public Sub Save(ByVal ParentID As Guid, Optional ByVal SaveAll As Boolean = True)
            For Each o As TValue In m_DeletedItems
                o.Delete(True)
            Next
            m_DeletedItems.Clear()
            For Each o As TValue In Me.Values.ToArray()
                DataObjectList(Of TValue).SetParentID(o, ParentID)
                o.Save(True)
            Next
        End Sub

        Public Function Dump(ByVal Header As String, ByVal Indent As Integer) As String
            Return DataObjectList(Of TValue).DumpItems(Header, Indent, Me.Values)
        End Function

    End Class

End Namespace
