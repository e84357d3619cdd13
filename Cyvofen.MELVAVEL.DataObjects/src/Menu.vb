' Represents one menu of a concept as a row of MELVAVEL.Menus together with the rows tied to it:
' screen links, tax and shift price overrides, a key/value property bag in MELVAVEL.Properties,
' and per-tier tax flags and tax codes taken from the concept's TaxTiers. Scalar columns move
' through the shared QueryBuilder schema. Linked cost centers and menus are held as ID-only stubs
' that load on the first read of the object property. The screen, override and property
' collections load lazily on first access. Their Save methods delete the menu's existing rows and
' write back the in-memory set. Save checks the menu number range before handing over to the base
' class, and Copy can clone another menu, with its collections, into this one.
Imports TorreTo.Data
Imports TorreTo.Data.Connectivity
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Text


''' <summary>
''' Object definition for the Menu data that applies to the Restaurant/Property.
''' </summary>
''' <remarks></remarks>
Public Class Menu
    Inherits DeployableObject

    ''' <summary>
    ''' Stored by name in the property bag under the FastFoodOrderType key. MiscTable (1) is the
    ''' value written when no entry exists yet, and FastOrder takes 2 implicitly.
    ''' </summary>
    Public Enum FastFoodOrderTypes
        MiscTable = 1
        FastOrder
    End Enum

    ''' <summary>
    ''' Values are stored in the property bag as Enum.ToString text and read back with Enum.Parse.
    ''' Several names share a value, so the text written may be any alias of that number. Comma
    ''' lists such as the text for Send Or Cash (5) parse back to the same number.
    ''' </summary>
    <Flags()> _
    Public Enum HandHeldSendOptions
        ''' <summary>
        ''' Open is zero and carries no bit. Send 1, Pay 2 and Cash 4 are the single bits. Print (3)
        ''' is the same number as Send Or Pay rather than a bit of its own, so testing for Print
        ''' also matches a value holding only Send and Pay.
        ''' </summary>
        Open = 0
        Send = 1
        Pay = 2
        [Print] = 3
        Cash = 4
        ''' <summary>
        ''' OpenSend equals Send (1) and OpenSendPrint equals Print (3). OpenSendPayPrintCash is 1
        ''' Or 2 Or 4 = 7, the default that HandHeldSendOption writes when no entry exists.
        ''' </summary>
        OpenSend = 1
        OpenSendPrint = 3
        OpenSendPayPrintCash = 7
        ''' <summary>
        ''' IsItemCourse, IsNotAction, NotPlayWhenSent and Ask have no initializer, so each takes
        ''' the previous value plus one: 8, 9, 10 and 11. The four aliases below carry those same
        ''' numbers. Only 8 is a single bit; 9, 10 and 11 are 8 combined with Send, Pay or both.
        ''' </summary>
        IsItemCourse
        IsNotAction
        NotPlayWhenSent
        Ask
        ' The Menu wizard's names for the export's four send options (0 to 3).
        SendPaySessionEnd = IsItemCourse
        SendPrintSessionEnd = IsNotAction
        SendSessionEnd = NotPlayWhenSent
        SendMessage = Ask
    End Enum

#Region "Member Variables"
    Private m_CheckPrinter As Integer = 0
    ''' <summary>
    ''' These three cost centers, like the alternate and continued menus below, are kept as objects.
    ''' The matching ID property may replace one with an unloaded stub that holds only the ID, and
    ''' the object property loads that stub on its first read.
    ''' </summary>
    Private m_FastOrderCostCenter As CostCenter = Nothing
    Private m_MiscTableCostCenter As CostCenter = Nothing
    Private m_OverrideTableCostCenter As CostCenter = Nothing
    Private m_AlternateMenu As Menu = Nothing
    Private m_ContinuedMenu As Menu = Nothing
    Private m_StationNumber As Integer = 0
    Private m_AutoReprintCopies As Integer = 0
    Private m_CheckCopies As Integer = 0
    Private m_JumpFirstOrderScreen As Boolean = False
    Private m_DisableModifyFunction As Boolean = False
    Private m_SetRegularTableCostCenterFromMenu As Boolean = False
    Private m_UseTaxOverrides As Boolean = False
    ''' <summary>
    ''' The collection fields stay Nothing until first read, and their getters treat Nothing as not
    ''' yet loaded. OnDeleted sets m_TaxOverrides, m_ShiftOverrides, m_Screens and m_Properties back
    ''' to Nothing.
    ''' </summary>
    Private m_TaxOverrides As DataObjectDictionary(Of Integer, MenuTaxOverride) = Nothing
    Private m_UseShiftOverrides As Boolean = False
    Private m_ShiftOverrides As DataObjectDictionary(Of Integer, MenuShiftOverride) = Nothing
    Private m_Screens As NumberedObjectList(Of Screen) = Nothing
    Private m_Properties As NamedTimestampedObjectList(Of PropertyObject) = Nothing

    ''' <summary>
    ''' List of menus that each tax flag is used on
    ''' </summary>
    ''' <remarks></remarks>
    Private m_MenuTaxes As DataObjectList(Of TaxTierMenu) = Nothing

    ''' <summary>
    ''' List of menus that each taxcode is used on
    ''' </summary>
    ''' <remarks></remarks>
    Private m_MenuTaxCodes As DataObjectList(Of TaxTierMenuTaxCodes) = Nothing

    ''' <summary>
    ''' These strings are the keys of this menu's rows in MELVAVEL.Properties and are stored exactly as
    ''' spelled, including "HandHelSendOption" and "DisableCompareToNumberInPart". Changing any of
    ''' them makes existing rows stop matching, and the property then falls back to its default.
    ''' </summary>
    Private m_FastFoodOrderType As String = "FastFoodOrderType"
    Private m_IsSuperFastOrder As String = "IsSuperFastOrder"
    Private m_HandHeldSendOption As String = "HandHelSendOption"
    Private m_HoldPrepTicketUntilPaid As String = "HoldPrepTicketUntilPaid"
    Private m_DisableConditionalRouting As String = "DisableConditionalRouting"
    Private m_DisableForcedSeatSelection As String = "DisableForcedSeatSelection"
    Private m_DisableClubLookup As String = "DisableClubLookup"
    Private m_IsHandHeldMenu As String = "IsHandHeldMenu"
    Private m_DisableAutoComboDetect As String = "DisableAutoComboDetect"
    Private m_DisableCompareToNumberInParty As String = "DisableCompareToNumberInPart"
    Private m_DisableTent As String = "DisableTent"
    Private m_KitchenVideoMenuHeaderBackgroundColor As String = "KitchenVideoMenuHeaderBackgroundColor"
    Private m_KitchenVideoMenuHeaderFontColor As String = "KitchenVideoMenuHeaderFontColor"
    Private m_DisableAssignPointsToCheck As String = "DisableAssignPointsToCheck"
    Private m_DisableTipLine As String = "DisableTipLine"
    Private m_DisableTipPoolContributions As String = "DisableTipPoolContributions"
    Private m_UseAlternateTipLabel As String = "UseAlternateTipLabel"
#End Region

#Region "Public properties"

    ''' <summary>
    ''' Gets/Sets the number of the Check Printer.
    ''' </summary>
    ''' <value>Integer</value>
    ''' <returns>Integer</returns>
    ''' <remarks>For lookup use: [Sequence].MenuCheckPrinter</remarks>
    <Category("Default"), DescriptionAttribute("Check Printer"), Browsable(True)> _
    Public Property CheckPrinter() As Integer
        Get
            Return m_CheckPrinter
        End Get
        Set(ByVal value As Integer)
            m_CheckPrinter = value
        End Set
    End Property

    ''' <summary>
    ''' Gets the GUID ID of the Fast Order Cost Center object.
    ''' </summary>
    ''' <value>Guid</value>
    ''' <returns>Guid</returns>
    ''' <remarks></remarks>
    <Category("Default"), Browsable(True), DescriptionAttribute("Property that allows access to the ID of the Fast Order Cost Center associated with this object")> _
    Public Property FastOrderCostCenterID() As Guid
        Get
            ' Reads the ID from the held object without loading it, so a stub answers with the ID
            ' it was given and no cost center is fetched.
            If (m_FastOrderCostCenter Is Nothing) Then Return Guid.Empty
            Return m_FastOrderCostCenter.ID
        End Get
        Set(ByVal Value As Guid)
            ' Only a changed ID replaces the object; setting the ID the current object already has
            ' keeps it, loaded or not. Setting Guid.Empty over a real ID leaves a stub with an
            ' empty ID. The getter below never loads such a stub, so FastOrderCostCenter then
            ' returns an unloaded object rather than Nothing.
            If m_FastOrderCostCenter Is Nothing OrElse m_FastOrderCostCenter.ID <> Value Then
                m_FastOrderCostCenter = New CostCenter
                m_FastOrderCostCenter.ID = Value
            End If
        End Set

    End Property


    ''' <summary>
    ''' Gets the Fast Order Cost Center object.
    ''' </summary>
    ''' <value>CostCenter object</value>
    ''' <returns>CostCenter object</returns>
    ''' <remarks></remarks>
    <Category("Default"), Browsable(True), DescriptionAttribute("Fast Order Cost Center")> _
    Public Property FastOrderCostCenter() As CostCenter
        Get
            ' Load runs at most once per stub: only when an object is held, IsLoaded is false and
            ' the ID is not empty. A Nothing field is returned as Nothing.
            If Not m_FastOrderCostCenter Is Nothing AndAlso Not m_FastOrderCostCenter.IsLoaded AndAlso m_FastOrderCostCenter.ID <> Guid.Empty Then m_FastOrderCostCenter.Load()
            Return m_FastOrderCostCenter
        End Get
        Set(ByVal Value As CostCenter)
            ' Assigning the object directly skips the stub logic, so the ID property then reports
            ' the ID of whatever object was given, or Guid.Empty for Nothing.
            m_FastOrderCostCenter = Value
        End Set

    End Property

    ''' <summary>
    ''' Gets the GUID ID of the Table Cost Center object.
    ''' </summary>
    ''' <value>Guid</value>
    ''' <returns>Guid</returns>
    ''' <remarks></remarks>
    <Category("Default"), Browsable(True), DescriptionAttribute("Property that allows access to the ID of the Misc Table Cost Center associated with this object")> _
    Public Property MiscTableCostCenterID() As Guid
        Get
            If (m_MiscTableCostCenter Is Nothing) Then Return Guid.Empty
            Return m_MiscTableCostCenter.ID
        End Get
        Set(ByVal Value As Guid)
            ' Follows the same replace-on-change rule as FastOrderCostCenterID. Copy assigns
            ' through this setter, so a copied menu ends up with a stub for the source's cost
            ' center ID rather than the source's object.
            If m_MiscTableCostCenter Is Nothing OrElse m_MiscTableCostCenter.ID <> Value Then
                m_MiscTableCostCenter = New CostCenter
                m_MiscTableCostCenter.ID = Value
            End If
        End Set

    End Property


    ''' <summary>
    ''' Gets the Table Cost Center object.
    ''' </summary>
    ''' <value>CostCenter object</value>
    ''' <returns>CostCenter object</returns>
    ''' <remarks></remarks>
    <Category("Default"), Browsable(True), DescriptionAttribute("Miscellaneous Table Cost Center")> _
    Public Property MiscTableCostCenter() As CostCenter
        Get
            If Not m_MiscTableCostCenter Is Nothing AndAlso Not m_MiscTableCostCenter.IsLoaded AndAlso m_MiscTableCostCenter.ID <> Guid.Empty Then m_MiscTableCostCenter.Load()
            Return m_MiscTableCostCenter
        End Get
        Set(ByVal Value As CostCenter)
            m_MiscTableCostCenter = Value
        End Set

    End Property

    ''' <summary>
    ''' Gets the GUID ID of the Override Table Cost Center object.
    ''' </summary>
    ''' <value>Guid</value>
    ''' <returns>Guid</returns>
    ''' <remarks></remarks>
    <Category("Default"), Browsable(True), DescriptionAttribute("Property that allows access to the ID of the Override Table Cost Center associated with this object")> _
    Public Property OverrideTableCostCenterID() As Guid
        Get
            If (m_OverrideTableCostCenter Is Nothing) Then Return Guid.Empty
            Return m_OverrideTableCostCenter.ID
        End Get
        Set(ByVal Value As Guid)
            ' The override table cost center follows the same stub rule. The schema maps it to the
            ' MenuOverrideTableCostCenterID column.
            If m_OverrideTableCostCenter Is Nothing OrElse m_OverrideTableCostCenter.ID <> Value Then
                m_OverrideTableCostCenter = New CostCenter
                m_OverrideTableCostCenter.ID = Value
            End If
        End Set

    End Property


    ''' <summary>
    ''' Gets the Override Table Cost Center object.
    ''' </summary>
    ''' <value>CostCenter object</value>
    ''' <returns>CostCenter object</returns>
    ''' <remarks></remarks>
    <Category("Default"), Browsable(True), DescriptionAttribute("Override Table Cost Center")> _
    Public Property OverrideTableCostCenter() As CostCenter
        Get
            If Not m_OverrideTableCostCenter Is Nothing AndAlso Not m_OverrideTableCostCenter.IsLoaded AndAlso m_OverrideTableCostCenter.ID <> Guid.Empty Then m_OverrideTableCostCenter.Load()
            Return m_OverrideTableCostCenter
        End Get
        Set(ByVal Value As CostCenter)
            m_OverrideTableCostCenter = Value
        End Set

    End Property

    ''' <summary>
    ''' Gets/Sets the ID of the Alternate Menu.
    ''' </summary>
    ''' <value>Guid</value>
    ''' <returns>Guid</returns>
    ''' <remarks></remarks>
    <Category("Default"), Browsable(True), DescriptionAttribute("ID of the Alternate Menu")> _
    Public Property AlternateMenuID() As Guid
        Get
            If (m_AlternateMenu Is Nothing) Then Return Guid.Empty
            Return m_AlternateMenu.ID
        End Get
        Set(ByVal Value As Guid)
            ' Builds a new Menu stub through the parameterless constructor with only its ID set.
            ' Its fields and collections stay at their defaults until the AlternateMenu getter
            ' loads it.
            If m_AlternateMenu Is Nothing OrElse m_AlternateMenu.ID <> Value Then
                m_AlternateMenu = New Menu
                m_AlternateMenu.ID = Value
            End If
        End Set
    End Property


    ''' <summary>
    ''' Gets/Sets the Alternate Menu object.
    ''' </summary>
    ''' <value><i>Menu</i> object to be used as the the alternate</value>
    ''' <returns><i>Menu</i> object</returns>
    ''' <remarks>This will serve as a link in which the current instance of Menu will be able to go to if needed</remarks>
    <Category("Default"), Browsable(True), DescriptionAttribute("Alternate Menu")> _
    Public Property AlternateMenu() As Menu
        Get
            ' Reading AlternateMenu may load another Menu row. A menu that names its own ID as
            ' alternate holds a separate stub instance of itself, not a reference to Me.
            If Not m_AlternateMenu Is Nothing AndAlso Not m_AlternateMenu.IsLoaded AndAlso m_AlternateMenu.ID <> Guid.Empty Then m_AlternateMenu.Load()
            Return m_AlternateMenu
        End Get
        Set(ByVal Value As Menu)
            m_AlternateMenu = Value
        End Set

    End Property

    ''' <summary>
    ''' Gets/Sets the ID of the Continuation menu for this Menu object.
    ''' </summary>
    ''' <value>Guid</value>
    ''' <returns>Guid</returns>
    ''' <remarks></remarks>
    <Category("Default"), Browsable(True), DescriptionAttribute("ID of the Continuation Menu")> _
    Public Property ContinuedMenuID() As Guid
        Get
            If (m_ContinuedMenu Is Nothing) Then Return Guid.Empty
            Return m_ContinuedMenu.ID
        End Get
        Set(ByVal Value As Guid)
            If m_ContinuedMenu Is Nothing OrElse m_ContinuedMenu.ID <> Value Then
                ' The continued menu is held as a separate Menu stub in the same way, and only
                ' reading ContinuedMenu loads it.
                m_ContinuedMenu = New Menu
                m_ContinuedMenu.ID = Value
            End If
        End Set
    End Property


    ''' <summary>
    ''' Gets/Sets the Number of Continuation Menu Object.
    ''' </summary>
    ''' <value>Menu object which references a continuation menu object of this one.</value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Category("Default"), Browsable(True), DescriptionAttribute("Continued Menu")> _
    Public Property ContinuedMenu() As Menu
        Get
            If Not m_ContinuedMenu Is Nothing AndAlso Not m_ContinuedMenu.IsLoaded AndAlso m_ContinuedMenu.ID <> Guid.Empty Then m_ContinuedMenu.Load()
            Return m_ContinuedMenu
        End Get
        Set(ByVal Value As Menu)
            m_ContinuedMenu = Value
        End Set

    End Property

    ''' <summary>
    ''' Gets/Sets the number of the Station for this Menu object.
    ''' </summary>
    ''' <value>Integer</value>
    ''' <returns>Integer</returns>
    ''' <remarks></remarks>
    <Category("Default"), Browsable(True), DescriptionAttribute("Station Number")> _
    Public Property StationNumber() As Integer
        Get
            Return m_StationNumber
        End Get
        Set(ByVal value As Integer)
            m_StationNumber = value
        End Set
    End Property

    ''' <summary>
    ''' Gets/Sets the number of auto reprints to be charged against the Menu object.
    ''' </summary>
    ''' <value>Integer</value>
    ''' <returns>Integer</returns>
    ''' <remarks></remarks>
    <Category("Default"), Browsable(True), DescriptionAttribute("Auto Reprint Copies")> _
    Public Property AutoReprintCopies() As Integer
        Get
            Return m_AutoReprintCopies
        End Get
        Set(ByVal value As Integer)
            m_AutoReprintCopies = value
        End Set
    End Property

    ''' <summary>
    ''' Gets/Sets the number of print copies to produce when creating checks.
    ''' </summary>
    ''' <value>Integer</value>
    ''' <returns>Integer</returns>
    ''' <remarks></remarks>
    <Category("Default"), Browsable(True), DescriptionAttribute("Check Copies")> _
    Public Property CheckCopies() As Integer
        Get
            Return m_CheckCopies
        End Get
        Set(ByVal value As Integer)
            m_CheckCopies = value
        End Set
    End Property


    ''' <summary>
    ''' Gets/sets the value indicating whether or not to show the first order screen or not
    ''' </summary>
    ''' <value>Boolean value</value>
    ''' <returns>Boolean value</returns>
    ''' <remarks></remarks>
    <Category("Default"), Browsable(True), DescriptionAttribute("Jump First Order Screen")> _
    Public Property JumpFirstOrderScreen() As Boolean
        Get
            Return m_JumpFirstOrderScreen
        End Get
        Set(ByVal value As Boolean)
            m_JumpFirstOrderScreen = value
        End Set
    End Property

    ''' <summary>
    ''' Gets/sets the value indicating whether or not the Modify function is allowed when posting in this menu
    ''' </summary>
    ''' <value>Boolean value</value>
    ''' <returns>Boolean value</returns>
    ''' <remarks></remarks>
    <Category("Default"), Browsable(True), DescriptionAttribute("Modify Function")> _
    Public Property DisableModifyFunction() As Boolean
        Get
            Return m_DisableModifyFunction
        End Get
        Set(ByVal value As Boolean)
            m_DisableModifyFunction = value
        End Set
    End Property


    ''' <summary>
    ''' Gets/Sets the value that indicates if the regular table cost center is specified at the Menu level
    ''' </summary>
    ''' <value>Boolean</value>
    ''' <returns>Boolean</returns>
    ''' <remarks></remarks>
    <Category("Default"), Browsable(True), DescriptionAttribute("Set Regular Table Cost Center From Menu")> _
Public Property SetRegularTableCostCenterFromMenu() As Boolean
        Get
            Return m_SetRegularTableCostCenterFromMenu
        End Get
        Set(ByVal value As Boolean)
            m_SetRegularTableCostCenterFromMenu = value
        End Set
    End Property


    ''' <summary>
    ''' Gets/Sets the option indicating whether or not the Menu has Tax Overrides.
    ''' </summary>
    ''' <value>Boolean value</value>
    ''' <returns>Boolean value</returns>
    ''' <remarks></remarks>
    <Category("Default"), Browsable(True), DescriptionAttribute("Use Tax Overrides")> _
    Public Property UseTaxOverrides() As Boolean
        Get
            Return m_UseTaxOverrides
        End Get
        Set(ByVal value As Boolean)
            m_UseTaxOverrides = value
        End Set

    End Property

    ''' <summary>
    ''' Gets the collection of Tax Overrides for this Menu.
    ''' </summary>
    ''' <value>Collection of Tax Overrides</value>
    ''' <returns>Collection of Tax Overrides</returns>
    ''' <remarks></remarks>
    <Category("Default"), Browsable(True), DescriptionAttribute("Collection of Tax Overrides")> _
    Public ReadOnly Property TaxOverrides() As DataObjectDictionary(Of Integer, MenuTaxOverride)
        Get
            ' The first read triggers LoadTaxOverrides, which always assigns a dictionary. It
            ' queries the database only when ID is set, so an unsaved menu gets an empty
            ' dictionary rather than Nothing.
            If m_TaxOverrides Is Nothing Then LoadTaxOverrides()
            Return m_TaxOverrides
        End Get
    End Property

    ''' <summary>
    ''' Gets/Sets the option indicating whether or not the Menu has shift overrides
    ''' </summary>
    ''' <value>Value as boolean</value>
    ''' <returns>Boolean value</returns>
    ''' <remarks></remarks>
    <Category("Default"), Browsable(True), DescriptionAttribute("Use Shift Overrides")> _
    Public Property UseShiftOverrides() As Boolean
        Get
            Return m_UseShiftOverrides
        End Get
        Set(ByVal value As Boolean)
            m_UseShiftOverrides = value
        End Set
    End Property

    ''' <summary>
    ''' Gets the collection of Shift Overrides for this Menu.
    ''' </summary>
    ''' <value>Collection of Shift Overrides as a DataObjectDictionary</value>
    ''' <returns>Collection of Shift Overrides as a DataObjectDictionary</returns>
    ''' <remarks></remarks>
    <Category("Default"), Browsable(True), DescriptionAttribute("Collection of Shift Overrides")> _
    Public ReadOnly Property ShiftOverrides() As DataObjectDictionary(Of Integer, MenuShiftOverride)
        Get
            ' Same lazy pattern as TaxOverrides. LoadShiftOverrides always leaves a dictionary,
            ' empty when ID is Guid.Empty.
            If m_ShiftOverrides Is Nothing Then LoadShiftOverrides()
            Return m_ShiftOverrides
        End Get
    End Property

    ''' <summary>
    ''' Gets the collection of Screens for this Menu.
    ''' </summary>
    ''' <value>Collection of Screens as a NumberedObjectList</value>
    ''' <returns>Collection of Screens as a NumberedObjectList</returns>
    ''' <remarks></remarks>
    <Category("Default"), Browsable(True), DescriptionAttribute("Collection of Screens")> _
    Public ReadOnly Property Screens() As NumberedObjectList(Of Screen)
        Get
            ' LoadScreens assigns a new list before querying, so this returns an empty list for a
            ' menu whose ID is Guid.Empty.
            If m_Screens Is Nothing Then LoadScreens()
            Return m_Screens
        End Get
    End Property

    ''' <summary>
    ''' Gets the internal collection of properties.
    ''' </summary>
    ''' <value>NamedTimestampedObjectList</value>
    ''' <returns>NamedTimestampedObjectList</returns>
    ''' <remarks></remarks>
    <Category("Default"), Browsable(False), DescriptionAttribute("Gets the internal collection of properties")> _
    Private ReadOnly Property Properties() As NamedTimestampedObjectList(Of PropertyObject)
        Get
            ' Private: outside code reaches the bag only through the typed properties below, each
            ' of which adds a default entry on first access.
            If m_Properties Is Nothing Then LoadProperties()
            Return m_Properties
        End Get
    End Property


#Region "Menu Taxes Collection"
    ''' <summary>
    ''' Gets the collection of Menu Taxes.
    ''' </summary>
    ''' <value>Collection of MenuTaxes as a DataObjectList</value>
    ''' <returns>Collection of MenuTaxes as a DataObjectList</returns>
    ''' <remarks></remarks>
    <Category("Default"), Browsable(True), DescriptionAttribute("Collection of Menu Tax Flags")> _
    Public ReadOnly Property MenuTaxes() As DataObjectList(Of TaxTierMenu)
        Get
            ' Unlike the other collections, the first read does not query the database;
            ' LoadMenuTaxes filters the TaxTierMenu entries already held by the concept's
            ' TaxTiers. A list already filled by CopyMenuTaxes is returned as is.
            If m_MenuTaxes Is Nothing Then LoadMenuTaxes()
            Return m_MenuTaxes
        End Get
    End Property
#End Region

#Region "Menu Tax Code collection"
    ''' <summary>
    ''' Gets the collection of Menu Tax Codes.
    ''' </summary>
    ''' <value>Collection of MenuTaxeCodes as a DataObjectList</value>
    ''' <returns>Collection of MenuTaxeCodes as a DataObjectList</returns>
    ''' <remarks></remarks>
    <Category("Default"), Browsable(True), DescriptionAttribute("Collection of Menu Tax Codes")> _
    Public ReadOnly Property MenuTaxeCodes() As DataObjectList(Of TaxTierMenuTaxCodes)
        Get
            ' Nothing is loaded here. The field stays Nothing unless CopyMenuTaxCodes found at
            ' least one matching entry, so callers can receive Nothing.
            Return m_MenuTaxCodes
        End Get
    End Property
#End Region

    Public Property FastFoodOrderType() As FastFoodOrderTypes
        Get
            ' Reading a setting writes to the bag: a missing key gets a default entry, here
            ' MiscTable, which SaveProperties then persists like any set value. Enum.Parse throws
            ' if the stored text is neither a FastFoodOrderTypes name nor a number.
            If Not Properties.Contains(m_FastFoodOrderType) Then Properties.Add(New PropertyObject(m_FastFoodOrderType, FastFoodOrderTypes.MiscTable.ToString))
            Return System.Enum.Parse(GetType(FastFoodOrderTypes), Properties(m_FastFoodOrderType).Value)
        End Get
        Set(ByVal Value As FastFoodOrderTypes)
            ' The default entry is added first so that the indexer on the next line always finds
            ' the key.
            If Not Properties.Contains(m_FastFoodOrderType) Then Properties.Add(New PropertyObject(m_FastFoodOrderType, FastFoodOrderTypes.MiscTable.ToString))
            Properties(m_FastFoodOrderType).Value = Value.ToString
        End Set
    End Property

    Public Property IsSuperFastOrder() As Boolean
        Get
            If Not Properties.Contains(m_IsSuperFastOrder) Then Properties.Add(New PropertyObject(m_IsSuperFastOrder, Boolean.FalseString))
            ' Boolean.Parse accepts only True or False text, ignoring case and surrounding white
            ' space. Any other text in a stored row throws FormatException on read.
            Return Boolean.Parse(Properties(m_IsSuperFastOrder).Value)
        End Get
        Set(ByVal Value As Boolean)
            If Not Properties.Contains(m_IsSuperFastOrder) Then Properties.Add(New PropertyObject(m_IsSuperFastOrder, Boolean.FalseString))
            ' Value.ToString writes True or False, the same text Boolean.FalseString gives for the
            ' default, so whatever is written here parses back.
            Properties(m_IsSuperFastOrder).Value = Value.ToString
        End Set
    End Property

    Public Property HandHeldSendOption() As HandHeldSendOptions
        Get
            ' Defaults to OpenSendPayPrintCash (7) when no row exists under the HandHelSendOption
            ' key.
            If Not Properties.Contains(m_HandHeldSendOption) Then Properties.Add(New PropertyObject(m_HandHeldSendOption, HandHeldSendOptions.OpenSendPayPrintCash.ToString))
            Return System.Enum.Parse(GetType(HandHeldSendOptions), Properties(m_HandHeldSendOption).Value)
        End Get
        Set(ByVal Value As HandHeldSendOptions)
            If Not Properties.Contains(m_HandHeldSendOption) Then Properties.Add(New PropertyObject(m_HandHeldSendOption, HandHeldSendOptions.OpenSendPayPrintCash.ToString))
            Properties(m_HandHeldSendOption).Value = Value.ToString
        End Set
    End Property

    Public Property HoldPrepTicketUntilPaid() As Boolean
        Get
            If Not Properties.Contains(m_HoldPrepTicketUntilPaid) Then Properties.Add(New PropertyObject(m_HoldPrepTicketUntilPaid, Boolean.FalseString))
            Return Boolean.Parse(Properties(m_HoldPrepTicketUntilPaid).Value)
        End Get
        Set(ByVal Value As Boolean)
            If Not Properties.Contains(m_HoldPrepTicketUntilPaid) Then Properties.Add(New PropertyObject(m_HoldPrepTicketUntilPaid, Boolean.FalseString))
            Properties(m_HoldPrepTicketUntilPaid).Value = Value.ToString
        End Set
    End Property

    Public Property DisableConditionalRouting() As Boolean
        Get
            If Not Properties.Contains(m_DisableConditionalRouting) Then Properties.Add(New PropertyObject(m_DisableConditionalRouting, Boolean.FalseString))
            Return Boolean.Parse(Properties(m_DisableConditionalRouting).Value)
        End Get
        Set(ByVal Value As Boolean)
            If Not Properties.Contains(m_DisableConditionalRouting) Then Properties.Add(New PropertyObject(m_DisableConditionalRouting, Boolean.FalseString))
            Properties(m_DisableConditionalRouting).Value = Value.ToString
        End Set
    End Property

    Public Property DisableForcedSeatSelection() As Boolean
        Get
            If Not Properties.Contains(m_DisableForcedSeatSelection) Then Properties.Add(New PropertyObject(m_DisableForcedSeatSelection, Boolean.FalseString))
            Return Boolean.Parse(Properties(m_DisableForcedSeatSelection).Value)
        End Get
        Set(ByVal Value As Boolean)
            If Not Properties.Contains(m_DisableForcedSeatSelection) Then Properties.Add(New PropertyObject(m_DisableForcedSeatSelection, Boolean.FalseString))
            Properties(m_DisableForcedSeatSelection).Value = Value.ToString
        End Set
    End Property

    Public Property DisableClubLookup() As Boolean
        Get
            If Not Properties.Contains(m_DisableClubLookup) Then Properties.Add(New PropertyObject(m_DisableClubLookup, Boolean.FalseString))
            Return Boolean.Parse(Properties(m_DisableClubLookup).Value)
        End Get
        Set(ByVal Value As Boolean)
            If Not Properties.Contains(m_DisableClubLookup) Then Properties.Add(New PropertyObject(m_DisableClubLookup, Boolean.FalseString))
            Properties(m_DisableClubLookup).Value = Value.ToString
        End Set
    End Property

    Public Property IsHandHeldMenu() As Boolean
        Get
            If Not Properties.Contains(m_IsHandHeldMenu) Then Properties.Add(New PropertyObject(m_IsHandHeldMenu, Boolean.FalseString))
            Return Boolean.Parse(Properties(m_IsHandHeldMenu).Value)
        End Get
        Set(ByVal Value As Boolean)
            If Not Properties.Contains(m_IsHandHeldMenu) Then Properties.Add(New PropertyObject(m_IsHandHeldMenu, Boolean.FalseString))
            Properties(m_IsHandHeldMenu).Value = Value.ToString
        End Set
    End Property

    Public Property DisableAutoComboDetect() As Boolean
        Get
            If Not Properties.Contains(m_DisableAutoComboDetect) Then Properties.Add(New PropertyObject(m_DisableAutoComboDetect, Boolean.FalseString))
            Return Boolean.Parse(Properties(m_DisableAutoComboDetect).Value)
        End Get
        Set(ByVal Value As Boolean)
            If Not Properties.Contains(m_DisableAutoComboDetect) Then Properties.Add(New PropertyObject(m_DisableAutoComboDetect, Boolean.FalseString))
            Properties(m_DisableAutoComboDetect).Value = Value.ToString
        End Set
    End Property

    Public Property DisableCompareToNumberInParty() As Boolean
        Get
            If Not Properties.Contains(m_DisableCompareToNumberInParty) Then Properties.Add(New PropertyObject(m_DisableCompareToNumberInParty, Boolean.FalseString))
            Return Boolean.Parse(Properties(m_DisableCompareToNumberInParty).Value)
        End Get
        Set(ByVal Value As Boolean)
            If Not Properties.Contains(m_DisableCompareToNumberInParty) Then Properties.Add(New PropertyObject(m_DisableCompareToNumberInParty, Boolean.FalseString))
            Properties(m_DisableCompareToNumberInParty).Value = Value.ToString
        End Set
    End Property

    Public Property DisableTent() As Boolean
        Get
            If Not Properties.Contains(m_DisableTent) Then Properties.Add(New PropertyObject(m_DisableTent, Boolean.FalseString))
            Return Boolean.Parse(Properties(m_DisableTent).Value)
        End Get
        Set(ByVal Value As Boolean)
            If Not Properties.Contains(m_DisableTent) Then Properties.Add(New PropertyObject(m_DisableTent, Boolean.FalseString))
            Properties(m_DisableTent).Value = Value.ToString
        End Set
    End Property

    Public Property KitchenVideoMenuHeaderBackgroundColor() As Integer
        Get
            ' The default handed to PropertyObject is the Integer 0 rather than text.
            ' Integer.Parse then reads the stored text and throws on anything that is not a whole
            ' number within Integer range.
            If Not Properties.Contains(m_KitchenVideoMenuHeaderBackgroundColor) Then Properties.Add(New PropertyObject(m_KitchenVideoMenuHeaderBackgroundColor, 0))
            Return Integer.Parse(Properties(m_KitchenVideoMenuHeaderBackgroundColor).Value)
        End Get
        Set(ByVal Value As Integer)
            If Not Properties.Contains(m_KitchenVideoMenuHeaderBackgroundColor) Then Properties.Add(New PropertyObject(m_KitchenVideoMenuHeaderBackgroundColor, 0))
            ' Stored as the decimal text of the Integer. No range is enforced here, so any
            ' Integer, negative included, round-trips.
            Properties(m_KitchenVideoMenuHeaderBackgroundColor).Value = Value.ToString
        End Set
    End Property

    Public Property KitchenVideoMenuHeaderFontColor() As Integer
        Get
            If Not Properties.Contains(m_KitchenVideoMenuHeaderFontColor) Then Properties.Add(New PropertyObject(m_KitchenVideoMenuHeaderFontColor, 0))
            Return Integer.Parse(Properties(m_KitchenVideoMenuHeaderFontColor).Value)
        End Get
        Set(ByVal Value As Integer)
            If Not Properties.Contains(m_KitchenVideoMenuHeaderFontColor) Then Properties.Add(New PropertyObject(m_KitchenVideoMenuHeaderFontColor, 0))
            Properties(m_KitchenVideoMenuHeaderFontColor).Value = Value.ToString
        End Set
    End Property

    Public Property DisableAssignPointsToCheck() As Boolean
        Get
            If Not Properties.Contains(m_DisableAssignPointsToCheck) Then Properties.Add(New PropertyObject(m_DisableAssignPointsToCheck, Boolean.FalseString))
            Return Boolean.Parse(Properties(m_DisableAssignPointsToCheck).Value)
        End Get
        Set(ByVal Value As Boolean)
            If Not Properties.Contains(m_DisableAssignPointsToCheck) Then Properties.Add(New PropertyObject(m_DisableAssignPointsToCheck, Boolean.FalseString))
            Properties(m_DisableAssignPointsToCheck).Value = Value.ToString
        End Set
    End Property


    Public Property DisableTipLine() As Boolean
        Get
            If Not Properties.Contains(m_DisableTipLine) Then Properties.Add(New PropertyObject(m_DisableTipLine, Boolean.FalseString))
            Return Boolean.Parse(Properties(m_DisableTipLine).Value)
        End Get
        Set(ByVal Value As Boolean)
            If Not Properties.Contains(m_DisableTipLine) Then Properties.Add(New PropertyObject(m_DisableTipLine, Boolean.FalseString))
            Properties(m_DisableTipLine).Value = Value.ToString
        End Set
    End Property

    Public Property DisableTipPoolContributions() As Boolean
        Get
            If Not Properties.Contains(m_DisableTipPoolContributions) Then Properties.Add(New PropertyObject(m_DisableTipPoolContributions, Boolean.FalseString))
            Return Boolean.Parse(Properties(m_DisableTipPoolContributions).Value)
        End Get
        Set(ByVal Value As Boolean)
            If Not Properties.Contains(m_DisableTipPoolContributions) Then Properties.Add(New PropertyObject(m_DisableTipPoolContributions, Boolean.FalseString))
            Properties(m_DisableTipPoolContributions).Value = Value.ToString
        End Set
    End Property

    Public Property UseAlternateTipLabel() As Boolean
        Get
            If Not Properties.Contains(m_UseAlternateTipLabel) Then Properties.Add(New PropertyObject(m_UseAlternateTipLabel, Boolean.FalseString))
            Return Boolean.Parse(Properties(m_UseAlternateTipLabel).Value)
        End Get
        Set(ByVal Value As Boolean)
            If Not Properties.Contains(m_UseAlternateTipLabel) Then Properties.Add(New PropertyObject(m_UseAlternateTipLabel, Boolean.FalseString))
            Properties(m_UseAlternateTipLabel).Value = Value.ToString
        End Set
    End Property

#End Region

#Region "Constructors"
    ''' <summary>
    ''' Creates a new instance of the <c>Menus</c> class.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Creates a new instance of the <c>Menus</c> class.
    ''' </summary>
    ''' <param name="UniqueID"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal UniqueID As Guid)
        MyBase.New(UniqueID)
    End Sub

    ''' <summary>
    ''' Creates a new instance of the <c>Menus</c> class.
    ''' </summary>
    ''' <param name="MenuName"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal MenuName As String)
        MyBase.New(MenuName)
    End Sub

    ''' <summary>
    ''' Creates a new instance of the <c>Menu</c> class.
    ''' </summary>
    ''' <param name="SourceObject"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal SourceObject As Menu)
        ' Copy runs with CopyAll defaulting to True. Screens, overrides, properties and the tier
        ' tax entries are therefore copied too, and the source's lazy collections are loaded to do
        ' it.
        MyBase.New()
        Copy(SourceObject)
    End Sub

    ''' <summary>
    ''' Creates a new instance of the <c>Menu</c> class.
    ''' </summary>
    ''' <param name="ThisConceptID"></param>
    ''' <param name="SourceObject"></param>
    ''' <remarks></remarks>
    Friend Sub New(ByVal ThisConceptID As Guid, ByVal SourceObject As Menu)
        MyBase.New()
        Copy(SourceObject)
        ' Set after Copy, so the given concept wins over any ConceptID the copy carried across.
        ConceptID = ThisConceptID
    End Sub

    ''' <summary>
    ''' Creates a new instance of the <c>Menus</c> class.
    ''' </summary>
    ''' <param name="ThisConceptID"></param>
    ''' <param name="MenuName"></param>
    ''' <remarks></remarks>
    Friend Sub New(ByVal ThisConceptID As Guid, ByVal MenuName As String)
        Me.New(MenuName)
        ' Me.New(MenuName) runs first, and the concept is then set on the named menu.
        ConceptID = ThisConceptID
    End Sub
#End Region

#Region "Copy overrides and Assignment operator"

    ''' <summary>
    ''' Copies the contents of one <c>ObjectMenus</c> object to this one.
    ''' </summary>
    ''' <param name="SourceObject"></param>
    ''' <param name="CopyAll"></param>
    ''' <remarks></remarks>
    Public Overloads Sub Copy(ByVal SourceObject As Menu, Optional ByVal CopyAll As Boolean = True)
        ' The base copy runs before the Nothing check, so it also sees a Nothing source; only this
        ' class's own fields are skipped in that case.
        MyBase.Copy(SourceObject, CopyAll)
        If SourceObject Is Nothing Then Exit Sub
        With SourceObject
            ' Linked objects are copied by ID. This menu gets stubs that load on demand, not the
            ' source's loaded cost center and menu objects, unless it already held objects with
            ' the same IDs. The property-bag settings such as IsHandHeldMenu are not set here;
            ' they come across only through CopyProperties when CopyAll is True.
            AlternateMenuID = .AlternateMenuID
            AutoReprintCopies = .AutoReprintCopies
            CheckCopies = .CheckCopies
            CheckPrinter = .CheckPrinter
            ContinuedMenuID = .ContinuedMenuID
            FastOrderCostCenterID = .FastOrderCostCenterID
            JumpFirstOrderScreen = .JumpFirstOrderScreen
            MiscTableCostCenterID = .MiscTableCostCenterID
            OverrideTableCostCenterID = .OverrideTableCostCenterID
            DisableModifyFunction = .DisableModifyFunction
            StationNumber = .StationNumber
            UseShiftOverrides = .UseShiftOverrides
            UseTaxOverrides = .UseTaxOverrides
            SetRegularTableCostCenterFromMenu = .SetRegularTableCostCenterFromMenu
            Project = .Project
        End With
        If CopyAll Then CopyAssociatedObjects(SourceObject)
    End Sub

    ''' <summary>
    ''' Runs the six copies in order. The first four clear and rebuild this menu's collections,
    ''' while the tier tax entries and tax codes are appended to whatever this menu already holds.
    ''' </summary>
    Public Overloads Sub CopyAssociatedObjects(ByVal SourceObject As Menu)
        If SourceObject Is Nothing Then Exit Sub
        CopyScreens(SourceObject)
        CopyShiftOverrides(SourceObject)
        CopyTaxOverrides(SourceObject)
        CopyProperties(SourceObject)
        CopyMenuTaxes(SourceObject)
        CopyMenuTaxCodes(SourceObject)
    End Sub

    ''' <summary>
    ''' Copies the screens belonging to another menu object
    ''' </summary>
    ''' <param name="SourceObject"></param>
    ''' <remarks></remarks>
    Public Sub CopyScreens(ByVal SourceObject As Menu)
        If SourceObject Is Nothing Then Exit Sub
        ' Screens.Clear goes through the getter, so screens that were never loaded are first read
        ' from the database and then dropped. The copy replaces the list and never merges into it.
        Screens.Clear()
        With SourceObject
            For Each SourceScreen As Screen In .Screens
                ' Each source screen is wrapped in a new Screen built from it. SaveScreens later
                ' links screens by their ID, in the order of this list.
                Screens.Add(New Screen(SourceScreen))
            Next
        End With

    End Sub

    Public Sub CopyShiftOverrides(ByVal SourceObject As Menu)
        If SourceObject Is Nothing Then Exit Sub
        ShiftOverrides.Clear()
        With SourceObject
            For Each ShiftNumber As Integer In .ShiftOverrides.Keys
                Dim NewShiftOverride As New MenuShiftOverride(.ShiftOverrides(ShiftNumber))
                ' Each copied override is pointed at this menu's current ID and kept under the
                ' same shift number key as in the source.
                NewShiftOverride.MenuID = ID
                ShiftOverrides.Add(ShiftNumber, NewShiftOverride)
            Next
        End With

    End Sub

    Public Sub CopyTaxOverrides(ByVal SourceObject As Menu)
        If SourceObject Is Nothing Then Exit Sub
        TaxOverrides.Clear()
        With SourceObject
            For Each TaxNumber As Integer In .TaxOverrides.Keys
                Dim NewTaxOverride As New MenuTaxOverride(.TaxOverrides(TaxNumber))
                NewTaxOverride.MenuID = ID
                TaxOverrides.Add(TaxNumber, NewTaxOverride)
            Next
        End With
    End Sub

    Public Sub CopyProperties(ByVal SourceObject As Menu)
        If SourceObject Is Nothing Then Exit Sub
        Properties.Clear()
        With SourceObject
            For Each SourceProperty As PropertyObject In .Properties
                ' Every property row is copied, including entries that the source's getters added
                ' as defaults, so the copy reads the same settings.
                Properties.Add(New PropertyObject(SourceProperty))
            Next
        End With

    End Sub


    Private Sub CopyMenuTaxes(ByVal SourceObject As Menu)
        'Loop throug hall tier and get menu taxes and see which one match the target's
        If SourceObject Is Nothing Then Exit Sub
        ' Searches this menu's concept, not the source's. Only TaxTierMenu entries in this
        ' concept's tiers whose MenuID is the source's ID are copied. Example: if two tiers each
        ' hold an entry for the source with flags 1 and 3, this menu gains two new TaxTierMenu
        ' entries with two MenuTax entries each.
        For Each Tier As TaxTier In Concept.TaxTiers
            For Each MenuTax As TaxTierMenu In Tier.MenuTaxes
                If MenuTax.MenuID = SourceObject.ID Then
                    'Add a TaxTierMenu entry to the targeted concept.
                    Dim NewTaxTierMenu As New TaxTierMenu
                    NewTaxTierMenu.TaxTierID = Tier.ID
                    ' The new entry belongs to the tier found and to this menu. It is held only in
                    ' m_MenuTaxes and reaches the database through SaveMenuTaxes.
                    NewTaxTierMenu.MenuID = Me.ID
                    For Each TaxFlagNumber As Integer In MenuTax.Taxes.Keys
                        Dim NewMenuTax As New MenuTax
                        NewMenuTax.TaxTierID = Tier.ID
                        NewMenuTax.MenuID = Me.ID
                        ' Number and TaxFlag are copied value by value into a new MenuTax owned by
                        ' this menu and tier, leaving the source entry's objects unchanged.
                        NewMenuTax.Number = MenuTax.Taxes(TaxFlagNumber).Number
                        NewMenuTax.TaxFlag = MenuTax.Taxes(TaxFlagNumber).TaxFlag
                        NewTaxTierMenu.Taxes.Add(TaxFlagNumber, NewMenuTax)
                    Next
                    ' The list is created only on the first match, so a copy that finds nothing
                    ' leaves m_MenuTaxes as it was, possibly Nothing.
                    If m_MenuTaxes Is Nothing Then m_MenuTaxes = New DataObjectList(Of TaxTierMenu)
                    m_MenuTaxes.Add(NewTaxTierMenu)
                End If
            Next
        Next
    End Sub

    Private Sub CopyMenuTaxCodes(ByVal SourceObject As Menu)
        If SourceObject Is Nothing Then Exit Sub
        For Each TaxTier As TaxTier In Concept.TaxTiers
            For Each MenuTaxeCode As TaxTierMenuTaxCodes In TaxTier.MenuTaxeCodes
                ' Uses the same search as CopyMenuTaxes, but over each tier's MenuTaxeCodes.
                ' MenuName is carried over from the source entry as it stands.
                If MenuTaxeCode.MenuID = SourceObject.ID Then
                    Dim NewTaxTierMenuTaxCodes As New TaxTierMenuTaxCodes
                    NewTaxTierMenuTaxCodes.MenuID = Me.ID
                    NewTaxTierMenuTaxCodes.MenuName = MenuTaxeCode.MenuName
                    NewTaxTierMenuTaxCodes.TaxCode = MenuTaxeCode.TaxCode
                    NewTaxTierMenuTaxCodes.TaxTierID = TaxTier.ID
                    ' Created on the first match. This is the only place m_MenuTaxCodes is filled.
                    If m_MenuTaxCodes Is Nothing Then m_MenuTaxCodes = New DataObjectList(Of TaxTierMenuTaxCodes)
                    m_MenuTaxCodes.Add(NewTaxTierMenuTaxCodes)
                End If
            Next
        Next
    End Sub

#End Region

#Region "Retrieval Commands"

    ''' <summary>
    ''' Iterates through the list of menu numbers for this concept.  Once it finds one that is not 
    ''' defined, it returns the value.
    ''' </summary>
    ''' <returns>Integer</returns>
    ''' <remarks>Returns -1 if no acceptable number is available</remarks>
    Public Function GetNextMenuNumber() As Integer
        ' -1 is returned when all of 1 to 64 are taken, the same range Save enforces.
        Dim ReturnValue As Integer = -1
        Dim UsedNumbers As New Dictionary(Of Integer, Menu)
        ' Loop through all of the current menu numbers.  
        For Each M As Menu In Concept.Menus
            ' Zero and negative numbers are left out as unassigned. Dictionary.Add throws
            ' ArgumentException if two menus of the concept share a number; this menu counts too
            ' if it is already in Concept.Menus.
            If M.Number > 0 Then UsedNumbers.Add(M.Number, M)
        Next
        Dim TestNumber As Integer
        ' Returns the lowest free number. Example: menus numbered 1, 2 and 4 give 3; with 1 to 64
        ' all used, the loop ends without a match and -1 stays.
        For TestNumber = 1 To 64
            If Not UsedNumbers.ContainsKey(TestNumber) Then
                ReturnValue = TestNumber
                Exit For
            End If
        Next
        UsedNumbers.Clear()
        UsedNumbers = Nothing

        Return ReturnValue
    End Function

#End Region

#Region "Querybuilder Property"
    ''' <summary>
    ''' Shared by every Menu instance. The schema is built once, on the first BaseQueryBuilder read,
    ''' and reused afterwards.
    ''' </summary>
    Private Shared m_QueryBuilder As QueryBuilder = Nothing
    Protected Overrides ReadOnly Property BaseQueryBuilder() As QueryBuilder
        Get
            If m_QueryBuilder Is Nothing Then m_QueryBuilder = CreatePrivateQueryBuilder()
            Return m_QueryBuilder
        End Get
    End Property

    Private Function CreatePrivateQueryBuilder() As QueryBuilder
        ' Built from the base class's builder, then given the Menus table and the column rows
        ' below.
        Dim NewQuery As New QueryBuilder(MyBase.BaseQueryBuilder)
        With NewQuery
            .Table = "MELVAVEL.Menus"
            ' MenuId is the only row given ColumnFlags.Everything. The property-bag settings have
            ' no column here; they live in MELVAVEL.Properties.
            .Schema.Rows.Add("MenuId", "ID", ColumnFlags.Everything)
            ' Each row maps a column of MELVAVEL.Menus to a public property name. The names must match
            ' the properties, for example MenuModifyFunction holds DisableModifyFunction.
            .Schema.Rows.Add("MenuName", "Name")
            .Schema.Rows.Add("MenuNumber", "Number")
            .Schema.Rows.Add("MenuDescription", "Description")
            .Schema.Rows.Add("MenuCheckPrinter", "CheckPrinter")
            .Schema.Rows.Add("MenuFastOrderCostCenterId", "FastOrderCostCenterID")
            .Schema.Rows.Add("MenuMiscTableCostCenterId", "MiscTableCostCenterID")
            .Schema.Rows.Add("MenuAlternateMenuId", "AlternateMenuID")
            .Schema.Rows.Add("MenuContinuedMenuId", "ContinuedMenuID")
            .Schema.Rows.Add("MenuStationNumber", "StationNumber")
            .Schema.Rows.Add("MenuAutoReprintCopies", "AutoReprintCopies")
            .Schema.Rows.Add("MenuCheckCopies", "CheckCopies")
            .Schema.Rows.Add("MenuJumpFirstOrderScreen", "JumpFirstOrderScreen")
            .Schema.Rows.Add("MenuModifyFunction", "DisableModifyFunction")
            .Schema.Rows.Add("MenuUseTaxOverrides", "UseTaxOverrides")
            .Schema.Rows.Add("MenuUseShiftOverrides", "UseShiftOverrides")
            .Schema.Rows.Add("MenuSetRegularTableCostCenterFromMenu", "SetRegularTableCostCenterFromMenu")
            .Schema.Rows.Add("MenuOverrideTableCostCenterID", "OverrideTableCostCenterID")
        End With
        Return NewQuery
    End Function

#End Region

#Region "Loading"
    ''' <summary>
    ''' Loads all of the object data which are assoicated with this one.
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub LoadAssociatedObjects()
        ' Loads screens, overrides and the property bag eagerly, replacing any cached copies and
        ' dropping unsaved edits to them. MenuTaxes is not reloaded here.
        MyBase.LoadAssociatedObjects()
        LoadScreens()
        LoadTaxOverrides()
        LoadShiftOverrides()
        LoadProperties()
    End Sub

    ''' <summary>
    ''' Loads all of the properties associated with this object instance.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub LoadProperties()
        ' The list is assigned before the query because the loop adds through the Properties
        ' getter, which would otherwise call LoadProperties again. A new list replaces the old
        ' one, so unsaved changes are lost and an empty ID gives an empty bag.
        m_Properties = New NamedTimestampedObjectList(Of PropertyObject)
        If ID <> Guid.Empty Then
            With New PropertyObject
                Dim PropertyQueryBuilder As QueryBuilder = .QueryBuilder
                ' WhereClause is assigned rather than appended, so the select returns only rows
                ' whose ObjectId is this menu's ID.
                PropertyQueryBuilder.WhereClause = "ObjectId=@MenuId"
                Dim PropertyTable As DataTable = Connection.ExecuteDataTable(PropertyQueryBuilder.GetSelectQuery, New SqlParameter("@MenuId", ID))
                ' The DataTable is disposed once its rows have become PropertyObjects.
                Using PropertyTable
                    For Each PropertyRow As DataRow In PropertyTable.Rows
                        Properties.Add(New PropertyObject(PropertyRow))
                    Next PropertyRow
                End Using
            End With
        End If
    End Sub

    ''' <summary>
    ''' Loads the Screens which are associated with the Object
    ''' </summary>
    ''' <remarks>Normally this will not be called by the user, this is done automatically in the Screens property</remarks>
    Public Sub LoadScreens()
        m_Screens = New NumberedObjectList(Of Screen)
        If ID <> Guid.Empty Then
            Dim QueryString As String = String.Empty
            Dim NewScreen As New Screen
            Dim ScreenQueryBuilder As QueryBuilder = NewScreen.QueryBuilder
            Dim MenuIDParameter As SqlParameter = Nothing
            Dim JoinSyntax As New StringBuilder
            ' Screens are reached through the link table MELVAVEL.Menus.Screens, joined on
            ' ScreenId and filtered by MenuId.
            JoinSyntax.Append("INNER JOIN [MELVAVEL.Menus.Screens] ON [MELVAVEL.Menus.Screens].ScreenId = ")
            JoinSyntax.Append(ScreenQueryBuilder.GetQualifiedColumn("ScreenId"))
            ScreenQueryBuilder.AppendJoin(JoinSyntax.ToString)
            ScreenQueryBuilder.AppendWhere("[MELVAVEL.Menus.Screens].MenuId = @MenuID")
            MenuIDParameter = New SqlParameter("@MenuID", ID)
            ' Ordering by MenuScreenSequenceNumber returns the screens in the order SaveScreens
            ' numbered them, so a load after a save keeps the list order.
            ScreenQueryBuilder.AppendOrderBy("[MELVAVEL.Menus.Screens].MenuScreenSequenceNumber")
            QueryString = ScreenQueryBuilder.GetSelectQuery
            Using ScreenTable As DataTable = Connection.ExecuteDataTable(QueryString, MenuIDParameter)
                For Each ScreenRow As DataRow In ScreenTable.Rows
                    Dim ThisScreen As New Screen
                    ' Each row fills a new Screen directly from the joined result.
                    ThisScreen.Fill(ScreenRow)
                    m_Screens.Add(ThisScreen)
                Next ScreenRow
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Loads the Tax Overrides which are associated with the Object
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub LoadTaxOverrides()
        ' Unlike LoadScreens, an existing dictionary is cleared and reused, so references to it
        ' handed out earlier see the reloaded contents.
        If m_TaxOverrides Is Nothing Then
            m_TaxOverrides = New DataObjectDictionary(Of Integer, MenuTaxOverride)
        Else
            m_TaxOverrides.Clear()
        End If
        ' A menu with an empty ID runs no query and keeps an empty dictionary.
        If ID <> Guid.Empty Then
            Dim QueryString As String = String.Empty
            Dim NewTaxOverride As New MenuTaxOverride
            Dim OverrideQueryBuilder As QueryBuilder = NewTaxOverride.QueryBuilder
            Dim MenuIDParameter As SqlParameter = Nothing
            OverrideQueryBuilder.AppendWhere(OverrideQueryBuilder.GetQualifiedColumn("MenuId") + " = @MenuID")
            OverrideQueryBuilder.AppendOrderBy("TaxNumber")
            MenuIDParameter = New SqlParameter("@MenuID", ID)
            QueryString = OverrideQueryBuilder.GetSelectQuery
            Using OverrideTable As DataTable = Connection.ExecuteDataTable(QueryString, MenuIDParameter)
                For Each OverrideRow As DataRow In OverrideTable.Rows
                    Dim ThisTaxOverride As New MenuTaxOverride
                    ThisTaxOverride.Fill(OverrideRow)
                    ' Keyed by the Number that Fill read from the row; rows arrive sorted by
                    ' TaxNumber.
                    m_TaxOverrides.Add(ThisTaxOverride.Number, ThisTaxOverride)
                Next OverrideRow
            End Using
        End If

    End Sub

    ''' <summary>
    ''' Loads the Shift Overrides which are associated with the Object
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub LoadShiftOverrides()
        If m_ShiftOverrides Is Nothing Then
            m_ShiftOverrides = New DataObjectDictionary(Of Integer, MenuShiftOverride)
        Else
            m_ShiftOverrides.Clear()
        End If
        If ID <> Guid.Empty Then
            Dim QueryString As String = String.Empty
            Dim NewOverride As New MenuShiftOverride
            Dim OverrideQueryBuilder As QueryBuilder = NewOverride.QueryBuilder
            Dim MenuIDParameter As SqlParameter = Nothing
            OverrideQueryBuilder.AppendWhere(OverrideQueryBuilder.GetQualifiedColumn("MenuId") + " = @MenuID")
            OverrideQueryBuilder.AppendOrderBy("ShiftNumber")
            MenuIDParameter = New SqlParameter("@MenuID", ID)
            QueryString = OverrideQueryBuilder.GetSelectQuery
            Using OverrideTable As DataTable = Connection.ExecuteDataTable(QueryString, MenuIDParameter)
                For Each OverrideRow As DataRow In OverrideTable.Rows
                    Dim ThisShiftOverride As New MenuShiftOverride
                    ThisShiftOverride.Fill(OverrideRow)
                    ' Keyed by the override's Number, with rows sorted by ShiftNumber.
                    m_ShiftOverrides.Add(ThisShiftOverride.Number, ThisShiftOverride)
                Next OverrideRow
            End Using
        End If

    End Sub

#Region "MenuTaxes"
    Public Sub LoadMenuTaxes()
        ' An existing list is cleared and reused, which also drops any entries that CopyMenuTaxes
        ' appended.
        If m_MenuTaxes Is Nothing Then
            m_MenuTaxes = New DataObjectList(Of TaxTierMenu)
        Else
            m_MenuTaxes.Clear()
        End If

        ' Reads from the tiers the concept already holds in memory, not from the database, and
        ' matches entries on this menu's current ID.
        For Each Tier As TaxTier In Concept.TaxTiers
            For Each MenuTax As TaxTierMenu In Tier.MenuTaxes
                If MenuTax.MenuID = ID Then
                    m_MenuTaxes.Add(MenuTax)
                End If
            Next
        Next

    End Sub
#End Region
#End Region

#Region "Saving"
    ''' <summary>
    ''' Identical function to the mainline save command except this saves all of the extended information
    ''' with it.
    ''' </summary>
    ''' <returns>Boolean</returns>
    Public Overloads Overrides Function Save(Optional ByVal SaveAll As Boolean = True) As Boolean
        ' Checked before anything is written: a Number of 0 or 65 throws NotSupportedException,
        ' and the base Save never runs.
        If (Number < 1) OrElse (Number > 64) Then
            Throw New System.NotSupportedException("Menu Numbers must be between 1 and 64")
        End If
        Return MyBase.Save(SaveAll)
    End Function

    Public Overloads Overrides Sub SaveAssociatedObjects()
        ' MenuTaxes and MenuTaxeCodes are not saved here. Code that changed them has to call
        ' SaveMenuTaxes or SaveMenuTaxCodes itself.
        MyBase.SaveAssociatedObjects()
        SaveScreens()
        SaveTaxOverrides()
        SaveShiftOverrides()
        SaveProperties()
    End Sub

    ''' <summary>
    ''' Saves the Screens which are associated with this object
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SaveScreens()
        ' Skipped when the screens were never loaded, so existing link rows stay untouched. An
        ' empty loaded list deletes all links and inserts none.
        If m_Screens IsNot Nothing Then
            'Delete any currently defined screens
            Dim QueryList As New List(Of String)
            Dim ParameterList As New List(Of SqlParameter)
            Dim ScreenParameterString As String = String.Empty
            Dim SequenceParameterString As String = String.Empty
            Dim SequenceNumber As Integer = 0
            ' The delete and all the inserts go into one ExecuteTransaction call, so the links are
            ' replaced as one batch.
            QueryList.Add("DELETE FROM [MELVAVEL.Menus.Screens] WHERE MenuId = @MenuID")
            ParameterList.Add(New SqlParameter("@MenuID", ID))
            ' @CreatedBy and @ModifiedBy are added once and reused by every insert.
            ParameterList.Add(New SqlParameter("@CreatedBy", CurrentUserID))
            ParameterList.Add(New SqlParameter("@ModifiedBy", CurrentUserID))
            For Each CurrentScreen As Screen In m_Screens
                Dim SQLString As New StringBuilder
                SequenceNumber += 1
                ' Each insert gets its own numbered parameter names because all statements share
                ' one parameter array. Example: three screens give one delete and three inserts,
                ' using @Screen1 to @Screen3 and @MenuScreenSequenceNumber1 to 3, for nine
                ' parameters in all. Sequence numbers start at 1 in list order.
                ScreenParameterString = "@Screen" + SequenceNumber.ToString
                SequenceParameterString = "@MenuScreenSequenceNumber" + SequenceNumber.ToString
                SQLString.Append("INSERT INTO [MELVAVEL.Menus.Screens] (MenuId, ScreenId, MenuScreenSequenceNumber, CreatedBy, ModifiedBy) ")
                SQLString.Append("VALUES ( ")
                SQLString.Append("@MenuId, ")
                SQLString.Append(ScreenParameterString)
                SQLString.Append(", ")
                SQLString.Append(SequenceParameterString)
                SQLString.Append(", @CreatedBy, @ModifiedBy")
                SQLString.Append(" )")
                QueryList.Add(SQLString.ToString)
                ParameterList.Add(New SqlParameter(ScreenParameterString, CurrentScreen.ID))
                ParameterList.Add(New SqlParameter(SequenceParameterString, SequenceNumber))
            Next
            Connection.ExecuteTransaction(QueryList, ParameterList.ToArray)

        End If
    End Sub

    ''' <summary>
    ''' Saves the Tax Overrides which are associated with this object
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SaveTaxOverrides()
        If m_TaxOverrides IsNot Nothing Then
            'Delete any currently defined taxes
            Dim QueryList As New List(Of String)
            Dim ParameterList As New List(Of SqlParameter)
            QueryList.Add("DELETE FROM [MELVAVEL.Menus.Overrides.Taxes] WHERE MenuId = @MenuID")
            ParameterList.Add(New SqlParameter("@MenuID", ID))
            ' The delete runs as its own ExecuteTransaction call, before the dictionary saves the
            ' in-memory overrides under this ID.
            Connection.ExecuteTransaction(QueryList, ParameterList.ToArray)
            m_TaxOverrides.Save(ID, False)
        End If
    End Sub

    ''' <summary>
    ''' Saves the Shift Overrides which are associated with this object
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SaveShiftOverrides()
        If m_ShiftOverrides IsNot Nothing Then
            'Delete any currently defined overrides
            Dim QueryList As New List(Of String)
            Dim ParameterList As New List(Of SqlParameter)
            QueryList.Add("DELETE FROM [MELVAVEL.Menus.Overrides.ShiftPrices] WHERE MenuId = @MenuID")
            ParameterList.Add(New SqlParameter("@MenuID", ID))
            ' As with tax overrides, the delete is a separate call that completes before the shift
            ' overrides are saved.
            Connection.ExecuteTransaction(QueryList, ParameterList.ToArray)
            m_ShiftOverrides.Save(ID, False)
        End If
    End Sub

    ''' <summary>
    ''' Saves all of the property values for this object
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SaveProperties()
        If m_Properties IsNot Nothing Then
            'Delete any currently defined properties
            Dim QueryList As New List(Of String)
            Dim ParameterList As New List(Of SqlParameter)
            QueryList.Add("DELETE FROM [MELVAVEL.Properties] WHERE ObjectId = @MenuId")
            ParameterList.Add(New SqlParameter("@MenuID", ID))
            ' Removes every bag row of this menu, including keys that no getter here knows. Only
            ' entries still in the list are written back.
            Connection.ExecuteTransaction(QueryList, ParameterList.ToArray)
            For Each Item As PropertyObject In Properties
                ' IDs are cleared after the rows were deleted, so each property is saved without
                ' the ID of a row that no longer exists. The loop goes through the Properties
                ' getter, which does not reload because m_Properties is set.
                Item.ID = Guid.Empty
            Next
            m_Properties.Save(ID, False)
        End If
    End Sub

#Region "MenuTaxes"
    Public Sub SaveMenuTaxes()
        ' m_MenuTaxes is only set by LoadMenuTaxes, by the MenuTaxes getter or by CopyMenuTaxes.
        ' With none of them run, or a copy that found no entries, there is nothing to save. Each
        ' entry, and each tax flag inside it, is re-pointed to this menu's ID before saving.
        If m_MenuTaxes Is Nothing Then Exit Sub
        For Each MenuTax As TaxTierMenu In m_MenuTaxes
            MenuTax.MenuID = Me.ID
            For Each TaxFlagNumber As Integer In MenuTax.Taxes.Keys
                MenuTax.Taxes(TaxFlagNumber).MenuID = Me.ID
            Next
            MenuTax.Save()
        Next
    End Sub
#End Region

#Region "Menu taxe codes"

    ''' <summary>
    ''' m_MenuTaxCodes is only filled by CopyMenuTaxCodes; without a matching entry there is
    ''' nothing to save. Existing rows are not deleted here, and each call inserts every entry again.
    ''' </summary>
    Public Sub SaveMenuTaxCodes()
        If m_MenuTaxCodes Is Nothing Then Exit Sub
        For Each MenuTaxCode As TaxTierMenuTaxCodes In m_MenuTaxCodes
            MenuTaxCode.MenuID = Me.ID
            ' Each entry is inserted through its own call.
            InsertIntoMenuTaxCodes(MenuTaxCode)
        Next
    End Sub

    Private Sub InsertIntoMenuTaxCodes(ByVal taxcode As TaxTierMenuTaxCodes)
        ' A Nothing entry is ignored. Otherwise one INSERT with the entry's tier, menu and tax
        ' code runs as its own ExecuteTransaction call.
        If taxcode Is Nothing Then Exit Sub
        Dim Queries As New List(Of String)
        Dim Params As New List(Of SqlParameter)
        Queries.Add("INSERT INTO [MELVAVEL.TaxTiers.Menu.TaxeCode] (TaxTierId, MenuId, TaxCode) VALUES ( @TaxTierId, @MenuId, @TaxCode )")
        Params.Add(New SqlParameter("@TaxTierId", taxcode.TaxTierID))
        Params.Add(New SqlParameter("@MenuId", taxcode.MenuID))
        Params.Add(New SqlParameter("@TaxCode", taxcode.TaxCode))
        Connection.ExecuteTransaction(Queries, Params.ToArray)
    End Sub

#End Region

#End Region

#Region "Deleting"
    Public Overrides Function GetDeleteQueryInfo(Optional ByVal ParameterSuffix As String = "") As TorreTo.Data.QueryInfo
        ' The base queries are taken first but appended after this class's deletes. The override,
        ' screen-link and property rows therefore come before whatever the base deletes.
        Dim ReturnValue As QueryInfo = MyBase.GetDeleteQueryInfo(ParameterSuffix)
        Dim AdditionalQueries As New QueryInfo
        ' Each query ends in @MenuId plus ParameterSuffix, and no parameter is created here. A
        ' parameter with that suffixed name has to be supplied when the queries run.
        AdditionalQueries.Queries.Add("DELETE FROM [MELVAVEL.Menus.Overrides.ShiftPrices] WHERE MenuId = @MenuId" + ParameterSuffix)
        AdditionalQueries.Queries.Add("DELETE FROM [MELVAVEL.Menus.Overrides.Taxes] WHERE MenuId = @MenuId" + ParameterSuffix)
        AdditionalQueries.Queries.Add("DELETE FROM [MELVAVEL.Menus.Screens] WHERE MenuId = @MenuId" + ParameterSuffix)
        AdditionalQueries.Queries.Add("DELETE FROM [MELVAVEL.Properties] WHERE ObjectId = @MenuId" + ParameterSuffix)
        AdditionalQueries.Append(ReturnValue)
        Return AdditionalQueries
    End Function

    Public Overrides Sub OnDeleted()
        MyBase.OnDeleted()
        ' Cached collections are dropped so that a later read reloads them. m_MenuTaxes and
        ' m_MenuTaxCodes are kept.
        m_Screens = Nothing
        m_ShiftOverrides = Nothing
        m_TaxOverrides = Nothing
        m_Properties = Nothing
    End Sub
#End Region

#Region "Dump Function"
    ''' <summary>
    ''' Provides a dump of the Object
    ''' </summary>
    ''' <returns>String containing Object information</returns>
    ''' <remarks></remarks>
    Public Overrides Function DumpObject(Optional ByVal Indent As Integer = 0) As String
        Dim ReturnValue As New StringBuilder()
        Dim IndentString As String = String.Empty
        ' PadLeft on an empty string yields Indent spaces; for example, 4 gives four spaces.
        If Indent > 0 Then IndentString = IndentString.PadLeft(Indent)
        ReturnValue.Append(MyBase.DumpObject(Indent))
        ' The line labelled PropertyName shows the CheckPrinter value.
        ReturnValue.AppendLine(IndentString + "PropertyName: " + CheckPrinter.ToString)
        ReturnValue.AppendLine(IndentString + "Fast Order Cost Center ID: " + FastOrderCostCenterID.ToString)
        ReturnValue.AppendLine(IndentString + "Misc Table Cost Center ID: " + MiscTableCostCenterID.ToString)
        ReturnValue.AppendLine(IndentString + "Alternate Menu ID: " + AlternateMenuID.ToString)
        ReturnValue.AppendLine(IndentString + "Continued Menu ID: " + ContinuedMenuID.ToString)
        ReturnValue.AppendLine(IndentString + "Station Number: " + StationNumber.ToString)
        ReturnValue.AppendLine(IndentString + "Auto Reprint Copies: " + AutoReprintCopies.ToString)
        ReturnValue.AppendLine(IndentString + "Check Copies: " + CheckCopies.ToString)
        ReturnValue.AppendLine(IndentString + "Jump First Order Screen: " + JumpFirstOrderScreen.ToString)
        ReturnValue.AppendLine(IndentString + "Modify Function: " + DisableModifyFunction.ToString)
        ReturnValue.AppendLine(IndentString + "Use Tax Overrides: " + UseTaxOverrides.ToString)
        ReturnValue.AppendLine(IndentString + "Use Shift Overrides: " + UseShiftOverrides.ToString)
        ReturnValue.AppendLine(IndentString + "Set Regular Table Cost Center From Menu: " + SetRegularTableCostCenterFromMenu.ToString)
        ' The three collection dumps go through the lazy getters. Dumping a menu whose screens or
        ' overrides were never read therefore queries the database.
        ReturnValue.Append(Screens.Dump("Screens:", Indent))
        ReturnValue.Append(TaxOverrides.Dump("Tax Overrides:", Indent))
        ReturnValue.Append(ShiftOverrides.Dump("Shift Overrides:", Indent))
        Return ReturnValue.ToString
    End Function

#End Region

End Class
