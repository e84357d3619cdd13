' Defines a concept-owned preparation category: NumberedObject data plus two display strings that
' combine number and name in either order. Its constructors mirror the other numbered types, and
' the friend overloads bind a new or copied category to a concept ID. Unlike the other types here,
' it exposes its shared query builder publicly through GetQueryBuilder.
Imports System.Xml
Imports System.Data.SqlClient
Imports TorreTo.Data

''' <summary>
''' Preparation category owned by a concept, stored in MELVAVEL.PrepCategories.
''' </summary>
Public Class PrepCategory
    Inherits NumberedObject

#Region "Properties"

    ''' <summary>
    ''' Friendly for UI
    ''' </summary>
    ''' <remarks></remarks>
    Public Overloads ReadOnly Property NumberName() As String
        Get
            ' Number 12 with Name "Grill" gives "12 - Grill"; an empty name still leaves the
            ' separator, as in "12 - ".
            Return String.Format("{0} - {1}", Me.Number, Me.Name)
        End Get

    End Property

    ''' <summary>
    ''' Friendly for UI
    ''' </summary>
    ''' <remarks></remarks>
    Public Overloads ReadOnly Property NameNumber() As String
        Get
            ' Same parts, reversed: "Grill - 12".
            Return String.Format("{0} - {1}", Me.Name, Me.Number)
        End Get

    End Property

#End Region

#Region "Constructor(s)"
    Public Sub New()
        ' default parameterless constructor
    End Sub

    Public Sub New(ByVal UniqueID As Guid)
        MyBase.New(UniqueID)
    End Sub

    Public Sub New(ByVal PrepCategoryName As String, ByVal PrepCategoryNumber As Integer)
        MyBase.New(PrepCategoryName, PrepCategoryNumber)
    End Sub

    Public Sub New(ByVal SourceObject As PrepCategory)
        Me.Copy(SourceObject)
    End Sub

    Friend Sub New(ByVal ThisConceptID As Guid, ByVal SourceObject As PrepCategory)
        ' ConceptID is set after the copy, so it replaces the source's value.
        Me.Copy(SourceObject)
        Me.ConceptID = ThisConceptID
    End Sub

    ''' <summary>
    ''' Name and number go through the public constructor before the concept link is added.
    ''' </summary>
    Friend Sub New(ByVal ThisConceptID As Guid, ByVal PrepCategoryName As String, ByVal PrepCategoryNumber As Integer)
        Me.New(PrepCategoryName, PrepCategoryNumber)
        Me.ConceptID = ThisConceptID
    End Sub


    ''' <summary>
    ''' Copies the source object to this object.
    ''' </summary>
    ''' <param name="SourceObject"></param>
    ''' <param name="CopyAll"></param>
    ''' <remarks></remarks>
    Public Overloads Sub Copy(ByVal SourceObject As PrepCategory, _
            Optional ByVal CopyAll As Boolean = True)
        ' Make a base copy
        MyBase.Copy(SourceObject, CopyAll)

        If SourceObject IsNot Nothing Then
            With SourceObject
            End With
        End If
    End Sub

    ''' <summary>
    ''' Returns the same shared instance that every PrepCategory uses, so a caller who changes it
    ''' changes the mapping for all of them.
    ''' </summary>
    Public Function GetQueryBuilder() As TorreTo.Data.QueryBuilder
        Return Me.BaseQueryBuilder
    End Function

#End Region

#Region "QueryBuilder"
    ''' <summary>
    ''' Lazily created on first access and never rebuilt afterwards.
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
            .Table = "MELVAVEL.PrepCategories"
            .Schema.Rows.Add("PrepCategoryId", "ID", ColumnFlags.PrimaryKey + ColumnFlags.Insert + ColumnFlags.Unique)
            .Schema.Rows.Add("PrepCategoryNumber", "Number")
            .Schema.Rows.Add("PrepCategoryName", "Name")
            .Schema.Rows.Add("PrepCategoryDescription", "Description")
        End With
        Return result
    End Function

#End Region

End Class
