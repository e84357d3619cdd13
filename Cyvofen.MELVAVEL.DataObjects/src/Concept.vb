' Holds the settings and related collections of one concept. Scalar flags, paths and connection
' strings sit in plain backing fields. Collections such as items, screens, tiers, sites and
' workstations are each filled on first read: the getter calls a matching Load routine while the
' field is still Nothing. Assigning a collection replaces it, and assigning Nothing makes the next
' read call the loader again. A private, lazily loaded Properties collection backs
' ScreenLowerBound and ScreenUpperBound, whose defaults and limits depend on Enable150Screens. The
' read-only helpers (screen lookups, default language, global item usage) walk these collections
' and so trigger their loading.
Imports System.ComponentModel
Imports TorreTo.Data

Partial Public Class Concept
  Inherits NamedTimestampedObject


  ''' <summary>
  ''' The scalar settings from here through DisableButtonEditingFromScreenDesigner all follow one
  ''' pattern: a backing field plus a property that stores and returns the value unchanged, with no
  ''' validation, lazy loading or change tracking. A value set here is exactly what later readers
  ''' get back. The Browsable, Category and Description attributes only control how the setting is
  ''' shown in a System.ComponentModel property grid; they do not affect how the value is stored.
  ''' </summary>
  Private m_POSType As String
  <Browsable(True), Category("Default"), Description("POS Type")> _
     Public Property POSType() As String
    Get
      Return m_POSType
    End Get
    Set(ByVal value As String)
      m_POSType = value
    End Set
  End Property

  Private m_POSVersion As String
  <Browsable(True), Category("Default"), Description("POS Version")> _
     Public Property POSVersion() As String
    Get
      Return m_POSVersion
    End Get
    Set(ByVal value As String)
      m_POSVersion = value
    End Set
  End Property

  ''' <summary>
  ''' Stored as given with no range check, so zero or negative values are accepted here and any
  ''' limits must be enforced by whatever reads the breakpoint.
  ''' </summary>
  Private m_InventoryBreakpoint As Integer
  <Browsable(True), Category("Default"), Description("Inventory Breakpoint")> _
     Public Property InventoryBreakpoint() As Integer
    Get
      Return m_InventoryBreakpoint
    End Get
    Set(ByVal value As Integer)
      m_InventoryBreakpoint = value
    End Set
  End Property

  Private m_Locked As Boolean
  <Browsable(True), Category("Default"), Description("Locked")> _
     Public Property Locked() As Boolean
    Get
      Return m_Locked
    End Get
    Set(ByVal value As Boolean)
      m_Locked = value
    End Set
  End Property

  ''' <summary>
  ''' Declared with Dim rather than Private; inside a class both give the same private access, so
  ''' the field behaves exactly like the Private backing fields around it.
  ''' </summary>
  Dim m_IncludeNTags As Boolean
  <Browsable(True), Category("Default"), Description("Enabled flag to include 'N' Tags in deployment xml files")> _
  Public Property IncludeNTags() As Boolean
    Get
      Return m_IncludeNTags
    End Get
    Set(ByVal value As Boolean)
      m_IncludeNTags = value
    End Set
  End Property

  Dim m_ExportCoversPre64x As Boolean
  <Browsable(True), Category("Default"), Description("Export Covers Pre POSItouch 64x format in deployment xml files")> _
  Public Property ExportCoversPre64x() As Boolean
    Get
      Return m_ExportCoversPre64x
    End Get
    Set(ByVal value As Boolean)
      m_ExportCoversPre64x = value
    End Set
  End Property

  Dim m_DIFSEnabled As Boolean
  <Browsable(True), Category("Default"), Description("Enabled flag for DIFS integration")> _
  Public Property DIFSEnabled() As Boolean
    Get
      Return m_DIFSEnabled
    End Get
    Set(ByVal value As Boolean)
      m_DIFSEnabled = value
    End Set
  End Property

  ''' <summary>
  ''' Kept as a raw string with no URI parsing, so a malformed or empty value is only discovered by
  ''' the code that later uses it.
  ''' </summary>
  Dim m_DIFSWebServiceURI As String
  <Browsable(True), Category("Default"), Description("URI of DIFS Web Service")> _
     Public Property DIFSWebServiceURI() As String
    Get
      Return m_DIFSWebServiceURI
    End Get
    Set(ByVal value As String)
      m_DIFSWebServiceURI = value
    End Set
  End Property

  Dim m_DIFSJobManagerURL As String
  <Browsable(True), Category("Default"), Description("URL of DIFS Job Manager")> _
     Public Property DIFSJobManagerURL() As String
    Get
      Return m_DIFSJobManagerURL
    End Get
    Set(ByVal value As String)
      m_DIFSJobManagerURL = value
    End Set
  End Property


  ''' <summary>
  ''' Holds a System.Guid value type, so it is never Nothing; until assigned it holds the default
  ''' Guid.
  ''' </summary>
  Dim m_DIFSApplicationID As System.Guid
  <Browsable(True), Category("Default"), Description("Application ID that NCM will deploy to")> _
  Public Property DIFSApplicationID() As System.Guid
    Get
      Return m_DIFSApplicationID
    End Get
    Set(ByVal value As System.Guid)
      m_DIFSApplicationID = value
    End Set
  End Property

  Private m_iWayPayloadFolderPath As String
  <Browsable(True), Category("Default"), Description("iWay Payload Folder Path")> _
     Public Property iWayPayloadFolderPath() As String
    Get
      Return m_iWayPayloadFolderPath
    End Get
    Set(ByVal value As String)
      m_iWayPayloadFolderPath = value
    End Set
  End Property

  Private m_iWayInstructionsFolderPath As String
  <Browsable(True), Category("Default"), Description("iWay Instructions Folder Path")> _
     Public Property iWayInstructionsFolderPath() As String
    Get
      Return m_iWayInstructionsFolderPath
    End Get
    Set(ByVal value As String)
      m_iWayInstructionsFolderPath = value
    End Set
  End Property

  Private m_IsiWayDeployEnabled As Boolean
  <Browsable(True), Category("Default"), Description("Is iWay Deployment Enabled")> _
    Public Property IsiWayDeployEnabled() As Boolean
    Get
      Return m_IsiWayDeployEnabled
    End Get
    Set(ByVal value As Boolean)
      m_IsiWayDeployEnabled = value
    End Set
  End Property

  Private m_LPadSQLEnabled As Boolean
  <Browsable(True), Category("Default"), Description("LPad SQL Enabled Deployment Enabled")> _
    Public Property LPadSQLEnabled() As Boolean
    Get
      Return m_LPadSQLEnabled
    End Get
    Set(ByVal value As Boolean)
      m_LPadSQLEnabled = value
    End Set
  End Property

  Private m_LPadSQLServerName As String
  <Browsable(True), Category("Default"), Description("LPad SQL Server Name")> _
     Public Property LPadSQLServerName() As String
    Get
      Return m_LPadSQLServerName
    End Get
    Set(ByVal value As String)
      m_LPadSQLServerName = value
    End Set
  End Property

  Private m_LPadSQLDatabaseName As String
  <Browsable(True), Category("Default"), Description("LPad SQL Database Name")> _
     Public Property LPadSQLDatabaseName() As String
    Get
      Return m_LPadSQLDatabaseName
    End Get
    Set(ByVal value As String)
      m_LPadSQLDatabaseName = value
    End Set
  End Property


  Private m_LPadSQLUserName As String
  <Browsable(True), Category("Default"), Description("LPad SQL User Name")> _
     Public Property LPadSQLUserName() As String
    Get
      Return m_LPadSQLUserName
    End Get
    Set(ByVal value As String)
      m_LPadSQLUserName = value
    End Set
  End Property

  ''' <summary>
  ''' Stored and returned as the same string it was set to, like the other LPad connection settings;
  ''' this class applies no transformation to it.
  ''' </summary>
  Private m_LPadSQLPassword As String
  <Browsable(True), Category("Default"), Description("LPad SQL Password")> _
     Public Property LPadSQLPassword() As String
    Get
      Return m_LPadSQLPassword
    End Get
    Set(ByVal value As String)
      m_LPadSQLPassword = value
    End Set
  End Property

  Private m_LPadUseLegacyExportPath As Boolean
  <Browsable(True), Category("Default"), Description("LPad Use Legacy Export Path")> _
     Public Property LPadUseLegacyExportPath() As Boolean
    Get
      Return m_LPadUseLegacyExportPath
    End Get
    Set(ByVal value As Boolean)
      m_LPadUseLegacyExportPath = value
    End Set
  End Property

  Private m_UseSitePrepCategories As Boolean
  <Browsable(True), Category("Default"), Description("Use Site Prep Categories")> _
    Public Property UseSitePrepCategories() As Boolean
    Get
      Return m_UseSitePrepCategories
    End Get
    Set(ByVal value As Boolean)
      m_UseSitePrepCategories = value
    End Set
  End Property

  Private m_LockDefaultPrepCategory As Boolean
  <Browsable(True), Category("Default"), Description("Lock Default Prep Category")> _
    Public Property LockDefaultPrepCategory() As Boolean
    Get
      Return m_LockDefaultPrepCategory
    End Get
    Set(ByVal value As Boolean)
      m_LockDefaultPrepCategory = value
    End Set
  End Property

  Private m_EnableItemPriceImportExport As Boolean
  <Browsable(True), Category("Default"), Description("Enable Item Price Import / Export")> _
    Public Property EnableItemPriceImportExport() As Boolean
    Get
      Return m_EnableItemPriceImportExport
    End Get
    Set(ByVal value As Boolean)
      m_EnableItemPriceImportExport = value
    End Set
  End Property

  Private m_EnableDeploymentHistory As Boolean
  <Browsable(True), Category("Default"), Description("Sets wheather deployment history is enabled or not")> _
    Public Property EnableDeploymentHistory() As Boolean
    Get
      Return m_EnableDeploymentHistory
    End Get
    Set(ByVal value As Boolean)
      m_EnableDeploymentHistory = value
    End Set
  End Property

  Private m_DeploymentHistoryUrl As String
  <Browsable(True), Category("Default"), Description("Deployment History Service Url")> _
    Public Property DeploymentHistoryUrl() As String
    Get
      Return m_DeploymentHistoryUrl
    End Get
    Set(ByVal value As String)
      m_DeploymentHistoryUrl = value
    End Set
  End Property

  Private m_GlobalItemListEnabled As Boolean
  <Browsable(True), Category("Default"), Description("Sets whether Global Item List is enabled or not")> _
    Public Property GlobalItemListEnabled() As Boolean
    Get
      Return m_GlobalItemListEnabled
    End Get
    Set(ByVal value As Boolean)
      m_GlobalItemListEnabled = value
    End Set
  End Property

  Private m_OptimizeModifierScreens As Boolean
  <Browsable(True), Category("Default"), Description("Sets whether Modifier Screens will be optimized during export to minimize screen usage.")> _
    Public Property OptimizeModifierScreens() As Boolean
    Get
      Return m_OptimizeModifierScreens
    End Get
    Set(ByVal value As Boolean)
      m_OptimizeModifierScreens = value
    End Set
  End Property

  ''' <summary>
  ''' Besides being a plain flag, this value is read by ScreenUpperBound: it chooses the default
  ''' upper bound (120 when False, 150 when True) and the largest value the upper-bound setter
  ''' accepts.
  ''' </summary>
  Private m_Enable150Screens As Boolean
  <Browsable(True), Category("Default"), Description("Sets whether 150 screen limit is enabled or not.")> _
    Public Property Enable150Screens() As Boolean
    Get
      Return m_Enable150Screens
    End Get
    Set(ByVal value As Boolean)
      m_Enable150Screens = value
    End Set
  End Property

  Private m_EnableItemTags As Boolean
  <Browsable(True), Category("Default"), Description("Enables / Disables Item Tags.")> _
    Public Property EnableItemTags() As Boolean
    Get
      Return m_EnableItemTags
    End Get
    Set(ByVal value As Boolean)
      m_EnableItemTags = value
    End Set
  End Property

  Private m_UseReportingDiscountFieldsInCell As Boolean
  <Browsable(True), Category("Default"), Description("Enables / Disables Use Reporting Discount Fields In Cell Option.")> _
    Public Property UseReportingDiscountFieldsInCell() As Boolean
    Get
      Return m_UseReportingDiscountFieldsInCell
    End Get
    Set(ByVal value As Boolean)
      m_UseReportingDiscountFieldsInCell = value
    End Set
  End Property

  Private m_DisableButtonEditingFromScreenDesigner As Boolean
  <Browsable(True), Category("Default"), Description("Sets whether button editing is disabled from screen designer.")> _
    Public Property DisableButtonEditingFromScreenDesigner() As Boolean
    Get
      Return m_DisableButtonEditingFromScreenDesigner
    End Get
    Set(ByVal value As Boolean)
      m_DisableButtonEditingFromScreenDesigner = value
    End Set
  End Property

  ''' <summary>
  ''' Collection properties from here on share a lazy pattern. The getter calls the loader only
  ''' while the field is Nothing and then returns the field, so the first read pays the load cost
  ''' and later reads reuse the same list. Assigning a list through the setter bypasses the loader.
  ''' Assigning Nothing makes the next read call the loader again.
  ''' </summary>
  Private m_Colors As DataObjectList(Of ColorMap)
  <Browsable(True), Category("Default"), Description("Collection color mappings")> _
  Public Property Colors() As DataObjectList(Of ColorMap)
    Get
      If m_Colors Is Nothing Then LoadColors()
      Return m_Colors
    End Get
    Set(ByVal value As DataObjectList(Of ColorMap))
      m_Colors = value
    End Set
  End Property
  Private m_PrepCategories As NumberedObjectList(Of PrepCategory)
  <Browsable(True), Category("Default"), Description("Collection of Prep Category items")> _
  Public Property PrepCategories() As NumberedObjectList(Of PrepCategory)
    Get
      If m_PrepCategories Is Nothing Then LoadPrepCategories()
      Return m_PrepCategories
    End Get
    Set(ByVal value As NumberedObjectList(Of PrepCategory))
      m_PrepCategories = value
    End Set
  End Property

  Private m_PrepSequences As NumberedObjectList(Of PrepSequence)
  <Browsable(True), Category("Default"), Description("Collection of Prep Sequence items")> _
  Public Property PrepSequences() As NumberedObjectList(Of PrepSequence)
    Get
      If m_PrepSequences Is Nothing Then LoadPrepSequences()
      Return m_PrepSequences
    End Get
    Set(ByVal value As NumberedObjectList(Of PrepSequence))
      m_PrepSequences = value
    End Set
  End Property

  Private m_MajorCategories As NamedTimestampedObjectList(Of MajorCategory)
  <Browsable(True), Category("Default"), Description("Collection of Major Category items")> _
  Public Property MajorCategories() As NamedTimestampedObjectList(Of MajorCategory)
    Get
      ' Most loaders in this class are called with False; the argument is passed straight through,
      ' and its effect is decided by the Load routine.
      If m_MajorCategories Is Nothing Then LoadMajorCategories(False)
      Return m_MajorCategories
    End Get
    Set(ByVal value As NamedTimestampedObjectList(Of MajorCategory))
      m_MajorCategories = value
    End Set
  End Property

  Private m_DiscountTiers As NamedTimestampedObjectList(Of DiscountTier)
  <Browsable(True), Category("Default"), Description("Collection of Discount Tier objects")> _
  Public Property DiscountTiers() As NamedTimestampedObjectList(Of DiscountTier)
    Get
      If m_DiscountTiers Is Nothing Then LoadDiscountTiers(False)
      Return m_DiscountTiers
    End Get
    Set(ByVal value As NamedTimestampedObjectList(Of DiscountTier))
      m_DiscountTiers = value
    End Set
  End Property

  Private m_PriceLevels As NamedTimestampedObjectList(Of PriceLevel)
  <Browsable(True), Category("Default"), Description("Collection of Price Levels objects")> _
  Public Property PriceLevels() As NamedTimestampedObjectList(Of PriceLevel)
    Get
      If m_PriceLevels Is Nothing Then LoadPriceLevels(False)
      Return m_PriceLevels
    End Get
    Set(ByVal value As NamedTimestampedObjectList(Of PriceLevel))
      m_PriceLevels = value
    End Set
  End Property

  Private m_ShiftTiers As NamedTimestampedObjectList(Of ShiftTier)
  <Browsable(True), Category("Default"), Description("Collection of Shift Tier objects")> _
  Public Property ShiftTiers() As NamedTimestampedObjectList(Of ShiftTier)
    Get
      If m_ShiftTiers Is Nothing Then LoadShiftTiers(False)
      Return m_ShiftTiers
    End Get
    Set(ByVal value As NamedTimestampedObjectList(Of ShiftTier))
      m_ShiftTiers = value
    End Set
  End Property

  Private m_TaxTiers As NamedTimestampedObjectList(Of TaxTier)
  <Browsable(True), Category("Default"), Description("Collection of Tax Tier objects")> _
  Public Property TaxTiers() As NamedTimestampedObjectList(Of TaxTier)
    Get
      If m_TaxTiers Is Nothing Then LoadTaxTiers(False)
      Return m_TaxTiers
    End Get
    Set(ByVal value As NamedTimestampedObjectList(Of TaxTier))
      m_TaxTiers = value
    End Set
  End Property

  Private m_TaxRateTiers As NamedTimestampedObjectList(Of TaxRateTier)
  <Browsable(True), Category("Default"), Description("Collection of Tax Rate Tier objects")> _
  Public Property TaxRateTiers() As NamedTimestampedObjectList(Of TaxRateTier)
    Get
      If m_TaxRateTiers Is Nothing Then LoadTaxRateTiers(False)
      Return m_TaxRateTiers
    End Get
    Set(ByVal value As NamedTimestampedObjectList(Of TaxRateTier))
      m_TaxRateTiers = value
    End Set
  End Property

  Private m_CostCenters As NumberedObjectList(Of CostCenter)
  <Browsable(True), Category("Default"), Description("Collection of Cost Center objects")> _
  Public Property CostCenters() As NumberedObjectList(Of CostCenter)
    Get
      If m_CostCenters Is Nothing Then LoadCostCenters()
      Return m_CostCenters
    End Get
    Set(ByVal value As NumberedObjectList(Of CostCenter))
      m_CostCenters = value
    End Set
  End Property

  ''' <summary>
  ''' Read by IsGlobalItemBeingUsed, so that check will load the item list if it has not been loaded
  ''' yet.
  ''' </summary>
  Private m_Items As ItemList(Of Item)
  <Browsable(True), Category("Default"), Description("Collection of Items")> _
  Public Property Items() As ItemList(Of Item)
    Get
      If m_Items Is Nothing Then LoadItems(False)
      Return m_Items
    End Get
    Set(ByVal value As ItemList(Of Item))
      m_Items = value
    End Set
  End Property

  ''' <summary>
  ''' Linear scan over Items, which triggers LoadItems(False) on first use. The scan stops at the
  ''' first item whose GlobalItemID equals the given Guid, and it returns False when the list is
  ''' empty or nothing matches. For example, with three items where only the second has the given
  ''' id, the loop returns True after two comparisons.
  ''' </summary>
  Public Function IsGlobalItemBeingUsed(GlobalItemId As Guid) As Boolean
    For Each itm In Items
      If (itm.GlobalItemID.Equals(GlobalItemId)) Then Return True

    Next
    Return False
  End Function

  ''' <summary>
  ''' Unlike most collections here, this property and GlobalItemsDataTable carry no grid attributes.
  ''' A property grid therefore shows them with its default browsable setting and without the
  ''' Default category or a description.
  ''' </summary>
  Dim m_GlobalItems As GlobalItemList(Of GlobalItem)
  Public Property GlobalItems() As GlobalItemList(Of GlobalItem)
    Get
      If m_GlobalItems Is Nothing Then LoadGlobalItems()
      Return m_GlobalItems
    End Get
    Set(ByVal value As GlobalItemList(Of GlobalItem))
      m_GlobalItems = value
    End Set
  End Property

  ''' <summary>
  ''' Lazily built DataTable kept separately from GlobalItems. Assigning one does not change the
  ''' other, and each has its own loader.
  ''' </summary>
  Dim m_GlobalItemsDataTable As DataTable
  Public Property GlobalItemsDataTable() As DataTable
    Get
      If m_GlobalItemsDataTable Is Nothing Then LoadGlobalItemsDataTable()
      Return m_GlobalItemsDataTable
    End Get
    Set(ByVal value As DataTable)
      m_GlobalItemsDataTable = value
    End Set
  End Property

  Private m_Buttons As ButtonList(Of Button)
  <Browsable(True), Category("Default"), Description("Collection of Button objects")> _
  Public Property Buttons() As ButtonList(Of Button)
    Get
      If m_Buttons Is Nothing Then LoadButtons(False)
      Return m_Buttons
    End Get
    Set(ByVal value As ButtonList(Of Button))
      m_Buttons = value
    End Set
  End Property

  Private m_ModifierGroups As NamedTimestampedObjectList(Of ModifierGroup)
  <Browsable(True), Category("Default"), Description("Collection of Modifier Group objects")> _
  Public Property ModifierGroups() As NamedTimestampedObjectList(Of ModifierGroup)
    Get
      If m_ModifierGroups Is Nothing Then LoadModifierGroups(False)
      Return m_ModifierGroups
    End Get
    Set(ByVal value As NamedTimestampedObjectList(Of ModifierGroup))
      m_ModifierGroups = value
    End Set
  End Property

  Private m_Coupons As CouponList(Of Coupon)
  <Browsable(True), Category("Default"), Description("Collection of Coupon objects")> _
  Public Property Coupons() As CouponList(Of Coupon)
    Get
      If m_Coupons Is Nothing Then LoadCoupons(False)
      Return m_Coupons
    End Get
    Set(ByVal value As CouponList(Of Coupon))
      m_Coupons = value
    End Set
  End Property

  Private m_Menus As NamedTimestampedObjectList(Of Menu)
  <Browsable(True), Category("Default"), Description("Collection of Menu objects")> _
  Public Property Menus() As NamedTimestampedObjectList(Of Menu)
    Get
      If m_Menus Is Nothing Then LoadMenus(False)
      Return m_Menus
    End Get
    Set(ByVal value As NamedTimestampedObjectList(Of Menu))
      m_Menus = value
    End Set
  End Property

  ''' <summary>
  ''' Backing list for both the parameterless Screens property and the two lookup properties below,
  ''' which read it through Me.Screens and so load it on demand.
  ''' </summary>
  Private m_Screens As NumberedObjectList(Of Screen)
  <Browsable(True), Category("Default"), Description("Collection of Screen objects")> _
  Public Property Screens() As NumberedObjectList(Of Screen)
    Get
      If m_Screens Is Nothing Then LoadScreens(False)
      Return m_Screens
    End Get
    Set(ByVal value As NumberedObjectList(Of Screen))
      m_Screens = value
    End Set
  End Property

  ' Note:  Intentionally obfuscating this one for the moment as multiple screens of the same
  '        type are very soon going to be possible.  Holding off on dictating what the base
  '        functionality for screens by type will return.
  <Browsable(True), Category("Default"), Description("Collection of Screen objects by type")> _
  Public ReadOnly Property Screens(ByVal Type As Screen.ScreenTypes) As NumberedObjectList(Of Screen)
    Get
      ' A new list is built on each call, so the result is a separate list object holding the
      ' matching screens in their Screens order. It is empty when no screen has the requested
      ' ScreenType.
      Dim typedScreens As New NumberedObjectList(Of Screen)
      For Each s As Screen In Me.Screens
        If s.ScreenType = Type Then typedScreens.Add(s)
      Next
      Return typedScreens
    End Get
  End Property

  ' Note:  Though I am going to obfuscate this for the moment, I will keep it available for
  '        internal purposes.  This will return a screen or nothing for a distinct screen id.
  Public ReadOnly Property Screen(ByVal ScreenId As System.Guid) As Screen
    Get
      ' Starts from a newly constructed Screen rather than Nothing. When no screen's ID matches,
      ' that fresh object is what the caller receives. When several match, Exit For keeps the
      ' first one in list order.
      Dim _screen As New Screen
      For Each s As Screen In Me.Screens
        If s.ID = ScreenId Then
          _screen = s
          Exit For
        End If
      Next
      Return _screen
    End Get
  End Property


  ''' <summary>
  ''' Follows the same lazy pattern with a NamedObjectList, the list type also used by
  ''' PriceTierGroups, whereas most other collections here use NamedTimestampedObjectList.
  ''' </summary>
  Private m_ScreenTierGroups As NamedObjectList(Of ScreenTierGroup)
  <Browsable(True), Category("Default"), Description("Collection of Screen objects")> _
  Public Property ScreenTierGroups() As NamedObjectList(Of ScreenTierGroup)
    Get
      If m_ScreenTierGroups Is Nothing Then LoadScreenTierGroups(False)
      Return m_ScreenTierGroups
    End Get
    Set(ByVal value As NamedObjectList(Of ScreenTierGroup))
      m_ScreenTierGroups = value
    End Set
  End Property

  Dim m_PriceTierGroups As NamedObjectList(Of PriceTierGroup)
  <Browsable(True), Category("Default"), Description("Collection of Price objects")> _
  Public Property PriceTierGroups() As NamedObjectList(Of PriceTierGroup)
    Get
      If m_PriceTierGroups Is Nothing Then LoadPriceTierGroups(False)
      Return m_PriceTierGroups
    End Get
    Set(ByVal value As NamedObjectList(Of PriceTierGroup))
      m_PriceTierGroups = value
    End Set
  End Property

  Private m_Groups As NamedTimestampedObjectList(Of SiteGroup)
  <Browsable(True), Category("Default"), Description("Collection of Group objects")> _
  Public Property Groups() As NamedTimestampedObjectList(Of SiteGroup)
    Get
      If m_Groups Is Nothing Then LoadGroups(False)
      Return m_Groups
    End Get
    Set(ByVal value As NamedTimestampedObjectList(Of SiteGroup))
      m_Groups = value
    End Set
  End Property

  Private m_Sites As NamedTimestampedObjectList(Of Site)
  <Browsable(True), Category("Default"), Description("Collection of Site objects")> _
  Public Property Sites() As NamedTimestampedObjectList(Of Site)
    Get
      If m_Sites Is Nothing Then LoadSites(False)
      Return m_Sites
    End Get
    Set(ByVal value As NamedTimestampedObjectList(Of Site))
      m_Sites = value
    End Set
  End Property

  Private m_Deployments As NamedTimestampedObjectList(Of Deployment)
  <Browsable(True), Category("Default"), Description("Collection of Deployment objects")> _
  Public Property Deployments() As NamedTimestampedObjectList(Of Deployment)
    Get
      If m_Deployments Is Nothing Then LoadDeployments(False)
      Return m_Deployments
    End Get
    Set(ByVal value As NamedTimestampedObjectList(Of Deployment))
      m_Deployments = value
    End Set
  End Property

  Private m_Projects As NamedTimestampedObjectList(Of Project)
  <Browsable(True), Category("Default"), Description("Collection of Project objects")> _
  Public Property Projects() As NamedTimestampedObjectList(Of Project)
    Get
      If m_Projects Is Nothing Then LoadProjects(False)
      Return m_Projects
    End Get
    Set(ByVal value As NamedTimestampedObjectList(Of Project))
      m_Projects = value
    End Set
  End Property

  Private m_Languages As NamedTimestampedObjectList(Of Language)
  <Browsable(True), Category("Default"), Description("Collection of Language objects")> _
  Public Property Languages() As NamedTimestampedObjectList(Of Language)
    Get
      If m_Languages Is Nothing Then LoadLanguages(False)
      Return m_Languages
    End Get
    Set(ByVal value As NamedTimestampedObjectList(Of Language))
      m_Languages = value
    End Set
  End Property

  Private m_ConceptMaintenanceRecords As NamedTimestampedObjectList(Of ConceptMaintenance)
  <Browsable(True), Category("Default"), Description("Collection concept maintenance records")> _
  Public Property ConceptMaintenanceRecords() As NamedTimestampedObjectList(Of ConceptMaintenance)
    Get
      If m_ConceptMaintenanceRecords Is Nothing Then LoadConceptMaintenanceRecords()
      Return m_ConceptMaintenanceRecords
    End Get
    Set(ByVal value As NamedTimestampedObjectList(Of ConceptMaintenance))
      m_ConceptMaintenanceRecords = value
    End Set
  End Property

  ''' <summary>
  ''' Reading this property can change state. The loop keeps the last language flagged IsDefault,
  ''' not the first. If none is flagged and at least one language exists, the getter calls
  ''' SetDefaultLanguage on the first language's ID and returns that language. It returns Nothing
  ''' only when the language list is empty. For example, with languages A and B and neither flagged,
  ''' reading the property promotes A.
  ''' </summary>
  Public Property DefaultLanguage() As Language
    Get
      Dim _language As Language = Nothing
      For Each lang As Language In Me.Languages
        If lang.IsDefault Then _language = lang
      Next
      If _language Is Nothing AndAlso Me.Languages.Count > 0 Then
        Me.SetDefaultLanguage(Me.Languages(0).ID)
        _language = Me.Languages(0)
      End If
      Return _language
    End Get
    Set(ByVal value As Language)
      ' A Nothing value is turned into Guid.Empty before calling SetDefaultLanguage, so the setter
      ' always passes an ID and never a null reference.
      If Not value Is Nothing Then
        Me.SetDefaultLanguage(value.ID)
      Else
        Me.SetDefaultLanguage(Guid.Empty)
      End If
    End Set
  End Property

  ''' <summary>
  ''' Private key-value store, filled by LoadProperties on first access. ScreenLowerBound and
  ''' ScreenUpperBound use it as their backing. Entries are looked up by the name held in each
  ''' bound's key field, and each value is kept as text that those properties convert with
  ''' Integer.Parse and ToString.
  ''' </summary>
  Private m_Properties As NamedTimestampedObjectList(Of PropertyObject)
  <Browsable(False), Category("Default"), Description("Gets the internal collection of properties")> _
  Private Property Properties() As NamedTimestampedObjectList(Of PropertyObject)
    Get
      If m_Properties Is Nothing Then LoadProperties()
      Return m_Properties
    End Get
    Set(ByVal value As NamedTimestampedObjectList(Of PropertyObject))
      m_Properties = value
    End Set
  End Property

  ''' <summary>
  ''' This string is the lookup key into Properties for the lower bound, not the bound itself; the
  ''' integer is stored as text under that key.
  ''' </summary>
  Private m_ScreenLowerBound As String
  Public Property ScreenLowerBound() As Integer
    Get
      ' On first read with no stored entry, a default of 1 is added under the key before parsing,
      ' so a read always finds an entry and the default becomes part of Properties from then on.
      If Not Me.Properties.Contains(m_ScreenLowerBound) Then Me.Properties.Add(New PropertyObject(m_ScreenLowerBound, 1))
      Return Integer.Parse(Me.Properties(m_ScreenLowerBound).Value)
    End Get
    Set(ByVal value As Integer)
      ' Reading ScreenUpperBound here may itself add that bound's default entry. The check rejects
      ' values below 1 and any value not strictly below the current upper bound. For example, with
      ' the upper bound at 120, setting 0 or 120 throws, while 119 is stored as "119".
      If value < 1 OrElse value >= ScreenUpperBound Then Throw New InvalidOperationException("ScreenLowerBound must be greater then 0 and less then ScreenUpperBound")
      If Not Me.Properties.Contains(m_ScreenLowerBound) Then Me.Properties.Add(New PropertyObject(m_ScreenLowerBound, 1))
      Me.Properties(m_ScreenLowerBound).Value = value.ToString
    End Set
  End Property

  ''' <summary>
  ''' Lookup key into Properties for the upper bound, used the same way as the lower-bound key.
  ''' </summary>
  Private m_ScreenUpperBound As String
  Public Property ScreenUpperBound() As Integer
    Get
      ' The default is fixed when the entry is first created. With Enable150Screens False the
      ' entry gets 120, otherwise 150. Toggling Enable150Screens later does not rewrite a stored
      ' value.
      If Not Me.Properties.Contains(m_ScreenUpperBound) Then
        If Not Enable150Screens Then
          Me.Properties.Add(New PropertyObject(m_ScreenUpperBound, 120))
        Else
          Me.Properties.Add(New PropertyObject(m_ScreenUpperBound, 150))
        End If
      End If
      Return Integer.Parse(Me.Properties(m_ScreenUpperBound).Value)
    End Get
    Set(ByVal value As Integer)
      ' The limit depends on Enable150Screens at the moment of assignment, and the lower check
      ' reads ScreenLowerBound, which can add that bound's default of 1. Because each setter
      ' checks against the other bound, order matters. To move from 1..120 to 130..140 with
      ' Enable150Screens True, set the upper bound to 140 first and then the lower bound to 130;
      ' setting 130 first is rejected because it is not below 120.
      If Not Enable150Screens Then
        If value > 120 OrElse value <= ScreenLowerBound Then Throw New InvalidOperationException("ScreenUpperBound must be less than 120 and greater than ScreenLowerBound")
        If Not Me.Properties.Contains(m_ScreenUpperBound) Then Me.Properties.Add(New PropertyObject(m_ScreenUpperBound, 120))
      Else
        If value > 150 OrElse value <= ScreenLowerBound Then Throw New InvalidOperationException("ScreenUpperBound must be less than 150 and greater than ScreenLowerBound")
        If Not Me.Properties.Contains(m_ScreenUpperBound) Then Me.Properties.Add(New PropertyObject(m_ScreenUpperBound, 150))
      End If
      Me.Properties(m_ScreenUpperBound).Value = value.ToString
    End Set
  End Property

  Private m_Workstations As NamedTimestampedObjectList(Of Workstation)
  <Browsable(True), Category("Default"), Description("Collection of Workstation objects, Cross Concept")> _
  Public Property Workstations() As NamedTimestampedObjectList(Of Workstation)
    Get
      If m_Workstations Is Nothing Then LoadWorkstations(False)
      Return m_Workstations
    End Get
    Set(ByVal value As NamedTimestampedObjectList(Of Workstation))
      m_Workstations = value
    End Set
  End Property

  ''' <summary>
  ''' Unlike Workstations, this getter calls LoadWorkstations(False) on every read, whether or not
  ''' the list is already loaded, and then returns the same backing field that Workstations uses.
  ''' </summary>
  <Browsable(True), Category("Default"), Description("Collection of Workstation objects, Cross Concept")> _
  Public ReadOnly Property WorkstationsLoadAll() As NamedTimestampedObjectList(Of Workstation)
    Get
      LoadWorkstations(False)
      Return m_Workstations
    End Get
  End Property

  ''' <summary>
  ''' Uses UniqueObjectList and a loader that takes no argument, but otherwise follows the same lazy
  ''' pattern as the other collections.
  ''' </summary>
  Private m_Nics As UniqueObjectList(Of Nic)
  <Browsable(True), Category("Default"), Description("Collection of Nic objects")> _
  Public Property Nics() As UniqueObjectList(Of Nic)
    Get
      If m_Nics Is Nothing Then LoadNics()
      Return m_Nics
    End Get
    Set(ByVal value As UniqueObjectList(Of Nic))
      m_Nics = value
    End Set
  End Property

  Private m_Applications As NamedTimestampedObjectList(Of Application)
  <Browsable(True), Category("Default"), Description("Collection of Application objects, Cross Concept")> _
  Public Property Applications() As NamedTimestampedObjectList(Of Application)
    Get
      If m_Applications Is Nothing Then LoadApplications(False)
      Return m_Applications
    End Get
    Set(ByVal value As NamedTimestampedObjectList(Of Application))
      m_Applications = value
    End Set
  End Property

  ''' <summary>
  ''' Plain string setting with no lazy loading or validation, held independently of the inherited
  ''' ID.
  ''' </summary>
  Private m_InterfaceId As String
  ''' <summary>
  ''' Gets/sets alternate string identifier, other then Concept.ID
  ''' </summary>
  <Browsable(True), Category("Default"), Description("Alternate Id for Concept")> _
  Public Property InterfaceId As String
    Get
      Return m_InterfaceId
    End Get
    Set(ByVal value As String)
      m_InterfaceId = value
    End Set
  End Property

  ''' <summary>
  ''' Exposed under the name ImportItemPriceReasons but backed by this field. The getter calls
  ''' LoadItemPriceChangeReasons while it is Nothing, and it uses a plain List rather than one of
  ''' the data-object list types.
  ''' </summary>
  Private m_ItemPriceChangeReasons As List(Of ItemPriceChangeReason)
  ''' <summary>
  ''' Gets/sets list of item price change reasons that initiated the import
  ''' </summary>
  Public Property ImportItemPriceReasons() As List(Of ItemPriceChangeReason)
    Get
      If m_ItemPriceChangeReasons Is Nothing Then LoadItemPriceChangeReasons()
      Return m_ItemPriceChangeReasons
    End Get
    Set(value As List(Of ItemPriceChangeReason))
      m_ItemPriceChangeReasons = value
    End Set
  End Property

  Private m_ItemTagTypes As NamedTimestampedObjectList(Of ItemTagType)
  Public Property ItemTagTypes() As NamedTimestampedObjectList(Of ItemTagType)
    Get
      ' This is the only loader in the class called with True instead of False; the argument is
      ' passed through unchanged to LoadItemTagTypes.
      If m_ItemTagTypes Is Nothing Then LoadItemTagTypes(True)
      Return m_ItemTagTypes
    End Get
    Set(value As NamedTimestampedObjectList(Of ItemTagType))
      m_ItemTagTypes = value
    End Set
  End Property

  ''' <summary>
  ''' These three item-tag lists have no initializer and no accessor in this part of the class, so
  ''' they start as Nothing and are reached only through code that refers to the fields directly.
  ''' </summary>
  Private m_ItemTagItems As DataObjectList(Of ItemTagItem)
  Private m_DirtyItemTagItems As DataObjectList(Of ItemTagItem)
  Private m_DeleteItemTagItems As DataObjectList(Of ItemTagItem)

  ''' <summary>
  ''' m_dsButtons starts as Nothing, while m_dsModifierGroups is created eagerly with New. Code
  ''' touching the buttons DataSet cannot assume an instance exists; the modifier-groups DataSet
  ''' always has one from construction onward.
  ''' </summary>
  Private m_dsButtons As DataSet
  Private m_dsModifierGroups As New DataSet

End Class
