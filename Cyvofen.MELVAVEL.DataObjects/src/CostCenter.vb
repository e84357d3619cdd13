' Defines a concept-owned cost centre that adds no fields of its own to NumberedObject, only
' constructors and a table mapping. Friend constructors tie a new or copied cost centre to a given
' concept ID. The shared query builder maps it to its table.
Imports System.Xml
Imports System.Data.SqlClient
Imports TorreTo.Data
''' <summary>
''' Cost centre owned by a concept, stored in MELVAVEL.CostCenters. Name and number come from
''' NumberedObject.
''' </summary>
Public Class CostCenter
    Inherits NumberedObject

#Region "Constructor(s)"
    Public Sub New()
        ' default parameterless constructor
    End Sub

    Public Sub New(ByVal UniqueID As Guid)
        MyBase.New(UniqueID)
    End Sub

    Public Sub New(ByVal CostCenterName As String)
        ' A cost centre given only a name gets number 0.
        MyBase.New(CostCenterName, 0)
    End Sub

    Public Sub New(ByVal CostCenterName As String, ByVal CostCenterNumber As Integer)
        MyBase.New(CostCenterName, CostCenterNumber)
    End Sub

    Public Sub New(ByVal SourceObject As CostCenter)
        Me.Copy(SourceObject)
    End Sub

    ''' <summary>
    ''' Copies the source's values, then overwrites ConceptID so the copy belongs to ThisConceptID
    ''' whatever concept the source had.
    ''' </summary>
    Friend Sub New(ByVal ThisConceptID As Guid, ByVal SourceObject As CostCenter)
        Me.Copy(SourceObject)
        Me.ConceptID = ThisConceptID
    End Sub

    Friend Sub New(ByVal ThisConceptID As Guid, ByVal CostCenterName As String)
        Me.New(CostCenterName)
        Me.ConceptID = ThisConceptID
    End Sub

    ''' <summary>
    ''' Copies the source object to this object.
    ''' </summary>
    ''' <param name="SourceObject"></param>
    ''' <param name="CopyAll"></param>
    ''' <remarks></remarks>
    Public Overloads Sub Copy(ByVal SourceObject As CostCenter, _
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
    ''' One builder per class, created on first access and shared by all cost centres.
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
        Dim result As New QueryBuilder(MyBase.BaseQueryBuilder)
        With result
            .Table = "MELVAVEL.CostCenters"
            ' ID is the only column flagged as primary key, insert and unique; the other three map
            ' columns onto inherited properties.
            .Schema.Rows.Add("CostCenterId", "ID", ColumnFlags.PrimaryKey + ColumnFlags.Insert + ColumnFlags.Unique)
            .Schema.Rows.Add("CostCenterNumber", "Number")
            .Schema.Rows.Add("CostCenterName", "Name")
            .Schema.Rows.Add("CostCenterDescription", "Description")
        End With
        Return result
    End Function
#End Region

End Class
