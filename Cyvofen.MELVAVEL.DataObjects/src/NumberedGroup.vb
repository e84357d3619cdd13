' Same lazy-collection pattern as the concept-owned group base, but built on a numbered object
' whose constructor takes both a name and a number. On first access, Objects calls the subclass
' loader and returns whatever m_Objects then holds. LoadAssociatedObjects always reloads the
' collection. SaveAssociatedObjects saves it only if it was loaded, keyed by this ID. OnDeleted
' drops the cached collection.
Imports TorreTo.Data
Imports System
Imports System.ComponentModel
Imports System.Text
Imports TorreTo.Data.Connectivity

Public MustInherit Class NumberedGroup(Of T As DataObject)
  Inherits NumberedObject

#Region " Member Declarations "
  ''' <summary>
  ''' Must be assigned by the LoadObjectCollection override; Nothing marks it as unloaded.
  ''' </summary>
  Protected m_Objects As DataObjectList(Of T)
#End Region

#Region " Methods "
  Protected MustOverride Sub LoadObjectCollection()
#End Region

#Region " Properties "

  <Browsable(True), Description("Collection of objects"), Category("Default")> _
  Protected ReadOnly Property Objects() As DataObjectList(Of T)
    Get
      If (m_Objects Is Nothing) Then
        Me.LoadObjectCollection()
      End If

      Return m_Objects
    End Get
  End Property

#End Region

#Region " Constructors "

  Public Sub New()
    MyBase.New()
    Me.m_Objects = Nothing
  End Sub

  Public Sub New(ByVal GroupName As String, ByVal GroupNumber As Integer)
    MyBase.New(GroupName, GroupNumber)
    Me.m_Objects = Nothing
  End Sub

  Public Sub New(ByVal GroupID As Guid)
    MyBase.New(GroupID)
    Me.m_Objects = Nothing
  End Sub

#End Region

#Region " Save Methods "
  Protected Overridable Sub SaveObjectCollection()
    ' Skipping an unloaded collection avoids forcing a load just to save it.
    If (Not m_Objects Is Nothing) Then
      Me.m_Objects.Save(Me.ID, True)
    End If
  End Sub

#End Region

#Region " Associated Object Methods "

  Public Overrides Sub LoadAssociatedObjects()
    MyBase.LoadAssociatedObjects()
    Me.LoadObjectCollection()
  End Sub

  Public Overrides Sub SaveAssociatedObjects()
    MyBase.SaveAssociatedObjects()
    Me.SaveObjectCollection()
  End Sub

  Public Overrides Sub OnDeleted()
    MyBase.OnDeleted()
    ' Forces a fresh load on the next Objects read after deletion.
    Me.m_Objects = Nothing
  End Sub

  Public Overrides Function DumpObject(Optional ByVal Indent As Integer = 0) As String
    Dim Output As New System.Text.StringBuilder
    Dim strIndent As String = String.Empty

    If (Indent > 0) Then
      strIndent = strIndent.PadLeft(Indent)
    End If

    Output.Append(MyBase.DumpObject(Indent))
    ' Indirectly loads the collection if it has not been loaded yet.
    Output.Append(Me.Objects.Dump("Objects:", Indent))

    Return Output.ToString
  End Function

#End Region

End Class
