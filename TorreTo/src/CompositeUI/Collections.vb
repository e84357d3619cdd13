Namespace CompositeUI.Collections

    ''' <summary>
    ''' Objects of a work item kept by id. Items added here are built up by the owning work item
    ''' (service dependencies injected, command handlers attached). A lookup by id searches the
    ''' parent work items too; an unknown command id gives a new command without handlers.
    ''' </summary>
    Public Class ManagedObjectCollection(Of TItem)
        Implements IEnumerable(Of TItem)

        Private ReadOnly m_Owner As WorkItem
        Private ReadOnly m_OfParent As Func(Of WorkItem, ManagedObjectCollection(Of TItem))
        Private ReadOnly m_Items As New Dictionary(Of String, TItem)

        Friend Sub New(ByVal owner As WorkItem, ByVal ofParent As Func(Of WorkItem, ManagedObjectCollection(Of TItem)))
            m_Owner = owner
            m_OfParent = ofParent
        End Sub

        Public Function AddNew(Of T As TItem)(ByVal id As String) As T
            Dim item As T = Activator.CreateInstance(Of T)()
            Add(item, id)
            Return item
        End Function

        Public Sub Add(ByVal item As TItem, Optional ByVal id As String = Nothing)
            If id Is Nothing Then id = Guid.NewGuid().ToString()
            Dim old As TItem = Nothing
            ' Handlers attached under this id before the command itself was added stay attached.
            If m_Items.TryGetValue(id, old) AndAlso TypeOf old Is Commands.Command AndAlso TypeOf item Is Commands.Command Then
                CType(CObj(item), Commands.Command).Handlers.AddRange(CType(CObj(old), Commands.Command).Handlers)
            End If
            m_Items(id) = item
            m_Owner.BuildUp(item)
        End Sub

        Default Public ReadOnly Property Item(ByVal id As String) As TItem
            Get
                Dim found As TItem = Find(id)
                If found Is Nothing AndAlso GetType(TItem) Is GetType(Commands.Command) Then
                    found = CType(CObj(New Commands.Command), TItem)
                    m_Items(id) = found
                End If
                Return found
            End Get
        End Property

        Friend Function Find(ByVal id As String) As TItem
            Dim found As TItem = Nothing
            If m_Items.TryGetValue(id, found) Then Return found
            If m_Owner.Parent IsNot Nothing Then Return m_OfParent(m_Owner.Parent).Find(id)
            Return Nothing
        End Function

        Public Function Contains(ByVal id As String) As Boolean
            Return m_Items.ContainsKey(id)
        End Function

        Public Function GetEnumerator() As IEnumerator(Of TItem) Implements IEnumerable(Of TItem).GetEnumerator
            Return m_Items.Values.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

End Namespace
