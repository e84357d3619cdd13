Imports System.ComponentModel
Imports TorreTo.Data
Imports TorreTo.Data.Connectivity
Imports System.Data.SqlClient
Imports System.Text
''' <summary>
''' A price tier holds one ItemPrices entry per item, each keyed by price level number.
''' PriceTierGroupId links the tier to its parent group.
''' </summary>
Public Class PriceTier
    Inherits GroupTier(Of PriceLevel)

#Region "Price tier member variables and Properties"

    Public Const PriceLevelCount As Integer = 10

    ''' <summary>
    ''' Storage for the Items collection.
    ''' </summary>
    Private m_Items As DataObjectList(Of ItemPrices) = Nothing

    ''' <summary>
    ''' Storage for the Item Dictionary collection object
    ''' </summary>
    ''' <remarks></remarks>
    Private m_ItemDictionary As DataObjectDictionary(Of Guid, ItemPrices) = Nothing

    'Storage for the PriceTierGroupID field (parent object's ID)
    Private m_PriceTierGroupId As Guid = Guid.Empty

    ''' <summary>
    ''' Collection of Price Level objects
    ''' </summary>
    ''' <remarks></remarks>
    <Browsable(True)> _
    <DescriptionAttribute("Collection of Price Levels")> _
    <CategoryAttribute("Default")> _
    Private ReadOnly Property PriceLevels() As DataObjectList(Of PriceLevel)
        Get
            Return Objects
        End Get
    End Property

    ''' <summary>
    ''' Gets the list of Item Prices.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Browsable(True)> _
    <DescriptionAttribute("Collection of item price objects")> _
    <CategoryAttribute("Default")> _
    Public ReadOnly Property Items() As DataObjectList(Of ItemPrices)
        Get
            ' The first read loads prices from the database when the tier has an ID. An unsaved
            ' tier gets an empty list.
            If m_Items Is Nothing Then LoadItemPrices()
            Return m_Items
        End Get
    End Property

    ''' <summary>
    ''' Gets the Item Dictionary collection.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <CategoryAttribute("Default")> _
    <DescriptionAttribute("Item prices exposed as a dictionary by item")> _
    <BrowsableAttribute(True)> _
    Public ReadOnly Property ItemDictionary() As DataObjectDictionary(Of Guid, ItemPrices)
        Get
            ' The dictionary is built from Items on first access and is not rebuilt later. Entries
            ' added only to Items stay out of it until LoadItemPricesDictionary runs again;
            ' CreateDefaultsForItems adds to both.
            If m_ItemDictionary Is Nothing Then LoadItemPricesDictionary()
            Return m_ItemDictionary
        End Get
    End Property

    'The PriceTierGroupID is the object's parent identifier
    <Browsable(True)> _
    <CategoryAttribute("Default")> _
    <DescriptionAttribute("Gets or Sets the Price Tier Group Id")> _
    <DataFieldBinding("PriceTierGroupId")> _
    <DataObjectListParentId()> _
    Public Property PriceTierGroupId() As Guid
        Get
            Return m_PriceTierGroupId
        End Get
        Set(ByVal value As Guid)
            m_PriceTierGroupId = value
        End Set
    End Property

#End Region

#Region "Constructors"

    'Default constructor
    Public Sub New()
        MyBase.New()
    End Sub

    'Creates an empty Tier object with the specified ID (simulates a fetch operation)
    Public Sub New(ByVal TierID As Guid)
        MyBase.New(TierID)
    End Sub

    Public Sub New(ByVal TierName As String)
        MyBase.New(TierName)
    End Sub

    Public Sub New(ByVal SourceTier As PriceTier)
        Copy(SourceTier, True)
    End Sub

    'Internal constructors
    Friend Sub New(ByVal ThisTierID As Guid, ByVal SourceTier As PriceTier)
        ' Copy also takes the source's group ID, so the group ID is set afterwards to move the
        ' copy into this group.
        Copy(SourceTier, True)
        PriceTierGroupId = ThisTierID
    End Sub

    Friend Sub New(ByVal ThisTierID As Guid, ByVal TierName As String, ByVal CreateTierDefaults As Boolean)
        Me.New(TierName)
        PriceTierGroupId = ThisTierID
        If CreateTierDefaults Then CreateDefaults()
    End Sub

#End Region

#Region "Copy and Create Defaults methods"

    ''' <summary>
    ''' Initializes the default values of a new tier
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub CreateDefaults()
        'Price tiers don't have any values (other than their tier level) since they're assigned in the items grid
    End Sub

    'Copy overloads
    Public Overloads Sub Copy(ByVal SourceTier As PriceTier, Optional ByVal CopyAll As Boolean = True)
        ' The base fields are copied first. Item prices are copied only when CopyAll is set.
        Copy(SourceTier, CopyAll, False)
        If Not (SourceTier Is Nothing) Then
            With SourceTier
                If CopyAll Then CopyAssociatedObjects(SourceTier)
            End With
        End If
    End Sub

    'Custom copy associated object for this object
    Public Overloads Sub CopyAssociatedObjects(ByVal SourceTier As PriceTier)
        If Not (SourceTier Is Nothing) Then
            CopyItemPrices(SourceTier)
        End If
    End Sub

    'Support basic copy of the item prices
    Public Overloads Sub CopyItemPrices(ByVal SourceTier As PriceTier)
        If Not (SourceTier Is Nothing) Then
            With SourceTier
                ' Reading Items here may load this tier's stored prices before they are cleared.
                Items.Clear(True)
                For Each srcItemPrice As ItemPrices In .Items
                    ' Each Price is copied, not shared, so editing the copy leaves the source tier
                    ' unchanged. The copies are marked dirty so SaveItemPrices writes them.
                    Dim newTierItemPrice As New ItemPrices(ID, srcItemPrice.ItemID)
                    For Each prcNumber As Integer In srcItemPrice.Prices.Keys
                        newTierItemPrice.Prices.Add(prcNumber, New Price(srcItemPrice.Prices(prcNumber)))
                    Next
                    newTierItemPrice.IsDirty = True
                    Items.Add(newTierItemPrice)
                Next
            End With
        End If
    End Sub

#End Region

#Region " Range Tier Specific "
    ''' <summary>
    ''' Creates new prices initialized to the specified default price.  If prices for any given item
    ''' already exist, then they will be left alone.  Else, new price objects will be created
    ''' for the item and initialized to the provided price value.
    ''' </summary>
    ''' <param name="Items"></param>
    ''' <param name="DefaultPrice"></param>
    ''' <remarks></remarks>
    Public Sub CreateDefaultsForItems(ByVal Items As ItemList(Of Item), ByVal PriceLevels As NamedTimestampedObjectList(Of PriceLevel), ByVal DefaultPrice As Decimal)
        For Each tmpItem As Item In Items
            Dim tmpItemPrices As ItemPrices = Nothing
            ' Existing prices are never overwritten; only missing levels are filled. Example: an
            ' item has levels 1 and 2, PriceLevels holds 1 to 3 and DefaultPrice is 5; only level
            ' 3 is created, at 5. The Items parameter hides the property, hence Me.Items.
            If Not Me.ItemDictionary.TryGetValue(tmpItem.ID, tmpItemPrices) Then   'If the item prices aren't found, then create them
                tmpItemPrices = New ItemPrices(Me.ID, tmpItem.ID)
                Me.ItemDictionary(tmpItem.ID) = tmpItemPrices               'Add the item prices to the dictionary
                Me.Items.Add(tmpItemPrices)      'Add the item prices to the collection
                tmpItemPrices.IsDirty = True
            End If
            For Each tmpPriceLevel As PriceLevel In PriceLevels
                Dim tmpPrice As Price = Nothing
                If Not tmpItemPrices.Prices.TryGetValue(tmpPriceLevel.PriceNumber, tmpPrice) Then
                    'The specific price hasn't been added so create it and initialize it with the default value
                    tmpItemPrices.Prices(tmpPriceLevel.PriceNumber) = New Price(tmpPriceLevel.PriceNumber, DefaultPrice)
                    tmpItemPrices.IsDirty = True
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Returns 0 when the item or the level has no price, so a missing price reads the same as a
    ''' price of zero.
    ''' </summary>
    Public Function GetItemPrice(ByVal ItemID As Guid, ByVal PriceLevelNumber As Integer) As Decimal
        Dim returnValue As Decimal = 0.0
        Dim tmpItemPrices As ItemPrices = Nothing
        If ItemDictionary.TryGetValue(ItemID, tmpItemPrices) Then
            'Found the prices for the specific item
            Dim itemPrice As Price = Nothing
            If tmpItemPrices.Prices.TryGetValue(PriceLevelNumber, itemPrice) Then   'Found the price level for this item
                'Return the Price value
                returnValue = itemPrice.Price
            End If
        End If
        Return returnValue
    End Function

#End Region

#Region "Load and save associated data"

    ''' <summary>
    ''' The query builder is shared by all PriceTier instances and built once, on first use.
    ''' </summary>
    Private Shared m_QueryBuilder As QueryBuilder = Nothing
    Protected Overrides ReadOnly Property BaseQueryBuilder() As TorreTo.Data.QueryBuilder
        Get
            If m_QueryBuilder Is Nothing Then m_QueryBuilder = CreatePrivateQueryBuilder()
            Return m_QueryBuilder
        End Get
    End Property

    Private Function CreatePrivateQueryBuilder() As QueryBuilder
        Dim QB As New QueryBuilder(MyBase.BaseQueryBuilder)
        With QB
            .Table = "MELVAVEL.PriceTiers"
            ' PriceTierId is mapped to the ID property.
            .Schema.Rows.Add("PriceTierId", "ID", ColumnFlags.Identity + ColumnFlags.PrimaryKey + ColumnFlags.Unique + ColumnFlags.NotNull)
            .Schema.Rows.Add("PriceTierName", "Name")
            .Schema.Rows.Add("PriceTierDescription", "Description")
        End With
        BindAttributes(QB)
        Return QB
    End Function


    Public Overrides Sub LoadAssociatedObjects()
        MyBase.LoadAssociatedObjects()
        LoadItemPrices()
    End Sub

    ''' <summary>
    ''' Price levels start as an empty list and are not read from the database.
    ''' </summary>
    Protected Overrides Sub LoadObjectCollection()
        m_Objects = New DataObjectList(Of PriceLevel)
    End Sub

    ''' <summary>
    ''' A reload clears the current list, so unsaved changes in it are lost.
    ''' </summary>
    Public Sub LoadItemPrices()
        If m_Items Is Nothing Then
            m_Items = New DataObjectList(Of ItemPrices)
        Else
            m_Items.Clear(True)
        End If
        If ID <> Guid.Empty Then
            Dim query As String = String.Empty
            Dim tmpPrice As New Price      'Create a new price object from which to get the query builder
            Dim QB As QueryBuilder = tmpPrice.QueryBuilder
            Dim pID As SqlClient.SqlParameter = Nothing
            ' The empty item ID is placed here so the first row always starts a new ItemPrices
            ' entry.
            Dim tmpItem As New ItemPrices(Guid.Empty, Guid.Empty)
            'Only load the prices for items currently in the assortment
            Dim jn As New StringBuilder
            jn.Append("INNER JOIN [MELVAVEL.Items] ON [MELVAVEL.Items].ItemId = ")
            jn.Append(QB.GetQualifiedColumn("ItemId"))
            QB.AppendJoin(jn.ToString)
            QB.AppendWhere(QB.GetQualifiedColumn("PriceTierId") + " = @PriceTierID")
            ' Only items whose ItemPriceType is 0 or 1 get prices loaded.
            QB.AppendWhere("([MELVAVEL.Items].ItemPriceType = " + CStr(0) + " OR [MELVAVEL.Items].ItemPriceType = " + CStr(1) + ")")
            ' Rows must be sorted by item. The loop starts a new ItemPrices entry whenever ItemID
            ' changes, so unsorted rows would split one item's prices across several entries.
            QB.AppendOrderBy("ItemId")
            QB.AppendOrderBy("PriceLevelNumber")

            pID = New SqlClient.SqlParameter("@PriceTierID", Me.ID)
            query = QB.GetSelectQuery

            Using dt As DataTable = Me.Connection.ExecuteDataTable(query, pID)
                For Each dr As DataRow In dt.Rows
                    Dim PriceObject As New Price
                    PriceObject.Fill(dr)
                    If PriceObject.ItemID = tmpItem.ItemID Then
                        ' If an item has a duplicate price number, the later row replaces the
                        ' earlier one.
                        tmpItem.Prices(PriceObject.Number) = PriceObject
                    Else
                        tmpItem = New ItemPrices(PriceObject.PriceTierID, PriceObject.ItemID)
                        tmpItem.Prices(PriceObject.Number) = PriceObject
                        'New Price object collection so create a new one for this item
                        Items.Add(tmpItem)
                    End If
                Next
            End Using
        End If
    End Sub

    Public Sub LoadItemPricesDictionary()
        If m_ItemDictionary Is Nothing Then
            m_ItemDictionary = New DataObjectDictionary(Of Guid, ItemPrices)
        Else
            m_ItemDictionary.Clear(True)
        End If
        For Each tmpPrice As ItemPrices In Items
            m_ItemDictionary.Add(tmpPrice.ItemID, tmpPrice)
        Next
    End Sub

    ''' <summary>
    ''' A site is listed only if it is linked to this tier within this tier's group, so both IDs
    ''' must be set.
    ''' </summary>
    Public Overrides Sub LoadSites()
        If m_Sites Is Nothing Then
            m_Sites = New NamedTimestampedObjectList(Of Site)
        Else
            m_Sites.Clear(True)
        End If
        If Me.ID <> Guid.Empty Then
            Dim query As String = String.Empty
            Dim SiteObject As New Site      'Create a new site object from which to get the query builder
            Dim QB As QueryBuilder = SiteObject.QueryBuilder
            QB.AppendJoin(String.Format("INNER JOIN [MELVAVEL.Sites.PriceTiers] ON [MELVAVEL.Sites.PriceTiers].SiteId={0}", QB.GetQualifiedColumn("SiteId")))
            QB.AppendWhere("PriceTierId = @PriceTierId AND PriceTierGroupId = @PriceTierGroupId")
            QB.AppendOrderBy("SiteNumber")
            query = QB.GetSelectQuery
            Using dt As DataTable = Me.Connection.ExecuteDataTable(query, _
                                               New SqlClient.SqlParameter("@PriceTierId", Me.ID), _
                                               New SqlClient.SqlParameter("@PriceTierGroupId", Me.PriceTierGroupId))
                For Each dr As DataRow In dt.Rows
                    Dim o As New Site
                    o.Fill(dr)
                    m_Sites.Add(o)
                Next
            End Using
        End If
    End Sub

    Public Overrides Sub SaveAssociatedObjects()
        MyBase.SaveAssociatedObjects()
        SaveItemPrices()
    End Sub

    ''' <summary>
    ''' Does nothing if Items was never read, so it never triggers a load. Each dirty entry takes
    ''' this tier's ID before saving, which covers prices created or copied while the tier had no
    ''' ID.
    ''' </summary>
    Public Sub SaveItemPrices()
        If Not m_Items Is Nothing Then
            For Each itemPrice As ItemPrices In m_Items
                If itemPrice.IsDirty Then
                    itemPrice.PriceTierID = Me.ID
                    itemPrice.Save()
                    itemPrice.IsDirty = False
                End If
            Next
        End If
    End Sub

    Protected Overrides Sub SaveObjectCollection()
        'Price levels have no save operations to perform when saving to the PriceTier
    End Sub
#End Region

    ''' <summary>
    ''' The delete runs at once in its own transaction. Clearing m_Items makes the next Items read
    ''' reload from the database.
    ''' </summary>
    Public Sub DeleteItemPrices()
        Dim queries As New List(Of String)
        Dim params As New List(Of SqlClient.SqlParameter)
        queries.Add("DELETE FROM [MELVAVEL.Items.Prices] WHERE PriceTierId = @PriceTierID")
        params.Add(New SqlClient.SqlParameter("@PriceTierID", Me.ID))
        Me.Connection.ExecuteTransaction(queries, params.ToArray())
        m_Items = Nothing
        m_ItemDictionary = Nothing
    End Sub

    Public Overrides Function GetDeleteQueryInfo(Optional ByVal ParameterSuffix As String = "") As QueryInfo
        Dim QI As QueryInfo = MyBase.GetDeleteQueryInfo(ParameterSuffix)
        Dim DQI As New QueryInfo

        DQI.Queries.Add("DELETE FROM [MELVAVEL.Items.Prices] WHERE PriceTierId = @PriceTierId" + ParameterSuffix)
        DQI.Queries.Add("DELETE FROM [MELVAVEL.Sites.PriceTiers] WHERE PriceTierId = @PriceTierId" + ParameterSuffix)
        DQI.Append(QI)
        Return DQI
    End Function

#Region "OnDeleted Override"

    ''' <summary>
    ''' Cached collections are dropped so a deleted tier does not return its old prices. Items
    ''' reloads on next access.
    ''' </summary>
    Public Overrides Sub OnDeleted()
        'First call the base OnDeleted implementation
        MyBase.OnDeleted()
        m_Items = Nothing
        m_Objects = Nothing
        m_ItemDictionary = Nothing
    End Sub

#End Region

#Region "Dump method override"

    ''' <summary>
    ''' Provides a string representation of the object contents for trouble shooting.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function DumpObject(Optional ByVal Indent As Integer = 0) As String
        ' Reading Items here can run a database query if prices are not yet loaded.
        Dim dumpString As New StringBuilder
        Dim NewIndent As String = String.Empty
        If Indent > 0 Then NewIndent = NewIndent.PadLeft(Indent)
        'Dump the base objects information
        dumpString.Append(MyBase.DumpObject(Indent))

        'Dump the Item Prices
        dumpString.Append(Me.Items.Dump("Item Prices:", Indent))

        Return dumpString.ToString
    End Function

#End Region

End Class
