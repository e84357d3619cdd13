' Maps one tax code for a menu under a tax tier to a table keyed by the tier and menu IDs. The
' query builder is built once, shared by all instances, and combines explicit schema rows with
' attribute bindings. Copying takes the menu fields and the tax code but not the tier ID. The two
' status flags are plain settable values with no logic in this class.
Imports TorreTo.Data
Imports System.Data.SqlClient
Imports System.ComponentModel

''' <summary>
''' Base object that contains settings for a given Tax Tier that are
''' applied and embedded into Menu content for a specific tax tier's
''' printing.
''' </summary>
Public Class TaxTierMenuTaxCodes
    Inherits DataObject

#Region "Public Properties"
    ''' <summary>
    ''' Marked as the parent ID for list handling. It is also one half of the composite key in the
    ''' schema below.
    ''' </summary>
    <Browsable(True)> _
    <DataObjectListParentId()> _
    <Description("ID of the Tax Tier that this setting applies to")> _
    <Category("Default")> _
    Public Property TaxTierID As Guid
        Get
            Return m_TaxTierID
        End Get
        Set(ByVal value As Guid)
            m_TaxTierID = value
        End Set
    End Property
    Private m_TaxTierID As Guid = Guid.Empty

    <Browsable(True)> _
    <Description("ID of the Menu that is Tax applies to")> _
    <Category("Default")> _
    Public Property MenuID As Guid
        Get
            Return m_MenuID
        End Get
        Set(ByVal value As Guid)
            m_MenuID = value
        End Set
    End Property
    Private m_MenuID As Guid = Guid.Empty

    Public Property TaxCode As Integer
        Get
            Return m_TaxeCode
        End Get
        Set(ByVal value As Integer)
            m_TaxeCode = value
        End Set
    End Property
    ''' <summary>
    ''' A new object starts with tax code 1, not 0, unless a constructor or the setter supplies
    ''' another value.
    ''' </summary>
    Private m_TaxeCode As Integer = 1

    ''' <summary>
    ''' MenuName has no row in the explicit schema built below.
    ''' </summary>
    Public Property MenuName As String
        Get
            Return m_MenuName
        End Get
        Set(ByVal value As String)
            m_MenuName = value
        End Set
    End Property
    Private m_MenuName As String = String.Empty

    Public Property InsertStatus As Boolean
        Get
            Return m_InsertStatus
        End Get
        Set(ByVal value As Boolean)
            m_InsertStatus = value
        End Set
    End Property
    Private m_InsertStatus As Boolean = False

    Public Property IsDirty As Boolean
        Get
            Return m_IsDirty
        End Get
        Set(ByVal value As Boolean)
            m_IsDirty = value
        End Set
    End Property
    Private m_IsDirty As Boolean = False

#End Region

#Region "Constructors"
    Public Sub New()
        ' Nothing needed here, just runs base object constructors
    End Sub

    ''' <summary>
    ''' These constructors set fields directly and leave the rest at their defaults; for example,
    ''' MenuID stays Guid.Empty and TaxCode stays 1.
    ''' </summary>
    Public Sub New(ByVal pTaxTierId As Guid)
        Me.m_TaxTierID = pTaxTierId
    End Sub

    Public Sub New(ByVal pTaxTierId As Guid, ByVal pMenuId As Guid)
        Me.m_TaxTierID = pTaxTierId
        Me.m_MenuID = pMenuId
    End Sub

    Public Sub New(ByVal pTaxTierId As Guid, ByVal pMenuId As Guid, ByVal TaxCode As Integer)
        Me.m_TaxTierID = pTaxTierId
        Me.m_MenuID = pMenuId
        Me.m_TaxeCode = TaxCode
    End Sub

    ''' <summary>
    ''' Runs Copy with CopyAll True. Copy never sets the tier ID, so TaxTierID stays Guid.Empty
    ''' after this constructor.
    ''' </summary>
    Public Sub New(ByVal SourceTaxTierMenuTaxCodes As TaxTierMenuTaxCodes)
        Me.Copy(SourceTaxTierMenuTaxCodes, True)
    End Sub
#End Region

#Region "Copy Methods"
    ''' <summary>
    ''' The base copy runs first. Then the menu ID, name and tax code are taken from the source,
    ''' while TaxTierID is left as it was.
    ''' </summary>
    Public Sub Copy(ByVal Source As TaxTierMenuTaxCodes, Optional ByVal CopyAll As Boolean = True)
        MyBase.Copy(CType(Source, DataObject), CopyAll)

        If Source IsNot Nothing AndAlso TypeOf (Source) Is TaxTierMenuTaxCodes Then
            With Source
                Me.m_MenuID = .m_MenuID
                Me.m_MenuName = .m_MenuName
                Me.m_TaxeCode = .m_TaxeCode
            End With
        End If
    End Sub
#End Region

#Region "Database Interaction Implementation"
    ''' <summary>
    ''' Created on first use and held in a shared field, so every instance uses the same builder.
    ''' </summary>
    Protected Overrides ReadOnly Property BaseQueryBuilder() As TorreTo.Data.QueryBuilder
        Get
            If m_QueryBuilder Is Nothing Then
                m_QueryBuilder = CreatePrivateQueryBuilder()
            End If
            Return m_QueryBuilder
        End Get
    End Property
    Private Shared m_QueryBuilder As QueryBuilder = Nothing

    Private Function CreatePrivateQueryBuilder() As TorreTo.Data.QueryBuilder
        Dim bq As QueryBuilder = New QueryBuilder(MyBase.BaseQueryBuilder)

        With bq
            .Table = "MELVAVEL.TaxTiers.Menu.TaxeCode"

            ' Both key columns carry the SelectOnly flag along with PrimaryKey and ForeignKey.
            ' TaxCode has no flags, so it gets the builder's default handling.
            .Schema.Rows.Add(New Object() {"TaxTierId", "TaxTierId", ColumnFlags.PrimaryKey Or ColumnFlags.ForeignKey Or ColumnFlags.SelectOnly})
            .Schema.Rows.Add(New Object() {"MenuId", "MenuId", ColumnFlags.PrimaryKey Or ColumnFlags.ForeignKey Or ColumnFlags.SelectOnly})
            .Schema.Rows.Add(New Object() {"TaxCode", "TaxCode"})
            'Add the base binding
            Me.BindAttributes(bq)
        End With

        Return bq
    End Function
#End Region

End Class
