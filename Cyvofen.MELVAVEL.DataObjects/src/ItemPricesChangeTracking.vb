' Records one change to an item's price in one price tier: who made it, the reason and comment,
' and the price before and after, with the user, tier and item names stored alongside their IDs.
' Save builds a single parameterised INSERT through GetSaveQuery and runs it with
' Connection.ExecuteTransaction. When that fails, it writes the parameters and SQL to the debug
' output. BaseQueryBuilder separately describes the same table and columns to the inherited data
' framework, building that description once and sharing it across all instances.
Imports System.Text
Imports TorreTo.Data
Imports System.Data.SqlClient

Public Class ItemPricesChangeTracking
    Inherits DataObject

    Public Sub New()

    End Sub

#Region "Data Members"

    ''' <summary>
    ''' Every field starts at an empty or zero value, so a record saved without being filled in
    ''' still gives each of the fourteen INSERT parameters a non-null value.
    ''' </summary>
    Private _ChangeTrackingId As Guid = Guid.Empty
    Private _ChangeDate As Date = Date.MinValue
    Private _UserId As Guid = Guid.Empty
    Private _UserName As String = String.Empty
    Private _Reason As String = String.Empty
    Private _Comment As String = String.Empty
    Private _PriceTierId As Guid = Guid.Empty
    Private _PriceTierName As String = String.Empty
    Private _ItemId As Guid = Guid.Empty
    Private _ItemName As String = String.Empty
    ''' <summary>
    ''' ItemNumber and PriceLevel are the only Integer fields, so their parameters become
    ''' SqlDbType.Int, which the failure dump in Save prints without quotes.
    ''' </summary>
    Private _ItemNumber As Integer = 0
    Private _PriceLevel As Integer = 0
    ''' <summary>
    ''' Prices are held as Double here and go out as float parameters, while the Price class keeps
    ''' its amount as Decimal.
    ''' </summary>
    Private _OriginalPrice As Double = 0
    Private _NewPrice As Double = 0

#End Region

#Region "Public Properties"

    Public Property ChangeTrackingId() As Guid
        Get
            Return _ChangeTrackingId
        End Get
        Set(ByVal value As Guid)
            _ChangeTrackingId = value
        End Set
    End Property

    Public Property ChangeDate() As Date
        Get
            Return _ChangeDate
        End Get
        Set(ByVal value As Date)
            _ChangeDate = value
        End Set
    End Property

    Public Property UserId() As Guid
        Get
            Return _UserId
        End Get
        Set(ByVal value As Guid)
            _UserId = value
        End Set
    End Property

    Public Property UserName() As String
        Get
            Return _UserName
        End Get
        Set(ByVal value As String)
            _UserName = value
        End Set
    End Property

    Public Property Reason() As String
        Get
            Return _Reason
        End Get
        Set(ByVal value As String)
            _Reason = value
        End Set
    End Property

    Public Property Comment() As String
        Get
            Return _Comment
        End Get
        Set(ByVal value As String)
            _Comment = value
        End Set
    End Property

    Public Property PriceTierId() As Guid
        Get
            Return _PriceTierId
        End Get
        Set(ByVal value As Guid)
            _PriceTierId = value
        End Set
    End Property

    Public Property PriceTierName() As String
        Get
            Return _PriceTierName
        End Get
        Set(ByVal value As String)
            _PriceTierName = value
        End Set
    End Property

    Public Property ItemId() As Guid
        Get
            Return _ItemId
        End Get
        Set(ByVal value As Guid)
            _ItemId = value
        End Set
    End Property

    Public Property ItemName() As String
        Get
            Return _ItemName
        End Get
        Set(ByVal value As String)
            _ItemName = value
        End Set
    End Property

    Public Property ItemNumber() As Integer
        Get
            Return _ItemNumber
        End Get
        Set(ByVal value As Integer)
            _ItemNumber = value
        End Set
    End Property

    Public Property PriceLevel() As Integer
        Get
            Return _PriceLevel
        End Get
        Set(ByVal value As Integer)
            _PriceLevel = value
        End Set
    End Property

    Public Property OriginalPrice() As Double
        Get
            Return _OriginalPrice
        End Get
        Set(ByVal value As Double)
            _OriginalPrice = value
        End Set
    End Property

    Public Property NewPrice() As Double
        Get
            Return _NewPrice
        End Get
        Set(ByVal value As Double)
            _NewPrice = value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Appends this record's fourteen parameters and one INSERT statement to lists the caller owns,
    ''' and returns nothing itself. Save passes fresh lists, so its transaction holds exactly this
    ''' one statement. Each SqlParameter takes its type from the property's .NET type; for example,
    ''' a Guid becomes UniqueIdentifier and an Integer becomes Int.
    ''' </summary>
    Public Sub GetSaveQuery(ByVal queryParams As List(Of SqlParameter), ByVal queryList As List(Of String))

        Dim sQuery As StringBuilder = New StringBuilder

        ' Each name here must match an @ placeholder in the VALUES list below, because a
        ' placeholder with no matching parameter makes the statement fail when it runs.
        queryParams.Add(New SqlParameter("@ChangeTrackingId", ChangeTrackingId))
        queryParams.Add(New SqlParameter("@ChangeDate", ChangeDate))
        queryParams.Add(New SqlParameter("@UserId", UserId))
        queryParams.Add(New SqlParameter("@UserName", UserName))
        queryParams.Add(New SqlParameter("@Reason", Reason))
        queryParams.Add(New SqlParameter("@Comment", Comment))
        queryParams.Add(New SqlParameter("@PriceTierId", PriceTierId))
        queryParams.Add(New SqlParameter("@PriceTierName", PriceTierName))
        queryParams.Add(New SqlParameter("@ItemId", ItemId))
        queryParams.Add(New SqlParameter("@ItemName", ItemName))
        queryParams.Add(New SqlParameter("@ItemNumber", ItemNumber))
        queryParams.Add(New SqlParameter("@PriceLevel", Me.PriceLevel))
        queryParams.Add(New SqlParameter("@OriginalPrice", OriginalPrice))
        queryParams.Add(New SqlParameter("@NewPrice", NewPrice))

        ' The column list and the VALUES list are positional: the nth column receives the nth
        ' placeholder. A column added, removed or reordered in one list must change the same way
        ' in the other.
        sQuery.AppendLine("INSERT")
        sQuery.AppendLine("INTO")
        sQuery.AppendLine("[MELVAVEL.Items.Prices.ChangeTracking]")
        sQuery.AppendLine("(")
        sQuery.AppendLine("[ChangeTrackingId],")
        sQuery.AppendLine("[ChangeDate],")
        sQuery.AppendLine("[UserId],")
        sQuery.AppendLine("[UserName],")
        sQuery.AppendLine("[Reason],")
        sQuery.AppendLine("[Comment],")
        sQuery.AppendLine("[PriceTierId],")
        sQuery.AppendLine("[PriceTierName],")
        sQuery.AppendLine("[ItemId],")
        sQuery.AppendLine("[ItemName],")
        sQuery.AppendLine("[ItemNumber],")
        sQuery.AppendLine("[PriceLevel],")
        sQuery.AppendLine("[OriginalPrice],")
        sQuery.AppendLine("[NewPrice]")
        sQuery.AppendLine(")")
        sQuery.AppendLine("VALUES")
        sQuery.AppendLine("(")
        sQuery.AppendLine("@ChangeTrackingId,")
        sQuery.AppendLine("@ChangeDate,")
        sQuery.AppendLine("@UserId,")
        sQuery.AppendLine("@UserName,")
        sQuery.AppendLine("@Reason,")
        sQuery.AppendLine("@Comment,")
        sQuery.AppendLine("@PriceTierId,")
        sQuery.AppendLine("@PriceTierName,")
        sQuery.AppendLine("@ItemId,")
        sQuery.AppendLine("@ItemName,")
        sQuery.AppendLine("@ItemNumber,")
        sQuery.AppendLine("@PriceLevel,")
        sQuery.AppendLine("@OriginalPrice,")
        sQuery.AppendLine("@NewPrice")
        sQuery.AppendLine(")")

        ' The statement is stored as one string with a line break after each fragment, and that is
        ' the text Save prints when the transaction fails.
        queryList.Add(sQuery.ToString)

    End Sub

    ''' <summary>
    ''' Runs the insert as a transaction of its own and returns the result of ExecuteTransaction. A
    ''' False result also triggers the debug dump below.
    ''' </summary>
    Public Overrides Function Save(Optional ByVal SaveAll As Boolean = True) As Boolean

        Dim strQueries As New List(Of String)
        Dim queryParams As New List(Of SqlParameter)

        GetSaveQuery(queryParams, strQueries)

        Dim bResults As Boolean = Connection.ExecuteTransaction(strQueries, queryParams.ToArray)

        ' On failure, each parameter is written as a T-SQL DECLARE line, followed by the
        ' statement. Int parameters print bare and all others in single quotes; for example,
        ' ItemNumber 42 prints as DECLARE @ItemNumber Int = 42, and a UserName of Admin prints as
        ' DECLARE @UserName NVarChar = 'Admin'.
        If Not bResults Then
            Debug.WriteLine("***************************************************************************")
            For Each param As SqlParameter In queryParams
                If param.SqlDbType = SqlDbType.Int Then
                    Debug.WriteLine(String.Format("DECLARE {0} {1} = {2}", param.ParameterName, param.SqlDbType, param.Value))
                Else
                    Debug.WriteLine(String.Format("DECLARE {0} {1} = '{2}'", param.ParameterName, param.SqlDbType, param.Value))
                End If
            Next

            ' Only the first query is printed, because Save's list holds just the one that
            ' GetSaveQuery added.
            Debug.Write(strQueries.Item(0).ToString())
            Debug.WriteLine("***************************************************************************")
        End If

        Return bResults

    End Function

#Region "IDataObject"

    ''' <summary>
    ''' Shared, so one builder serves every ItemPricesChangeTracking instance; it stays Nothing
    ''' until BaseQueryBuilder is first read.
    ''' </summary>
    Private Shared m_QueryBuilder As QueryBuilder = Nothing

    Protected Overrides ReadOnly Property BaseQueryBuilder() As QueryBuilder
        Get
            If m_QueryBuilder Is Nothing Then m_QueryBuilder = CreatePrivateQueryBuilder()
            Return m_QueryBuilder
        End Get
    End Property

    ''' <summary>
    ''' Builds on the builder the base class supplies, then names the table and adds one schema row
    ''' per column, each paired with the same name as the matching property above. ChangeTrackingId
    ''' is the only row given key flags.
    ''' </summary>
    Private Function CreatePrivateQueryBuilder() As QueryBuilder
        Dim qb As New QueryBuilder(MyBase.BaseQueryBuilder)
        With qb
            .Table = "MELVAVEL.Items.Prices.ChangeTracking"

            .Schema.Rows.Add("ChangeTrackingId", "ChangeTrackingId", ColumnFlags.PrimaryKey Or ColumnFlags.ForeignKey)
            .Schema.Rows.Add("ChangeDate", "ChangeDate")
            .Schema.Rows.Add("UserId", "UserId")
            .Schema.Rows.Add("UserName", "UserName")
            .Schema.Rows.Add("Reason", "Reason")
            .Schema.Rows.Add("Comment", "Comment")
            .Schema.Rows.Add("PriceTierId", "PriceTierId")
            .Schema.Rows.Add("PriceTierName", "PriceTierName")
            .Schema.Rows.Add("ItemId", "ItemId")
            .Schema.Rows.Add("ItemName", "ItemName")
            .Schema.Rows.Add("ItemNumber", "ItemNumber")
            .Schema.Rows.Add("PriceLevel", "PriceLevel")
            .Schema.Rows.Add("OriginalPrice", "OriginalPrice")
            .Schema.Rows.Add("NewPrice", "NewPrice")

        End With

        Return qb
    End Function

#End Region

End Class
