' Represents one button's stored settings as a persistable object. Most properties map to columns
' through DataFieldBinding attributes and a query builder shared by every instance, while
' pay-adjustment, timed-price and alternate menu, screen and price-level settings are kept as
' named string entries in a separate property list keyed by this object's ID. That list and the
' three per-site override lists are loaded on first access, or all together by
' LoadAssociatedObjects. SaveAssociatedObjects writes them back by deleting the old rows and
' saving the current entries. Copy duplicates every setting and can rebuild the override lists,
' the GetSite functions return the first override matching a site, and deletion clears the four
' child tables with the main row.
Option Explicit On

Imports TorreTo.Data
Imports TorreTo.Data.Connectivity
Imports TorreTo.Data.QueryBuilder
Imports System.ComponentModel
Imports System.Collections.Generic
Imports System.Data.Common
Imports System.Data
Imports System.Data.SqlClient

''' <summary>
''' This class holds one button's settings, stored in the MELVAVEL.Buttons.Properties table. Extra
''' named values are kept in MELVAVEL.Properties, and per-site overrides live in their own tables.
''' The child collections are loaded lazily and saved after the main row.
''' </summary>
Public Class ButtonProperties
    Inherits UniqueTimestampedObject

#Region " Enumerations "
    ''' <summary>
    ''' Members without an explicit value are numbered by position, 0 to 7, from
    ''' SingleHighSingleWide to TwoByTwo. Each alias reuses one of the first four numbers, so Small,
    ''' Single and Quarter are all 0, Wide is 2 and Large is 3. Converting such a number to text may
    ''' give any of the names that share it, so compare by value, not by name.
    ''' </summary>
    Public Enum ButtonSizes
        SingleHighSingleWide
        DoubleHighSingleWide
        SingleHighDoubleWide
        DoubleHighDoubleWide
        FourByFour
        FourByTwo
        TwoByFour
        TwoByTwo
        Small = SingleHighSingleWide
        [Single] = SingleHighSingleWide
        Quarter = SingleHighSingleWide
        Wide = SingleHighDoubleWide
        SingleWide = SingleHighDoubleWide
        High = DoubleHighSingleWide
        Tall = DoubleHighSingleWide
        SingleTall = DoubleHighSingleWide
        Large = DoubleHighDoubleWide
        Full = DoubleHighDoubleWide
        Quad = DoubleHighDoubleWide
    End Enum

    ''' <summary>
    ''' No member here is an alias, so names that sound alike are distinct numbers: NonTaxed is 1
    ''' but NotTaxed is 6, and TaxInclusive is 2 but TaxInc is 7. The numbers follow declaration
    ''' order, so inserting or reordering members changes the stored value of every later one.
    ''' </summary>
    Public Enum ItemTypes
        Taxed
        NonTaxed
        TaxInclusive
        Regular
        NotOn10Key
        [Public]
        NotTaxed
        TaxInc
        TaxIncluded
        TaxedIncluded
    End Enum

    ''' <summary>
    ''' Values follow declaration order, from WithMainItem = 0 to OwnPrepItem = 6. WithMainItem is
    ''' the default given to m_RoutingOption.
    ''' </summary>
    Public Enum RoutingOptions
        WithMainItem
        ToOwnPrepCategory
        ToBoth
        MainItem
        MainItemAdditionalPrep
        None
        OwnPrepItem
    End Enum

    ''' <summary>
    ''' Values run from Normal = 0 to CheckItem = 5. GetSiteModifierType returns these numbers
    ''' shifted up by one, so a site override of Modifier (3) comes back as 4 and 0 means no
    ''' override.
    ''' </summary>
    Public Enum ModifierButtonTypes
        Normal
        MainItem
        MainItemInCheckFileOnly
        Modifier
        ComboItem
        CheckItem
    End Enum

    Public Enum ModifierPopupTypes
        None
        Modify
        ModifyMay
    End Enum

    ''' <summary>
    ''' The 43 members are numbered 0 to 42 in declaration order, so None is 29, not 0.
    ''' GeneralMultiplier (0) is the default given to m_ModifierFunction.
    ''' </summary>
    Public Enum ModifierFunctions
        GeneralMultiplier
        BanquetMultiplier
        SetModifier
        ReadWeightScale
        Memo
        MemoInCheckfile
        PrepSequenceOverride
        MaySelect
        GeneralModifier
        Routing
        SelectOne
        Prompt
        AutoCondition
        AutoAdd
        Add
        Amount
        Banquet
        ConvertDefiniteRuleToPlain
        CustomerCount
        Excludemod
        Forcemod
        General
        InfoPrinter
        KitchenPrinter1
        KitchenPrinter2
        LinkMemos
        MemoInCheck
        Memos
        MerchandiseMemo
        None
        Ordering
        PrepSelection
        PrepSequence
        PriceFromItem
        PriceFromItemSoldPricing
        Remove
        Replace
        SetPrintOrder
        Size
        ToggleNoTabAllowed
        ToggleRequired
        UserMessage
        WeightScale
    End Enum

    ''' <summary>
    ''' Values follow declaration order, from PercentDiscount = 0 to CallDiscount = 3.
    ''' PercentDiscount is the default.
    ''' </summary>
    Public Enum DiscountTypes
        PercentDiscount
        CompAllItems
        CompAllItemsToAltPriceLevel
        CallDiscount
    End Enum

    ''' <summary>
    ''' Members take implicit values from PLUItemLookup = 0 up to [Finalize] = 100. Inserting a
    ''' member anywhere before the end renumbers every member after it.
    ''' </summary>
    Public Enum FunctionTypes
        PLUItemLookup
        DelayedSend
        VDUExpedite
        NewGiftCardActivation
        GiftCardReload
        AdvancedDeposit
        SelectAlternateMenu
        SelectOrderScreen
        Adjustment
        PreviousOrder
        LinkToPaidOutScreen
        ChangeNumberInParty
        TimedPrice
        CompModifier
        ReopenHighlight
        RoundsOrder
        CopyEndorsement
        FindScreenPerformFunction
        GeneralMultiplier
        SameAsSpecialInstruction
        LowerPriceLevel
        ShowItemCodeNumber
        CashOut
        KeyboardEntry
        NavigationModifier
        LeadThrough
        Clear
        BackSpace
        ServerPerformanceGuideClass4Scripts
        PinPadKeyPlus
        ActivateGiftCard
        AddOrChangeSecurityPass
        AdjustmentSetIDAdd
        AdjustmentSetIDRemove
        BtnFun_AlternateMenu
        BtnFun_ChangeNbrInParty
        BtnFun_PLUEntry
        BtnFun_PaidOut
        BtnFun_PreviousOrder
        BtnFun_TimePricing
        CashierClockIn
        CashierClockOut
        ChangeSeat
        ComboModifier
        CompAlt
        CreditCard
        CreditCheck
        CustomSpanning
        DeactivateGiftCard
        Delay_Order
        DsrProjectFilter
        DynamicPriceSwitch
        EmployeeProjectFilter
        EndOfMealPeriod
        ExcludeSelectiveCouponsModifier
        FloorPlan
        FunctionAdjustment
        FunctionTimedPrice
        GiftCardActivate
        GiftCardBalanceInquiry
        GiftCardRedemption
        GotoMenu
        GotoScreen
        GroupItemSold
        GroupItemSoldPricing
        GuestCheckPrintModifier
        Import
        LockStation
        MassAction
        Menu
        MerchandisePriceLookup
        Modifier
        ModifierDefaults
        OrderHoldOff
        OrderHoldOn
        PizzaOnly
        PriceAdjustment
        PriceLevel
        [Print]
        PrintOptions
        PrintRemove
        PrintSelectively
        ProjectReporting
        Receipt
        RunEventChecklist
        RunReport
        ScanCouponMember
        Screen
        SearchItem
        SelectFromList
        SetProjectButton
        Spanning
        SwitchToStaffBreakOut
        SwitchToStaffToSelf
        TaxExemptNumber
        TimedPricing
        Timer
        VDU_Expedite
        Void
        ZeroTax
        [Finalize]
        ''' <summary>
        ''' The alias adds no value of its own. It shares SelectOrderScreen's number, 7, so code
        ''' that compares against either name matches the same buttons.
        ''' </summary>
        BtnFun_AlternateScreen = SelectOrderScreen
    End Enum
#End Region

#Region " Class Member Declarations "
    ''' <summary>
    ''' These initial values are what a newly created instance reports and saves until the caller
    ''' sets them or a loaded row replaces them.
    ''' </summary>
    Private m_DefaultSize As ButtonSizes = ButtonSizes.SingleHighSingleWide
    Private m_DefaultColor As Integer = 0
    Private m_ItemType As ItemTypes = ItemTypes.Taxed
    Private m_HasSpecialTaxes As Boolean = False
    Private m_HasReorder As Boolean = False
    Private m_NumberCustomers As Integer = 0
    Private m_Covers As Decimal = 0
    Private m_ExcludeCoupons As Boolean = False
    Private m_RequiresManager As Boolean = False
    Private m_BulkActivation As Boolean = False
    Private m_RequiresSeatNumber As Boolean = False
    Private m_ExcludeGuestCheckPrint As Boolean = False
    ''' <summary>
    ''' These two flags are the only Booleans here that start as True, so a new button hides both
    ''' pop-ups unless told otherwise.
    ''' </summary>
    Private m_HideAutoModifierPopUp As Boolean = True
    Private m_HideMaySelectPopUp As Boolean = True
    Private m_RoutingOption As RoutingOptions = RoutingOptions.WithMainItem
    Private m_ModifierType As ModifierButtonTypes = ModifierButtonTypes.Normal
    ''' <summary>
    ''' For each override list, Nothing means "not loaded yet". The public getter treats Nothing as
    ''' a signal to query the database, so assigning Nothing through a setter makes the next read
    ''' reload the list.
    ''' </summary>
    Private m_ModifierTypeOverride As DataObjectList(Of ButtonPropertiesButtonModifierTypeOverride) = Nothing
    Private m_IsOptionSet As Boolean = False
    Private m_MaxAmountInPrice2 As Boolean = False
    Private m_ModifierFunction As ModifierFunctions = ModifierFunctions.GeneralMultiplier
    Private m_AllowModifiersOptionSet As Boolean = False
    Private m_DiscountType As DiscountTypes = DiscountTypes.PercentDiscount
    Private m_OneDiscountPerCheck As Boolean = False
    Private m_FunctionType As FunctionTypes = FunctionTypes.PLUItemLookup
    Private m_PreOption As Boolean = False
    Private m_ItemUsesPriceTableFile As Boolean = False
    Private m_CoversFromItemPrice As Boolean = False
    Private m_MixModGroups As Boolean = False
    Private m_PrintScaleLabel As Boolean = False
    Private m_ExcludeFromServiceCharge As Boolean = False
    Private m_ExcludeFromServiceCharge2 As Boolean = False
    Private m_ExcludeFromGratuity As Boolean = False
    ''' <summary>
    ''' The ID setters can fill these fields with an object that holds only an ID. The matching
    ''' object getters call Load on it later, on first read.
    ''' </summary>
    Private m_PrepCategory As PrepCategory = Nothing
    Private m_PrepSequence As PrepSequence = Nothing
    Private m_PrepCategoryOverride As DataObjectList(Of ButtonPropertiesPrepCategoryOverride) = Nothing
    Private m_PrepSequenceOverride As DataObjectList(Of ButtonPropertiesPrepSequenceOverride) = Nothing
    Private m_MemoReplacesMainItemName As Boolean = False

    ' Private properties
    Private m_Properties As NamedTimestampedObjectList(Of PropertyObject) = Nothing
    ''' <summary>
    ''' These strings are lookup keys into the Properties list, not setting values. Each bag
    ''' property uses its key to find or create a PropertyObject entry whose Value holds the setting
    ''' as text.
    ''' </summary>
    Private m_PayAdjustAmount As String = "PayAdjustAmount"
    Private m_PayAdjustPayType As String = "PayAdjustPayType"
    Private m_PayAdjustTipAmount As String = "PayAdjustTipAmount"
    Private m_TimedPriceAmount As String = "TimedPriceAmount"
    Private m_AltSalesPriceLevel As String = "AltSalesPriceLevel"
    Private m_AlternateMenuId As String = "AlternateMenuId"
    ''' <summary>
    ''' These hold the loaded Menu and Screen for the IDs kept in the property list. They are filled
    ''' only when the object getters find them Nothing, and reset only through the object setters.
    ''' </summary>
    Private m_AlternateMenu As Menu = Nothing
    Private m_AlternateScreenId As String = "AlternateScreenId"
    Private m_AlternateScreen As Screen = Nothing
#End Region

#Region " Class Property Declarations "
    <Browsable(True)> _
    <Category("Default")> _
    <Description("Default Size")> _
    <DataFieldBinding("ButtonDefaultSizeType")> _
    Public Property DefaultSize() As ButtonSizes
        Get
            Return m_DefaultSize
        End Get
        Set(ByVal Value As ButtonSizes)
            ' Required because of old MELVAVEL 7.5 values.
            If Not IsNew AndAlso ModifiedDate < CDate("2/13/2008") Then
                ' This is reached only for rows that are not new and whose ModifiedDate is before
                ' the fixed cutoff. In that case both one-direction double sizes (1 and 2) become
                ' 0, so an old row holding SingleHighDoubleWide (2) loads as SingleHighSingleWide.
                ' IsNew and ModifiedDate must already be set when this setter runs for the remap
                ' to apply.
                If Value = ButtonSizes.SingleHighDoubleWide Then
                    Value = ButtonSizes.SingleHighSingleWide
                ElseIf Value = ButtonSizes.DoubleHighSingleWide Then
                    Value = ButtonSizes.SingleHighSingleWide
                End If
            End If
            ' Ensure that Size is not less than 0
            If Value < ButtonSizes.SingleHighSingleWide Then Value = ButtonSizes.SingleHighSingleWide
            ' After the remap and the clamp, the stored value is never below 0. For example, -3 is
            ' stored as 0. Values above TwoByTwo (7) pass through unchanged.
            m_DefaultSize = Value
        End Set
    End Property

    <Browsable(True)> _
    <Category("Default")> _
    <Description("Default Color")> _
    <DataFieldBinding("ButtonDefaultColor")> _
    Public Property DefaultColor() As Integer
        Get
            Return m_DefaultColor
        End Get
        Set(ByVal Value As Integer)
            m_DefaultColor = Value
        End Set
    End Property

    <Browsable(True)>
    <Category("Default")>
    <Description("Item Type")>
    <DataFieldBinding("ButtonItemType")>
    Public Property ItemType() As ItemTypes
        Get
            Return m_ItemType
        End Get
        Set(ByVal Value As ItemTypes)
            m_ItemType = Value
        End Set
    End Property

    <Browsable(True)>
    <Category("Default")>
    <Description("Has Special Taxes flag")>
    <DataFieldBinding("ButtonHasSpecialTaxes")>
    Public Property HasSpecialTaxes() As Boolean
        Get
            Return m_HasSpecialTaxes
        End Get
        Set(ByVal Value As Boolean)
            m_HasSpecialTaxes = Value
        End Set
    End Property

    <Browsable(True)>
    <Category("Default")>
    <Description("Has Reorder flag")>
    <DataFieldBinding("ButtonHasReorder")>
    Public Property HasReorder() As Boolean
        Get
            Return m_HasReorder
        End Get
        Set(ByVal Value As Boolean)
            m_HasReorder = Value
        End Set
    End Property

    <Browsable(True)> _
    <Category("Default")> _
    <Description("Number of customers")> _
    <DataFieldBinding("ButtonCustomers")> _
    Public Property NumberCustomers() As Integer
        Get
            Return m_NumberCustomers
        End Get
        Set(ByVal Value As Integer)
            m_NumberCustomers = Value
        End Set
    End Property

    <Browsable(True)> _
    <Category("Default")> _
    <Description("Number of Covers")> _
    <DataFieldBinding("ButtonCovers")> _
    Public Property Covers() As Decimal
        Get
            Return m_Covers
        End Get
        Set(ByVal Value As Decimal)
            m_Covers = Value
        End Set
    End Property

    <Browsable(True)>
    <Category("Default")>
    <Description("Exclude Coupons flag")>
    <DataFieldBinding("ButtonExcludeCoupons")>
    Public Property ExcludeCoupons() As Boolean
        Get
            Return m_ExcludeCoupons
        End Get
        Set(ByVal Value As Boolean)
            m_ExcludeCoupons = Value
        End Set
    End Property

    <Browsable(True)>
    <Category("Default")>
    <Description("Requires Manager flag")>
    <DataFieldBinding("ButtonRequiresManager")>
    Public Property RequiresManager() As Boolean
        Get
            Return m_RequiresManager
        End Get
        Set(ByVal Value As Boolean)
            m_RequiresManager = Value
        End Set
    End Property

    <Browsable(True)>
    <Category("Default")>
    <Description("Requires Manager flag")>
    <DataFieldBinding("ButtonBulkActivation")>
    Public Property BulkActivation() As Boolean
        Get
            Return m_BulkActivation
        End Get
        Set(ByVal Value As Boolean)
            m_BulkActivation = Value
        End Set
    End Property

    <Browsable(True)>
    <Category("Default")>
    <Description("Requires Seat Number flag")>
    <DataFieldBinding("ButtonRequiresSeatNumber")>
    Public Property RequiresSeatNumber() As Boolean
        Get
            Return m_RequiresSeatNumber
        End Get
        Set(ByVal Value As Boolean)
            m_RequiresSeatNumber = Value
        End Set
    End Property

    <Browsable(True)>
    <Category("Default")>
    <Description("Exclude from Guest Check Print")>
    <DataFieldBinding("ButtonExcludeGuestCheckPrint")>
    Public Property ExcludeGuestCheckPrint() As Boolean
        Get
            Return m_ExcludeGuestCheckPrint
        End Get
        Set(ByVal Value As Boolean)
            m_ExcludeGuestCheckPrint = Value
        End Set
    End Property

    <Browsable(True)>
    <Category("Default")>
    <Description("Hide Auto Modifier PopUp flag")>
    <DataFieldBinding("ButtonHideAutoModifierPopUp")>
    Public Property HideAutoModifierPopUp() As Boolean
        Get
            Return m_HideAutoModifierPopUp
        End Get
        Set(ByVal Value As Boolean)
            m_HideAutoModifierPopUp = Value
        End Set
    End Property

    <Browsable(True)>
    <Category("Default")>
    <Description("Hide May Select PopUp")>
    <DataFieldBinding("ButtonHideMaySelectPopUp")>
    Public Property HideMaySelectPopUp() As Boolean
        Get
            Return m_HideMaySelectPopUp
        End Get
        Set(ByVal Value As Boolean)
            m_HideMaySelectPopUp = Value
        End Set
    End Property

    <Browsable(True)>
    <Category("Default")>
    <Description("Routing Option")>
    <DataFieldBinding("ButtonRoutingOption")>
    Public Property RoutingOption() As RoutingOptions
        Get
            Return m_RoutingOption
        End Get
        Set(ByVal Value As RoutingOptions)
            m_RoutingOption = Value
        End Set
    End Property

    <Browsable(True)>
    <Category("Default")>
    <Description("Modifier Type")>
    <DataFieldBinding("ButtonModifierType")>
    Public Property ModifierType() As ModifierButtonTypes
        Get
            Return m_ModifierType
        End Get
        Set(ByVal Value As ModifierButtonTypes)
            m_ModifierType = Value
        End Set
    End Property

    <Browsable(True)>
    <Category("Default")>
    <Description("Collection of Modifier Type Override")>
    Public Property ModifierTypeOverride() As DataObjectList(Of ButtonPropertiesButtonModifierTypeOverride)
        Get
            ' The first read queries this button's modifier-type overrides. An unsaved button,
            ' whose ID is Guid.Empty, gets an empty list. Later reads return the same list object
            ' without touching the database.
            If m_ModifierTypeOverride Is Nothing Then
                LoadModifierTypeOverrides()
            End If
            Return m_ModifierTypeOverride
        End Get
        Set(ByVal Value As DataObjectList(Of ButtonPropertiesButtonModifierTypeOverride))
            m_ModifierTypeOverride = Value
        End Set
    End Property

    <Browsable(True)>
    <Category("Default")>
    <Description("Is Option Set flag")>
    <DataFieldBinding("ButtonIsOptionSet")>
    Public Property IsOptionSet() As Boolean
        Get
            Return m_IsOptionSet
        End Get
        Set(ByVal Value As Boolean)
            m_IsOptionSet = Value
        End Set
    End Property

    <Browsable(True)>
    <Category("Default")>
    <Description("Used by Open Dollar Discount, states that max amount of discount is in price 2 of it's item")>
    <DataFieldBinding("MaxAmountInPrice2")>
    Public Property MaxAmountInPrice2() As Boolean
        Get
            Return m_MaxAmountInPrice2
        End Get
        Set(ByVal Value As Boolean)
            m_MaxAmountInPrice2 = Value
        End Set
    End Property

    <Browsable(True)>
    <Category("Default")>
    <Description("ModifierFunction")>
    <DataFieldBinding("ButtonModifierFunction")>
    Public Property ModifierFunction() As ModifierFunctions
        Get
            Return m_ModifierFunction
        End Get
        Set(ByVal value As ModifierFunctions)
            m_ModifierFunction = value
        End Set
    End Property

    <Browsable(True)>
    <Category("Default")>
    <Description("Allow Modifiers Option Set flag")>
    <DataFieldBinding("ButtonAllowModifiersOptionSet")>
    Public Property AllowModifiersOptionSet() As Boolean
        Get
            Return m_AllowModifiersOptionSet
        End Get
        Set(ByVal Value As Boolean)
            m_AllowModifiersOptionSet = Value
        End Set
    End Property

    <Browsable(True)>
    <Category("Default")>
    <Description("Discount Type")>
    <DataFieldBinding("ButtonDiscountType")>
    Public Property DiscountType() As DiscountTypes
        Get
            Return m_DiscountType
        End Get
        Set(ByVal Value As DiscountTypes)
            m_DiscountType = Value
        End Set
    End Property

    <Browsable(True)>
    <Category("Default")>
    <Description("One Discount Per Check flag")>
    <DataFieldBinding("ButtonOneDiscountPerCheck")>
    Public Property OneDiscountPerCheck() As Boolean
        Get
            Return m_OneDiscountPerCheck
        End Get
        Set(ByVal Value As Boolean)
            m_OneDiscountPerCheck = Value
        End Set
    End Property

    <Browsable(True)>
    <Category("Default")>
    <Description("Function Type")>
    <DataFieldBinding("ButtonFunctionType")>
    Public Property FunctionType() As FunctionTypes
        Get
            Return m_FunctionType
        End Get
        Set(ByVal Value As FunctionTypes)
            m_FunctionType = Value
        End Set
    End Property

    <Browsable(True)>
    <Category("Default")>
    <Description("Pre Option flag")>
    <DataFieldBinding("ButtonPreOption")>
    Public Property PreOption() As Boolean
        Get
            Return m_PreOption
        End Get
        Set(ByVal Value As Boolean)
            m_PreOption = Value
        End Set
    End Property

    <Browsable(True)>
    <Category("Default")>
    <Description("Item uses the local price table file")>
    <DataFieldBinding("ButtonItemUsesPriceTableFile")>
    Public Property ItemUsesPriceTableFile() As Boolean
        Get
            Return m_ItemUsesPriceTableFile
        End Get
        Set(ByVal Value As Boolean)
            m_ItemUsesPriceTableFile = Value
        End Set
    End Property

    <Browsable(True)>
    <Category("Default")>
    <Description("Covers determined by Item Price")>
    <DataFieldBinding("ButtonCoversFromItemPrice")>
    Public Property CoversFromItemPrice() As Boolean
        Get
            Return m_CoversFromItemPrice
        End Get
        Set(ByVal Value As Boolean)
            m_CoversFromItemPrice = Value
        End Set
    End Property

    <Browsable(True)>
    <Category("Default")>
    <Description("Allow Mix Mods")>
    <DataFieldBinding("MixModGroups")>
    Public Property MixModGroups() As Boolean
        Get
            Return m_MixModGroups
        End Get
        Set(ByVal Value As Boolean)
            m_MixModGroups = Value
        End Set
    End Property

    <Browsable(True)>
    <Category("Default")>
    <Description("Print Scale Label")>
    <DataFieldBinding("ButtonPrintScaleLabel")>
    Public Property PrintScaleLabel() As Boolean
        Get
            Return m_PrintScaleLabel
        End Get
        Set(ByVal Value As Boolean)
            m_PrintScaleLabel = Value
        End Set
    End Property

    <Browsable(True)>
    <Category("Default")>
    <Description("Exclude from service charge calculations")>
    <DataFieldBinding("ButtonExcludeFromServiceCharge")>
    Public Property ExcludeFromServiceCharge() As Boolean
        Get
            Return m_ExcludeFromServiceCharge
        End Get
        Set(ByVal Value As Boolean)
            m_ExcludeFromServiceCharge = Value
        End Set
    End Property

    <Browsable(True)>
    <Category("Default")>
    <Description("Exclude from service charge 2 calculations")>
    <DataFieldBinding("ButtonExcludeFromServiceCharge2")>
    Public Property ExcludeFromServiceCharge2() As Boolean
        Get
            Return m_ExcludeFromServiceCharge2
        End Get
        Set(ByVal Value As Boolean)
            m_ExcludeFromServiceCharge2 = Value
        End Set
    End Property

    <Browsable(True)>
    <Category("Default")>
    <Description("Exclude from gratuity calculations")>
    <DataFieldBinding("ButtonExcludeFromGratuity")>
    Public Property ExcludeFromGratuity() As Boolean
        Get
            Return m_ExcludeFromGratuity
        End Get
        Set(ByVal Value As Boolean)
            m_ExcludeFromGratuity = Value
        End Set
    End Property

    <Browsable(True)>
    <Category("Default")>
    <Description("Property that allows access to the ID of the Prep Category associated with this object")>
    <DataFieldBinding("PrepCategoryId")>
    Public Property PrepCategoryID() As Guid
        Get
            ' With no PrepCategory object, the ID reads as Guid.Empty. This is also the value that
            ' the loader's binding and SaveAssociatedObjects see for a button with no prep
            ' category.
            If m_PrepCategory Is Nothing Then
                Return Guid.Empty
            End If

            Return m_PrepCategory.ID
        End Get
        Set(ByVal Value As Guid)
            ' An ID that differs from the current one replaces the current object with a new,
            ' unloaded PrepCategory that carries only the ID. Setting the same ID again keeps the
            ' existing and possibly loaded object. Setting Guid.Empty leaves a stub that the
            ' PrepCategory getter never loads.
            If m_PrepCategory Is Nothing OrElse m_PrepCategory.ID <> Value Then
                m_PrepCategory = New PrepCategory
                m_PrepCategory.ID = Value
            End If
        End Set
    End Property

    <Browsable(True)>
    <Category("Default")>
    <Description("Prep Category")>
    Public Property PrepCategory() As PrepCategory
        Get
            ' The object is loaded at most once, and only when it has a non-empty ID. A stub made
            ' from Guid.Empty is returned unloaded, and Nothing is returned as Nothing.
            If m_PrepCategory IsNot Nothing AndAlso _
                Not m_PrepCategory.IsLoaded AndAlso m_PrepCategory.ID <> Guid.Empty Then

                m_PrepCategory.Load()
            End If

            Return m_PrepCategory
        End Get
        Set(ByVal Value As PrepCategory)
            m_PrepCategory = Value
        End Set
    End Property

    <Browsable(True)>
    <Category("Default")>
    <Description("Property that allows access to the ID of the Prep Sequence associated with this object")>
    <DataFieldBinding("PrepSequenceId")>
    Public Property PrepSequenceID() As Guid
        Get
            ' This mirrors PrepCategoryID: no object reads as Guid.Empty.
            If m_PrepSequence Is Nothing Then
                Return Guid.Empty
            End If

            Return m_PrepSequence.ID
        End Get
        Set(ByVal Value As Guid)
            ' As with PrepCategoryID, only a changed ID swaps in a new, unloaded PrepSequence
            ' stub.
            If m_PrepSequence Is Nothing OrElse m_PrepSequence.ID <> Value Then
                m_PrepSequence = New PrepSequence
                m_PrepSequence.ID = Value
            End If
        End Set
    End Property

    <Browsable(True)>
    <Category("Default")>
    <Description("Prep Sequence")>
    Public Property PrepSequence() As PrepSequence
        Get
            ' Loads the stub on first read when its ID is non-empty, just as the PrepCategory
            ' getter does.
            If m_PrepSequence IsNot Nothing AndAlso _
                Not m_PrepSequence.IsLoaded AndAlso m_PrepSequence.ID <> Guid.Empty Then

                m_PrepSequence.Load()
            End If

            Return m_PrepSequence
        End Get
        Set(ByVal Value As PrepSequence)
            m_PrepSequence = Value
        End Set
    End Property

    <Browsable(True)>
    <Category("Default")>
    <Description("Collection of PrepCategory Override")>
    Public Property PrepCategoryOverride() As DataObjectList(Of ButtonPropertiesPrepCategoryOverride)
        Get
            ' Lazily loads the per-site prep category rows. The returned list is the same object
            ' that SavePrepCategoryOverrides iterates, so edits made to it are what gets saved.
            If m_PrepCategoryOverride Is Nothing Then
                LoadPrepCategoryOverrides()
            End If
            Return m_PrepCategoryOverride
        End Get
        Set(ByVal Value As DataObjectList(Of ButtonPropertiesPrepCategoryOverride))
            m_PrepCategoryOverride = Value
        End Set
    End Property

    <Browsable(True)>
    <Category("Default")>
    <Description("Collection of PrepSequence Override")>
    Public Property PrepSequenceOverride() As DataObjectList(Of ButtonPropertiesPrepSequenceOverride)
        Get
            ' Lazily loads the per-site prep sequence rows. It follows the same rules as
            ' PrepCategoryOverride.
            If m_PrepSequenceOverride Is Nothing Then
                LoadPrepSequenceOverrides()
            End If
            Return m_PrepSequenceOverride
        End Get
        Set(ByVal Value As DataObjectList(Of ButtonPropertiesPrepSequenceOverride))
            m_PrepSequenceOverride = Value
        End Set
    End Property

    <Browsable(True)>
    <Category("Default")>
    <Description("Memo Replaces Main Item Name")>
    <DataFieldBinding("MemoReplacesMainItemName")>
    Public Property MemoReplacesMainItemName() As Boolean
        Get
            Return m_MemoReplacesMainItemName
        End Get
        Set(ByVal Value As Boolean)
            m_MemoReplacesMainItemName = Value
        End Set
    End Property

    <Browsable(False)>
    <Category("Default")>
    <Description("Gets the internal collection of properties")>
    Private ReadOnly Property Properties() As NamedTimestampedObjectList(Of PropertyObject)
        Get
            ' LoadProperties assigns the field before adding rows, so this getter does not
            ' re-enter the load while the rows are being added.
            If m_Properties Is Nothing Then
                LoadProperties()
            End If
            Return m_Properties
        End Get
    End Property

    Public Property PayAdjustAmount() As Double
        Get
            ' Every bag property follows this pattern. A read or write first adds a default entry
            ' if the key is missing, so even a plain read leaves the entry in the list, and
            ' SaveAssociatedObjects will then rewrite the property rows.
            If Not Properties.Contains(m_PayAdjustAmount) Then
                Properties.Add(New PropertyObject(m_PayAdjustAmount, 0))
            End If
            ' The value is stored as text and parsed back on each read. Setting 12.5 stores "12.5"
            ' and the next read returns 12.5. A stored string that does not parse as a Double
            ' makes this getter throw.
            Return Double.Parse(Properties(m_PayAdjustAmount).Value)
        End Get
        Set(ByVal Value As Double)
            If Not Properties.Contains(m_PayAdjustAmount) Then
                Properties.Add(New PropertyObject(m_PayAdjustAmount, 0))
            End If
            Properties(m_PayAdjustAmount).Value = Value.ToString
        End Set
    End Property

    Public Property PayAdjustPayType() As Integer
        Get
            If Not Properties.Contains(m_PayAdjustPayType) Then
                Properties.Add(New PropertyObject(m_PayAdjustPayType, 0))
            End If
            ' The pay type is kept as integer text. Setting 3 stores "3", and a non-integer string
            ' makes Integer.Parse throw.
            Return Integer.Parse(Properties(m_PayAdjustPayType).Value)
        End Get
        Set(ByVal Value As Integer)
            If Not Properties.Contains(m_PayAdjustPayType) Then
                Properties.Add(New PropertyObject(m_PayAdjustPayType, 0))
            End If
            Properties(m_PayAdjustPayType).Value = Value.ToString
        End Set
    End Property

    Public Property PayAdjustTipAmount() As Double
        Get
            If Not Properties.Contains(m_PayAdjustTipAmount) Then
                Properties.Add(New PropertyObject(m_PayAdjustTipAmount, 0))
            End If
            Return Double.Parse(Properties(m_PayAdjustTipAmount).Value)
        End Get
        Set(ByVal Value As Double)
            If Not Properties.Contains(m_PayAdjustTipAmount) Then
                Properties.Add(New PropertyObject(m_PayAdjustTipAmount, 0))
            End If
            Properties(m_PayAdjustTipAmount).Value = Value.ToString
        End Set
    End Property

    Public Property TimedPriceAmount() As Double
        Get
            If Not Properties.Contains(m_TimedPriceAmount) Then
                Properties.Add(New PropertyObject(m_TimedPriceAmount, 0))
            End If
            Return Double.Parse(Properties(m_TimedPriceAmount).Value)
        End Get
        Set(ByVal Value As Double)
            If Not Properties.Contains(m_TimedPriceAmount) Then
                Properties.Add(New PropertyObject(m_TimedPriceAmount, 0))
            End If
            Properties(m_TimedPriceAmount).Value = Value.ToString
        End Set
    End Property

    Public Property AltSalesPriceLevel() As PriceLevel
        Get
            If Not Properties.Contains(m_AltSalesPriceLevel) Then
                Properties.Add(New PropertyObject(m_AltSalesPriceLevel, Guid.Empty.ToString))
            End If
            ' The entry holds a GUID string whose default is Guid.Empty. An empty GUID reads as
            ' Nothing. Any other value builds a new PriceLevel from the string on every read, and
            ' no instance is cached.
            If New Guid(Properties(m_AltSalesPriceLevel).Value) <> Guid.Empty Then
                Return New PriceLevel(Properties(m_AltSalesPriceLevel).Value)
            Else
                Return Nothing
            End If
        End Get
        Set(ByVal Value As PriceLevel)
            If Not Properties.Contains(m_AltSalesPriceLevel) Then
                Properties.Add(New PropertyObject(m_AltSalesPriceLevel, Guid.Empty.ToString))
            End If
            ' Only the ID of the given level is stored, as text. Copy checks the source value for
            ' Nothing before calling this setter.
            Properties(m_AltSalesPriceLevel).Value = Value.ID.ToString
        End Set
    End Property

    Public Property AlternateMenuId() As Guid
        Get
            If Not Properties.Contains(m_AlternateMenuId) Then
                Properties.Add(New PropertyObject(m_AlternateMenuId, Guid.Empty.ToString))
            End If
            ' The stored text must be a valid GUID string. A missing entry is first created with
            ' Guid.Empty, which reads back as Guid.Empty.
            Return New Guid(Properties(m_AlternateMenuId).Value.ToString)
        End Get
        Set(ByVal Value As Guid)
            If Not Properties.Contains(m_AlternateMenuId) Then
                Properties.Add(New PropertyObject(m_AlternateMenuId, Guid.Empty.ToString))
            End If
            Properties(m_AlternateMenuId).Value = Value.ToString
        End Set
    End Property

    <Browsable(True)>
    <Category("Default")>
    <Description("Gets or Sets the Alternate Menu")>
    Public Property AlternateMenu() As Menu
        Get
            ' The Menu is built and loaded only once, on the first read with a non-empty ID. After
            ' that the cached instance is returned, even if AlternateMenuId has since been changed
            ' directly.
            If AlternateMenuId <> Guid.Empty AndAlso m_AlternateMenu Is Nothing Then
                m_AlternateMenu = New Menu(AlternateMenuId)
                m_AlternateMenu.Load()
            End If
            Return m_AlternateMenu
        End Get
        Set(ByVal Value As Menu)
            ' The cache and the stored ID are updated together here. Passing Nothing, or a menu
            ' whose ID is Guid.Empty, stores Guid.Empty, so the getter later returns whatever was
            ' cached here.
            m_AlternateMenu = Value

            If Value IsNot Nothing AndAlso Not Value.ID = Guid.Empty Then
                AlternateMenuId = Value.ID
            Else
                AlternateMenuId = Guid.Empty
            End If
        End Set
    End Property

    Public Property AlternateScreenId() As Guid
        Get
            If Not Properties.Contains(m_AlternateScreenId) Then
                Properties.Add(New PropertyObject(m_AlternateScreenId, Guid.Empty.ToString))
            End If
            Return New Guid(Properties(m_AlternateScreenId).Value.ToString)
        End Get
        Set(ByVal Value As Guid)
            If Not Properties.Contains(m_AlternateScreenId) Then
                Properties.Add(New PropertyObject(m_AlternateScreenId, Guid.Empty.ToString))
            End If
            Properties(m_AlternateScreenId).Value = Value.ToString
        End Set
    End Property

    <Browsable(True)>
    <Category("Default")>
    <Description("Gets or Sets the Alternate Screen")>
    Public Property AlternateScreen() As Screen
        Get
            ' This follows the same caching rule as AlternateMenu. The Screen is loaded once per
            ' cache and is not refreshed when AlternateScreenId alone changes.
            If AlternateScreenId <> Guid.Empty AndAlso m_AlternateScreen Is Nothing Then
                m_AlternateScreen = New Screen(AlternateScreenId)
                m_AlternateScreen.Load()
            End If
            Return m_AlternateScreen
        End Get
        Set(ByVal Value As Screen)
            ' The setter caches the given screen and stores its ID, or Guid.Empty for Nothing or
            ' an empty ID.
            m_AlternateScreen = Value

            If Value IsNot Nothing AndAlso Not Value.ID = Guid.Empty Then
                AlternateScreenId = Value.ID
            Else
                AlternateScreenId = Guid.Empty
            End If
        End Set
    End Property
#End Region

#Region " Class Constructors "

    ''' <summary>
    ''' Public constructor. Used to create a new instance of a ButtonProperty
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Public constructor. Used to create an instance of a ButtonProperty with an
    ''' already known ID.
    ''' </summary>
    ''' <param name="ObjectID">
    ''' The Guid ID of the ButtonProperty to retrieve.
    ''' </param>
    Public Sub New(ByVal ObjectID As Guid)
        MyBase.New(ObjectID)
    End Sub

    ''' <summary>
    ''' Public constructor. Will create an exact copy of SourceObject except that
    ''' the ButtonPropertyId will be unique. Use this constructor to create a new
    ''' ButtonProperty based on another.
    ''' </summary>
    ''' <param name="SourceObject">
    ''' The ButtonProperty object that is used as a source for copying.
    ''' </param>
    Public Sub New(ByVal SourceObject As ButtonProperties)
        ' Copy runs with CopyAll left at True, so the new instance also gets fresh copies of all
        ' three override lists.
        MyBase.New()
        Copy(SourceObject)
    End Sub

    ''' <summary>
    ''' Public Method. Copies the values of SourceObject into the current instance. This
    ''' implementation copies values from another ButtonProperty.
    ''' </summary>
    ''' <param name="SourceObject">
    ''' The source ButtonProperty object to copy values from.
    ''' </param>
    ''' <param name="CopyAll">
    ''' Boolean flag indicating if the object and ALL its associated objects should
    ''' be copied. Set to FALSE to only copy the direct properties of this object.
    ''' </param>
    Public Overloads Sub Copy(ByVal SourceObject As ButtonProperties, _
      Optional ByVal CopyAll As Boolean = True)
        ' The base copy runs even when SourceObject is Nothing. Only the settings below are
        ' skipped in that case.
        MyBase.Copy(SourceObject, CopyAll)
        If SourceObject IsNot Nothing Then
            With SourceObject
                Me.AllowModifiersOptionSet = .AllowModifiersOptionSet
                ' The object setters run first and already store the IDs. The ID assignments that
                ' follow then set the same values again, which leaves the cached Menu and Screen
                ' in place.
                Me.AlternateMenu = .AlternateMenu
                Me.AlternateMenuId = .AlternateMenuId
                Me.AlternateScreen = .AlternateScreen
                Me.AlternateScreenId = .AlternateScreenId
                ' The source getter returns Nothing when no level is stored, and the setter reads
                ' Value.ID. The guard therefore skips that case, and this object keeps its own
                ' level.
                If .AltSalesPriceLevel IsNot Nothing Then
                    Me.AltSalesPriceLevel = .AltSalesPriceLevel
                End If
                Me.Covers = .Covers
                Me.CoversFromItemPrice = .CoversFromItemPrice
                Me.DefaultColor = .DefaultColor
                Me.DefaultSize = .DefaultSize
                Me.DiscountType = .DiscountType
                Me.ExcludeCoupons = .ExcludeCoupons
                Me.ExcludeFromGratuity = .ExcludeFromGratuity
                Me.ExcludeFromServiceCharge = .ExcludeFromServiceCharge
                Me.ExcludeFromServiceCharge2 = .ExcludeFromServiceCharge2
                Me.ExcludeGuestCheckPrint = .ExcludeGuestCheckPrint
                Me.FunctionType = .FunctionType
                Me.HasReorder = .HasReorder
                Me.HasSpecialTaxes = .HasSpecialTaxes
                Me.HideAutoModifierPopUp = .HideAutoModifierPopUp
                Me.HideMaySelectPopUp = .HideMaySelectPopUp
                Me.IsOptionSet = .IsOptionSet
                Me.ItemType = .ItemType
                Me.ItemUsesPriceTableFile = .ItemUsesPriceTableFile
                Me.MixModGroups = .MixModGroups
                Me.ModifierFunction = .ModifierFunction
                Me.ModifierType = .ModifierType
                Me.NumberCustomers = .NumberCustomers
                Me.OneDiscountPerCheck = .OneDiscountPerCheck
                ' Reading these bag properties on the source loads the source's property list and
                ' adds default entries for any missing keys. Writing them here does the same on
                ' this object before the values are copied.
                Me.PayAdjustAmount = .PayAdjustAmount
                Me.PayAdjustPayType = .PayAdjustPayType
                Me.PayAdjustTipAmount = .PayAdjustTipAmount
                Me.PreOption = .PreOption
                ' The object setter shares the source's PrepCategory instance. The ID is then
                ' equal, so the ID setter keeps that shared instance instead of making a stub. The
                ' same holds for PrepSequence below.
                Me.PrepCategory = .PrepCategory
                Me.PrepCategoryID = .PrepCategoryID
                Me.PrepSequence = .PrepSequence
                Me.PrepSequenceID = .PrepSequenceID
                Me.PrintScaleLabel = .PrintScaleLabel
                Me.RequiresManager = .RequiresManager
                Me.RequiresSeatNumber = .RequiresSeatNumber
                Me.RoutingOption = .RoutingOption
                Me.TimedPriceAmount = .TimedPriceAmount
                Me.MaxAmountInPrice2 = .MaxAmountInPrice2
                Me.MemoReplacesMainItemName = .MemoReplacesMainItemName
                Me.BulkActivation = .BulkActivation

                ' With CopyAll False, only the scalar and property-bag settings are copied. This
                ' object's override lists are left as they were.
                If CopyAll Then
                    ' Copy Associated Objects
                    Me.CopyAssociatedObjects(SourceObject)
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Public Method. Copies the Associated Objects collections
    ''' </summary>
    ''' <param name="SourceButtonProperty">
    ''' The source ButtonProperty object to copy values from.
    ''' </param>
    Public Sub CopyAssociatedObjects(ByVal SourceButtonProperty As ButtonProperties)
        ' A Nothing source leaves this object's override lists untouched. Each of the three copies
        ' below clears and refills its own list independently.
        If SourceButtonProperty Is Nothing Then
            Return
        End If

        Me.CopyPrepCategoryOverride(SourceButtonProperty)
        Me.CopyPrepSequenceOverride(SourceButtonProperty)
        Me.CopyModifierTypeOverride(SourceButtonProperty)

    End Sub

    ''' <summary>
    ''' Copy PrepCategory Overrides from another ButtonProperty
    ''' </summary>
    ''' <param name="SourcePrepOverride"></param>
    ''' <remarks></remarks>
    Public Sub CopyPrepCategoryOverride(ByVal SourcePrepOverride As ButtonProperties)
        Dim newPrepCategoryOverride As ButtonPropertiesPrepCategoryOverride

        If SourcePrepOverride Is Nothing Then
            Return
        End If

        With SourcePrepOverride

            ' Reading PrepCategoryOverride first loads this object's stored rows if the list is
            ' not loaded yet, and then clears them. Afterwards the list holds only copies of the
            ' source's records.
            Me.PrepCategoryOverride.Clear(True)

            For Each PrepCategoryOverrideRecord As ButtonPropertiesPrepCategoryOverride In .PrepCategoryOverride
                ' Each record is wrapped in a new instance built from the source record rather
                ' than shared, so later edits to this list work on separate objects.
                newPrepCategoryOverride = New ButtonPropertiesPrepCategoryOverride(PrepCategoryOverrideRecord)
                Me.PrepCategoryOverride.Add(newPrepCategoryOverride)
            Next

        End With

    End Sub

    ''' <summary>
    ''' Copy PrepSequence Overrides from another ButtonProperty
    ''' </summary>
    ''' <param name="SourcePrepOverride"></param>
    ''' <remarks></remarks>
    Public Sub CopyPrepSequenceOverride(ByVal SourcePrepOverride As ButtonProperties)
        Dim newPrepSequenceOverride As ButtonPropertiesPrepSequenceOverride

        If SourcePrepOverride Is Nothing Then
            Return
        End If

        With SourcePrepOverride

            ' This follows the same clear-then-refill order as CopyPrepCategoryOverride.
            Me.PrepSequenceOverride.Clear(True)

            For Each PrepSequenceOverrideRecord As ButtonPropertiesPrepSequenceOverride In .PrepSequenceOverride
                newPrepSequenceOverride = New ButtonPropertiesPrepSequenceOverride(PrepSequenceOverrideRecord)
                Me.PrepSequenceOverride.Add(newPrepSequenceOverride)
            Next

        End With


    End Sub

    ''' <summary>
    ''' Copy ModifierType Overrides from another ButtonProperty
    ''' </summary>
    ''' <param name="SourceModifierTypeOverride"></param>
    ''' <remarks></remarks>
    Public Sub CopyModifierTypeOverride(ByVal SourceModifierTypeOverride As ButtonProperties)
        Dim newModifierTypeOverride As ButtonPropertiesButtonModifierTypeOverride

        If SourceModifierTypeOverride Is Nothing Then
            Return
        End If

        With SourceModifierTypeOverride

            ' This follows the same clear-then-refill order, applied to the modifier-type
            ' overrides.
            Me.ModifierTypeOverride.Clear(True)

            For Each buttonPropertiesButtonModifierTypeOverrideRecord As ButtonPropertiesButtonModifierTypeOverride In .ModifierTypeOverride
                newModifierTypeOverride = New ButtonPropertiesButtonModifierTypeOverride(buttonPropertiesButtonModifierTypeOverrideRecord)
                Me.ModifierTypeOverride.Add(newModifierTypeOverride)
            Next

        End With

    End Sub

    ''' <summary>
    ''' Retreives the PrepCategory Guid of the targeted Site from its associated records in the PrepCategpry Override Table
    ''' </summary>
    ''' <param name="targetSite"></param>
    ''' <returns></returns>
    ''' <remarks>Returns Empty Guid if Site not found</remarks>
    Public Function GetSitePrepCategory(ByVal targetSite As Site) As Guid
        ' The result starts as Guid.Empty and is replaced only by the first override whose SiteId
        ' matches. A Nothing site, a site with an empty ID, or no match returns Guid.Empty.
        ' Reading the list may trigger its lazy load.
        GetSitePrepCategory = Guid.Empty
        If targetSite IsNot Nothing AndAlso Not (targetSite.ID = Guid.Empty) Then
            If Me.PrepCategoryOverride.Count > 0 Then
                For Each PrepCategoryOverrideItem As ButtonPropertiesPrepCategoryOverride In Me.PrepCategoryOverride
                    If targetSite.ID = PrepCategoryOverrideItem.SiteId Then
                        GetSitePrepCategory = PrepCategoryOverrideItem.PrepCategoryId
                        Exit For
                    End If
                Next
            End If
        End If
    End Function

    ''' <summary>
    ''' Retreives the PrepSequence Guid of the targeted Site from its associated records in the PrepSequence Override Table
    ''' </summary>
    ''' <param name="targetSite"></param>
    ''' <returns></returns>
    ''' <remarks>Returns Empty Guid if Site not found</remarks>
    Public Function GetSitePrepSequence(ByVal targetSite As Site) As Guid
        ' This uses the same first-match rule as GetSitePrepCategory, applied to the prep sequence
        ' overrides.
        GetSitePrepSequence = Guid.Empty
        If targetSite IsNot Nothing AndAlso Not (targetSite.ID = Guid.Empty) Then
            If Me.PrepSequenceOverride.Count > 0 Then
                For Each PrepSequenceOverrideItem As ButtonPropertiesPrepSequenceOverride In Me.PrepSequenceOverride
                    If targetSite.ID = PrepSequenceOverrideItem.SiteId Then
                        GetSitePrepSequence = PrepSequenceOverrideItem.PrepSequenceId
                        Exit For
                    End If
                Next
            End If
        End If
    End Function

    ''' <summary>
    ''' Retreives the Modifier Type of the targeted Site from its associated records in the Modifier Type Override Table
    ''' </summary>
    ''' <param name="targetSite"></param>
    ''' <returns></returns>
    ''' <remarks>Returns 0 if Site not found</remarks>
    Public Function GetSiteModifierType(ByVal targetSite As Site) As Integer
        ' The result starts at -1 so that, after the +1 at the end, no match returns 0. A matching
        ' override whose type is 3 returns 4. Any later overrides for the same site are ignored.
        GetSiteModifierType = -1
        If targetSite IsNot Nothing AndAlso Not (targetSite.ID = Guid.Empty) Then
            If Me.ModifierTypeOverride.Count > 0 Then
                For Each ModifierTypeOverrideItem As ButtonPropertiesButtonModifierTypeOverride In Me.ModifierTypeOverride
                    If targetSite.ID = ModifierTypeOverrideItem.SiteId Then
                        GetSiteModifierType = CType(ModifierTypeOverrideItem.ButtonModifierType, Integer)
                        Exit For
                    End If
                Next
            End If
        End If
        ' This is adjusted because of well-established offset
        Return GetSiteModifierType + 1
    End Function
#End Region

#Region " Persistable Object Overrides "
    ''' <summary>
    ''' Overrides the BaseQueryBuilder property inherited from Persistable
    ''' so we can easily populate the list of the base class.
    ''' </summary>
    Private Shared m_QueryBuilder As QueryBuilder = Nothing
    ''' <summary>
    ''' One builder is shared by all instances and is created on first use. Changes made to it
    ''' affect every ButtonProperties.
    ''' </summary>
    Protected Overrides ReadOnly Property BaseQueryBuilder() As QueryBuilder
        Get
            ' Create a new query builder only if we have not yet created one
            If m_QueryBuilder Is Nothing Then
                m_QueryBuilder = CreatePrivateQueryBuilder()
            End If
            ' Return the static ObjectQueryBuilder for this object
            Return m_QueryBuilder
        End Get
    End Property

    ''' <summary>
    ''' Creates the Query Builder object used by this object to generate SQL statements.
    ''' </summary>
    Private Function CreatePrivateQueryBuilder() As QueryBuilder
        ' The builder starts from the base class's builder. It then sets the table, maps the
        ' ButtonPropertyId key column to ID, and lets BindAttributes add the
        ' DataFieldBinding-marked properties. Properties without that attribute, such as the
        ' override lists and the bag values, are stored by SaveAssociatedObjects instead.
        Dim builder As New QueryBuilder(MyBase.BaseQueryBuilder)
        With builder
            .Table = "MELVAVEL.Buttons.Properties"
            .Schema.Rows.Add("ButtonPropertyId", "ID", ColumnFlags.Key)
            ' Bind using attributes.
            BindAttributes(builder)
        End With
        Return builder
    End Function

    Public Overrides Sub LoadAssociatedObjects()
        ' The base objects are loaded first, and then all four lists are reloaded from the
        ' database. Any unsaved edits in lists that were already loaded are discarded.
        MyBase.LoadAssociatedObjects()

        ' Load Properties.
        LoadProperties()
        ' Retrieve Prep Category Overrides
        LoadPrepCategoryOverrides()
        ' Retrieve Prep Sequence Overrides
        LoadPrepSequenceOverrides()
        ' Retrieve Modifier Type Overrides
        LoadModifierTypeOverrides()
    End Sub

    Public Overrides Sub SaveAssociatedObjects()
        MyBase.SaveAssociatedObjects()

        ' The field is checked directly, so a property list that was never loaded is not loaded
        ' here and its stored rows are left alone. A loaded but empty list also skips the delete,
        ' so old rows survive.
        If m_Properties IsNot Nothing AndAlso m_Properties.Count > 0 Then
            Dim queries As List(Of String) = New List(Of String)
            Dim parameters As List(Of SqlParameter) = New List(Of SqlParameter)

            queries.Add("DELETE FROM [MELVAVEL.Properties] WHERE ObjectId = @ButtonPropertiesId")
            parameters.Add(New SqlParameter("@ButtonPropertiesId", Me.ID))
            Connection.ExecuteTransaction(queries, parameters.ToArray())

            For Each Item As PropertyObject In Properties
                ' All rows for this object were just deleted. Clearing each entry's ID stops the
                ' entries from pointing at those rows before the list is saved under this object's
                ' ID.
                Item.ID = Guid.Empty
            Next
            m_Properties.Save(Me.ID)
        End If

        ' These run after the property rows whether or not the property list was saved. Each
        ' override save reads its list through the property, which loads it first if needed.
        SavePrepCategoryOverrides()
        SavePrepSequenceOverrides()
        SaveModifierTypeOverrides()
    End Sub

    Public Sub SavePrepCategoryOverrides()
        If Me.PrepCategoryOverride IsNot Nothing Then
            For Each PrepCategoryOverrideRecord As ButtonPropertiesPrepCategoryOverride In Me.PrepCategoryOverride
                ' Only records flagged as updated are written. For those, the row for this button
                ' and site is deleted first, so at most one row per site remains after the save.
                If PrepCategoryOverrideRecord.IsUpdated Then
                    Dim queries As List(Of String) = New List(Of String)
                    Dim parameters As List(Of SqlParameter) = New List(Of SqlParameter)

                    queries.Add("DELETE FROM [MELVAVEL.ButtonProperty.Overrides.PrepCategory] WHERE ButtonPropertyId = @ButtonPropertyId AND SiteId = @SiteId")
                    parameters.Add(New SqlParameter("@ButtonPropertyId", Me.ID))
                    parameters.Add(New SqlParameter("@SiteId", PrepCategoryOverrideRecord.SiteId))

                    Connection.ExecuteTransaction(queries, parameters.ToArray())
                    PrepCategoryOverrideRecord.ButtonPropertyId = Me.ID
                    ' A record whose PrepCategoryId is Guid.Empty is not saved again. After the
                    ' delete above, that removes the site's override from the table.
                    If PrepCategoryOverrideRecord.PrepCategoryId <> Guid.Empty Then
                        PrepCategoryOverrideRecord.Save(True)
                    End If
                End If
            Next
        End If
    End Sub

    Public Sub SavePrepSequenceOverrides()
        If Me.PrepSequenceOverride IsNot Nothing Then
            For Each PrepSequenceOverrideRecord As ButtonPropertiesPrepSequenceOverride In Me.PrepSequenceOverride
                ' This follows the same delete-then-save rule for each updated record, keyed on
                ' button and site.
                If PrepSequenceOverrideRecord.IsUpdated Then
                    Dim queries As List(Of String) = New List(Of String)
                    Dim parameters As List(Of SqlParameter) = New List(Of SqlParameter)

                    queries.Add("DELETE FROM [MELVAVEL.ButtonProperty.Overrides.PrepSequence] WHERE ButtonPropertyId = @ButtonPropertyId AND SiteId = @SiteId")
                    parameters.Add(New SqlParameter("@ButtonPropertyId", Me.ID))
                    parameters.Add(New SqlParameter("@SiteId", PrepSequenceOverrideRecord.SiteId))

                    Connection.ExecuteTransaction(queries, parameters.ToArray())
                    PrepSequenceOverrideRecord.ButtonPropertyId = Me.ID
                    ' An empty PrepSequenceId leaves the site with no prep sequence override after
                    ' the delete.
                    If PrepSequenceOverrideRecord.PrepSequenceId <> Guid.Empty Then
                        PrepSequenceOverrideRecord.Save(True)
                    End If
                End If
            Next
        End If
    End Sub

    Public Sub SaveModifierTypeOverrides()
        If Me.ModifierTypeOverride IsNot Nothing Then
            For Each ModifierTypeOverrideRecord As ButtonPropertiesButtonModifierTypeOverride In Me.ModifierTypeOverride
                If ModifierTypeOverrideRecord.IsUpdated Then
                    Dim queries As List(Of String) = New List(Of String)
                    Dim parameters As List(Of SqlParameter) = New List(Of SqlParameter)

                    queries.Add("DELETE FROM [MELVAVEL.ButtonProperty.Overrides.ButtonModifierType] WHERE ButtonPropertyId = @ButtonPropertyId AND SiteId = @SiteId")
                    parameters.Add(New SqlParameter("@ButtonPropertyId", Me.ID))
                    parameters.Add(New SqlParameter("@SiteId", ModifierTypeOverrideRecord.SiteId))

                    Connection.ExecuteTransaction(queries, parameters.ToArray())
                    ModifierTypeOverrideRecord.ButtonPropertyId = Me.ID
                    ' A ButtonModifierType of -1 or less is not saved, so after the delete that
                    ' site has no override. GetSiteModifierType then returns 0 for it.
                    If ModifierTypeOverrideRecord.ButtonModifierType > -1 Then
                        ModifierTypeOverrideRecord.Save(True)
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' ParameterSuffix is appended to every parameter name so that deletes for several objects
    ''' can be combined in one batch without name clashes. All four child-table deletes share
    ''' the single parameter added below.
    ''' </summary>
    Public Overrides Function GetDeleteQueryInfo(Optional ByVal ParameterSuffix As String = "") As TorreTo.Data.QueryInfo
        ' Delete the main object first.
        Dim qiRet As TorreTo.Data.QueryInfo = MyBase.GetDeleteQueryInfo(ParameterSuffix)
        ' Delete properties for this object.
        Dim qiProps As New QueryInfo()

        ' An unsaved object (Guid.Empty ID) adds no child deletes. Only the base query remains.
        If Me.ID <> Guid.Empty Then
            qiProps.Queries.Add("DELETE FROM [MELVAVEL.Properties] WHERE ObjectId = @ButtonPropertiesId" & ParameterSuffix)
            qiProps.Queries.Add("DELETE FROM [MELVAVEL.ButtonProperty.Overrides.PrepCategory] WHERE ButtonPropertyId = @ButtonPropertiesId" & ParameterSuffix)
            qiProps.Queries.Add("DELETE FROM [MELVAVEL.ButtonProperty.Overrides.PrepSequence] WHERE ButtonPropertyId = @ButtonPropertiesId" & ParameterSuffix)
            qiProps.Queries.Add("DELETE FROM [MELVAVEL.ButtonProperty.Overrides.ButtonModifierType] WHERE ButtonPropertyId = @ButtonPropertiesId" & ParameterSuffix)
            ' One parameter serves all four deletes. With ParameterSuffix "_3", every query and
            ' the parameter use the name @ButtonPropertiesId_3.
            qiProps.Parameters.Add(New SqlParameter("@ButtonPropertiesId" & ParameterSuffix, Me.ID))
        End If

        ' The base delete from qiRet is appended to the child-table deletes, and the combined
        ' QueryInfo is returned.
        qiProps.Append(qiRet)
        Return qiProps
    End Function

    Public Overrides Sub OnDeleted()
        MyBase.OnDeleted()

        ' Clearing the fields makes the lazy getters query the database again on their next read,
        ' rather than return lists that belonged to the deleted rows.
        m_Properties = Nothing
        m_PrepCategoryOverride = Nothing
        m_PrepSequenceOverride = Nothing
        m_ModifierTypeOverride = Nothing
    End Sub
#End Region

#Region " Q2 Properties Table "
    Public Sub LoadProperties()
        ' Reset properties.
        m_Properties = New NamedTimestampedObjectList(Of PropertyObject)

        ' An unsaved object keeps the new empty list and runs no query, so bag reads on it create
        ' only default entries.
        If Me.ID = Guid.Empty Then
            Return
        End If

        Dim qb As QueryBuilder = New PropertyObject().QueryBuilder()
        qb.WhereClause = "ObjectId=@ButtonPropertiesId"
        Using dt As DataTable = Connection.ExecuteDataTable(qb.GetSelectQuery(), New SqlParameter("@ButtonPropertiesId", Me.ID))
            For Each Row As DataRow In dt.Rows
                ' Properties already returns the field set above, so each row lands in the new
                ' list without a nested load.
                Properties.Add(New PropertyObject(Row))
            Next
        End Using
    End Sub
#End Region

#Region " Prep Category Overrides Loader "
    ''' <summary>
    ''' Loads the Prep Category Overide collection for this object.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub LoadPrepCategoryOverrides()
        ' An existing list is cleared and reused rather than replaced. Any caller holding a
        ' reference to the list sees the reloaded contents.
        If m_PrepCategoryOverride Is Nothing Then
            m_PrepCategoryOverride = New DataObjectList(Of ButtonPropertiesPrepCategoryOverride)
        Else
            m_PrepCategoryOverride.Clear(False)
        End If
        ' An object with no ID stops here with an empty list, because no override rows can refer
        ' to it yet.
        If Me.ID = Guid.Empty Then Exit Sub
        'This group of code prepares a limiting query string to pull the Prep Category Overrides
        'by Button Property ID to be loaded into this object's collection of Prep Category Overrides
        ' although there can be multiple Prep Category Overrides associated with an object,
        ' the filter will only get the ones for this Object
        Dim strSelect As String = String.Empty ' set the variavle to an empty string
        Dim newPrepCategoryOverride As New ButtonPropertiesPrepCategoryOverride
        Dim qb As QueryBuilder = newPrepCategoryOverride.QueryBuilder
        Dim parameterObjIDonly As SqlParameter = Nothing
        qb.AppendWhere(qb.GetQualifiedColumn("ButtonPropertyId") & " = @ButtonPropertyId")
        parameterObjIDonly = New SqlParameter("@ButtonPropertyId", Me.ID)
        strSelect = qb.GetSelectQuery()
        ' Each returned row fills a new override instance, which is added in the order the query
        ' returns the rows. GetSitePrepCategory depends on that order when more than one row
        ' matches a site.
        Using dt As DataTable = Connection.ExecuteDataTable(strSelect, parameterObjIDonly)
            For Each Row As DataRow In dt.Rows
                Dim NewPrepCategoryOverrideInst As New ButtonPropertiesPrepCategoryOverride 'this loads the resultant rows from the select statement into a Prep Category Override
                NewPrepCategoryOverrideInst.Fill(Row)
                ' collection for this Button Property
                m_PrepCategoryOverride.Add(NewPrepCategoryOverrideInst)
            Next
        End Using
    End Sub
#End Region

#Region " Prep Sequence Overrides Loader "
    ''' <summary>
    ''' Loads the Prep Sequence Override collection for this object.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub LoadPrepSequenceOverrides()
        ' This follows the same reuse-and-refill rule as LoadPrepCategoryOverrides, here for the
        ' prep sequence overrides.
        If m_PrepSequenceOverride Is Nothing Then
            m_PrepSequenceOverride = New DataObjectList(Of ButtonPropertiesPrepSequenceOverride)
        Else
            m_PrepSequenceOverride.Clear(False)
        End If
        If Me.ID = Guid.Empty Then Exit Sub
        'This group of code prepares a limiting query string to pull the Prep Sequence Overrides
        ' by Button Property ID to be loaded into the appropriate object's collection of Prep Sequence Overrides
        ' although there can be multiple Prep Sequence Overrides associated with an object,
        ' the filter will only get the ones for this Object
        Dim strSelect As String = String.Empty ' set the variavle to an empty string
        Dim newPrepSequenceOverride As New ButtonPropertiesPrepSequenceOverride
        Dim qb As QueryBuilder = newPrepSequenceOverride.QueryBuilder
        Dim parameterObjIDonly As SqlParameter = Nothing
        qb.AppendWhere(qb.GetQualifiedColumn("ButtonPropertyId") & " = @ButtonPropertyId")
        parameterObjIDonly = New SqlParameter("@ButtonPropertyId", Me.ID)

        strSelect = qb.GetSelectQuery()
        Using dt As DataTable = Connection.ExecuteDataTable(strSelect, parameterObjIDonly)
            For Each Row As DataRow In dt.Rows
                'this loads the result rows from the select statement into a Prep Sequence Override collection for this Button Property
                Dim NewPrepSequenceOverrideInst As New ButtonPropertiesPrepSequenceOverride
                NewPrepSequenceOverrideInst.Fill(Row)
                m_PrepSequenceOverride.Add(NewPrepSequenceOverrideInst)
            Next
        End Using
    End Sub
#End Region

#Region " Modifier Type Overrides Loader "
    ''' <summary>
    ''' Loads the ButtonModifierType Override collection for this object.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub LoadModifierTypeOverrides()
        ' This follows the same reuse-and-refill rule as LoadPrepCategoryOverrides. The rows it
        ' returns feed GetSiteModifierType and SaveModifierTypeOverrides.
        If m_ModifierTypeOverride Is Nothing Then
            m_ModifierTypeOverride = New DataObjectList(Of ButtonPropertiesButtonModifierTypeOverride)
        Else
            m_ModifierTypeOverride.Clear(False)
        End If
        If Me.ID = Guid.Empty Then Exit Sub
        'This group of code prepares a limiting query string to pull the Modifier Type Overrides
        ' by Button Property ID to be loaded into the Button Property's collection of Modifier Type Overrides
        ' although there can be multiple Modifier Type Overrides associated with an object,
        ' the filter will only get the ones for this Object
        Dim strSelect As String = String.Empty ' set the variavle to an empty string
        Dim newModifierTypeOverride As New ButtonPropertiesButtonModifierTypeOverride
        Dim qb As QueryBuilder = newModifierTypeOverride.QueryBuilder
        Dim parameterObjIDonly As SqlParameter = Nothing
        qb.AppendWhere(qb.GetQualifiedColumn("ButtonPropertyId") & " = @ButtonPropertyId")
        parameterObjIDonly = New SqlParameter("@ButtonPropertyId", Me.ID)
        strSelect = qb.GetSelectQuery()
        Using dt As DataTable = Connection.ExecuteDataTable(strSelect, parameterObjIDonly)
            For Each Row As DataRow In dt.Rows
                'this loads the result rows from the select statement into a ButtonPropertiesButtonModifierTypeOverride collection for this Button Property
                Dim NewModifierTypeOverrideInst As New ButtonPropertiesButtonModifierTypeOverride
                NewModifierTypeOverrideInst.Fill(Row)
                m_ModifierTypeOverride.Add(NewModifierTypeOverrideInst)
            Next
        End Using
    End Sub
#End Region

End Class
