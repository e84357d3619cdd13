' Base for a named, timestamped group that owns a lazily loaded list of objects of type T.
' Subclasses supply LoadObjectCollection, which must assign m_Objects. Objects calls it on first
' read and returns whatever it left there, which can be Nothing. The list is saved under the
' group's ID through the associated-object save path. OnDeleted drops the list so the next read
' reloads it.
Imports TorreTo.Data

Public MustInherit Class GenericGroup(Of T As TorreTo.Data.DataObject)
    Inherits NamedTimestampedObject

#Region "Variables"
    Protected m_Objects As DataObjectList(Of T)
#End Region

#Region "Abstract methods"
    Protected MustOverride Sub LoadObjectCollection()
#End Region

#Region "Public Properties"
    <System.ComponentModel.Category("Default"), System.ComponentModel.Browsable(True), System.ComponentModel.Description("Collection of objects")> _
    Protected ReadOnly Property Objects() As DataObjectList(Of T)
        Get
            If (m_Objects Is Nothing) Then LoadObjectCollection()
            Return m_Objects
        End Get
    End Property
#End Region

#Region "Construction, Finalization and Disposal"
    Public Sub New()
        MyBase.New()

        Me.m_Objects = Nothing
    End Sub

    Public Sub New(ByVal GroupName As String)
        MyBase.New(GroupName)

        Me.m_Objects = Nothing
    End Sub

    Public Sub New(ByVal GroupID As Guid)
        MyBase.New(GroupID)

        Me.m_Objects = Nothing
    End Sub
#End Region

#Region "Save/load and other abstract methods"
    Protected Overridable Sub SaveObjectCollection()
        ' Skipped when the list was never loaded.
        If (Not Me.m_Objects Is Nothing) Then Me.m_Objects.Save(Me.ID, True)
    End Sub

    Public Overrides Sub LoadAssociatedObjects()
        MyBase.LoadAssociatedObjects()
        ' Calls the loader even when a list is already cached.
        LoadObjectCollection()
    End Sub

    Public Overrides Sub SaveAssociatedObjects()
        MyBase.SaveAssociatedObjects()
        Me.SaveObjectCollection()
    End Sub

    Public Overrides Sub OnDeleted()
        MyBase.OnDeleted()
        ' Clearing the cache makes the next read of Objects run LoadObjectCollection again.
        Me.m_Objects = Nothing
    End Sub

    Public Overrides Function DumpObject(Optional ByVal Indent As Integer = 0) As String
        Dim sb As New Text.StringBuilder
        Dim Pad As String = String.Empty

        If Indent > 0 Then Pad = Pad.PadLeft(Indent)

        sb.Append(MyBase.DumpObject(Indent))

        ' Reading Objects here can run LoadObjectCollection.
        sb.Append(Me.Objects.Dump("Objects:", Indent))

        Return sb.ToString()
    End Function
#End Region

End Class
