' Reads and writes one row of the mapping table as a DataObject holding three Guid keys. A shared
' QueryBuilder, built on first use on top of the base class builder, names the table and its
' columns, and GetQueryBuilder hands out that same builder. The Site, PrepCategory and
' SitePrepCategory properties only return their backing fields, which start as Nothing.
Imports TorreTo.Data
Imports System.Data.SqlClient
Imports System.ComponentModel

''' <summary>
''' Links a site, a prep category and a site prep category, stored in MELVAVEL.PrepCategory.Mapping.
''' All three IDs carry DataObjectListParentId.
''' </summary>
Public Class PrepCategoryMapping
    Inherits DataObject


    Public Sub New()
        MyBase.New()
    End Sub

    Private m_SiteID As Guid = Guid.Empty
    <DataObjectListParentId()>
    <Category("Default"), Description("Site Id"), Browsable(True)>
    Public Property SiteID() As Guid
        Get
            Return m_SiteID
        End Get
        Set(ByVal value As Guid)
            m_SiteID = value
        End Set
    End Property

    Private m_PrepCategoryID As Guid = Guid.Empty
    <Category("Default"), Browsable(True)>
    <DataObjectListParentId()>
    <Description("Prep Category ID")>
    Public Property PrepCategoryID() As Guid
        Get
            Return m_PrepCategoryID
        End Get
        Set(ByVal value As Guid)
            m_PrepCategoryID = value
        End Set
    End Property

    Private m_SitePrepCategoryID As Guid = Guid.Empty
    <Description("Site Prep Category ID"), Browsable(True)>
    <DataObjectListParentId()>
    <Category("Default")>
    Public Property SitePrepCategoryID() As Guid
        Get
            Return m_SitePrepCategoryID
        End Get
        Set(ByVal value As Guid)
            m_SitePrepCategoryID = value
        End Set
    End Property


    Private m_Site As Site = Nothing
    Public ReadOnly Property Site() As Site
        Get
            Return m_Site
        End Get
    End Property

    Private m_PrepCategory As PrepCategory = Nothing
    Public ReadOnly Property PrepCategory() As PrepCategory
        Get
            Return m_PrepCategory
        End Get
    End Property

    Private m_SitePrepCategory As SitePrepCategory = Nothing
    Public ReadOnly Property SitePrepCategory() As SitePrepCategory
        Get
            Return m_SitePrepCategory
        End Get
    End Property

    ''' <summary>
    ''' Exposes the protected BaseQueryBuilder publicly, so callers get the one shared builder
    ''' rather than a new one, and any change they make to it is seen by every PrepCategoryMapping.
    ''' </summary>
    Public Function GetQueryBuilder() As TorreTo.Data.QueryBuilder
        Return Me.BaseQueryBuilder
    End Function

    ''' <summary>
    ''' Shared, so one builder serves all instances; it stays Nothing until BaseQueryBuilder is
    ''' first read.
    ''' </summary>
    Private Shared m_QueryBuilder As QueryBuilder = Nothing

    ''' <summary>
    ''' Returns a QueryBuilder consisting of all database columns and tables required to load or save this object
    ''' </summary>
    Protected Overrides ReadOnly Property BaseQueryBuilder() As QueryBuilder
        Get
            ' The builder is created on the first read and reused on every later read.
            If m_QueryBuilder Is Nothing Then
                m_QueryBuilder = CreatePrivateQueryBuilder()
            End If
            Return m_QueryBuilder
        End Get
    End Property

    ''' <summary>
    ''' Creates and returns an instance of this object's QueryBuilder.
    ''' </summary>
    Private Function CreatePrivateQueryBuilder() As QueryBuilder
        ' Starts from the base class builder and adds this class's table and columns on top of it.
        Dim qbuilder As QueryBuilder = New QueryBuilder(MyBase.BaseQueryBuilder)

        With qbuilder

            .Table = "MELVAVEL.PrepCategory.Mapping"

            ' Each row pairs a database column with the property it binds to, as in the other
            ' classes; all three columns here are flagged ReadOnly, and no separate ID column is
            ' mapped.
            .Schema.Rows.Add("PrepCategoryId", "PrepCategoryId", ColumnFlags.ReadOnly)
            .Schema.Rows.Add("SitePrepCategoryId", "SitePrepCategoryId", ColumnFlags.ReadOnly)
            .Schema.Rows.Add("SiteId", "SiteId", ColumnFlags.ReadOnly)

        End With

        Return qbuilder

    End Function
End Class
