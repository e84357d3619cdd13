' Adds to a generic group a lazily loaded list of the sites that use the tier. Subclasses
' implement LoadSites, which must assign m_Sites. Sites calls it on first read. The dump extends
' the group's dump with that site list.
Imports TorreTo.Data

Public MustInherit Class GroupTier(Of T As TorreTo.Data.DataObject)
    Inherits GenericGroup(Of T)

#Region "Variables"
    Protected m_Sites As NamedTimestampedObjectList(Of Site)
#End Region

#Region "Abstract methods"
    Public MustOverride Sub LoadSites()
#End Region

#Region "Public Properties"
    <System.ComponentModel.Category("Default"), System.ComponentModel.Browsable(True), System.ComponentModel.Description("Collection of Site objects")> _
    Public ReadOnly Property Sites() As NamedTimestampedObjectList(Of Site)
        Get
            ' Returns Nothing if LoadSites leaves m_Sites unset.
            If (m_Sites Is Nothing) Then LoadSites()
            Return m_Sites
        End Get
    End Property
#End Region

#Region "Construction, Finalization and Disposal"
    Public Sub New()
        MyBase.New()

        Me.m_Sites = Nothing
    End Sub

    Public Sub New(ByVal TierName As String)
        MyBase.New(TierName)

        Me.m_Sites = Nothing
    End Sub

    Public Sub New(ByVal TierID As Guid)
        MyBase.New(TierID)

        Me.m_Sites = Nothing
    End Sub
#End Region

#Region "Save/load and other abstract methods"
    Public Overrides Function DumpObject(Optional ByVal Indent As Integer = 0) As String
        Dim sb As New Text.StringBuilder
        Dim Pad As String = String.Empty

        If Indent > 0 Then Pad = Pad.PadLeft(Indent)

        sb.Append(MyBase.DumpObject(Indent))

        ' Reading Sites here can trigger LoadSites.
        sb.Append(Me.Sites.Dump("Sites using this tier:", Indent))

        Return sb.ToString()
    End Function
#End Region

End Class
