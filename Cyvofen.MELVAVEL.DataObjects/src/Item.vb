' Holds one row of the MELVAVEL.Items table as a DeployableObject. Its scalar properties map to
' columns through DataFieldBinding attributes and the shared column map built in
' CreatePrivateQueryBuilder. Linked data (the global item, categories, price tier group, prices,
' overrides, buttons and coupons) stays unloaded until its property is first read, which runs a
' parameterized query on Me.Connection. FixPrices trims the price list to the shape PriceType
' allows when the type changes and when prices load or save. Reading Number on a new item that has
' none allocates a free number from the category inventory ranges, and Save refuses numbers
' outside 1 to 60000.
Option Explicit On

Imports System.Text
Imports System.ComponentModel
Imports TorreTo.Data
Imports TorreTo.Data.Connectivity
Imports System.Data.SqlClient

''' <summary>
''' A Nothing in any cached object field below means not loaded yet, not empty. The save methods for
''' prices and for tax, discount and prep time overrides skip a collection that was never loaded, so
''' its stored rows stay as they are.
''' </summary>
Public Class Item : Inherits DeployableObject

#Region " Class Variables "

    ''' <summary>
    ''' Cached global item. It is filled by LoadGlobalItem, by the GlobalItem setter, or by the name
    ''' constructor, which makes an empty one.
    ''' </summary>
    Private m_GlobalItem As GlobalItem
    ''' <summary>
    ''' Mapped to the GlobalItemId column in the shared column map. SaveGlobalItem copies the saved
    ''' global item's ID here; the GlobalItem setter does not.
    ''' </summary>
    Private m_GlobalItemID As Guid
    ''' <summary>
    ''' Kept apart from the category object. It is read from the joined category table on load and
    ''' copied from the object by the MajorCategory setter, but setting MajorCategoryID leaves it
    ''' unchanged.
    ''' </summary>
    Private m_MajorCategoryName As String = String.Empty
    Private m_MajorCategory As MajorCategory = Nothing

#End Region


    Public Property GlobalItem() As GlobalItem
        Get
            ' Loads only when nothing is cached and an ID is set. If no row matches, the field
            ' stays Nothing and every later read queries again. A successful load also rewrites
            ' several of the item's own fields, so the first read can change them.
            If m_GlobalItem Is Nothing AndAlso GlobalItemID <> Guid.Empty Then Call LoadGlobalItem()
            Return m_GlobalItem
        End Get
        Set(ByVal value As GlobalItem)
            m_GlobalItem = value
        End Set
    End Property

    <DescriptionAttribute("Property that allows access to the ID of the Major Item associated with this object")> _
   <BrowsableAttribute(True)> _
   <CategoryAttribute("Default")> _
    Public Property GlobalItemID() As Guid
        Get
            Return m_GlobalItemID
        End Get
        Set(ByVal Value As Guid)
            m_GlobalItemID = Value
        End Set
    End Property

    <CategoryAttribute("Default"), _
    BrowsableAttribute(True), _
    DescriptionAttribute("Global Item Name")> _
    Public Property GlobalItemName() As String
        Get
            ' Reads through the lazy GlobalItem property, so a global item not yet loaded is
            ' loaded first.
            Return GlobalItem.Name
        End Get
        Set(ByVal Value As String)
            ' Needs a global item to write to: either one loaded through GlobalItemID or the empty
            ' one the name constructor makes. Otherwise the getter returns Nothing and this line
            ' raises a NullReferenceException. The name is then mirrored into the item's own Name.
            GlobalItem.Name = Value
            Name = Value
        End Set
    End Property

    <CategoryAttribute("Default"), _
            BrowsableAttribute(True), _
            DescriptionAttribute("Item Description")> _
    Public Property GlobalItemDescription() As String
        Get
            Return GlobalItem.Description
        End Get
        Set(ByVal Value As String)
            ' Same requirement as GlobalItemName; the description is mirrored into the item's own
            ' Description.
            GlobalItem.Description = Value
            Description = Value
        End Set
    End Property

    Public ReadOnly Property HasGlobalItem() As Boolean
        Get
            ' Tests only the ID, so it stays True even when no global item row matches and
            ' GlobalItem returns Nothing.
            If GlobalItemID <> Guid.Empty Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property

    <DataFieldBinding("MajorCategoryId")> _
    <BrowsableAttribute(True)> _
    <DescriptionAttribute("Property that allows access to the ID of the Major Category associated with this object")> _
    <CategoryAttribute("Default")> _
    Public Property MajorCategoryID() As Guid
        Get
            ' There is no separate ID field: the ID lives on the category object, and no object
            ' means Guid.Empty.
            If m_MajorCategory Is Nothing Then
                Return Guid.Empty
            Else
                Return m_MajorCategory.ID
            End If
        End Get
        Set(ByVal Value As Guid)
            ' Only a changed ID swaps the object, for a new MajorCategory holding just that ID,
            ' which the MajorCategory getter loads on first read. Setting Guid.Empty on an item
            ' with no category still creates such an object. MajorCategory then returns a
            ' non-Nothing category that the getter never loads.
            If m_MajorCategory Is Nothing OrElse m_MajorCategory.ID <> Value Then
                m_MajorCategory = New MajorCategory
                m_MajorCategory.ID = Value
            End If
        End Set
    End Property

    <CategoryAttribute("Default"), _
     BrowsableAttribute(True), _
     DescriptionAttribute("Name of the Major Category")> _
     Public Property MajorCategoryName() As String
        Get
            Return m_MajorCategoryName
        End Get
        Set(ByVal Value As String)
            m_MajorCategoryName = Value
        End Set
    End Property

    <BrowsableAttribute(True), _
    DescriptionAttribute("Major Category"), _
    CategoryAttribute("Default")> _
    Public Property MajorCategory() As MajorCategory
        Get
            ' Loads lazily. An object created by the MajorCategoryID setter is loaded here on its
            ' first read, as long as its ID is not empty.
            If m_MajorCategory IsNot Nothing Then
                If Not m_MajorCategory.IsLoaded AndAlso m_MajorCategory.ID <> Guid.Empty Then
                    m_MajorCategory.Load()
                End If
            End If
            Return m_MajorCategory
        End Get
        Set(ByVal Value As MajorCategory)
            ' Assigns the very object given, so Copy leaves this item sharing one category
            ' instance with its source. The name follows the object, and Nothing clears the name.
            m_MajorCategory = Value
            If Value IsNot Nothing Then
                m_MajorCategoryName = Value.Name
            Else
                m_MajorCategoryName = String.Empty
            End If
        End Set
    End Property

#Region " Class Variables "

    ''' <summary>
    ''' Same pattern as the major category fields: the name is held apart from the object, and the
    ''' ID lives on the object.
    ''' </summary>
    Private m_MinorCategoryName As String = String.Empty
    Private m_MinorCategory As MinorCategory = Nothing

#End Region

    <DescriptionAttribute("Property that allows access to the ID of the Minor Category associated with this object")> _
    <DataFieldBinding("MinorCategoryId")> _
    <BrowsableAttribute(True)> _
    <CategoryAttribute("Default")> _
    Public Property MinorCategoryID() As Guid
        Get
            If m_MinorCategory Is Nothing Then
                Return Guid.Empty
            Else
                Return m_MinorCategory.ID
            End If
        End Get
        Set(ByVal Value As Guid)
            ' Mirrors MajorCategoryID. Only a changed ID swaps in a bare MinorCategory, and
            ' Guid.Empty still leaves a non-Nothing object behind.
            If m_MinorCategory Is Nothing OrElse m_MinorCategory.ID <> Value Then
                m_MinorCategory = New MinorCategory
                m_MinorCategory.ID = Value
            End If
        End Set
    End Property

    <CategoryAttribute("Default"), _
       BrowsableAttribute(True), _
       DescriptionAttribute("Name of the Minor Category")> _
    Public Property MinorCategoryName() As String
        Get
            Return m_MinorCategoryName
        End Get
        Set(ByVal Value As String)
            m_MinorCategoryName = Value
        End Set
    End Property

    <BrowsableAttribute(True), _
    DescriptionAttribute("Minor Category"), _
    CategoryAttribute("Default")> _
    Public Property MinorCategory() As MinorCategory
        Get
            If m_MinorCategory IsNot Nothing Then
                If Not m_MinorCategory.IsLoaded AndAlso m_MinorCategory.ID <> Guid.Empty Then
                    m_MinorCategory.Load()
                End If
            End If
            Return m_MinorCategory
        End Get
        Set(ByVal Value As MinorCategory)
            m_MinorCategory = Value
            If Value IsNot Nothing Then
                m_MinorCategoryName = Value.Name
            Else
                m_MinorCategoryName = String.Empty
            End If
        End Set
    End Property

#Region " Class Variables "

    Private m_CellDescription As String = String.Empty

#End Region

    <CategoryAttribute("Default"), _
        BrowsableAttribute(True), _
        DataFieldBinding("ItemCellDescription"), _
        DescriptionAttribute("Cell Description")> _
    Public Property CellDescription() As String
        Get
            Return m_CellDescription
        End Get
        Set(ByVal Value As String)
            m_CellDescription = Value
        End Set
    End Property

    ''' <summary>
    ''' Only the first twenty names carry distinct values, Tiered = 0 through Timed = 19; every
    ''' later name is an alias equal to one of the first five. FixPrices and LoadPrices act only on
    ''' those five values, so any alias behaves exactly like its target. BYFLAG through Timed reach
    ''' FixPrices' Case Else when prices are loaded.
    ''' </summary>
    Public Enum PriceTypes As Integer
        Tiered
        TieredSingleLevel
        LeveledSingleTier
        SinglePrice
        LocallyManaged
        BYFLAG
        GLOBAL_PRICE
        SITE_LEVEL_PRICE
        PRICE_TIER
        Alternate_Menu
        AsSelected
        Dollar
        Memo
        MultiDiscountPrice
        NotApplicable
        Percent
        Price
        ReductionAmount
        ReductionPercentageUpTo
        Timed
        ''' <summary>
        ''' Aliases start here. Because they share values with earlier members, turning one of these
        ''' values back into text may give either name.
        ''' </summary>
        PriceTiered = Tiered
        TierLevelPrices = Tiered
        PriceTierOnlyGrid = Tiered
        tieredPricing = Tiered
        PriceTier = Tiered
        PromptPriceTierGroup = Tiered
        PriceSingleTier = TieredSingleLevel
        TieredPrices = TieredSingleLevel
        PriceTierOnly = TieredSingleLevel
        PriceLeveledSingleTier = LeveledSingleTier
        LeveledPrices = LeveledSingleTier
        PriceLevelsOnly = LeveledSingleTier
        SingleLevel = LeveledSingleTier
        PriceSingleNoTiersNoLevels = SinglePrice
        SinglePriceSingleLevel = SinglePrice
        ManagedLocally = LocallyManaged
        Manage = LocallyManaged
        AllLocalPriceOptionsExceptNational = LocallyManaged
        ' The item import's name: prices for each tier of the concept's price tier group.
        CONCEPT_PRICE_TIER_GROUP = Tiered
    End Enum

#Region " Class Variables "

    ''' <summary>
    ''' New items default to Tiered, under which FixPrices keeps every tier and every level.
    ''' </summary>
    Private m_PriceType As PriceTypes = PriceTypes.Tiered
    ''' <summary>
    ''' Same ID-on-object pattern as the categories: PriceTierGroupId reads and writes the ID
    ''' through this object.
    ''' </summary>
    Private m_PriceTierGroup As PriceTierGroup = Nothing

#End Region

    <CategoryAttribute("Default"), _
    BrowsableAttribute(True), _
    DescriptionAttribute("Price Type"), _
    DataFieldBinding("ItemPriceType")> _
    Public Property PriceType() As PriceTypes
        Get
            Return m_PriceType
        End Get
        Set(ByVal Value As PriceTypes)
            ' FixPrices runs before the field changes and works from its argument, trimming the
            ' loaded price list to the new type. It runs only on a real change and does nothing
            ' when prices are not loaded; a later LoadPrices then trims by the stored type.
            If m_PriceType <> Value Then
                Call FixPrices(Value)
            End If
            m_PriceType = Value
        End Set
    End Property

    <DataFieldBinding("PriceTierGroupId")> _
    Public Property PriceTierGroupId() As Guid
        Get
            If m_PriceTierGroup Is Nothing Then
                Return Guid.Empty
            Else
                Return m_PriceTierGroup.ID
            End If
        End Get
        Set(ByVal Value As Guid)
            ' As with the categories, a changed ID replaces the group with a bare PriceTierGroup
            ' that the PriceTierGroup getter loads on first read.
            If m_PriceTierGroup Is Nothing OrElse m_PriceTierGroup.ID <> Value Then
                m_PriceTierGroup = New PriceTierGroup
                m_PriceTierGroup.ID = Value
            End If
        End Set
    End Property

    Public Property PriceTierGroup() As PriceTierGroup
        Get
            ' Loads at most once per object, and only when it has a non-empty ID.
            If m_PriceTierGroup IsNot Nothing AndAlso Not m_PriceTierGroup.IsLoaded AndAlso m_PriceTierGroup.ID <> Guid.Empty Then
                m_PriceTierGroup.Load()
            End If

            Return m_PriceTierGroup
        End Get
        Set(ByVal Value As PriceTierGroup)
            ' Unlike SetPriceTierGroup, this setter leaves the loaded prices alone, so they may
            ' still carry the old group's tiers.
            m_PriceTierGroup = Value
        End Set
    End Property

#Region " Class Variables "

    Private m_MasterItemNumber As Integer = 0

#End Region
    <DataFieldBinding("ItemMasterItemNumber")> _
    <CategoryAttribute("Default"), _
       BrowsableAttribute(True), _
       DescriptionAttribute("Master item number")> _
    Public Property MasterItemNumber() As Integer
        Get
            Return m_MasterItemNumber
        End Get
        Set(ByVal Value As Integer)
            m_MasterItemNumber = Value
        End Set
    End Property

#Region " Class Variables "

    Private m_AlternateNumber As Integer = 0

#End Region

    <CategoryAttribute("Default"), _
            DescriptionAttribute("Alternate Number"), _
            BrowsableAttribute(True), _
            DataFieldBinding("ItemAlternateNumber")> _
    Public Property AlternateNumber() As Integer
        Get
            Return m_AlternateNumber
        End Get
        Set(ByVal Value As Integer)
            m_AlternateNumber = Value
        End Set
    End Property

#Region " Class Variables "

    Private m_AlternateID As String = String.Empty

#End Region

    <DataFieldBinding("ItemAlternateId")> _
    <CategoryAttribute("Default"), _
    DescriptionAttribute("Alternate Id"), _
    BrowsableAttribute(True)> _
    Public Property AlternateID() As String
        Get
            Return m_AlternateID
        End Get
        Set(ByVal Value As String)
            m_AlternateID = Value
        End Set
    End Property

#Region " Class Variables "

    Private m_ReportSequence As Integer = 0

#End Region

    <DataFieldBinding("ItemReportSequence")> _
    <CategoryAttribute("Default"), _
       BrowsableAttribute(True), _
       DescriptionAttribute("Report Sequence")> _
    Public Property ReportSequence() As Integer
        Get
            Return m_ReportSequence
        End Get
        Set(ByVal Value As Integer)
            m_ReportSequence = Value
        End Set
    End Property

#Region " Class Variables "

    Private m_BatchMultiplier As Decimal = 0

#End Region

    <DataFieldBinding("ItemBatchMultiplier")> _
        <CategoryAttribute("Default"), _
        BrowsableAttribute(True), _
        DescriptionAttribute("Batch Multiplier")> _
    Public Property BatchMultiplier() As Decimal
        Get
            Return m_BatchMultiplier
        End Get
        Set(ByVal Value As Decimal)
            m_BatchMultiplier = Value
        End Set
    End Property

#Region " Class Variables "

    Private m_UseTaxOverrides As Boolean = False

#End Region

    <DataFieldBinding("ItemUseTaxOverrides")> _
     <BrowsableAttribute(True), _
     DescriptionAttribute("Use Tax Overrides"), _
     CategoryAttribute("Default")> _
     Public Property UseTaxOverrides() As Boolean
        Get
            Return m_UseTaxOverrides
        End Get
        Set(ByVal Value As Boolean)
            m_UseTaxOverrides = Value
        End Set
    End Property

#Region " Class Variables "

    Private m_UseDiscountOverrides As Boolean = False

#End Region

    <DataFieldBinding("ItemUseDiscountOverrides")> _
    <CategoryAttribute("Default"), _
    BrowsableAttribute(True), _
    DescriptionAttribute("Use Discount Overrides")> _
    Public Property UseDiscountOverrides() As Boolean
        Get
            Return m_UseDiscountOverrides
        End Get
        Set(ByVal Value As Boolean)
            m_UseDiscountOverrides = Value
        End Set
    End Property

#Region " Class Variables "

    ''' <summary>
    ''' Both dictionaries are keyed by override number. On load that is each row's Number; the
    ''' CreateDefault methods use 1 up to the level count.
    ''' </summary>
    Private m_TaxOverrides As DataObjectDictionary(Of Integer, ItemTaxOverride) = Nothing
    Private m_DiscountOverrides As DataObjectDictionary(Of Integer, ItemDiscountOverride) = Nothing

#End Region

    <BrowsableAttribute(True), _
        CategoryAttribute("Default"), _
        DescriptionAttribute("Collection of Tax Overrides")> _
    Public ReadOnly Property TaxOverrides() As DataObjectDictionary(Of Integer, ItemTaxOverride)
        Get
            ' LoadTaxOverrides always leaves a dictionary behind, empty for an item whose ID is
            ' Guid.Empty, so a completed load never returns Nothing here.
            If m_TaxOverrides Is Nothing Then Call LoadTaxOverrides()
            Return m_TaxOverrides
        End Get
    End Property

    <BrowsableAttribute(True), _
    DescriptionAttribute("Collection of Discount Overrides"), _
    CategoryAttribute("Default")> _
    Public ReadOnly Property DiscountOverrides() As DataObjectDictionary(Of Integer, ItemDiscountOverride)
        Get
            ' Same lazy load as TaxOverrides, for discount overrides.
            If m_DiscountOverrides Is Nothing Then Call LoadDiscountOverrides()
            Return m_DiscountOverrides
        End Get
    End Property

#Region " Class Variables "
    ''' <summary>
    ''' Stays Nothing until PrepMinutesOverrides is read, and SavePrepTimeOverrides writes only when
    ''' it has been filled.
    ''' </summary>
    Private m_PrepMinutesOverrides As DataObjectList(Of ItemPrepTimeOverride) = Nothing
#End Region

#Region " Class Variables "

    Private m_PrepMinutes As Integer = 0

#End Region

    <CategoryAttribute("Default"), _
      BrowsableAttribute(True), _
      DataFieldBinding("ItemPrepMinutes"), _
      DescriptionAttribute("Prep Minutes")> _
    Public Property PrepMinutes() As Integer
        Get
            Return m_PrepMinutes
        End Get
        Set(ByVal Value As Integer)
            m_PrepMinutes = Value
        End Set
    End Property

#Region " Class Variables "

    Private m_Covers As Decimal = 0

#End Region

    <BrowsableAttribute(True), _
    DataFieldBinding("ItemCovers"), _
    CategoryAttribute("Default"), _
    DescriptionAttribute("Covers")> _
    Public Property Covers() As Decimal
        Get
            Return m_Covers
        End Get
        Set(ByVal Value As Decimal)
            m_Covers = Value
        End Set
    End Property

#Region " Class Variables "

    Private m_Points As Decimal = 0

#End Region

    <CategoryAttribute("Default"), _
            DataFieldBinding("ItemPoints"), _
        BrowsableAttribute(True), _
        DescriptionAttribute("Points")> _
    Public Property Points() As Decimal
        Get
            Return m_Points
        End Get
        Set(ByVal Value As Decimal)
            m_Points = Value
        End Set
    End Property

#Region " Class Variables "

    Private m_Barcode As String = String.Empty

#End Region

    <DataFieldBinding("ItemBarcode")> _
  <CategoryAttribute("Default"), _
      BrowsableAttribute(True), _
      DescriptionAttribute("Barcode")> _
    Public Property Barcode() As String
        Get
            Return m_Barcode
        End Get
        Set(ByVal Value As String)
            m_Barcode = Value
        End Set
    End Property

#Region " Class Variables "

    Private m_FoodCostFromRecipe As Boolean = False

#End Region

    <DataFieldBinding("ItemFoodCostFromRecipe"), _
            BrowsableAttribute(True), _
            CategoryAttribute("Default"), _
            DescriptionAttribute("Food cost from recipe")> _
    Public Property FoodCostFromRecipe() As Boolean
        Get
            Return m_FoodCostFromRecipe
        End Get
        Set(ByVal Value As Boolean)
            m_FoodCostFromRecipe = Value
        End Set
    End Property

#Region " Class Variables "

    Private m_FoodCost As Decimal = 0

#End Region

    <BrowsableAttribute(True), _
            CategoryAttribute("Default"), _
            DescriptionAttribute("Food cost"), _
            DataFieldBinding("ItemFoodCost")> _
    Public Property FoodCost() As Decimal
        Get
            Return m_FoodCost
        End Get
        Set(ByVal Value As Decimal)
            m_FoodCost = Value
        End Set
    End Property

#Region " Class Variables "

    Private m_Prices As DataObjectList(Of Price) = Nothing

#End Region

    <BrowsableAttribute(True), _
      CategoryAttribute("Default"), _
      DescriptionAttribute("Collection of prices for this item for all tiers")> _
    Public ReadOnly Property Prices() As DataObjectList(Of Price)
        Get
            ' Loads with the current PriceType, which decides whether rows from other price tier
            ' groups are left out; see LoadPrices.
            If m_Prices Is Nothing Then Call LoadPrices(Me.PriceType)
            Return m_Prices
        End Get
    End Property

    ''' <summary>
    ''' In VB this is the default property, so item(site) returns the prices of the tier the site
    ''' uses for this item's price tier group. IndexerName exposes it as Prices to languages that
    ''' use indexers.
    ''' </summary>
    <System.Runtime.CompilerServices.IndexerName("Prices")> _
    Default Public ReadOnly Property SitePrices(ByVal site As Site) As IList(Of Price)
        Get
            Dim filteredPrices As New List(Of Price)()

            ' Keeps a price when the site holds an entry for this item's tier group and that
            ' entry's tier is the price's tier. Example: the site maps group G to tier T2 and the
            ' item uses G; prices T1/1, T1/2, T2/1 and T2/2 give T2/1 and T2/2, in the order of
            ' Prices. A site with no entry for the group gives an empty list, new on every call.
            For Each itemPrice As Price In Me.Prices

                For Each tierGroup As PriceTierGroup In site.PriceTiers.Keys

                    If tierGroup.ID = Me.PriceTierGroupId Then

                        If itemPrice.PriceTierID = site.PriceTiers(tierGroup).ID Then
                            filteredPrices.Add(itemPrice)
                        End If
                    End If
                Next
            Next

            Return filteredPrices

        End Get

    End Property

    ''' <summary>
    ''' Only Tiered and its aliases filter by tier; every other type returns the whole list,
    ''' whatever tier each price holds. The list is new but holds the item's own Price objects, so
    ''' changing one changes the item's price.
    ''' </summary>
    Public Function GetPricesByTier(ByVal PriceTierId As Guid) As DataObjectList(Of Price)
        Dim ReturnVal As New DataObjectList(Of Price)
        If PriceType = PriceTypes.Tiered Then
            For Each itemPrice As Price In Prices
                If itemPrice.PriceTierID = PriceTierId Then ReturnVal.Add(itemPrice)
            Next
        Else
            For Each itemPrice As Price In Prices
                ReturnVal.Add(itemPrice)
            Next
        End If
        Return ReturnVal
    End Function

    ''' <summary>
    ''' priceLevel is a 1-based position in the site's filtered list, not a Price.Number. With three
    ''' prices, level 2 returns the second price and level 4 returns 0. Level 0 passes the count
    ''' test and then asks the list for index -1, which its indexer rejects. The site filter runs
    ''' twice per call.
    ''' </summary>
    Public Function GetPrice(ByVal site As Site, ByVal priceLevel As Integer) As Decimal

        Dim returnValue As Decimal = 0

        If Me(site).Count >= priceLevel Then returnValue = Me(site)(priceLevel - 1).Price

        Return returnValue

    End Function

    ''' <summary>
    ''' Shadows the base Number. Reading it on a new item whose number is still 0 stores the result
    ''' of GetNextAvailableNumber, a database query, so a read can change the item. That result is 0
    ''' while either category is missing, so the next read tries again. Code that reads Number
    ''' through a DeployableObject reference gets the base property and no allocation.
    ''' </summary>
    Public Overloads Property Number() As Integer
        Get
            If MyBase.Number = 0 AndAlso Me.IsNew Then MyBase.Number = GetNextAvailableNumber()

            Return MyBase.Number

        End Get
        Set(ByVal value As Integer)
            MyBase.Number = value
        End Set
    End Property

    ''' <summary>
    ''' None through ActiveOnDeploy are 0 to 5, and the last four names are aliases. Nothing in this
    ''' class uses the value to set or check StartDate and EndDate.
    ''' </summary>
    Public Enum DateUsageTypes As Integer
        None
        StartDate
        EndDate
        StartAndEndDate
        LocallyManaged
        ActiveOnDeploy
        AlwaysAvailable = None
        Blank = LocallyManaged
        EndDateOnly = EndDate
        EndDateAndStartDate = StartAndEndDate
    End Enum

#Region " Class Variables "

    Private m_DateUsageType As DateUsageTypes = DateUsageTypes.None

#End Region

    <CategoryAttribute("Default"), _
        DataFieldBinding("ItemDateUsageType"), _
        DescriptionAttribute("Gets or Sets how the Start and End date is set on the item."), _
           BrowsableAttribute(True)> _
    Public Property DateUsageType() As DateUsageTypes
        Get
            Return m_DateUsageType
        End Get
        Set(ByVal Value As DateUsageTypes)
            m_DateUsageType = Value
        End Set
    End Property

#Region " Class Variables "

    ''' <summary>
    ''' Both dates start at the same fixed default, so a new item's StartDate and EndDate are equal
    ''' until set.
    ''' </summary>
    Private m_StartDate As DateTime = CDate("01/01/1971")

#End Region

    <CategoryAttribute("Default"), _
        BrowsableAttribute(True), _
        DataFieldBinding("ItemStartDate"), _
        DescriptionAttribute("Gets or Sets the Start Date")> _
    Public Property StartDate() As DateTime
        Get
            Return m_StartDate
        End Get
        Set(ByVal Value As DateTime)
            m_StartDate = Value
        End Set
    End Property

#Region " Class Variables "

    Private m_EndDate As DateTime = CDate("01/01/1971")

#End Region

    <CategoryAttribute("Default"), _
       DataFieldBinding("ItemEndDate"), _
       DescriptionAttribute("Gets or Sets the Item End Date"), _
       BrowsableAttribute(True)> _
    Public Property EndDate() As DateTime
        Get
            Return m_EndDate
        End Get
        Set(ByVal Value As DateTime)
            m_EndDate = Value
        End Set
    End Property

#Region " Class Variables "

    Private m_Buttons As ButtonList(Of Button) = Nothing

#End Region

    ''' <summary>
    ''' Loaded on first read; LoadButtons replaces the whole list each time it is called.
    ''' </summary>
    <BrowsableAttribute(False)> _
    Public ReadOnly Property Buttons() As ButtonList(Of Button)
        Get
            If m_Buttons Is Nothing Then
                Call LoadButtons()
            End If
            Return m_Buttons
        End Get
    End Property

#Region " Class Variables "

    Private m_Coupons As CouponList(Of Coupon) = Nothing

#End Region

    ''' <summary>
    ''' Coupons are reached through this item's buttons; see LoadCoupons.
    ''' </summary>
    <BrowsableAttribute(False)> _
    Public ReadOnly Property Coupons() As CouponList(Of Coupon)
        Get
            If m_Coupons Is Nothing Then
                Call LoadCoupons()
            End If
            Return m_Coupons
        End Get
    End Property

    <BrowsableAttribute(True), _
    CategoryAttribute("Default"), _
    DescriptionAttribute("Collection of Prep Minutes Overrides")> _
    Public ReadOnly Property PrepMinutesOverrides() As DataObjectList(Of ItemPrepTimeOverride)
        Get
            If m_PrepMinutesOverrides Is Nothing Then Call LoadPrepMinutesOverrides()
            Return m_PrepMinutesOverrides
        End Get
    End Property

    ''' <summary>
    ''' Reuses and clears an existing list, so a caller holding it sees the reload. An item whose ID
    ''' is Guid.Empty ends with an empty list and runs no query.
    ''' </summary>
    Private Sub LoadPrepMinutesOverrides()

        If m_PrepMinutesOverrides Is Nothing Then
            m_PrepMinutesOverrides = New DataObjectList(Of ItemPrepTimeOverride)
        Else
            m_PrepMinutesOverrides.Clear()
        End If

        If Me.ID <> Guid.Empty Then

            Dim sql As String = String.Empty
            Dim tmpOverride As New ItemPrepTimeOverride
            'Gets a builder to create a sql query
            Dim builder As QueryBuilder = tmpOverride.QueryBuilder
            Dim queryPartFilter As SqlParameter = Nothing
            'add part to the query
            builder.AppendWhere(builder.GetQualifiedColumn("ItemId") & " = @ItemID")
            queryPartFilter = New SqlParameter("@ItemID", Me.ID)
            sql = builder.GetSelectQuery

            'query the database
            Using OverrideTable As DataTable = Me.Connection.ExecuteDataTable(sql, queryPartFilter)

                ' Each row becomes its own override object; rows for the same site are not merged.
                For Each OverrideRow As DataRow In OverrideTable.Rows
                    Dim PrepOverride As New ItemPrepTimeOverride
                    PrepOverride.Fill(OverrideRow)
                    m_PrepMinutesOverrides.Add(PrepOverride)
                Next

            End Using

        End If

    End Sub

#Region " Class Constructors "

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal UniqueID As Guid)
        MyBase.New(UniqueID)
    End Sub

    ''' <summary>
    ''' Creates an empty GlobalItem up front, so GlobalItemName and GlobalItemDescription can be set
    ''' before any global item exists in the database.
    ''' </summary>
    Public Sub New(ByVal ItemName As String)
        MyBase.New()
        Me.Name = ItemName
        Me.m_GlobalItem = New GlobalItem()
    End Sub
#End Region

    ''' <summary>
    ''' Copies every field and, since CopyAll is True, the source's prices, overrides and tag links
    ''' too. See Copy for which objects end up shared.
    ''' </summary>
    Public Sub New(ByVal SourceItem As Item)
        MyBase.New()
        Call Copy(SourceItem, True)
    End Sub

    ''' <summary>
    ''' Copies the source, then resets Number to 0, so the next read of Number on a new item
    ''' allocates a fresh number. CopyItemTags ran inside Copy before ConceptID changed, so it used
    ''' whatever Concept the item had at that moment.
    ''' </summary>
    Friend Sub New(ByVal ThisConceptID As Guid, ByVal SourceItem As Item)
        MyBase.New()
        Call Copy(SourceItem, True)
        ConceptID = ThisConceptID
        Number = 0
    End Sub

    ''' <summary>
    ''' When asked for, the defaults replace the override dictionaries outright, so the TaxOverrides
    ''' and DiscountOverrides getters never load them from the database afterwards.
    ''' </summary>
    Friend Sub New(ByVal ThisConceptID As Guid, ByVal ItemName As String, ByVal CreateDefaultOverrides As Boolean)
        Me.New(ItemName)
        ConceptID = ThisConceptID
        Number = 0
        'default discount overrides are set to 15 and tax overrides are set to 4 (Free Tax, Tax1, Tax2, Tax3);
        If CreateDefaultOverrides Then
            CreateDefaultDiscountOverrides()
            CreateDefaultTaxOverrides()
        End If
    End Sub

    ''' <summary>
    ''' Each value passes through this item's property setters. Reading the source's category and
    ''' price tier group properties may load them from the database first.
    ''' </summary>
    Public Overloads Sub Copy(ByVal SourceItem As Item, Optional ByVal CopyAll As Boolean = True)
        MyBase.Copy(SourceItem, CopyAll)

        If SourceItem IsNot Nothing Then
            With SourceItem

                Me.AlternateNumber = .AlternateNumber
                Me.Barcode = .Barcode
                Me.BatchMultiplier = .BatchMultiplier
                Me.CellDescription = .CellDescription
                Me.Covers = .Covers
                Me.DateUsageType = .DateUsageType
                Me.EndDate = .EndDate
                Me.FoodCost = .FoodCost
                Me.FoodCostFromRecipe = .FoodCostFromRecipe
                ' Order matters here. The object setter copies the object and its name, and the ID
                ' setter then keeps that shared object because the IDs match. For a source without
                ' a category, the ID setter creates a bare one with Guid.Empty. The name copied
                ' after that wins over both.
                Me.MajorCategory = .MajorCategory
                Me.MajorCategoryID = .MajorCategoryID
                Me.MajorCategoryName = .MajorCategoryName
                Me.MasterItemNumber = .MasterItemNumber
                Me.MinorCategory = .MinorCategory
                Me.MinorCategoryID = .MinorCategoryID
                Me.MinorCategoryName = .MinorCategoryName
                Me.Points = .Points
                Me.PrepMinutes = .PrepMinutes
                ' Goes through FixPrices when the types differ, which trims this item's prices
                ' only if they are already loaded.
                Me.PriceType = .PriceType
                Me.ReportSequence = .ReportSequence
                Me.StartDate = .StartDate
                Me.UseDiscountOverrides = .UseDiscountOverrides
                Me.UseTaxOverrides = .UseTaxOverrides
                ' Shares the source's group object. It is set after PriceType, so the pair ends up
                ' matching the source.
                Me.PriceTierGroup = .PriceTierGroup
                Me.AlternateID = .AlternateID

                ' With CopyAll False, only the fields above are copied; prices, overrides and tag
                ' links stay as they were.
                If CopyAll Then
                    Call CopyAssociatedObjects(SourceItem)
                End If

            End With
        End If
    End Sub

    ''' <summary>
    ''' The four copies run in this order. Each replaces what this item holds, except tag links,
    ''' which are added to the existing ones.
    ''' </summary>
    Public Sub CopyAssociatedObjects(ByVal SourceItem As Item)
        If SourceItem IsNot Nothing Then
            Call CopyPrices(SourceItem)
            Call CopyDiscountOverrides(SourceItem)
            Call CopyTaxOverrides(SourceItem)
            Call CopyItemTags(SourceItem)
        End If
    End Sub

    ''' <summary>
    ''' Reading Prices here loads this item's stored prices just before Clear discards them, and the
    ''' source's prices load too if needed. Each price is rebuilt through the Price copy
    ''' constructor, so the two items never share a price object.
    ''' </summary>
    Public Sub CopyPrices(ByVal SourceItem As Item)
        If SourceItem IsNot Nothing Then
            With SourceItem
                Prices.Clear(True)
                For Each itemPrice As Price In .Prices
                    Prices.Add(New Price(itemPrice))
                Next
            End With
        End If
    End Sub

    ''' <summary>
    ''' Uses each override's Number as the key, not the source key; after LoadDiscountOverrides the
    ''' two are the same.
    ''' </summary>
    Public Sub CopyDiscountOverrides(ByVal SourceItem As Item)
        If SourceItem IsNot Nothing Then
            With SourceItem
                DiscountOverrides.Clear(True)
                For Each discountNumber As Integer In SourceItem.DiscountOverrides.Keys
                    DiscountOverrides.Add(SourceItem.DiscountOverrides(discountNumber).Number, New ItemDiscountOverride(SourceItem.DiscountOverrides(discountNumber)))
                Next
            End With
        End If
    End Sub

    ''' <summary>
    ''' Adds links for this item's current ID next to any it already has; nothing is removed. ToList
    ''' takes a snapshot first, so the loop can add to the collection it reads from. If the ID is
    ''' still Guid.Empty, the new links wait for SaveItemTagItems, which claims empty-ID links.
    ''' </summary>
    Public Sub CopyItemTags(ByVal SourceItem As Item)
        If SourceItem IsNot Nothing Then
            With SourceItem
                For Each sourceTagItem As ItemTagItem In Me.Concept.ItemTagItems.Where(Function(i) i.ItemID = SourceItem.ID).ToList()
                    Dim itmTagItem As New ItemTagItem
                    itmTagItem.ItemID = Me.ID
                    itmTagItem.ItemTagID = sourceTagItem.ItemTagID
                    Me.Concept.ItemTagItems.Add(itmTagItem)
                Next
            End With
        End If
    End Sub

    ''' <summary>
    ''' Same as CopyDiscountOverrides, keyed by each tax override's Number.
    ''' </summary>
    Public Sub CopyTaxOverrides(ByVal SourceItem As Item)
        If SourceItem IsNot Nothing Then
            With SourceItem
                TaxOverrides.Clear(True)
                For Each taxNumber As Integer In SourceItem.TaxOverrides.Keys
                    TaxOverrides.Add(SourceItem.TaxOverrides(taxNumber).Number, New ItemTaxOverride(SourceItem.TaxOverrides(taxNumber)))
                Next
            End With
        End If
    End Sub

    ''' <summary>
    ''' Replaces any loaded dictionary with one entry per tax level, 1 to TaxTier.TaxLevelCount,
    ''' each built with False.
    ''' </summary>
    Public Sub CreateDefaultTaxOverrides()
        m_TaxOverrides = New DataObjectDictionary(Of Integer, ItemTaxOverride)
        For i As Integer = 1 To TaxTier.TaxLevelCount
            m_TaxOverrides.Add(i, New ItemTaxOverride(i, False))

        Next

    End Sub

    ''' <summary>
    ''' Same as CreateDefaultTaxOverrides, for discount levels 1 to DiscountTier.DiscountLevelCount.
    ''' </summary>
    Public Sub CreateDefaultDiscountOverrides()
        m_DiscountOverrides = New DataObjectDictionary(Of Integer, ItemDiscountOverride)
        For i As Integer = 1 To DiscountTier.DiscountLevelCount
            m_DiscountOverrides.Add(i, New ItemDiscountOverride(i, False))
        Next
    End Sub

    ''' <summary>
    ''' Returns 0 without a query when either category is missing; reading both categories may load
    ''' them. Otherwise it scans the concept's existing numbers in ascending order and returns the
    ''' first gap at or after a start value. Example: with range 100 to 199 and 100, 101 and 103 in
    ''' use, the result is 102. The upper bound limits only the query, so a fully used range 100 to
    ''' 199 gives 200.
    ''' </summary>
    Public Function GetNextAvailableNumber() As Integer

        Dim returnValue As Integer = 0
        Dim query As String

        'Declare the necessary parameters
        Dim parameters As New List(Of SqlParameter)

        'Declare a string builder to build the query
        Dim queryBuilder As New StringBuilder

        If Me.MinorCategory IsNot Nothing AndAlso Me.MajorCategory IsNot Nothing Then

            ' The concept parameter is always sent; the range parameters are sent only when a
            ' range applies, matching the WHERE clause chosen below.
            parameters.Add(New SqlParameter("@ConceptID", Me.ConceptID))

            ' Integer bounds compared with Nothing mean "non-zero", so a bound of 0 counts as
            ' unset. The minor range is used when both of its bounds are set, else the major
            ' range.
            If Me.MajorCategory.InventoryStart <> Nothing AndAlso Me.MajorCategory.InventoryEnd <> Nothing OrElse Me.MinorCategory.InventoryStart <> Nothing AndAlso Me.MinorCategory.InventoryEnd <> Nothing Then

                'Try to get inventory range from Minor Category first.

                If Me.MinorCategory.InventoryStart <> Nothing AndAlso Me.MinorCategory.InventoryEnd <> Nothing Then

                    parameters.Add(New SqlParameter("@RangeStart", Me.MinorCategory.InventoryStart))
                    parameters.Add(New SqlParameter("@RangeEnd", Me.MinorCategory.InventoryEnd))

                Else

                    parameters.Add(New SqlParameter("@RangeStart", Me.MajorCategory.InventoryStart))
                    parameters.Add(New SqlParameter("@RangeEnd", Me.MajorCategory.InventoryEnd))

                End If

            End If

            ' Only the number column is needed, and the ascending order is what the gap scan below
            ' depends on.
            queryBuilder.Append("SELECT t.ItemOverrideNumber")
            queryBuilder.Append(" FROM [MELVAVEL.Items] t")

            If Me.MajorCategory.InventoryStart <> Nothing AndAlso Me.MajorCategory.InventoryEnd <> Nothing OrElse Me.MinorCategory.InventoryStart <> Nothing AndAlso Me.MinorCategory.InventoryEnd <> Nothing Then

                queryBuilder.Append(" WHERE t.ConceptId = @ConceptID AND t.ItemOverrideNumber BETWEEN @RangeStart AND @RangeEnd")

            Else

                ' With no range, every positive number in the concept is scanned.
                queryBuilder.Append(" WHERE t.ConceptId = @ConceptID AND t.ItemOverrideNumber > 0")

            End If

            queryBuilder.Append(" ORDER BY t.ItemOverrideNumber ASC")

            query = queryBuilder.ToString()

            Using results As DataTable = Me.Connection.ExecuteDataTable(query, parameters.ToArray)

                ' The start value has its own tests, on InventoryEnd and InventoryStart
                ' separately. It is 1 when neither category has an end, the major start when the
                ' major has a start and the minor has no end, and the minor start otherwise.
                If Me.MajorCategory.InventoryEnd = Nothing AndAlso Me.MinorCategory.InventoryEnd = Nothing Then
                    'If a range was not found for either the Major Category or the Minor Category, then start at 1.

                    returnValue = 1

                Else

                    If Me.MajorCategory.InventoryStart <> Nothing AndAlso Me.MinorCategory.InventoryEnd = Nothing Then

                        'If we get here, then the Minor Category Range was irrelevant, so use the major category range.
                        returnValue = Me.MajorCategory.InventoryStart

                    Else

                        'If we get here, then the Minor Category Range was valid, so use the minor category range.
                        returnValue = Me.MinorCategory.InventoryStart

                    End If

                End If

                ' An equal number pushes the candidate up by one, a lower one is passed over, and
                ' the first higher one ends the scan. A repeated number, say 102 twice, matches
                ' once and is then passed over as lower than 103.
                For Each itemRow As DataRow In results.Rows

                    If itemRow("ItemOverrideNumber") = returnValue Then

                        returnValue += 1

                    ElseIf itemRow("ItemOverrideNumber") < returnValue Then

                        Continue For

                    Else

                        Exit For

                    End If

                Next

            End Using

        End If

        Return returnValue

    End Function

    ''' <summary>
    ''' Both categories must be non-Nothing, since their bounds are read without a check. Returns
    ''' how many items in the concept hold ItemNumber, limited to the range when one applies, so a
    ''' number outside the range counts 0. COUNT without GROUP BY always yields one row, so the -1
    ''' start is replaced whenever the query runs.
    ''' </summary>
    Public Function IsNumberAvailable(ByVal ItemNumber As Integer) As Integer

        'Local Vars
        Dim query As String
        Dim returnVal As Integer
        Dim parameters As New List(Of SqlParameter)
        Dim queryBuilder As New StringBuilder


        'Initialize Return Value
        returnVal = -1

        parameters.Add(New SqlParameter("@ConceptID", Me.ConceptID))

        ' Chooses the range with the same minor-first rule as GetNextAvailableNumber, and sends
        ' the range parameters only when the WHERE below uses them.
        If Me.MajorCategory.InventoryStart <> Nothing AndAlso Me.MajorCategory.InventoryEnd <> Nothing OrElse Me.MinorCategory.InventoryStart <> Nothing AndAlso Me.MinorCategory.InventoryEnd <> Nothing Then

            'Try to get inventory range from Minor Category first.

            If Me.MinorCategory.InventoryStart <> Nothing AndAlso Me.MinorCategory.InventoryEnd <> Nothing Then

                parameters.Add(New SqlParameter("@RangeStart", Me.MinorCategory.InventoryStart))
                parameters.Add(New SqlParameter("@RangeEnd", Me.MinorCategory.InventoryEnd))

            Else

                parameters.Add(New SqlParameter("@RangeStart", Me.MajorCategory.InventoryStart))
                parameters.Add(New SqlParameter("@RangeEnd", Me.MajorCategory.InventoryEnd))

            End If

        End If

        parameters.Add(New SqlParameter("@ItemNumber", ItemNumber))

        queryBuilder.Append("SELECT ISNULL(COUNT(t.ItemOverrideNumber), 0) as ItemNumberCount")
        queryBuilder.Append(" FROM [MELVAVEL.Items] t")

        If Me.MajorCategory.InventoryStart <> Nothing AndAlso Me.MajorCategory.InventoryEnd <> Nothing OrElse Me.MinorCategory.InventoryStart <> Nothing AndAlso Me.MinorCategory.InventoryEnd <> Nothing Then

            queryBuilder.Append(" WHERE t.ConceptId = @ConceptID AND t.ItemOverrideNumber BETWEEN @RangeStart AND @RangeEnd AND t.ItemOverrideNumber = @ItemNumber")

        Else

            queryBuilder.Append(" WHERE t.ConceptId = @ConceptID AND t.ItemOverrideNumber = @ItemNumber")

        End If

        query = queryBuilder.ToString()

        Using results As DataTable = Me.Connection.ExecuteDataTable(query, parameters.ToArray)

            For Each itemRow As DataRow In results.Rows

                returnVal = CInt(itemRow("ItemNumberCount"))
                'return the number count (if results echo out a 1, then this number is unavailable. if 0 no item number exists, therefor it is available);

            Next

        End Using

        Return returnVal

    End Function

    ''' <summary>
    ''' The keys of priceTierMappings must be non-Nothing tiers of the new group, as many as it has.
    ''' Each value is the item's current tier to take prices from, or Nothing for a tier with no
    ''' source. All checks run before anything changes, so a throw leaves the item untouched. The
    ''' result replaces m_Prices directly and is not saved here.
    ''' </summary>
    Public Sub SetPriceTierGroup(ByVal newPriceTierGroup As PriceTierGroup, ByVal priceTierMappings As Dictionary(Of PriceTier, PriceTier))
        'Valid the input
        For Each mappedTier As PriceTier In priceTierMappings.Keys

            'Validate that the new price tier group is not null and belongs to the new price tier group.
            If mappedTier Is Nothing OrElse mappedTier.PriceTierGroupId <> newPriceTierGroup.ID Then

                Throw New InvalidExpressionException("You must map the valus of the priceTierMappings from the target price tier group")

            End If

        Next

        'The mapping list must include all price tiers from the new price tier group
        If priceTierMappings.Count <> newPriceTierGroup.PriceTiers.Count Then

            Throw New InvalidExpressionException("Target price tier group and mappings length do not match")

        End If

        'Backup the prices collection
        Dim backupPrices As New DataObjectList(Of Price)()

        'Remap the prices
        For Each oldPriceTier As PriceTier In priceTierMappings.Keys

            'If to a new price tier, add defaultprices.
            If priceTierMappings(oldPriceTier) Is Nothing Then

                ' The new tier gets one price at level 1 with the amount of the first current
                ' price. With no current prices, CreateDefaultsForItems is called for the tier
                ' instead, and nothing is added to the new list in that branch.
                If Me.Prices.Count > 0 Then
                    'Default to the first setting
                    backupPrices.Add(New Price(1, Me.Prices(0).Price, oldPriceTier.ID))
                Else
                    Dim singleItemList As New ItemList(Of Item)
                    singleItemList.Add(Me)
                    oldPriceTier.CreateDefaultsForItems(singleItemList, Me.Concept.PriceLevels, 0)
                End If

            Else

                'price tiers are different, so remap from old price tier to new tier
                If oldPriceTier.ID <> priceTierMappings(oldPriceTier).ID Then

                    ' Each price of the mapped old tier is copied to the new tier with its level
                    ' number and amount. Example: old tier X with 1 = 5 and 2 = 6, mapped to new
                    ' tier A, gives A/1 = 5 and A/2 = 6.
                    For Each priceLevel As Price In Me.Prices

                        If priceLevel.PriceTierID = priceTierMappings(oldPriceTier).ID Then

                            backupPrices.Add(New Price(priceLevel.Number, priceLevel.Price, oldPriceTier.ID))

                        End If

                    Next

                Else

                    ' A tier mapped to itself keeps its own prices.
                    backupPrices.AddRange(Me.Prices.Where(Function(p) p.PriceTierID = oldPriceTier.ID))

                End If

            End If

        Next

        ' The group and the prices change together at the end. FixPrices is not run here, so the
        ' list keeps every level until a save or a type change trims it.
        Me.PriceTierGroup = newPriceTierGroup

        'Accept new prices
        Me.m_Prices = backupPrices

    End Sub

    Private Sub FixPrices(ByVal ePriceType As PriceTypes)

        'If the Prices objects has not been loaded, then any changes will need to made in
        'the method that loads the prices, based on the price type. This might cause problems
        'if the price type is changing in the middle of a client session and the prices
        'have not yet been loaded!
        If m_Prices IsNot Nothing Then
            ' Aliases reach the same cases, since they share values. Every kept price is rebuilt
            ' through the three-value constructor from its level number, amount and tier only.
            Select Case ePriceType
                Case PriceTypes.Tiered
                    'Do nothing
                Case PriceTypes.TieredSingleLevel
                    ' Priceindex never changes, so this keeps every level-1 price, one per tier.
                    ' Example: T1/1 = 5, T1/2 = 6 and T2/1 = 7 become T1/1 = 5 and T2/1 = 7.
                    Dim Priceindex As Integer = 1
                    Dim pricesNew As New DataObjectList(Of Price)
                    For Each Pricelevel As Price In m_Prices
                        If Pricelevel.Number = Priceindex Then
                            pricesNew.Add(New Price(Pricelevel.Number, Pricelevel.Price, Pricelevel.PriceTierID))
                        Else
                            'Skip
                        End If
                    Next
                    m_Prices = pricesNew
                Case PriceTypes.LeveledSingleTier
                    ' Keeps every price of the first tier in list order, which after LoadPrices is
                    ' the earliest created tier.
                    Dim firstPriceTierID As Guid = Guid.Empty
                    Dim pricesNew As New DataObjectList(Of Price)
                    For Each Pricelevel As Price In m_Prices
                        If firstPriceTierID = Guid.Empty Then
                            firstPriceTierID = Pricelevel.PriceTierID
                            pricesNew.Add(New Price(Pricelevel.Number, Pricelevel.Price, Pricelevel.PriceTierID))
                        Else
                            If Pricelevel.PriceTierID = firstPriceTierID Then
                                pricesNew.Add(New Price(Pricelevel.Number, Pricelevel.Price, Pricelevel.PriceTierID))
                            Else
                                'Skip
                            End If
                        End If
                    Next
                    m_Prices = pricesNew
                Case PriceTypes.SinglePrice
                    'Default to the first tier
                    Dim firstPriceTierID As Guid = Guid.Empty
                    ' Keeps only the first price. m_Prices is replaced inside the loop, so an
                    ' empty list is left as it was.
                    Dim pricesNew As New DataObjectList(Of Price)
                    For Each Pricelevel As Price In m_Prices
                        If firstPriceTierID = Guid.Empty Then
                            firstPriceTierID = Pricelevel.PriceTierID
                            pricesNew.Add(New Price(Pricelevel.Number, Pricelevel.Price, Pricelevel.PriceTierID))
                            m_Prices = pricesNew
                            Exit For
                        End If
                    Next

                Case PriceTypes.LocallyManaged
                    ' Keeps a single entry at the first price's level and tier, with its amount
                    ' set to 0.
                    Dim firstPriceTierID As Guid = Guid.Empty
                    Dim pricesNew As New DataObjectList(Of Price)
                    For Each Pricelevel As Price In m_Prices
                        If firstPriceTierID = Guid.Empty Then
                            firstPriceTierID = Pricelevel.PriceTierID
                            pricesNew.Add(New Price(Pricelevel.Number, 0, Pricelevel.PriceTierID))
                            m_Prices = pricesNew
                            Exit For
                        End If
                    Next

                ' BYFLAG through Timed land here. The list is left unchanged, and Debug.Assert
                ' reports only in debug builds.
                Case Else
                    Debug.Assert(False, "Unknown PriceType")
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Shared by all Item instances: the column map is built once, on the first use of
    ''' BaseQueryBuilder, and then reused.
    ''' </summary>
    Private Shared m_QueryBuilder As QueryBuilder = Nothing

    Protected Overrides ReadOnly Property BaseQueryBuilder() As QueryBuilder
        Get
            If m_QueryBuilder Is Nothing Then
                m_QueryBuilder = CreatePrivateQueryBuilder()
            End If
            Return m_QueryBuilder
        End Get
    End Property

    ''' <summary>
    ''' Builds the column map for [MELVAVEL.Items]. Each entry is a column, a property and optional
    ''' flags.
    ''' </summary>
    Private Function CreatePrivateQueryBuilder() As QueryBuilder

        ' Starts from the base builder's columns. Category names are mapped twice: the joined name
        ' for reading, and the table's own column flagged Hidden. The joins are LEFT OUTER, so an
        ' item with no matching category or global item still loads.
        Dim builder As New QueryBuilder(MyBase.BaseQueryBuilder)
        With builder
            .Table = "MELVAVEL.Items"

            .Schema.Rows.Add(New Object() {"ItemId", "ID", ColumnFlags.ReadOnly Or ColumnFlags.Identity Or ColumnFlags.Secured Or ColumnFlags.Hidden})
            .Schema.Rows.Add(New Object() {"GlobalItemId", "GlobalItemID", ColumnFlags.ReadOnly Or ColumnFlags.Secured Or ColumnFlags.Hidden Or ColumnFlags.Part})
            .Schema.Rows.Add(New Object() {"ItemName", "Name"})
            .Schema.Rows.Add(New Object() {"ItemDescription", "Description"})
            .Schema.Rows.Add(New Object() {"ItemOverrideNumber", "Number"})
            .Schema.Rows.Add(New Object() {"mj.MajorCategoryName AS 'MajorCategoryName'", "MajorCategoryName", ColumnFlags.ReadOnly})
            .Schema.Rows.Add(New Object() {"MajorCategoryName", "MajorCategoryName", ColumnFlags.Hidden})
            .Schema.Rows.Add(New Object() {"mc.MinorCategoryName AS 'MinorCategoryName'", "MinorCategoryName", ColumnFlags.ReadOnly})
            .Schema.Rows.Add(New Object() {"MinorCategoryName", "MinorCategoryName", ColumnFlags.Hidden})

            Dim SelectJoin As New StringBuilder(.SelectJoin)

            With SelectJoin
                .Append(" LEFT OUTER JOIN [MELVAVEL.MajorCategories] mj ON mj.MajorCategoryId = ")
                .Append(builder.GetQualifiedColumn("MajorCategoryId"))
                .Append(" LEFT OUTER JOIN [MELVAVEL.MinorCategories] mc ON mc.MinorCategoryId = ")
                .Append(builder.GetQualifiedColumn("MinorCategoryId"))
                .Append(" LEFT OUTER JOIN [MELVAVEL.Globals.Items] i ON i.GlobalItemId = ")
                .Append(builder.GetQualifiedColumn("GlobalItemId"))
            End With

            .SelectJoin = SelectJoin.ToString()

            ' Columns declared with DataFieldBinding attributes are bound last, through whichever
            ' instance first built the map.
            Me.BindAttributes(builder)

        End With

        Return builder

    End Function

    ''' <summary>
    ''' After the base load, discount and tax overrides and the global item load at once; prices,
    ''' prep time overrides, buttons and coupons stay lazy. Loading the global item can overwrite
    ''' Name, Description, Number and AlternateNumber.
    ''' </summary>
    Public Overrides Sub LoadAssociatedObjects()
        Call MyBase.LoadAssociatedObjects()
        Call LoadDiscountOverrides()
        Call LoadTaxOverrides()
        Call LoadGlobalItem()
    End Sub

    ''' <summary>
    ''' Does nothing without a GlobalItemID. Each matching row replaces the cached global item, so
    ''' with several rows the last one wins; with no row nothing changes at all.
    ''' </summary>
    Public Sub LoadGlobalItem()

        If GlobalItemID <> Guid.Empty Then

            Dim query As String = String.Empty
            Dim filter As SqlParameter = Nothing

            Dim tmpGlobalItem As New GlobalItem

            With tmpGlobalItem.QueryBuilder

                .AppendWhere(.GetQualifiedColumn("GlobalItemId") & " = @GlobalItemId")
                filter = New SqlParameter("@GlobalItemId", GlobalItemID)

                query = .GetSelectQuery

            End With

            Using GlobalItemTable As DataTable = Me.Connection.ExecuteDataTable(query, filter)
                'IF we got the correct ID, then the query above should take a look at the GlobalItem table, and get all records with the globalItemID specified in the GlobalItem object
                For Each GlobalItemRow As DataRow In GlobalItemTable.Rows

                    Dim globalItems As New GlobalItem
                    globalItems.Fill(GlobalItemRow)

                    'then the GlobalItem element is filled with the Items data, but we will set a few of the itemns base elements like 'name', 'description', 'itemNumber', and 'AlternateNumber'to the GlobalItem associated data.
                    Me.m_GlobalItem = globalItems
                    Me.Name = m_GlobalItem.Name
                    Me.Description = m_GlobalItem.Description
                    Me.Number = m_GlobalItem.Number
                    Me.AlternateNumber = m_GlobalItem.AlternateNumber

                Next
            End Using

        End If
    End Sub

    ''' <summary>
    ''' The priceType parameter decides whether the query is limited to PriceTierGroupId, while the
    ''' trim at the end uses Me.PriceType. VB names ignore case, so only the Me. qualifier separates
    ''' the property from the parameter.
    ''' </summary>
    Public Sub LoadPrices(ByVal priceType As PriceTypes)

        If m_Prices Is Nothing Then
            m_Prices = New DataObjectList(Of Price)
        Else
            m_Prices.Clear()
        End If

        ' An item whose ID is Guid.Empty keeps an empty list and runs no query.
        If Me.ID <> Guid.Empty Then

            Dim tmpPrice As New Price
            'Gets a builder to create a sql query
            Dim builder As QueryBuilder = tmpPrice.QueryBuilder
            Dim sql As New StringBuilder
            'add part to the query
            builder.AppendWhere(builder.GetQualifiedColumn("ItemId") & " = @ItemID")
            sql.Append(" INNER JOIN [MELVAVEL.PriceTiers] ON [MELVAVEL.PriceTiers].PriceTierId = ")
            sql.Append(builder.GetQualifiedColumn("PriceTierId"))

            'What is going on here is we are getting the prices only for the price tier group that the item is bound to
            'So now we will only return the prices for specifc price group.

            Select Case priceType
                ' VB's Select Case has no fall-through, so these three cases add nothing, and
                ' those types load the item's prices from every tier group. Only Tiered and
                ' TieredSingleLevel add the group condition, which goes into the join's ON clause.
                ' The @PriceTierGroupId parameter is sent either way.
                Case PriceTypes.LeveledSingleTier
                Case PriceTypes.LocallyManaged
                Case PriceTypes.SinglePrice
                Case PriceTypes.Tiered
                    sql.Append(" AND [MELVAVEL.PriceTiers].PriceTierGroupId = @PriceTierGroupId")
                Case PriceTypes.TieredSingleLevel
                    sql.Append(" AND [MELVAVEL.PriceTiers].PriceTierGroupId = @PriceTierGroupId")
            End Select

            builder.AppendJoin(sql.ToString)

            ' Ordering by tier creation, then by level number, fixes the list order. FixPrices
            ' treats the first tier in this order as the one to keep, and SitePrices and GetPrice
            ' see the same order.
            builder.AppendOrderBy("[MELVAVEL.PriceTiers].CreatedDate")
            builder.AppendOrderBy("PriceLevelNumber")
            'Select the item from the database
            Using PriceTable As DataTable = Me.Connection.ExecuteDataTable(builder.GetSelectQuery, New SqlParameter("@ItemID", Me.ID), New SqlParameter("@PriceTierGroupId", PriceTierGroupId))

                For Each PriceRow As DataRow In PriceTable.Rows
                    Dim myPrice As New Price
                    myPrice.Fill(PriceRow)
                    m_Prices.Add(myPrice)
                Next
            End Using

            ' Trims with the property, not the parameter, so a load asked for another type still
            ' ends in the stored type's shape.
            Call FixPrices(Me.PriceType)

        End If
    End Sub

    ''' <summary>
    ''' Loads every price of the item with no tier join and no group filter, ordered by level number
    ''' only, then trims with the current PriceType. The empty join string adds nothing to the
    ''' query.
    ''' </summary>
    Public Sub LoadSinglePrice()
        If m_Prices Is Nothing Then
            m_Prices = New DataObjectList(Of Price)
        Else
            m_Prices.Clear()
        End If
        If Me.ID <> Guid.Empty Then
            Dim tmpPrice As New Price
            'Gets a builder to create a sql query
            Dim builder As QueryBuilder = tmpPrice.QueryBuilder
            Dim sql As New StringBuilder
            'add part to the query
            builder.AppendWhere(builder.GetQualifiedColumn("ItemId") & " = @ItemID")
            builder.AppendJoin(sql.ToString)
            builder.AppendOrderBy("PriceLevelNumber")
            'Select the item from the database
            Using PriceTable As DataTable = Me.Connection.ExecuteDataTable(builder.GetSelectQuery, New SqlParameter("@ItemID", Me.ID))

                For Each PriceRow As DataRow In PriceTable.Rows
                    Dim myPrice As New Price
                    myPrice.Fill(PriceRow)
                    m_Prices.Add(myPrice)
                Next
            End Using
            Call FixPrices(PriceType)
        End If

    End Sub

    ''' <summary>
    ''' Same reuse-and-clear as LoadTaxOverrides. Rows come in DiscountNumber order and are keyed by
    ''' each override's Number.
    ''' </summary>
    Public Sub LoadDiscountOverrides()

        If m_DiscountOverrides Is Nothing Then
            m_DiscountOverrides = New DataObjectDictionary(Of Integer, ItemDiscountOverride)
        Else
            m_DiscountOverrides.Clear()
        End If

        If Me.ID <> Guid.Empty Then

            Dim tmpDiscount As New ItemDiscountOverride
            'Gets a builder to create a sql query
            Dim builder As QueryBuilder = tmpDiscount.QueryBuilder
            Dim sql As String = String.Empty
            Dim queryPartFilter As SqlParameter = Nothing
            'add part to the query
            builder.AppendWhere(builder.GetQualifiedColumn("ItemId") & " = @ItemID")
            builder.AppendOrderBy("DiscountNumber")
            queryPartFilter = New SqlParameter("@ItemID", Me.ID)
            sql = builder.GetSelectQuery

            'query the database
            Using EmployeeTable As DataTable = Me.Connection.ExecuteDataTable(sql, queryPartFilter)

                'Reads each row that was returned from the server.;
                For Each EmployeeRow As DataRow In EmployeeTable.Rows
                    Dim EmpDiscount As New ItemDiscountOverride
                    EmpDiscount.Fill(EmployeeRow)
                    m_DiscountOverrides.Add(EmpDiscount.Number, EmpDiscount)
                Next

            End Using

        End If

    End Sub

    ''' <summary>
    ''' Reuses and clears an existing dictionary, so a caller holding it sees the reload. An item
    ''' whose ID is Guid.Empty gets an empty one and runs no query.
    ''' </summary>
    Public Sub LoadTaxOverrides()

        If m_TaxOverrides Is Nothing Then
            m_TaxOverrides = New DataObjectDictionary(Of Integer, ItemTaxOverride)
        Else
            m_TaxOverrides.Clear()
        End If

        If Me.ID <> Guid.Empty Then

            Dim tmpTax As New ItemTaxOverride
            'Gets a builder to create a sql query
            Dim builder As QueryBuilder = tmpTax.QueryBuilder
            Dim sql As String = String.Empty
            Dim queryPartFilter As SqlParameter = Nothing
            'add part to the query
            builder.AppendWhere(builder.GetQualifiedColumn("ItemId") & " = @ItemID")
            builder.AppendOrderBy("TaxNumber")
            queryPartFilter = New SqlParameter("@ItemID", Me.ID)
            sql = builder.GetSelectQuery

            'query the database
            Using EmployeeTable As DataTable = Me.Connection.ExecuteDataTable(sql, queryPartFilter)

                For Each EmployeeRow As DataRow In EmployeeTable.Rows
                    'Reads each row that was returned from the server.;
                    Dim EmpTax As New ItemTaxOverride
                    EmpTax.Fill(EmployeeRow)
                    ' Keyed by Number, the same key that CopyTaxOverrides and
                    ' CreateDefaultTaxOverrides use.
                    m_TaxOverrides.Add(EmpTax.Number, EmpTax)

                Next

            End Using

        End If

    End Sub

    ''' <summary>
    ''' Always builds a fresh list. Unlike the price and override loaders, it queries even when the
    ''' ID is Guid.Empty.
    ''' </summary>
    Public Sub LoadButtons()
        m_Buttons = New ButtonList(Of Button)

        Dim builder As QueryBuilder = (New Button).QueryBuilder
        builder.AppendWhere("ItemId=@ItemId")
        Using buttonTable As DataTable = Me.Connection.ExecuteDataTable(builder.GetSelectQuery, New SqlParameter("@ItemId", Me.ID))
            If buttonTable IsNot Nothing AndAlso buttonTable.Rows.Count > 0 Then
                For Each buttonRow As DataRow In buttonTable.Rows
                    ' Each button is built from the row's ButtonId, and Fill is applied to the
                    ' object that Add returns.
                    Call m_Buttons.Add(New Button(New Guid(buttonRow("ButtonId").ToString))).Fill(buttonRow)
                Next
            End If
        End Using

    End Sub

    ''' <summary>
    ''' Coupons belong to buttons, so the inner join returns every coupon on any button of this
    ''' item. Like LoadButtons, it always rebuilds the list and always queries.
    ''' </summary>
    Public Sub LoadCoupons()
        m_Coupons = New CouponList(Of Coupon)

        Dim builder As QueryBuilder = (New Coupon).QueryBuilder
        builder.AppendJoin("INNER JOIN [MELVAVEL.Buttons] ON [MELVAVEL.Buttons].ButtonId = " & builder.GetQualifiedColumn("ButtonId"))
        builder.AppendWhere("[MELVAVEL.Buttons].ItemId=@ItemId")
        Using couponTable As DataTable = Me.Connection.ExecuteDataTable(builder.GetSelectQuery, New SqlParameter("@ItemId", Me.ID))
            If couponTable IsNot Nothing AndAlso couponTable.Rows.Count > 0 Then
                For Each couponRow As DataRow In couponTable.Rows
                    Dim itemCoupon As New Coupon
                    itemCoupon.Fill(couponRow)
                    m_Coupons.Add(itemCoupon)
                Next
            End If
        End Using

    End Sub

    ''' <summary>
    ''' Reading Number here can first allocate a number for a new item. A value outside 1 to 60000
    ''' throws before any database write, so a new item with no categories, which gets 0, is
    ''' refused.
    ''' </summary>
    Public Overrides Function Save(Optional ByVal SaveAll As Boolean = True) As Boolean
        If Number < 1 OrElse Number > 60000 Then Throw New NotSupportedException("Item Number must be between 1 and 60,000")
        Return MyBase.Save(SaveAll)
    End Function

    ''' <summary>
    ''' Returns 0 after saving; otherwise nothing is saved and the count from IsNumberAvailable
    ''' comes back, 1 or more, or -1. Example: a new item asking for 120, which another item holds,
    ''' gets 1 back. Save's own Boolean result is dropped, and its exceptions pass through.
    ''' </summary>
    Public Function VerifyAndSave(ByVal ItemNumber As Integer, Optional ByVal SaveAll As Boolean = True) As Integer

        Dim ReturnValue As Integer = 0

        ReturnValue = IsNumberAvailable(ItemNumber)

        ' And binds tighter than Or in VB. The test therefore reads: a count of 0, or a count
        ' of 1 held by this saved item under its own number. The checked number is the one saved.
        If ReturnValue = 0 Or ReturnValue = 1 And ItemNumber = Me.Number And Me.ID <> Guid.Empty Then

            ReturnValue = 0
            Me.Number = ItemNumber
            Call Save(SaveAll)

        End If

        Return ReturnValue

    End Function

    ''' <summary>
    ''' Runs the five writes in this order, and each sends its own statements to the connection.
    ''' SaveGlobalItem is not among them.
    ''' </summary>
    Public Overrides Sub SaveAssociatedObjects()
        Call MyBase.SaveAssociatedObjects()
        Call SavePrices()
        Call SaveTaxOverrides()
        Call SaveDiscountOverrides()
        Call SavePrepTimeOverrides()
        Call SaveItemTagItems()
    End Sub

    ''' <summary>
    ''' Needs a global item, as GlobalItemName does. The saved global item's ID is then copied, so
    ''' GlobalItemID points to it.
    ''' </summary>
    Public Sub SaveGlobalItem()
        Call GlobalItem.Save()
        GlobalItemID = GlobalItem.ID
    End Sub

    ''' <summary>
    ''' Nothing happens when prices were never loaded. The delete is not limited to a tier group, so
    ''' afterwards the table holds only the prices in m_Prices, trimmed by FixPrices, each stamped
    ''' with this item's ID and saved one by one.
    ''' </summary>
    Public Sub SavePrices()
        If m_Prices IsNot Nothing Then
            'Use standard transactions for greater performance
            Dim commandStatements As New List(Of String)
            Dim parameters As New List(Of SqlParameter)
            commandStatements.Add("DELETE FROM [MELVAVEL.Items.Prices] WHERE ItemId = @ItemID")
            parameters.Add(New SqlParameter("@ItemID", Me.ID))
            Me.Connection.ExecuteTransaction(commandStatements, parameters.ToArray)

            Call FixPrices(PriceType)

            For Each itemPrice As Price In m_Prices
                itemPrice.ItemID = Me.ID
                itemPrice.Save()
            Next
        End If
    End Sub

    ''' <summary>
    ''' Runs every time, loaded or not. The item's links are deleted, then one INSERT is added to a
    ''' single batch for each link in the concept's list whose ItemID is this item's or empty. With
    ''' no such links, only the delete runs. Me.Concept must not be Nothing.
    ''' </summary>
    Public Sub SaveItemTagItems()

        'Using transactions for significantly better performance
        Dim commandStatements As New List(Of String)
        Dim parameters As New List(Of SqlParameter)

        'We need to add in some parameters
        Dim parameterCount As Integer = 0
        Dim query As StringBuilder
        parameters.Add(New SqlParameter("@ItemId", Me.ID))

        'Build Query
        query = New StringBuilder
        query.AppendLine("DELETE")
        query.AppendLine("FROM")
        query.AppendLine("[MELVAVEL.ItemTag.Items]")
        query.AppendLine("WHERE")
        query.AppendLine("[ItemId] = @ItemId")
        commandStatements.Add(query.ToString)

        'Add to transaction
        If Me.Concept.ItemTagItems IsNot Nothing Then
            If Me.Concept.ItemTagItems.Count > 0 Then
                query = New StringBuilder()

                ' Links whose ItemID is still empty are written against this item too. This is
                ' how links made for a new item get saved; they then take this item's ID, so no
                ' later item's save writes them again.
                For Each tagItem As ItemTagItem In Me.Concept.ItemTagItems.Where(Function(x) x.ItemID = Me.ID Or x.ItemID = Guid.Empty)
                    tagItem.ItemID = Me.ID
                    parameterCount += 1
                    parameters.Add(New SqlParameter(String.Format("@ItemTagId{0}", parameterCount), tagItem.ItemTagID))

                    query.AppendLine("INSERT")
                    query.AppendLine("INTO")
                    query.AppendLine("[MELVAVEL.ItemTag.Items]")
                    query.AppendLine("(")
                    query.AppendLine("[ItemTagId]")
                    query.AppendLine(",[ItemId]")
                    query.AppendLine(")")
                    query.AppendLine("VALUES")
                    query.AppendLine("(")
                    query.AppendLine(String.Format("@ItemTagId{0}", parameterCount))
                    query.AppendLine(",@ItemId")
                    query.AppendLine(")")

                Next

                commandStatements.Add(query.ToString)
            End If
        End If

        Me.Connection.ExecuteTransaction(commandStatements, parameters.ToArray)

    End Sub

    ''' <summary>
    ''' Deletes first, then the dictionary's own Save writes its entries under this item's ID.
    ''' </summary>
    Public Sub SaveTaxOverrides()
        If m_TaxOverrides IsNot Nothing Then
            'Use standard transactions for greater performance
            Dim commandStatements As New List(Of String)
            Dim parameters As New List(Of SqlParameter)

            commandStatements.Add("DELETE FROM [MELVAVEL.Items.Overrides.Taxes] WHERE ItemId = @ItemID")
            parameters.Add(New SqlParameter("@ItemID", Me.ID))

            Me.Connection.ExecuteTransaction(commandStatements, parameters.ToArray)

            m_TaxOverrides.Save(Me.ID, False)

        End If
    End Sub

    Public Sub SavePrepTimeOverrides()
        ' An unloaded list leaves the stored prep time overrides untouched, as with the taxes.
        If m_PrepMinutesOverrides Is Nothing Then Return

        'Use standard transactions for greater performance
        Dim commandStatements As New List(Of String)
        Dim parameters As New List(Of SqlParameter)

        'We need to add in some parameters
        Dim parameterCount As Integer = 0
        Dim query As StringBuilder
        ' @ItemId is shared by every statement. Each override adds four numbered parameters, so
        ' two overrides use @SiteId1 and @SiteId2, and so on.
        parameters.Add(New SqlParameter("@ItemId", Me.ID))

        'Build Query
        query = New StringBuilder
        query.AppendLine("DELETE")
        query.AppendLine("FROM")
        query.AppendLine("[MELVAVEL.Items.Overrides.PrepTimes]")
        query.AppendLine("WHERE")
        query.AppendLine("[ItemId]=@ItemId")
        ' The old rows are removed before the list's entries are written back.
        commandStatements.Add(query.ToString)

        'Add to transaction
        If Me.m_PrepMinutesOverrides IsNot Nothing Then
            If Me.m_PrepMinutesOverrides.Count > 0 Then
                query = New StringBuilder()
                For Each overRide As ItemPrepTimeOverride In Me.PrepMinutesOverrides
                    parameterCount += 1
                    parameters.Add(New SqlParameter(String.Format("@SiteId{0}", parameterCount), overRide.SiteId))
                    ' The current user goes in as both the modifier on update and the creator on
                    ' insert.
                    parameters.Add(New SqlParameter(String.Format("@ModifiedBy{0}", parameterCount), Me.CurrentUserID))
                    parameters.Add(New SqlParameter(String.Format("@ItemPrepMinutes{0}", parameterCount), overRide.PrepMinutes))
                    parameters.Add(New SqlParameter(String.Format("@CreatedBy{0}", parameterCount), Me.CurrentUserID))
                    ' Each override becomes an UPDATE followed by IF @@ROWCOUNT=0 INSERT, which
                    ' tests the UPDATE just before it. After the delete, the first write for a
                    ' site inserts. A second override for the same site then finds that row and
                    ' updates it, so the last one wins.
                    query.AppendLine("UPDATE")
                    query.AppendLine("[MELVAVEL.Items.Overrides.PrepTimes]")
                    query.AppendLine("SET")
                    query.AppendLine(String.Format("[SiteId]=@SiteId{0}", parameterCount))
                    query.AppendLine(String.Format(",[ModifiedBy]=@ModifiedBy{0}", parameterCount))
                    query.AppendLine(String.Format(",[ItemPrepMinutes]=@ItemPrepMinutes{0}", parameterCount))
                    query.AppendLine("WHERE")
                    query.AppendLine("[ItemId]=@ItemId")
                    query.AppendLine("AND")
                    query.AppendLine(String.Format("[SiteId]=@SiteId{0}", parameterCount))
                    query.AppendLine("IF @@ROWCOUNT=0")
                    query.AppendLine("INSERT")
                    query.AppendLine("INTO")
                    query.AppendLine("[MELVAVEL.Items.Overrides.PrepTimes]")
                    query.AppendLine("(")
                    query.AppendLine("[SiteId]")
                    query.AppendLine(",[CreatedBy]")
                    query.AppendLine(",[ItemPrepMinutes]")
                    query.AppendLine(",[ItemId]")
                    query.AppendLine(")")
                    query.AppendLine("VALUES")
                    query.AppendLine("(")
                    query.AppendLine(String.Format("@SiteId{0}", parameterCount))
                    query.AppendLine(String.Format(",@CreatedBy{0}", parameterCount))
                    query.AppendLine(String.Format(",@ItemPrepMinutes{0}", parameterCount))
                    query.AppendLine(",@ItemId")
                    query.AppendLine(")")
                Next
                commandStatements.Add(query.ToString)
            End If
        End If

        Me.Connection.ExecuteTransaction(commandStatements, parameters.ToArray)

    End Sub

    ''' <summary>
    ''' Same as SaveTaxOverrides, for discounts; here the dictionary's Save takes only the ID.
    ''' </summary>
    Public Sub SaveDiscountOverrides()
        If m_DiscountOverrides IsNot Nothing Then
            'Use standard transactions for greater performance
            Dim commandStatements As New List(Of String)
            Dim parameters As New List(Of SqlParameter)

            commandStatements.Add("DELETE FROM [MELVAVEL.Items.Overrides.Discounts] WHERE ItemId = @ItemID")
            parameters.Add(New SqlParameter("@ItemID", Me.ID))

            Me.Connection.ExecuteTransaction(commandStatements, parameters.ToArray)

            m_DiscountOverrides.Save(Me.ID)
        End If
    End Sub

    Public Overrides Function GetDeleteQueryInfo(Optional ByVal ParameterSuffix As String = "") As QueryInfo
        Dim myQueryInfo As QueryInfo = MyBase.GetDeleteQueryInfo(ParameterSuffix)

        'Handle the association queries
        Dim DeleteQueryInfo As New QueryInfo
        DeleteQueryInfo.Queries.Add("DELETE FROM [MELVAVEL.Items.Overrides.Taxes] WHERE ItemId = @ItemId" & ParameterSuffix)
        DeleteQueryInfo.Queries.Add("DELETE FROM [MELVAVEL.Items.Overrides.Discounts] WHERE ItemId = @ItemId" & ParameterSuffix)
        DeleteQueryInfo.Queries.Add("DELETE FROM [MELVAVEL.Items.Overrides.PrepTimes] WHERE ItemId = @ItemId" & ParameterSuffix)
        DeleteQueryInfo.Queries.Add("DELETE FROM [MELVAVEL.Items.Prices] WHERE ItemId = @ItemId" & ParameterSuffix)
        DeleteQueryInfo.Append(myQueryInfo)

        Return DeleteQueryInfo
    End Function

    ''' <summary>
    ''' Clears the cached prices and the tax and discount overrides, so a later read reloads them.
    ''' Prep time overrides, buttons, coupons and the global item stay cached.
    ''' </summary>
    Public Overrides Sub OnDeleted()
        MyBase.OnDeleted()
        m_DiscountOverrides = Nothing
        m_Prices = Nothing
        m_TaxOverrides = Nothing
    End Sub

    ''' <summary>
    ''' The number's text goes straight into the EXEC statement, and the scalar result is ignored.
    ''' </summary>
    Public Sub UpdateConceptName(ByVal GlobalItemNumber As Integer)
        Dim query As String = "EXEC dbo.[UpdateGlobalItemConceptList] " & GlobalItemNumber.ToString()
        Me.Connection.ExecuteScalar(query)
    End Sub

    ''' <summary>
    ''' Reading Prices, TaxOverrides and DiscountOverrides loads any that are not yet loaded, so
    ''' dumping an unloaded item queries the database. Spaces is Indent blanks wide.
    ''' </summary>
    Public Overrides Function DumpObject(Optional ByVal Indent As Integer = 0) As String
        Dim Builder As New StringBuilder
        Dim Spaces As String = String.Empty
        If Indent > 0 Then Spaces = Spaces.PadLeft(Indent)
        Builder.Append(MyBase.DumpObject(Indent))
        Builder.AppendLine(Spaces & "Major Category: " & Me.MajorCategoryName)
        Builder.AppendLine(Spaces & "Minor Category: " & Me.MinorCategoryName)
        Builder.Append(Me.Prices.Dump("Item Prices:", Indent))
        Builder.Append(Me.TaxOverrides.Dump("Tax Overrides:", Indent))
        Builder.Append(Me.DiscountOverrides.Dump("Discount Overrides:", Indent))
        Return Builder.ToString
    End Function

End Class
