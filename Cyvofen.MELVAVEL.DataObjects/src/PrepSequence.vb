' Defines a concept-owned preparation sequence on top of NumberedObject, adding only constructors
' and a table mapping. Besides the name-and-number, copy and concept-binding constructors shared
' with the other numbered types, it can be built straight from a DataRow through the inherited
' Fill.
Imports System.Xml
Imports System.Data
Imports System.Data.SqlClient
Imports TorreTo.Data

''' <summary>
''' Preparation sequence owned by a concept, stored in MELVAVEL.PrepSequences.
''' </summary>
Public Class PrepSequence
    Inherits NumberedObject

#Region "Constructor(s)"
    Public Sub New()
        ' default parameterless constructor
    End Sub

    Public Sub New(ByVal UniqueID As Guid)
        MyBase.New(UniqueID)
    End Sub

    Public Sub New(ByVal PrepSequenceName As String, ByVal PrepSequenceNumber As Integer)
        MyBase.New(PrepSequenceName, PrepSequenceNumber)
    End Sub

    Public Sub New(ByVal SourceObject As PrepSequence)
        Me.Copy(SourceObject)
    End Sub

    ''' <summary>
    ''' Copy first, then ConceptID, so the new concept's ID wins over the copied one.
    ''' </summary>
    Friend Sub New(ByVal ThisConceptID As Guid, ByVal SourceObject As PrepSequence)
        Me.Copy(SourceObject)
        Me.ConceptID = ThisConceptID
    End Sub

    Friend Sub New(ByVal ThisConceptID As Guid, ByVal PrepSequenceName As String, ByVal PrepSequenceNumber As Integer)
        Me.New(PrepSequenceName, PrepSequenceNumber)
        Me.ConceptID = ThisConceptID
    End Sub

    ''' <summary>
    ''' No other setup runs here; every value comes from the row through the inherited Fill.
    ''' </summary>
    Public Sub New(ByVal row As DataRow)
        Me.Fill(row)
    End Sub

    ''' <summary>
    ''' Copies the source object to this object.
    ''' </summary>
    ''' <param name="SourceObject"></param>
    ''' <param name="CopyAll"></param>
    ''' <remarks></remarks>
    Public Overloads Sub Copy(ByVal SourceObject As PrepSequence, _
            Optional ByVal CopyAll As Boolean = True)
        ' Make a base copy
        MyBase.Copy(SourceObject, CopyAll)

        If SourceObject IsNot Nothing Then
            With SourceObject
            End With
        End If
    End Sub


#End Region

#Region "QueryBuilder"
    ''' <summary>
    ''' Shared by every PrepSequence; it is built on first access and not rebuilt afterwards.
    ''' </summary>
    Private Shared m_QueryBuilder As QueryBuilder
    Protected Overrides ReadOnly Property BaseQueryBuilder() As TorreTo.Data.QueryBuilder
        Get
            If m_QueryBuilder Is Nothing Then
                m_QueryBuilder = Me.CreatePrivateQueryBuilder
            End If
            Return m_QueryBuilder
        End Get
    End Property
    Private Function CreatePrivateQueryBuilder() As QueryBuilder
        ' Begins from the base mapping, then adds this table and its four columns; here Name is
        ' listed before Number.
        Dim result As New QueryBuilder(MyBase.BaseQueryBuilder)
        With result
            .Table = "MELVAVEL.PrepSequences"
            .Schema.Rows.Add("PrepSequenceId", "ID", ColumnFlags.PrimaryKey + ColumnFlags.Insert + ColumnFlags.Unique)
            .Schema.Rows.Add("PrepSequenceName", "Name")
            .Schema.Rows.Add("PrepSequenceDescription", "Description")
            .Schema.Rows.Add("PrepSequenceNumber", "Number")
        End With
        Return result
    End Function
#End Region

End Class
