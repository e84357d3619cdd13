' Maps a coupon to the MELVAVEL.Coupons table and manages the child rows that belong to it. Scalar
' properties bind to columns through their DataFieldBinding attributes, which a single query
' builder shared by all coupons picks up. Button and Screen are held as objects keyed by their IDs
' and load on first read. Qualifiers and discount-level overrides are each fetched by a
' parameterised query on the coupon's ID the first time their property is read. Qualifiers travel
' with the base class's save, delete and copy hooks, while discount-level overrides are rewritten
' only by SaveCouponsOverridesDiscountLevels, which sends one delete and the inserts together.
Imports TorreTo.Data
Imports System.ComponentModel
Imports System.Text


''' <summary>
''' A coupon stored in MELVAVEL.Coupons. Qualifiers and discount-level overrides load from the
''' database on first read. They are saved by separate calls, apart from the coupon row.
''' </summary>
Public Class Coupon
    Inherits DeployableObject

#Region " Public Enumerations "
    ''' <summary>
    ''' Members without an explicit value are numbered in sequence from BOGO as 0, so PriceReduction
    ''' is 1, Comp is 2 and so on. CouponType is bound to a column, and one constructor accepts it
    ''' as a plain Integer, so inserting or reordering a member here shifts the meaning of every
    ''' number after it. The names after Welfare are aliases that reuse an earlier member's value.
    ''' They compare equal to that member, and ToString on a shared value may return any of the
    ''' names that share it.
    ''' </summary>
    Public Enum CouponTypes
        BOGO
        PriceReduction
        Comp
        PrevailingValue
        Conditional
        LinkToDiscount
        Percent100
        OpenDollarCanReportAsDiscount
        OpenDollarMaxAmount
        PercentFixedCanReportAsDiscount
        PercentFixedMaxAmount
        PercentOpenMaxAmount
        SingleItem
        PercentFixedWithScreenQualifiers
        Free
        DollarOff
        PercentOff
        AccountPurchasePercentDiscount
        BuyGetOneBOGOX
        BuyItemGetItemDiscount
        BuyItemGetItemHalf
        BuyXGetYReducedSingleItem
        CheckFee
        ClubCardDiscount
        Combination
        CompDiscount
        CompDiscountCheck
        CompDiscountItem
        Competitive
        ConditionalPricing
        CouponAllowance
        CustomPricing
        DEAL
        Decrease_Price
        DollarOffCheck
        DollarOffItem
        DollarOffPerServingMeal
        DollarOffQuantity
        DollarOffWithMinimumCheckAmount
        DollarOverPrice
        Dollar_Off_Select_Products
        Dollar_Off_Select_Products_With_Combo
        Dollar_Quantity_Eligible
        FixedAmountOffCheck
        Free_Item_Select_Products
        Free_Item_Select_Products_With_Combo
        Frequency
        ISN
        ItemSurchargeByGroup
        LinkedDiscount
        MayBuyMay
        Merchandise
        MisReadable
        MustSellEitherOf
        MustSellOneOfEach
        OnTheSpot
        OpenDollarDiscountWithoutMaxAmount
        OpenPercentDiscountWithMaxAmount
        PercentAddToCheck
        PercentAddToItemByCategory
        PercentAddToItemByGroup
        PercentAddToItemByItem
        PercentDiscount
        PercentDiscountWithMaxAmount
        PercentOffCheck
        PercentOffItemByCategory
        PercentOffItemByGroup
        PercentOffItemByItem
        PercentOffItems
        PercentOffOneItem
        Percent_Off_Select_Products
        PercentageOffDiscount
        PriceOverridePOSIOnly
        PriceOverridePricebook
        Price_Limit_Select_Products
        Pricebook
        ProductUpgrade
        PromptDeleteItems
        PromptJumpPath
        Qty_Limit
        Qty_Limit_1_Item
        Qty_Limit_1_Item_w_Select_Item
        Qty_Minimum_Select_Products
        Redeemable
        SECHOC
        SetPriceLevel
        SingleTieredBenefitFixed
        SingleTieredBenefitLeveled
        SingleTieredFixed
        SingleTieredPricing
        SpecPriceSingleItem
        TieredFixedPricing
        Tiered_Discounts
        Value
        Welfare
        ''' <summary>
        ''' FixedPercentDiscountLimited, for example, equals PercentFixedMaxAmount. A Select Case on
        ''' CouponType that lists both an alias and its base member only ever takes the first
        ''' matching branch.
        ''' </summary>
        Prevailing = PrevailingValue
        CouponValue = PrevailingValue
        LinkToDisc = LinkToDiscount
        Link_to_Discount = LinkToDiscount
        OneHundredPercentComp = Percent100
        One_Hundred_Percent_Comp = Percent100
        OpenDollarDiscount = OpenDollarMaxAmount
        Fixed_Dollar_Amount_Discount = OpenDollarMaxAmount
        OpenDollarDiscount535 = OpenDollarCanReportAsDiscount
        Fixed_Dollar_Amount_Discount_535 = OpenDollarCanReportAsDiscount
        FixedPercentDiscount = PercentFixedCanReportAsDiscount
        Non_Qualified_Fixed_Percent_Discount = PercentFixedCanReportAsDiscount
        FixedPercentDiscountLimited = PercentFixedMaxAmount
        Fixed_Percent_Discount = PercentFixedMaxAmount
        FixedPercentDiscountScreenQualifiers = PercentFixedWithScreenQualifiers
        Fixed_Percent_Discount_Screen_Qualifiers = PercentFixedWithScreenQualifiers
        OpenPercentDiscount = PercentOpenMaxAmount
        Open_Percent_Discount = PercentOpenMaxAmount
        ' The first coupon page's BOGO button, and the routing names of the pages after it.
        CompCheckItemCoupon = BOGO
        ''' <summary>
        ''' FixedAmountOffItemByItem resolves to Comp, and both FixedAmountOffItemByAmount and
        ''' ReductionAmount resolve to PriceReduction, so saving any of them stores that member's
        ''' number.
        ''' </summary>
        FixedAmountOffItemByGroup = BOGO
        FixedAmountOffItemByItem = Comp
        FixedAmountOffItemByAmount = PriceReduction
        ReductionAmount = PriceReduction
        ' The comp type page's buttons, and the amount and percent pages' names for them.
        Discount = LinkToDiscount
        PercentQualifiedItems = Percent100
        OpenDollarToMaxAmount = OpenDollarMaxAmount
        PercentDiscountMaxAmount = PercentFixedMaxAmount
        PercentWithScreenQualifier = PercentFixedWithScreenQualifiers
        PercentDiscountReportAsDiscount = PercentFixedCanReportAsDiscount
        OpenPercentMaxAmt = PercentOpenMaxAmount
        ''' <summary>
        ''' ReductionPercentageUpTo shares PercentFixedMaxAmount and ReductionAmountUpTo shares
        ''' PercentFixedWithScreenQualifiers, so these page names resolve to those two stored types.
        ''' </summary>
        ReductionPercentageUpTo = PercentFixedMaxAmount
        ReductionAmountWithSpecificAmountUpTo = OpenDollarMaxAmount
        ReductionPercentageWithSpecificAmountUpTo = PercentOpenMaxAmount
        ReductionAmountUpTo = PercentFixedWithScreenQualifiers
        PercentOffExtItemOrDept = PercentFixedCanReportAsDiscount
    End Enum

    ''' <summary>
    ''' There are only two distinct values: CompHighestValueItem as 0 and CompLowestValueItem as 1.
    ''' Highest, HighestPriceFree and HighestValue map to 0, and Lower, LowestPriceFree and
    ''' LowestValue map to 1.
    ''' </summary>
    Public Enum CouponOptions
        CompHighestValueItem
        CompLowestValueItem
        Highest = CompHighestValueItem
        HighestPriceFree = CompHighestValueItem
        HighestValue = CompHighestValueItem
        Lower = CompLowestValueItem
        LowestPriceFree = CompLowestValueItem
        LowestValue = CompLowestValueItem
    End Enum
#End Region

#Region " Public properties "
    '''<summary> ID of the button associated with this coupon </summary>
    <Browsable(True), DataFieldBinding("ButtonId"), Category("Default"), Description("ID of the button associated with this coupon")> _
    Public Property ButtonID() As Guid
        Get
            ' Reports Guid.Empty when no Button object is held, so an unset button and a button
            ' whose ID is empty read the same.
            If m_Button Is Nothing Then Return Guid.Empty
            Return m_Button.ID
        End Get
        Set(ByVal value As Guid)
            ' A new, unloaded Button replaces the held one only when the ID differs. Setting the
            ' same ID keeps the current object and any data it has already loaded. Setting a
            ' different ID drops the old object, including one assigned earlier through the Button
            ' property.
            If m_Button Is Nothing OrElse m_Button.ID <> value Then
                m_Button = New Button
                m_Button.ID = value
            End If
        End Set
    End Property

    <Browsable(True), Category("Default"), Description("Button")> _
    Public Property Button() As Button
        Get
            ' Loads on first read only when the button is not yet loaded and its ID is not empty.
            ' A Button created by the ButtonID setter with Guid.Empty is returned unloaded.
            If Not m_Button Is Nothing AndAlso Not m_Button.IsLoaded AndAlso m_Button.ID <> Guid.Empty Then
                m_Button.Load()
            End If
            Return m_Button
        End Get
        Set(ByVal value As Button)
            ' The object is stored as given, so ButtonID then reports this object's ID.
            m_Button = value
        End Set
    End Property

    '''<summary> ID of the screen associated with this coupon </summary>
    <Browsable(True), DataFieldBinding("ScreenId"), Category("Default"), Description("ID of the screen associated with this coupon")> _
    Public Property ScreenID() As Guid
        Get
            ' Reports Guid.Empty when no Screen object is held, the same as ButtonID.
            If m_Screen Is Nothing Then Return Guid.Empty
            Return m_Screen.ID
        End Get
        Set(ByVal value As Guid)
            ' The same replace-on-change rule as ButtonID: a fresh unloaded Screen only when the
            ' ID differs.
            If m_Screen Is Nothing OrElse m_Screen.ID <> value Then
                m_Screen = New Screen
                m_Screen.ID = value
            End If
        End Set
    End Property

    <Browsable(True), Category("Default"), Description("Screen")> _
    Public Property Screen() As Screen
        Get
            ' Lazy load under the same conditions as Button, but through Screen.Load(False).
            If Not m_Screen Is Nothing AndAlso Not m_Screen.IsLoaded AndAlso m_Screen.ID <> Guid.Empty Then
                m_Screen.Load(False)
            End If
            Return m_Screen
        End Get
        Set(ByVal value As Screen)
            m_Screen = value
        End Set
    End Property

    '''<summary> Coupon Type </summary>
    <Browsable(True), DataFieldBinding("CouponType"), Category("Default"), Description("Coupon Type")> _
    Public Property CouponType() As CouponTypes
        Get
            Return m_CouponType
        End Get
        Set(ByVal value As CouponTypes)
            m_CouponType = value
        End Set
    End Property

    '''<summary> Comp Option </summary>
    <Browsable(True), DataFieldBinding("CouponCompOption"), Category("Default"), Description("Comp Option")> _
    Public Property CompOption() As CouponOptions
        Get
            Return m_CompOption
        End Get
        Set(ByVal value As CouponOptions)
            m_CompOption = value
        End Set
    End Property

    '''<summary> One Per Check flag </summary>
    <Browsable(True), DataFieldBinding("CouponOnePerCheck"), Category("Default"), Description("One Per Check flag")> _
    Public Property OnePerCheck() As Boolean
        Get
            Return m_OnePerCheck
        End Get
        Set(ByVal value As Boolean)
            m_OnePerCheck = value
        End Set
    End Property

    '''<summary> Exclude From Check flag </summary>
    <Browsable(True), DataFieldBinding("CouponExcludeFromCheck"), Category("Default"), Description("Apply to First Separate Check")> _
    Public Property ExcludeFromCheck() As Boolean
        Get
            Return m_ExcludeFromCheck
        End Get
        Set(ByVal value As Boolean)
            m_ExcludeFromCheck = value
        End Set
    End Property
    '''<summary> Price </summary>
    <Browsable(True), DataFieldBinding("CouponPrice"), Category("Default"), Description("Price")> _
    Public Property Price() As Decimal
        Get
            Return m_Price
        End Get
        Set(ByVal value As Decimal)
            m_Price = value
        End Set
    End Property

    '''<summary> MinimumCheckAmount </summary>
    <Browsable(True), DataFieldBinding("CouponMinimumCheckAmount"), Category("Default"), Description("MinimumCheckAmount")> _
    Public Property MinimumCheckAmount() As Boolean
        Get
            Return m_MinimumCheckAmount
        End Get
        Set(ByVal value As Boolean)
            m_MinimumCheckAmount = value
        End Set
    End Property
    '''<summary> Reduce By Price flag </summary>
    <Browsable(True), DataFieldBinding("CouponReduceByCouponPrice"), Category("Default"), Description("Reduce By Price flag")> _
    Public Property ReduceByPrice() As Boolean
        Get
            Return m_ReduceByPrice
        End Get
        Set(ByVal value As Boolean)
            m_ReduceByPrice = value
        End Set
    End Property
    '''<summary> Open Dollar </summary>
    <Browsable(True), DataFieldBinding("CouponIsOpenDollar"), Category("Default"), Description("Open Dollar")> _
    Public Property IsOpenDollar() As Boolean
        Get
            Return m_IsOpenDollar
        End Get
        Set(ByVal value As Boolean)
            m_IsOpenDollar = value
        End Set
    End Property

    '''<summary> Must Decrease Price flag </summary>
    <Browsable(True), DataFieldBinding("CouponMustDecreasePrice"), Category("Default"), Description("Must Decrease Price flag")> _
    Public Property MustDecreasePrice() As Boolean
        Get
            Return m_MustDecreasePrice
        End Get
        Set(ByVal value As Boolean)
            m_MustDecreasePrice = value
        End Set
    End Property

    '''<summary> Comp Quantity </summary>
    <Browsable(True), DataFieldBinding("CouponCompQuantity"), Category("Default"), Description("Comp Quantity")> _
    Public Property CompQuantity() As Integer
        Get
            Return m_CompQuantity
        End Get
        Set(ByVal value As Integer)
            m_CompQuantity = value
        End Set
    End Property
    '''<summary> Qualifiers </summary>
    <Browsable(True), Category("Default"), Description("Qualifiers")> _
    Public ReadOnly Property Qualifiers() As DataObjectList(Of CouponQualifier)
        Get
            ' Nothing means not yet loaded. LoadQualifiers always leaves a list in place, so this
            ' getter queries at most once until OnDeleted resets the field. For a coupon whose ID
            ' is empty, the empty list is kept, so qualifiers added before the first save survive
            ' later reads.
            If m_Qualifiers Is Nothing Then
                LoadQualifiers()
            End If
            Return m_Qualifiers
        End Get
    End Property

    Private Property Number() As Integer
        Get
            Return 0
        End Get
        Set(ByVal Value As Integer)
        End Set
    End Property

    <DataFieldBinding("CouponStartDate"), Browsable(True), Category("Default"), Description("Gets or Sets the StartDate of the Coupon")> _
    Public Property StartDate() As Date
        Get
            Return m_StartDate
        End Get
        Set(ByVal value As Date)
            m_StartDate = value
        End Set
    End Property

    <DataFieldBinding("CouponEndDate"), Browsable(True), Category("Default"), Description("Gets or Sets the EndDate of the Coupon")> _
    Public Property EndDate() As Date
        Get
            Return m_EndDate
        End Get
        Set(ByVal value As Date)
            m_EndDate = value
        End Set

    End Property
    <DataFieldBinding("DiscountLevelNumber"), Browsable(True), Category("Default"), Description("Gets or Sets the DiscountLevelNumber of the Comp")> _
    Public Property DiscountLevelNumber() As Integer
        Get
            Return m_DiscountLevelNumber
        End Get
        Set(value As Integer)
            m_DiscountLevelNumber = value
        End Set
    End Property

    <DataFieldBinding("ReportAsDiscount"), Browsable(True), Category("Default"), Description("Gets or Sets the Report as Discount flag of the comp")> _
    Public Property ReportAsDiscount() As Boolean
        Get
            Return m_ReportAsDiscount
        End Get
        Set(value As Boolean)
            m_ReportAsDiscount = value
        End Set
    End Property

    <DataFieldBinding("ShowMemo"), Browsable(True), Category("Default"), Description("Gets or Sets flag to display memo for coupon")> _
    Public Property ShowMemo() As Boolean
        Get
            Return m_ShowMemo
        End Get
        Set(value As Boolean)
            m_ShowMemo = value
        End Set
    End Property

    <DataFieldBinding("ReportingDiscount"), Browsable(True), Category("Default"), Description("Gets or Sets the ReportingDiscount of the Comp")> _
    Public Property ReportingDiscount() As Integer
        Get
            Return m_ReportingDiscount
        End Get
        Set(value As Integer)
            m_ReportingDiscount = value
        End Set
    End Property

    Public ReadOnly Property CouponsOverridesDiscountLevels() As DataObjectList(Of CouponsOverridesDiscountLevels)
        Get
            ' Same lazy pattern as Qualifiers. The list is loaded once and kept until
            ' LoadCouponsOverridesDiscountLevels is called again.
            If m_CouponsOverridesDiscountLevels Is Nothing Then
                LoadCouponsOverridesDiscountLevels()
            End If
            Return m_CouponsOverridesDiscountLevels
        End Get
    End Property

#End Region

#Region " Private variables "
    Private m_Button As Button = Nothing
    Private m_Screen As Screen = Nothing
    ''' <summary>
    ''' New coupons default to the BOGO type and to comping the lowest value item.
    ''' </summary>
    Private m_CouponType As CouponTypes = CouponTypes.BOGO
    Private m_CompOption As CouponOptions = CouponOptions.CompLowestValueItem
    Private m_OnePerCheck As Boolean = False
    Private m_ExcludeFromCheck As Boolean = False
    Private m_Price As Decimal = 0
    Private m_MinimumCheckAmount As Boolean
    Private m_ReduceByPrice As Boolean = False
    Private m_IsOpenDollar As Boolean = False
    Private m_MustDecreasePrice As Boolean = False
    Private m_CompQuantity As Integer = 0
    ''' <summary>
    ''' Nothing, rather than an empty list, marks qualifiers as not yet loaded. SaveQualifiers
    ''' relies on this to skip a list that was never read.
    ''' </summary>
    Private m_Qualifiers As DataObjectList(Of CouponQualifier) = Nothing
    Private m_StartDate As Date = "01/01/1971"
    Private m_EndDate As Date = "01/01/2027"
    Private m_DiscountLevelNumber As Integer
    Private m_ReportAsDiscount As Boolean
    Private m_ShowMemo As Boolean
    Private m_ReportingDiscount As Integer = 0
    ''' <summary>
    ''' Nothing marks the overrides as not yet loaded, as with m_Qualifiers.
    ''' </summary>
    Private m_CouponsOverridesDiscountLevels As DataObjectList(Of CouponsOverridesDiscountLevels) = Nothing
#End Region

#Region " Public routines "
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Class constructor.  Requires an associated unique ID to 
    ''' select from the server when loading.
    ''' </summary>
    ''' <param name="UniqueID"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal UniqueID As Guid)
        MyBase.New(UniqueID)
    End Sub

    ''' <summary>
    ''' Copy runs with CopyAll defaulted to True, so the source's qualifiers are copied too and are
    ''' loaded from the database first if the source has not read them.
    ''' </summary>
    Public Sub New(ByVal SourceObject As Coupon)
        MyBase.New()
        Copy(SourceObject)
    End Sub
    ''' <summary>
    ''' Class constructor.  Copies the specified Coupon object.  
    ''' </summary>
    ''' <param name="SourceObject">Coupon object to copy</param>
    ''' <remarks></remarks>
    Friend Sub New(ByVal ThisConceptID As Guid, ByVal SourceObject As Coupon)
        MyBase.New()
        Copy(SourceObject)
        ' ConceptID is set after Copy, so the given concept replaces any value Copy brought over
        ' from the source.
        Me.ConceptID = ThisConceptID

    End Sub

    ''' <summary>
    ''' Only the concept and type are set. The Integer is converted to CouponTypes without a range
    ''' check, so a number outside the enum is kept as that raw value.
    ''' </summary>
    Friend Sub New(ByVal ThisConceptID As Guid, ByVal ThisCouponType As Integer)
        MyBase.New()
        Me.ConceptID = ThisConceptID
        Me.CouponType = ThisCouponType

    End Sub

    Public Overloads Sub Copy(ByVal SourceObject As Coupon, Optional ByVal CopyAll As Boolean = True)
        ' The base copy runs first, then the coupon's own fields are copied. Assigning ButtonID
        ' and ScreenID goes through their setters. This coupon therefore gets fresh unloaded
        ' Button and Screen objects for those IDs instead of sharing the source's, unless it
        ' already holds objects with the same IDs.
        MyBase.Copy(SourceObject, CopyAll)
        If SourceObject IsNot Nothing Then
            With SourceObject
                Me.ButtonID = .ButtonID
                Me.CompOption = .CompOption
                Me.CompQuantity = .CompQuantity
                Me.CouponType = .CouponType
                Me.IsOpenDollar = .IsOpenDollar
                Me.MustDecreasePrice = .MustDecreasePrice
                Me.OnePerCheck = .OnePerCheck
                Me.Price = .Price
                Me.ReduceByPrice = .ReduceByPrice
                Me.ScreenID = .ScreenID
                Me.Project = .Project
                Me.ExcludeFromCheck = .ExcludeFromCheck
                Me.StartDate = .StartDate
                Me.EndDate = .EndDate
                Me.MinimumCheckAmount = .MinimumCheckAmount
                Me.DiscountLevelNumber = .DiscountLevelNumber
                Me.ReportAsDiscount = .ReportAsDiscount
                Me.ShowMemo = .ShowMemo
                Me.ReportingDiscount = .ReportingDiscount
            End With
            ' Qualifiers are the only associated objects copied. The discount-level overrides list
            ' is left as it was.
            If CopyAll Then
                CopyAssociatedObjects(SourceObject)
            End If
        End If
    End Sub

    Public Overloads Sub CopyAssociatedObjects(ByVal SourceObject As Coupon)
        If SourceObject IsNot Nothing Then
            CopyQualifiers(SourceObject)
        End If
    End Sub

    Public Sub CopyQualifiers(ByVal SourceObject As Coupon)
        If SourceObject IsNot Nothing Then
            ' Reading Qualifiers first loads this coupon's stored qualifiers if none are held, and
            ' the list is then cleared. The copies therefore replace the existing entries rather
            ' than merge with them. Each source qualifier is wrapped in a new CouponQualifier
            ' built from it, so the two coupons do not share qualifier objects.
            Qualifiers.Clear(True)
            With SourceObject
                For Each oQualifier As CouponQualifier In .Qualifiers
                    Qualifiers.Add(New CouponQualifier(oQualifier))
                Next
            End With
        End If
    End Sub

#End Region

#Region " Private parts "
    ''' <summary>
    ''' Because m_QueryBuilder is Shared, the builder made for the first Coupon whose
    ''' BaseQueryBuilder is read serves every Coupon after it. Any change made to the returned
    ''' builder is seen by all instances.
    ''' </summary>
    Protected Overrides ReadOnly Property BaseQueryBuilder() As QueryBuilder
        Get
            'Create the shared version of the query that does not qualify columns, this helps our joins.
            If m_QueryBuilder Is Nothing Then
                m_QueryBuilder = CreatePrivateQueryBuilder()
            End If
            Return m_QueryBuilder
        End Get
    End Property
    Private Shared m_QueryBuilder As QueryBuilder = Nothing
    Private Function CreatePrivateQueryBuilder() As QueryBuilder
        ' Wraps the base builder and maps ID, Name and Description to MELVAVEL.Coupons columns.
        ' BindAttributes handles the remaining columns.
        Dim oQueryBuilder As New QueryBuilder(MyBase.BaseQueryBuilder)
        With oQueryBuilder
            .Table = "MELVAVEL.Coupons"
            .Schema.Rows.Add("CouponId", "ID", ColumnFlags.ReadOnly Or ColumnFlags.PrimaryKey Or ColumnFlags.AllowNull)
            .Schema.Rows.Add("CouponName", "Name")
            .Schema.Rows.Add("CouponDescription", "Description")
        End With
        Me.BindAttributes(oQueryBuilder)
        Return oQueryBuilder
    End Function

#End Region

#Region " Associated Objects "

    Public Overrides Sub LoadAssociatedObjects()
        ' Base associated objects load first, then qualifiers, with each qualifier's own children
        ' left unloaded. Discount-level overrides are not loaded here; they wait for their
        ' property or an explicit call.
        MyBase.LoadAssociatedObjects()
        LoadQualifiers()
    End Sub

    Public Sub LoadQualifiers(Optional ByVal LoadAssociatedObjects As Boolean = False)
        ' An existing list is reused rather than replaced, so callers already holding the
        ' Qualifiers list see the reloaded contents.
        If m_Qualifiers Is Nothing Then
            m_Qualifiers = New DataObjectList(Of CouponQualifier)
        Else
            m_Qualifiers.Clear()
        End If
        ' With an empty ID nothing is queried and the list stays empty, which is the state of a
        ' coupon not yet saved.
        If ID <> Guid.Empty Then
            Dim sSource As String = String.Empty
            ' This throwaway qualifier is used only for its QueryBuilder, which targets the
            ' qualifier table.
            Dim oCouponQualifier As New CouponQualifier
            With oCouponQualifier.QueryBuilder
                Dim oSqlParameter As SqlClient.SqlParameter = Nothing
                'Build the query
                .AppendWhere(.GetQualifiedColumn("CouponID") & " = @CouponID")
                ' Ordering by CouponItemSequence keeps the loaded qualifiers in their stored
                ' sequence.
                .AppendOrderBy("CouponItemSequence")
                'Add the Parameters
                oSqlParameter = New SqlClient.SqlParameter("@CouponID", ID)
                'Load the data
                sSource = .GetSelectQuery()
                ' Each row becomes a new qualifier filled from that row. When
                ' LoadAssociatedObjects is True, each qualifier also loads its own children,
                ' adding more queries per qualifier.
                Using oDataTable As DataTable = Connection.ExecuteDataTable(sSource, oSqlParameter)
                    For Each DataRow As DataRow In oDataTable.Rows
                        Dim oQualifier As New CouponQualifier
                        oQualifier.Fill(DataRow)
                        If LoadAssociatedObjects Then
                            oQualifier.LoadAssociatedObjects()
                        End If
                        m_Qualifiers.Add(oQualifier)
                    Next
                End Using

            End With

        End If
    End Sub


    Public Overrides Sub SaveAssociatedObjects()
        ' Only qualifiers are saved here, after the base objects. Discount-level overrides need a
        ' separate SaveCouponsOverridesDiscountLevels call.
        MyBase.SaveAssociatedObjects()
        SaveQualifiers()
    End Sub

    Public Sub SaveQualifiers()
        ' Reads the field, not the property, so this never triggers a load. A list that was never
        ' read is Nothing and is skipped, which leaves the stored qualifiers untouched.
        If m_Qualifiers Is Nothing = False Then
            m_Qualifiers.Save(Me.ID, True)
        End If
    End Sub

    Public Overrides Function GetDeleteQueryInfo(Optional ByVal ParameterSuffix As String = "") As QueryInfo
        ' Qualifier deletes are collected first and the coupon's own delete is appended after
        ' them, so child rows come before the coupon row in the combined query. Each qualifier
        ' gets its own ParameterSuffix: with two qualifiers the suffixes are CQ0 and CQ1, which
        ' keeps their parameters apart.
        Dim oDefaultQueryInfo As QueryInfo = MyBase.GetDeleteQueryInfo(ParameterSuffix)
        Dim oQueryInfo As New QueryInfo
        Dim iCounter As Integer = 0

        ' Reading Qualifiers loads them from the database if none are held, so stored qualifiers
        ' are included even when the caller never touched the list.
        For Each oCouponQualifier As CouponQualifier In Me.Qualifiers
            oQueryInfo.Append(oCouponQualifier.GetDeleteQueryInfo("CQ" & iCounter.ToString))
            iCounter += 1
        Next
        oQueryInfo.Append(oDefaultQueryInfo)
        Return oQueryInfo
    End Function

    ''' <summary>
    ''' Only the qualifiers field is reset after a delete. The discount-level overrides list keeps
    ''' whatever it held.
    ''' </summary>
    Public Overloads Overrides Sub OnDeleted()
        MyBase.OnDeleted()
        'Reload the coupon qualifiers list
        m_Qualifiers = Nothing
    End Sub

#End Region

    Public Sub LoadCouponsOverridesDiscountLevels()
        ' Same pattern as LoadQualifiers, except that the existing list is cleared with
        ' Clear(True). The query has no ORDER BY, so entries come in whatever order the database
        ' returns.
        If m_CouponsOverridesDiscountLevels Is Nothing Then
            m_CouponsOverridesDiscountLevels = New DataObjectList(Of CouponsOverridesDiscountLevels)
        Else
            m_CouponsOverridesDiscountLevels.Clear(True)
        End If

        If ID <> Guid.Empty Then

            Dim sSource As String = String.Empty
            Dim oCouponsOverridesDiscountLevel As New CouponsOverridesDiscountLevels
            With oCouponsOverridesDiscountLevel.QueryBuilder
                Dim oSqlParameter As SqlClient.SqlParameter = Nothing
                'Build the query
                .AppendWhere(.GetQualifiedColumn("CouponId") & " = @CouponID")
                'Add the Parameters
                oSqlParameter = New SqlClient.SqlParameter("@CouponID", ID)
                'Load the data

                sSource = .GetSelectQuery()
                ' Each row becomes a new override object filled from that row. Its own children
                ' are not loaded.
                Using oDataTable As DataTable = Connection.ExecuteDataTable(sSource, oSqlParameter)
                    For Each oDataRow As DataRow In oDataTable.Rows
                        Dim oDiscountLevelOverride As New CouponsOverridesDiscountLevels
                        oDiscountLevelOverride.Fill(oDataRow)
                        m_CouponsOverridesDiscountLevels.Add(oDiscountLevelOverride)
                    Next
                End Using

            End With

        End If

    End Sub

    Public Sub SaveCouponsOverridesDiscountLevels(ByVal couponId As Guid)
        ' Reading the property loads the stored overrides first if none are held, and that load
        ' always leaves a list. The saved set is therefore the stored rows plus any edits made
        ' since.
        If Not Me.CouponsOverridesDiscountLevels Is Nothing Then

            ' Every command goes to a single ExecuteTransaction call: a DELETE of every override
            ' row for this coupon's ID, then one INSERT per entry. The table ends up holding the
            ' current list rather than adding to the old rows.
            Dim commands As New List(Of String)()
            Dim values As New List(Of SqlClient.SqlParameter)()
            commands.Add("DELETE FROM [MELVAVEL.Coupons.Overrides.DiscountLevels] WHERE CouponID = @CouponID")
            values.Add(New SqlClient.SqlParameter("@CouponID", Me.ID))
            ' orderNumber suffixes each entry's parameter names so they stay unique within the
            ' batch. The first entry uses @CouponId0, @DiscountTierId0 and @DiscountLevelId0, and
            ' the second uses @CouponId1 and so on.
            Dim orderNumber As Integer = 0

            For Each overrideDisLevel As CouponsOverridesDiscountLevels In Me.CouponsOverridesDiscountLevels
                commands.Add("INSERT INTO [MELVAVEL.Coupons.Overrides.DiscountLevels] (CouponId, DiscountTierId, DiscountLevelId) VALUES (@CouponId" & orderNumber & ", @DiscountTierId" & orderNumber & ", @DiscountLevelId" & orderNumber & ")")
                ' The inserted rows take the couponId argument, while the DELETE above is keyed on
                ' Me.ID.
                values.Add(New SqlClient.SqlParameter("@CouponId" & orderNumber, couponId))
                values.Add(New SqlClient.SqlParameter("@DiscountTierId" & orderNumber, overrideDisLevel.DiscountTierId))
                values.Add(New SqlClient.SqlParameter("@DiscountLevelId" & orderNumber, overrideDisLevel.DiscountLevelId))
                orderNumber = orderNumber + 1
            Next
            Connection.ExecuteTransaction(commands, values.ToArray())
        End If

    End Sub
    ''' <summary>
    ''' Appends the base dump and then the qualifiers list with the same indent. Reading Qualifiers
    ''' here can load them from the database, and discount-level overrides are not included.
    ''' </summary>
    Public Overrides Function DumpObject(Optional ByVal Indent As Integer = 0) As String

        Dim oBuilder As New StringBuilder
        Dim sIndent As String = String.Empty
        If (Indent > 0) Then
            sIndent = sIndent.PadLeft(Indent)
        End If
        oBuilder.Append(MyBase.DumpObject(Indent))
        oBuilder.Append(Me.Qualifiers.Dump("Qualifiers:", Indent))

        Return oBuilder.ToString
    End Function

End Class
