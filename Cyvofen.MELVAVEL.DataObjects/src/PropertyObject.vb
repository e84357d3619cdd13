' Persists a named string value tied to its owner's GUID. The named, timestamped base supplies the
' inherited columns, and this class adds its own table, key columns and attribute bindings to that
' query builder. The row constructor loads through Fill, and the name/value and copy constructors
' build values in memory. Save copies the name into Description before calling the base save. The
' builder is built once and kept in a shared field for all instances.
Imports System.ComponentModel
Imports System.Text
Imports TorreTo.Data

''' <summary>
''' Named string value attached to the object whose GUID is in ObjectID, stored in MELVAVEL.Properties.
''' </summary>
Public Class PropertyObject
    Inherits NamedTimestampedObject

#Region " Declarations "

    Private m_ObjectID As Guid = Guid.Empty
    Private m_Value As String = String.Empty
    ''' <summary>
    ''' Shared by every instance and filled on the first read of BaseQueryBuilder.
    ''' </summary>
    Private Shared m_QueryBuilder As QueryBuilder = Nothing

#End Region

#Region " Properties "
    <Category("Default")> _
    <Browsable(True)> _
    <Description("GUID of the object that owns this property")> _
    <TorreTo.Data.DataObjectListParentIdAttribute()> _
    Public Property ObjectID() As Guid
        Get
            ObjectID = m_ObjectID
        End Get
        Set(ByVal Value As Guid)
            m_ObjectID = Value
        End Set
    End Property

    <Category("Default")> _
    <Browsable(True)> _
    <Description("Value of the property in string format")> _
    <DataFieldBindingAttribute("PropertyValue")> _
    Public Property Value() As String
        Get
            Value = m_Value
        End Get
        Set(ByVal value As String)
            m_Value = value
        End Set
    End Property

#End Region

#Region " Constructors "

    Public Sub New()
    End Sub

    Public Sub New(ByVal Row As DataRow)
        MyBase.New()
        Fill(Row)
    End Sub

    Public Sub New(ByVal Name As String, ByVal Value As String)
        MyBase.New(Name)
        Me.Value = Value
    End Sub

    ''' <summary>
    ''' Copies only the owner, name, description and value. The copy is always enabled, whatever the
    ''' source's Disabled value.
    ''' </summary>
    Public Sub New(ByVal po As PropertyObject)
        MyBase.New()
        Me.ObjectID = po.ObjectID
        Me.Name = po.Name
        Me.Description = po.Description
        Me.Disabled = False
        Me.Value = po.Value
    End Sub

#End Region

#Region " Dynamic Query Builder "

    Protected Overrides ReadOnly Property BaseQueryBuilder() As TorreTo.Data.QueryBuilder
        Get
            If m_QueryBuilder Is Nothing Then
                m_QueryBuilder = CreatePrivateQueryBuilder()
            End If
            Return m_QueryBuilder
        End Get
    End Property

    Private Function CreatePrivateQueryBuilder() As QueryBuilder

        ' Built from the base class's builder and then given this class's table and column rows.
        Dim QB As New QueryBuilder(MyBase.BaseQueryBuilder)
        With QB
            .Table = "MELVAVEL.Properties"

            ' The owner GUID and the name both carry the Where flag, so the pair of them picks out
            ' a row of the properties table.
            .Schema.Rows.Add("ObjectId", "ObjectID", ColumnFlags.Immutable Or _
                ColumnFlags.Load Or ColumnFlags.New Or ColumnFlags.Where)
            .Schema.Rows.Add("PropertyName", "Name", ColumnFlags.Immutable Or _
                ColumnFlags.Load Or ColumnFlags.New Or ColumnFlags.Where)
            .Schema.Rows.Add("PropertyDescription", "Description")

        End With

        ' Adds the bindings declared by attributes, such as the PropertyValue field on Value,
        ' alongside the explicit rows above.
        BindAttributes(QB)

        CreatePrivateQueryBuilder = QB

    End Function

#End Region

#Region " Methods "

    Public Overrides Function Save(Optional ByVal SaveAll As Boolean = True) As Boolean
        'To keep the database schema consistent, we'll duplicate the property name in the description field.
        Description = Name
        Return MyBase.Save(SaveAll)
    End Function

    Public Overrides Function DumpObject(Optional ByVal Indent As Int32 = 0) As String
        Dim os As New StringBuilder()
        Dim sp As String = String.Empty

        ' With Indent 4, sp becomes four spaces and the line reads "    Object ID: …"; zero or a
        ' negative indent leaves it unpadded.
        If Indent > 0 Then
            sp = sp.PadLeft(Indent)
        End If

        ' The base dump comes first, so the owner line is appended after the inherited fields.
        os.Append(MyBase.DumpObject(Indent))
        os.AppendLine(sp & "Object ID: " & ObjectID.ToString())

        DumpObject = os.ToString()
    End Function

#End Region
End Class
