' Represents one site record and its links to tiers, languages, groups, projects, workstations,
' users, screen and price tiers, and prep categories and sequences, reading and writing them
' through Connection with parameterised SQL. Scalar columns map to properties through the shared
' query builder. Each linked collection starts as Nothing and is filled from its link table the
' first time its property is read. Tier fields hold either a loaded tier or a stub that carries
' only an ID, and the tier getters load a stub on first access. Saving replaces each link table's
' rows for the site with a delete followed by inserts, except prep categories, which are upserted
' row by row, and the collection Save routines skip a collection that was never loaded. The Get
' functions combine item or menu overrides with this site's tiers to produce per-level tax,
' discount and shift price tables.
Option Explicit On

Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Drawing.Design
Imports System.Text

Imports TorreTo.Data
Imports TorreTo.Data.Authentication

''' <summary>
''' Most overrides below call the ConceptObject version first and then add the site-specific work.
''' </summary>
Public Class Site
	Inherits ConceptObject

#Region " Class Member Declarations "

       ''' <summary>
       ''' Every constructor sets this to String.Empty before any other work, so SiteNumber reads as
       ''' an empty string rather than Nothing until it is assigned.
       ''' </summary>
       Private m_SiteNumber As String

       ''' <summary>
       ''' Every constructor creates this, so the Friend address getters can read it directly. The
       ''' Address setter can still replace it with Nothing, and the Friend setters then create a
       ''' new Address before writing their field.
       ''' </summary>
       Private m_Address As Address
       ''' <summary>
       ''' Each tier field holds Nothing, a loaded tier, or a stub made by the matching ID setter
       ''' that carries only an ID. The tier property getters call Load on such a stub the first
       ''' time it is read.
       ''' </summary>
       Private m_DiscountTier As DiscountTier
       Private m_ShiftTier As ShiftTier
       Private m_TaxTier As TaxTier
       Private m_TaxRateTier As TaxRateTier

       ''' <summary>
       ''' Nothing means the list has not been read from the database yet. The property getters call
       ''' the matching Load routine in that state, and the Save routines skip a list that is still
       ''' Nothing, so stored rows stay untouched when the list was never read.
       ''' </summary>
       Private m_Languages As NamedTimestampedObjectList( Of Language )
       Private m_Groups As NamedTimestampedObjectList( Of SiteGroup )
       Private m_Projects As NamedTimestampedObjectList( Of Project )
       Private m_Workstations As NamedTimestampedObjectList( Of Workstation )

       ''' <summary>
       ''' Keyed by tier group, each entry holding the one tier this site uses in that group.
       ''' LoadScreenTiers and LoadPriceTiers replace these dictionaries with new instances rather
       ''' than clearing them.
       ''' </summary>
       private m_ScreenTiers As Dictionary(Of ScreenTierGroup, ScreenTier)
       private m_PriceTiers As Dictionary(Of PriceTierGroup, PriceTier)
       ''' <summary>
       ''' Filled by LoadUsers from lookups in Security.Users; only users that the lookup finds are
       ''' kept.
       ''' </summary>
       Private m_Users As NamedObjectList(Of User)
       Private m_PrepCategoryOverride As DataObjectList(Of ButtonPropertiesPrepCategoryOverride)
       ''' <summary>
       ''' This site's own prep categories. PrepCategoryMapping rows link a PrepCategoryID to one of
       ''' these through SitePrepCategoryID, and GetPrepCategoryName follows that link.
       ''' </summary>
       private m_PrepCategories as NumberedObjectList(of SitePrepCategory)
       private m_PrepCategoryMapping As DataObjectList(Of PrepCategoryMapping)
       Private m_PrepSequenceOverride As DataObjectList(Of ButtonPropertiesPrepSequenceOverride)
       private m_PrepSequences as DataObjectList(of SitePrepSequence)

	''' <summary>
	''' One builder for the whole Site class rather than one per instance, so
	''' CreatePrivateQueryBuilder runs at most once per class.
	''' </summary>
	Shared m_QueryBuilder As QueryBuilder = Nothing

#End Region

#Region " Class Property Declarations "

       ''' <summary>
       ''' Unlike the address and tier fields, SiteNumber has no explicit schema row in
       ''' CreatePrivateQueryBuilder and carries its column name in the DataFieldBinding attribute
       ''' instead.
       ''' </summary>
       <Description( "Site number" )> _
       <Browsable( True )> _
       <DataFieldBinding( "SiteNumber" )> _
       <Category( "Default" )> _
       Public Property SiteNumber() As String
           Get
               Return m_SiteNumber
           End Get
           Set(ByVal value As String)
               m_SiteNumber = value
           End Set
       End Property

       ''' <summary>
       ''' The query builder schema binds the site address columns to these Friend properties. Each
       ''' setter first creates m_Address if it is Nothing and then writes its single field on it.
       ''' </summary>
       <Category( "Default" )> _
       <Description( "First line of address" )> _
       <Browsable( True )> _
       Friend Property Address1() As String
           Get
               Return m_Address.Address1
           End Get
           Set(ByVal value As String)
               If ( m_Address Is Nothing ) Then
                   m_Address = New Address
               End If
               m_Address.Address1 = value
           End Set
       End Property

       <Description( "Second line of address" )> _
       <Category( "Default" )> _
       <Browsable( True )> _
       Friend Property Address2() As String
           Get
               Return m_Address.Address2
           End Get
           Set(ByVal value As String)
               If ( m_Address Is Nothing ) Then
                   m_Address = New Address
               End If
               m_Address.Address2 = value
           End Set
       End Property

       <Browsable( True )> _
       <Description( "Name of the city" )> _
       <Category( "Default" )> _
       Friend Property City() As String
           Get
               Return m_Address.City
           End Get
           Set(ByVal value As String)
               If ( m_Address Is Nothing ) Then
                   m_Address = New Address
               End If
               m_Address.City = value
           End Set
       End Property

       <Description( "Name of the state/province" )> _
       <Category( "Default" )> _
       <Browsable( True )> _
       Friend Property State() As String
           Get
               Return m_Address.State
           End Get
           Set(ByVal value As String)
               If ( m_Address Is Nothing ) Then
                   m_Address = New Address
               End If
               m_Address.State = value
           End Set
       End Property

       ''' <summary>
       ''' The postal code is stored in Address.Zip, while the schema column is SitePostalCode.
       ''' </summary>
       <Description( "Zip/Postal code" )> _
       <Browsable( True )> _
       <Category( "Default" )> _
       Friend Property PostalCode() As String
           Get
               Return m_Address.Zip
           End Get
           Set(ByVal value As String)
               If ( m_Address Is Nothing ) Then
                   m_Address = New Address
               End If
               m_Address.Zip = value
           End Set
       End Property

       ''' <summary>
       ''' Forwards to Address.PhoneNumber and is bound to the SitePhone column.
       ''' </summary>
       <Browsable( True )> _
       <Description( "Description" )> _
       <Category( "Default" )> _
       Friend Property Phone() As String
           Get
               Return m_Address.PhoneNumber
           End Get
           Set(ByVal value As String)
               If ( m_Address Is Nothing ) Then
                   m_Address = New Address
               End If
               m_Address.PhoneNumber = value
           End Set
       End Property

       ''' <summary>
       ''' The setter accepts Nothing. After that, the next write through a Friend address setter
       ''' creates a new Address.
       ''' </summary>
       <Browsable( True )> _
       <Category( "Default" )> _
       <Description( "Address" )> _
       Public Property Address() As Address
           Get
               Return m_Address
           End Get
           Set(ByVal Value As Address)
               m_Address = Value
           End Set
       End Property

       ''' <summary>
       ''' Reads the field directly, so it returns a stub's ID without loading the tier. No tier
       ''' gives Guid.Empty.
       ''' </summary>
       <Category( "Default" )> _
       <Browsable( True )> _
       <Description( "Property that allows access to the ID of the Discount Tier associated with this site" )> _
       Public Property DiscountTierID() As Guid
           Get
               If ( m_DiscountTier Is Nothing ) Then
                   Return Guid.Empty
               Else
                   Return m_DiscountTier.ID
               End If
           End Get
           Set(ByVal Value As Guid)
               ' The comparison reads through the DiscountTier property, so an unloaded tier with
               ' a non-empty ID is loaded before it is compared. A different ID, or no tier,
               ' replaces the object with a fresh stub holding only the new ID, while an equal ID
               ' keeps the existing tier. Setting Guid.Empty still stores a stub rather than
               ' Nothing, so DiscountTier then returns a non-Nothing tier that its getter never
               ' loads.
               If ( m_DiscountTier Is Nothing OrElse Me.DiscountTier.ID <> Value ) Then
                   m_DiscountTier = New DiscountTier
                   m_DiscountTier.ID = Value
               End If
           End Set
       End Property

       <Description( "Discount Tier" )> _
       <Browsable( True )> _
       <Category( "Default" )> _
       Public Property DiscountTier() As DiscountTier
           Get
               ' Only a tier that is not yet loaded and has a non-empty ID triggers Load. A stub
               ' holding Guid.Empty is returned unloaded, and Nothing is returned as is.
               If ( m_DiscountTier IsNot Nothing ) Then
                   If ( m_DiscountTier.IsLoaded = False ) Then
                       If ( m_DiscountTier.ID <> Guid.Empty ) Then
                           m_DiscountTier.Load()
                       End If
                   End If
               End If

               Return m_DiscountTier
           End Get
           Set(ByVal value As DiscountTier)
               m_DiscountTier = value
           End Set
       End Property

       <Category( "Default" )> _
       <Description( "Property that allows access to the ID of the Shift Tier associated with this site" )> _
       <Browsable( True )> _
       Public Property ShiftTierID() As Guid
           Get
               If ( m_ShiftTier Is Nothing ) Then
                   Return Guid.Empty
               Else
                   Return m_ShiftTier.ID
               End If
           End Get
           Set(ByVal value As Guid)
               ' Unlike the DiscountTierID setter, this compares against the field's ID directly,
               ' so setting the ID never loads the current shift tier.
               If ( m_ShiftTier Is Nothing OrElse m_ShiftTier.ID <> value ) Then
                   m_ShiftTier = New ShiftTier
                   m_ShiftTier.ID = value
               End If
           End Set
       End Property

       <Browsable( True )> _
       <Category( "Default" )> _
       <Description( "Shift Tier" )> _
       Public Property ShiftTier() As ShiftTier
           Get
               ' Loads lazily on the same rule as DiscountTier: not loaded and a non-empty ID.
               If ( m_ShiftTier IsNot Nothing ) Then
                   If ( m_ShiftTier.IsLoaded = False ) Then
                       If ( m_ShiftTier.ID <> Guid.Empty ) Then
                           m_ShiftTier.Load()
                       End If
                   End If
               End If

               Return m_ShiftTier
           End Get
           Set(ByVal value As ShiftTier)
               m_ShiftTier = value
           End Set
       End Property

       <Description( "Property that allows access to the ID of the Tax Tier associated with this site" )> _
       <Browsable( True )> _
       <Category( "Default" )> _
       Public Property TaxTierID() As Guid
           Get
               ' Unlike DiscountTierID and ShiftTierID, this getter goes through the TaxTier
               ' property. Reading the ID of an unloaded stub with a non-empty ID therefore loads
               ' the whole tax tier, which also happens when the row is saved through the
               ' TaxTierID column binding.
               If ( Me.TaxTier Is Nothing ) Then
                   Return Guid.Empty
               Else
                   Return Me.TaxTier.ID
               End If
           End Get
           Set(ByVal Value As Guid)
               ' A different or first ID replaces the tier with a fresh stub, while an equal ID
               ' keeps the loaded tier.
               If ( m_TaxTier Is Nothing OrElse m_TaxTier.ID <> Value ) Then
                   m_TaxTier = New TaxTier
                   m_TaxTier.ID = Value
               End If
           End Set
       End Property

       <Browsable( True )> _
       <Category( "Default" )> _
       <Description( "Tax Tier" )> _
       Public Property TaxTier() As TaxTier
           Get
               If ( m_TaxTier IsNot Nothing ) Then
                   If ( m_TaxTier.IsLoaded = False ) Then
                       If ( m_TaxTier.ID <> Guid.Empty ) Then
                           m_TaxTier.Load()
                       End If
                   End If
               End If

               Return m_TaxTier
           End Get
           Set(ByVal Value As TaxTier)
               m_TaxTier = Value
           End Set
       End Property

       <Browsable( True )> _
       <Description( "Property that allows access to the ID of the Tax Rate Tier associated with this site" )> _
       <Category( "Default" )> _
       Public Property TaxRateTierID() As Guid
           Get
               ' Like TaxTierID, this reads through the tier property and can load the tax rate
               ' tier just to report its ID.
               If ( Me.TaxRateTier Is Nothing ) Then
                   Return Guid.Empty
               Else
                   Return Me.TaxRateTier.ID
               End If
           End Get
           Set(ByVal Value As Guid)
               If ( m_TaxRateTier Is Nothing OrElse m_TaxRateTier.ID <> Value ) Then
                   m_TaxRateTier = New TaxRateTier
                   m_TaxRateTier.ID = Value
               End If
           End Set
       End Property

       <Browsable( True )> _
       <Category( "Default" )> _
       <Description( "Tax Rate Tier" )> _
       Public Property TaxRateTier() As TaxRateTier
           Get
               If ( m_TaxRateTier IsNot Nothing ) Then
                   If ( m_TaxRateTier.IsLoaded = False ) Then
                       If ( m_TaxRateTier.ID <> Guid.Empty ) Then
                           m_TaxRateTier.Load()
                       End If
                   End If
               End If

               Return m_TaxRateTier
           End Get
           Set(ByVal Value As TaxRateTier)
               m_TaxRateTier = Value
           End Set
       End Property

       <Browsable( True )> _
       <Description( "Collection of languages" )> _
       <Category( "Default" )> _
       Private ReadOnly Property Languages() As NamedTimestampedObjectList(Of Language)
           Get
               ' Private, and reached only through Language, so the whole list is loaded even
               ' though only its first entry is ever returned.
               If ( m_Languages Is Nothing ) Then
                   LoadLanguages()
               End If
               Return m_Languages
           End Get
       End Property

       <Description( "Language" )> _
       <Browsable( True )> _
       <Category( "Default" )> _
       Public Property Language() As Language
           Get
               ' Returns the first entry. LoadLanguages orders rows by LanguageName, so when a
               ' site has several linked languages, the alphabetically first one is reported.
               If ( Languages.Count = 0 ) Then
                   Return Nothing
               Else
                   Return Languages(0)
               End If
           End Get
           Set(ByVal value As Language)
               ' Reading Languages here loads the stored list first if it is Nothing, then empties
               ' it. At most the one given value is added, and setting Nothing leaves the list
               ' empty, so SaveLanguages then only deletes the site's language rows.
               Languages.Clear(True)
               If ( value IsNot Nothing ) Then
                   Languages.Add(value)
               End If
           End Set
       End Property

       <Browsable( True )> _
       <Category( "Default" )> _
       <Description( "Collection of Groups that this Site belongs to" )> _
       Public ReadOnly Property Groups() As NamedTimestampedObjectList( Of SiteGroup )
           Get
               ' LoadGroups creates the list even for a site with an empty ID, so this getter does
               ' not return Nothing.
               If ( m_Groups Is Nothing ) Then
                   LoadGroups()
               End If
               Return m_Groups
           End Get
       End Property

       <Category( "Default" )> _
       <Description( "Collection of Projects that this Site belongs to" )> _
       <Browsable( True )> _
       Public ReadOnly Property Projects() As NamedTimestampedObjectList( Of Project )
           Get
               ' Same lazy pattern as Groups: the first read queries the project link table, and
               ' later reads return the cached list.
               If ( m_Projects Is Nothing ) Then
                   LoadProjects()
               End If
               Return m_Projects
           End Get
       End Property

       <Category( "Default" )> _
       <Description( "Collection of Workstations that this Site has" )> _
       <Browsable( True )> _
       Public ReadOnly Property Workstations() As NamedTimestampedObjectList( Of Workstation )
           Get
               ' Loaded through the private LoadWorkstations, which keeps existing entries when
               ' the site has no ID.
               If ( m_Workstations Is Nothing ) Then
                   LoadWorkstations()
               End If
               Return m_Workstations
           End Get
       End Property
       
       <Description("Dictionary of ScreenTierGroups and Screen Tiers that this site subscribes to")> _
       <Browsable(True)> _
       <Category("Default")> _
       Public ReadOnly Property ScreenTiers As Dictionary(Of ScreenTierGroup, ScreenTier)
       	Get
	        ' LoadScreenTiers always assigns a new dictionary, so this getter never returns
	        ' Nothing.
	        If m_ScreenTiers Is Nothing Then
	            LoadScreenTiers
               End If
               Return m_ScreenTiers
           End Get
       End Property

       <Browsable(True)> _
       <Description("Dictionary of PriceTierGroups and Price Tiers that this site subscribes to")> _
       <Category("Default")> _
       Public ReadOnly Property PriceTiers As Dictionary(Of PriceTierGroup, PriceTier)
       	Get
	        ' Same as ScreenTiers: the first read loads the dictionary, and the result is never
	        ' Nothing.
	        if m_PriceTiers Is Nothing Then
	            LoadPriceTiers
               End If
               Return m_PriceTiers
           End Get
       End Property

       <Description("NamedObjectList of Users that are associated to this site")> _
       <Category("Default")> _
       <Browsable(True)> _
       Public ReadOnly Property Users As NamedObjectList(Of User)
        Get
	        ' LoadUsers always assigns a new list, so the result is never Nothing.
	        If m_Users is Nothing Then
		        LoadUsers
	        End If
	        Return m_Users
        End Get
       End Property

       <Category( "Default" )> _
       <Description( "Collection of PrepCategory Override" )> _
       <Browsable( True )> _
       Public Property PrepCategoryOverride() As DataObjectList( Of ButtonPropertiesPrepCategoryOverride )
           Get
               ' Unlike the read-only lists, the setter can replace this list wholesale. Assigning
               ' Nothing makes the next read reload the overrides from the database.
               If ( m_PrepCategoryOverride Is Nothing ) Then
                   LoadPrepCategoryOverrides()
               End If
               Return m_PrepCategoryOverride
           End Get
           Set(ByVal value As DataObjectList( Of ButtonPropertiesPrepCategoryOverride ))
               m_PrepCategoryOverride = value
           End Set
       End Property

       <Category( "Default" )> _
       <Description( "Collection of Prep Category items" )> _
       <Browsable( True )> _
       Public ReadOnly Property PrepCategories() As NumberedObjectList( Of SitePrepCategory )
           Get
               ' The first read loads categories only when ID is non-empty. Otherwise the list
               ' stays empty until categories are added in memory.
               if (m_PrepCategories is Nothing) Then
                   LoadPrepCategories()
               End If
               return m_PrepCategories
           End Get
       End Property

       <Category( "Default" )> _
       <Description( "Collection of Prep Category Mapping" )> _
       <Browsable( True )> _
       Public ReadOnly Property PrepCategoryMapping() As DataObjectList( Of PrepCategoryMapping )
           Get
               If (m_PrepCategoryMapping Is Nothing) Then
                   LoadPrepCategoryMapping()
               End If
               return m_PrepCategoryMapping
           End Get
       End Property

       <Browsable( True )> _
       <Description( "Collection of PrepSequence Override" )> _
       <Category( "Default" )> _
       Public Property PrepSequenceOverride() As DataObjectList( Of ButtonPropertiesPrepSequenceOverride )
           Get
               ' Same lazy pattern as PrepCategoryOverride, backed by LoadPrepSequenceOverrides.
               If ( m_PrepSequenceOverride Is Nothing ) Then
                   LoadPrepSequenceOverrides()
               End If
               Return m_PrepSequenceOverride
           End Get
           Set(ByVal value As DataObjectList( Of ButtonPropertiesPrepSequenceOverride ))
               m_PrepSequenceOverride = Value
           End Set
       End Property

       <Description( "Collection of Prep Sequene items" )> _
       <Browsable( True )> _
       <Category( "Default" )> _
       Public ReadOnly Property PrepSequences() As DataObjectList( Of SitePrepSequence )
           Get
               If ( m_PrepSequences Is Nothing ) Then
                   LoadPrepSequences()
               End If
               Return m_PrepSequences
           End Get
       End Property

#End Region

#Region " Class Method Declarations "

       Public Sub New()
           MyBase.New()

           ' Initialize m_SiteNumber as empty string
           m_SiteNumber = String.Empty

           ' Destroy our dependent objects so we'll know if they
           ' have ever been loaded or not.
           m_Address = New Address
           m_DiscountTier = Nothing
           m_ShiftTier = Nothing
           m_TaxTier = Nothing
           m_TaxRateTier = Nothing
           m_Groups = Nothing
           m_Projects = Nothing
           m_Workstations = Nothing
           m_PrepCategoryOverride = Nothing
           m_PrepCategories = Nothing
           m_PrepCategoryMapping = Nothing
           m_PrepSequenceOverride = Nothing
           m_PrepSequences = Nothing
       End Sub

       ''' <summary>
       ''' The given ID goes to the base constructor. The lazy loaders query by it when first
       ''' touched, so nothing is read from the database here.
       ''' </summary>
       Public Sub New(ByVal SiteID As Guid)
           MyBase.New(SiteID)

           ' Initialize m_SiteNumber as empty string
           m_SiteNumber = String.Empty

           ' Destroy our dependent objects so we'll know if they
           ' have ever been loaded or not.
           m_Address = New Address
           m_DiscountTier = Nothing
           m_ShiftTier = Nothing
           m_TaxTier = Nothing
           m_TaxRateTier = Nothing
           m_Groups = Nothing
           m_Projects = Nothing
           m_Workstations = Nothing
           m_PrepCategoryOverride = Nothing
           m_PrepCategories = Nothing
           m_PrepCategoryMapping = Nothing
           m_PrepSequenceOverride = Nothing
           m_PrepSequences = Nothing
       End Sub

       ''' <summary>
       ''' The base constructor receives the name, and the site number stays empty.
       ''' </summary>
       Public Sub New(ByVal SiteName As String)
           MyBase.New(SiteName)

           ' Initialize m_SiteNumber as empty string
           m_SiteNumber = String.Empty

           ' Destroy our dependent objects so we'll know if they
           ' have ever been loaded or not.
           m_Address = New Address
           m_DiscountTier = Nothing
           m_ShiftTier = Nothing
           m_TaxTier = Nothing
           m_TaxRateTier = Nothing
           m_Groups = Nothing
           m_Projects = Nothing
           m_Workstations = Nothing
           m_PrepCategoryOverride = Nothing
           m_PrepCategories = Nothing
           m_PrepCategoryMapping = Nothing
           m_PrepSequenceOverride = Nothing
           m_PrepSequences = Nothing
       End Sub

       Public Sub New(ByVal SiteName As String, ByVal ThisSiteNumber As String)
           MyBase.New(SiteName)

           ' Initialize m_SiteNumber as empty string
           m_SiteNumber = String.Empty

           ' Destroy our dependent objects so we'll know if they
           ' have ever been loaded or not.
           m_Address = New Address
           m_DiscountTier = Nothing
           m_ShiftTier = Nothing
           m_TaxTier = Nothing
           m_TaxRateTier = Nothing
           m_Groups = Nothing
           m_Projects = Nothing
           m_Workstations = Nothing
           m_PrepCategoryOverride = Nothing
           m_PrepCategories = Nothing
           m_PrepCategoryMapping = Nothing
           m_PrepSequenceOverride = Nothing
           m_PrepSequences = Nothing
           ' Assigned after the reset above, which had just set m_SiteNumber to String.Empty.
           Me.SiteNumber = ThisSiteNumber
       End Sub

       Public Sub New(ByVal SourceSite As Site)
           MyBase.New()

           ' Initialize m_SiteNumber as empty string
           m_SiteNumber = String.Empty

           ' Destroy our dependent objects so we'll know if they
           ' have ever been loaded or not.
           m_Address = New Address
           m_DiscountTier = Nothing
           m_ShiftTier = Nothing
           m_TaxTier = Nothing
           m_TaxRateTier = Nothing
           m_Groups = Nothing
           m_Projects = Nothing
           m_Workstations = Nothing
           m_PrepCategoryOverride = Nothing
           m_PrepCategories = Nothing
           m_PrepCategoryMapping = Nothing
           m_PrepSequenceOverride = Nothing
           m_PrepSequences = Nothing
           ' With CopyAll True, Copy runs the base copy, the scalar fields, the tier dictionaries
           ' and the associated lists. It reads each source list through its lazy getter, so the
           ' source site may query the database here.
           Me.Copy(SourceSite, True)
       End Sub

       Friend Sub New(ByVal ThisConceptID As Guid, ByVal SourceSite As Site)
           MyBase.New()

           ' Initialize m_SiteNumber as empty string
           m_SiteNumber = String.Empty

           ' Destroy our dependent objects so we'll know if they
           ' have ever been loaded or not.
           m_Address = New Address
           m_DiscountTier = Nothing
           m_ShiftTier = Nothing
           m_TaxTier = Nothing
           m_TaxRateTier = Nothing
           m_Groups = Nothing
           m_Projects = Nothing
           m_Workstations = Nothing
           m_PrepCategoryOverride = Nothing
           m_PrepCategories = Nothing
           m_PrepCategoryMapping = Nothing
           m_PrepSequenceOverride = Nothing
           m_PrepSequences = Nothing
           Me.Copy(SourceSite, True)

           ' Set after Copy, so the given concept ID holds even if the base copy assigns one from
           ' the source.
           Me.ConceptID = ThisConceptID
       End Sub

       Friend Sub New(ByVal ThisConceptID As Guid, ByVal ThisSiteName As String, ByVal ThisSiteNumber As String)

           ' Chains to the name and number constructor, so the full reset and the site number
           ' assignment happen before the concept ID is set.
           Me.New(ThisSiteName, ThisSiteNumber)

           Me.ConceptID = ThisConceptID

       End Sub

       Public Sub Copy(ByVal SourceSite As Site, Optional ByVal CopyAll As Boolean = True)

           MyBase.Copy(SourceSite, CopyAll)

           If ( SourceSite IsNot Nothing ) Then

               With ( SourceSite )
                   ' Builds a new Address from the source's address, so the two sites do not hold
                   ' the same Address instance.
                   Me.Address = New Address( .Address )
                   ' Tier links are copied by ID through the ID setters, so this site gets stubs
                   ' that load on demand. TaxRateTier is the exception: its object is assigned
                   ' directly. Reading .TaxTierID can load the source's tax tier.
                   Me.DiscountTierID = .DiscountTierID
                   Me.TaxTierID = .TaxTierID
                   Me.TaxRateTier = .TaxRateTier
                   Me.ShiftTierID = .ShiftTierID
                   Me.SiteNumber = .SiteNumber
                   ' Goes through the Language setter, which loads and clears this site's own
                   ' language list and then adds the source's first language, if it has one.
                   Me.Language = .Language
                   ' The ScreenTiers getter loads this site's saved tiers first when it has an
                   ' ID. A group already present takes the source's tier.
                   For Each kvp as KeyValuePair(Of ScreenTierGroup, ScreenTier) in .ScreenTiers
                       ScreenTiers.Item(kvp.Key) = kvp.Value
                   Next
                   ' Same as above: this site's saved price tiers are loaded first, and a group
                   ' already present takes the source's tier.
                   For Each kvp as KeyValuePair(Of PriceTierGroup, PriceTier) in .PriceTiers
                       PriceTiers.Item(kvp.Key) = kvp.Value
                   Next
                   ' CopyAssociatedObjects calls CopyTiers, which clears both dictionaries and
                   ' refills them from the source. The merged tiers above therefore remain only
                   ' when CopyAll is False.
                   If CopyAll Then
                       Me.CopyAssociatedObjects(SourceSite)
                   End If
               End With

           End If
       End Sub

       Public Sub CopyAssociatedObjects(ByVal SourceSite As Site)

           If ( SourceSite IsNot Nothing ) Then
               ' Each Copy routine below checks SourceSite again, reads the source's list through
               ' its getter, and clears this site's matching list before refilling it.
               Me.CopyGroups(SourceSite)
               Me.CopyProjects(SourceSite)
               Me.CopyWorkstations(SourceSite)
               Me.CopyTiers(SourceSite)
               Me.CopyUsers(SourceSite)
               Me.CopySitePrepCategories(SourceSite)
               Me.CopyPrepCategoryOverrides(SourceSite)
           End If
       End Sub

       Public Sub CopyGroups(ByVal SourceSite As Site)

           If ( SourceSite IsNot Nothing ) Then
               ' Reading Groups here loads this site's stored groups first if needed, then clears
               ' them. Each source SiteGroup is then added as is, without constructing a new one.
               Me.Groups.Clear(True)
               For Each SiteGroup As SiteGroup In SourceSite.Groups
                   Me.Groups.Add(SiteGroup)
               Next

           End If
       End Sub

       Public Sub CopyProjects(ByVal SourceSite As Site)

           If ( SourceSite IsNot Nothing ) Then
               ' Reading Projects loads this site's stored projects before they are cleared, and
               ' the source's Project objects are added as they are.
               If ( SourceSite IsNot Nothing ) Then
                   Me.Projects.Clear(True)
                   For Each Project As Project In SourceSite.Projects
                       Me.Projects.Add(Project)
                   Next

               End If
           End If

       End Sub

       Public Sub CopyWorkstations(ByVal SourceSite As Site)

           If ( SourceSite IsNot Nothing ) Then
               Me.Workstations.Clear(True)
               For Each Workstation As Workstation In SourceSite.Workstations
                   ' Each workstation is rebuilt through the Workstation constructor that takes a
                   ' Workstation, unlike groups, projects and users, which are added as they are.
                   Me.Workstations.Add(New Workstation(Workstation))
               Next

           End If
       End Sub

       Public Sub CopyTiers(ByVal sourceSite As Site)
           If sourceSite IsNot Nothing Then
               ' Both dictionaries are cleared and refilled with the source's group-to-tier pairs.
               ' Add cannot meet a duplicate key, because the target was just cleared and the
               ' source's keys are distinct.
               Me.ScreenTiers.Clear
               For Each ScreenTierGroup As ScreenTierGroup In sourceSite.ScreenTiers.keys
                   Me.ScreenTiers.add(ScreenTierGroup,sourceSite.ScreenTiers.Item(ScreenTierGroup))
               Next

               Me.PriceTiers.Clear
               For Each PriceTierGroup As PriceTierGroup In sourceSite.PriceTiers.keys
                   Me.PriceTiers.add(PriceTierGroup,sourceSite.PriceTiers.Item(PriceTierGroup))
               Next
           End If
       End Sub

       Public Sub CopyUsers(ByVal SourceSite as Site)
           If SourceSite IsNot Nothing Then
               Me.Users.Clear(True)
               For Each User As User in SourceSite.Users
                   Me.Users.Add(User)
               Next
           End If

       End Sub

       Public Sub CopySitePrepCategories(ByVal SourceSite As Site)
           If SourceSite IsNot Nothing Then

               Dim sitePrepCat As SitePrepCategory
               dim sourceSitePrepCat As SitePrepCategory
               Dim prepCategoryMapping As PrepCategoryMapping
               Dim sourcePrepCategoryMapping as PrepCategoryMapping

               ' Both lists are read through their getters, which loads this site's stored rows if
               ' needed, and then cleared. Stored category rows are not deleted, though, because
               ' SavePrepCategories only updates or inserts.
               Me.PrepCategories.Clear(True)
               Me.PrepCategoryMapping.Clear(True)
               For Each SiteSourcePrepCat As SitePrepCategory in SourceSite.PrepCategories
                   sourceSitePrepCat = SiteSourcePrepCat
                   sitePrepCat = New SitePrepCategory
                   With sitePrepCat
                       ' Each copy gets a fresh Guid, so the source's categories and this site's
                       ' copies never share an ID. SiteID is not set here; SavePrepCategories
                       ' writes this site's ID through @SiteId instead.
                       .ID = Guid.NewGuid
                       .Description = sourceSitePrepCat.Description
                       .Disabled = sourceSitePrepCat.Disabled
                       .Name = sourceSitePrepCat.Name
                       .Number = sourceSitePrepCat.Number
                   End With
                   Me.PrepCategories.Add(sitePrepCat)
                   ' Re-points the source's mappings to the new category ID. Example: source
                   ' category g1 with mappings P1 to g1 and P2 to g1 becomes new category n1 with
                   ' mappings P1 to n1 and P2 to n1. Mappings to other source categories are
                   ' handled on their own pass, and the whole mapping list is scanned once per
                   ' category.
                   For Each sourcePrepCategoryMapping in SourceSite.PrepCategoryMapping
                       If sourcePrepCategoryMapping.SitePrepCategoryID = sourceSitePrepCat.ID Then
                           prepCategoryMapping = New PrepCategoryMapping
                           With prepCategoryMapping
                               .PrepCategoryID = SourcePrepCategoryMapping.PrepCategoryID
                               .SitePrepCategoryID = sitePrepCat.ID
                           End With                            
                           Me.PrepCategoryMapping.Add(prepCategoryMapping)
                       End If
                   Next
               Next
           End If
       End Sub

       Public Sub CopyPrepCategoryOverrides(ByVal sourceSite As Site)
           if SourceSite IsNot Nothing Then
               Dim sourceOvr As ButtonPropertiesPrepCategoryOverride
               Dim ovr as ButtonPropertiesPrepCategoryOverride
               ' Reading PrepCategoryOverride loads this site's stored overrides first if the
               ' field is Nothing, and then they are cleared.
               Me.PrepCategoryOverride.Clear(True)
               ' Reloads the source's overrides from the database even if they were already
               ' loaded, so unsaved changes held in the source list are dropped before copying. A
               ' source with an empty ID yields no overrides.
               SourceSite.LoadPrepCategoryOverrides
               For Each sourceOvr In sourceSite.PrepCategoryOverride
                   ovr = New ButtonPropertiesPrepCategoryOverride
                   With ovr
                       ' Each copy is stamped with this site's ID. SavePrepCategoryOverrides
                       ' writes @SiteId for every row regardless of this value.
                       .SiteId = Me.ID
                       .PrepCategoryId = sourceOvr.PrepCategoryId
                       .ButtonPropertyId = sourceOvr.ButtonPropertyId
                   End With
                   Me.PrepCategoryOverride.Add(ovr)
               Next
           End If
       End Sub

       public Function GetItemTaxes(sourceItem As Item) As Dictionary(Of Integer, Boolean)
           ' Starts from a table keyed 1 to TaxTier.TaxLevelCount with every level False. Exactly
           ' one source then fills it: the item's overrides when UseTaxOverrides is set, otherwise
           ' the tax tier's minor category entry, falling back to the major category entry.
           Dim rtnTaxDict As New Dictionary(Of Integer,Boolean)(DataObjects.TaxTier.TaxLevelCount)
           For i = 1 to DataObjects.TaxTier.TaxLevelCount
               rtnTaxDict.Add(i,false)
           Next

           Dim taxOverride As Integer
           Dim tax As Integer
           Dim tierMajorCategory As TaxTierMajorCategory
           Dim tierMinorCategory As TaxTierMinorCategory

           If sourceItem.UseTaxOverrides Then
           	' Override keys overwrite the defaults. A key outside 1 to TaxLevelCount is added as a
           	' new entry, because the Dictionary Item setter inserts missing keys.
           	For Each taxOverride In sourceItem.TaxOverrides.Keys
                   rtnTaxDict.Item(taxOverride) = sourceItem.TaxOverrides.Item(taxOverride).OverrideTax
               Next
           Else
               ' When the item lacks either category or the site has no tax tier, every level
               ' stays False, with no assertion, unlike GetItemDiscounts.
               If sourceItem.MajorCategory IsNot Nothing AndAlso sourceItem.MinorCategory IsNot Nothing AndAlso Me.TaxTier IsNot Nothing Then
                   'Scenario: get the item minor category's taxes,
                   '              if they do not exists then get the item major category's taxes,
                   '              if they do not exists return whatever the system default for those flags may be, ie: False (for now)
                   '            What is the precedence for: Site,Workstation,Project,Global,Preset,Category,Menu
                   Dim minorCatFound As Boolean = False
                   tierMajorCategory = Nothing
                   ' The tier's categories are looked up by the item's category Number, not by ID.
                   ' A major category missing from the tier leaves every level False.
                   If Me.TaxTier.MajorCategories.TryGetValue(sourceItem.MajorCategory.Number,tierMajorCategory) = True Then
                       tierMinorCategory = Nothing
                       If tierMajorCategory.MinorCategories.TryGetValue(sourceItem.MinorCategory.Number,tierMinorCategory) = True Then
                           ' A minor category is used only when it has at least one tax entry, and
                           ' it then replaces the major category entirely. Example with
                           ' TaxLevelCount 4: minor taxes 2 True and major taxes 3 True give 1
                           ' False, 2 True, 3 False, 4 False. With an empty minor entry, the
                           ' result is 3 True and False elsewhere.
                           If tierMinorCategory.Taxes.Count > 0 Then
                               minorCatFound = True
                               For Each tax In tierMinorCategory.Taxes.Keys
                                   rtnTaxDict.Item(tax) = tierMinorCategory.Taxes.item(tax).TaxFlag
                               Next
                           End If
                       End If
                       If minorCatFound = False Then
                           For Each tax In tierMajorCategory.Taxes.Keys
                               rtnTaxDict.Item(tax) = tierMajorCategory.Taxes.item(tax).TaxFlag
                           Next
                       End If
                   End If
               End If
           End If
           Return rtnTaxDict
       End Function

       public Function GetItemDiscounts(sourceItem As Item) As Dictionary(Of Integer, Boolean)
           ' Applies the same override, minor and major precedence as GetItemTaxes to the discount
           ' tier, with keys 1 to DiscountTier.DiscountLevelCount, all starting False.
           Dim rtnDiscountDict As New Dictionary(Of Integer,Boolean)(DataObjects.DiscountTier.DiscountLevelCount)
           For i = 1 to DataObjects.DiscountTier.DiscountLevelCount
               rtnDiscountDict.Add(i,false)
           Next

           Dim DiscountOverride As Integer
           Dim Discount As Integer
           Dim tierMajorCategory As DiscountTierMajorCategory
           Dim tierMinorCategory As DiscountTierMinorCategory

           If sourceItem.UseDiscountOverrides Then
               For Each DiscountOverride In sourceItem.DiscountOverrides.Keys
                   rtnDiscountDict.Item(DiscountOverride) = sourceItem.DiscountOverrides.Item(DiscountOverride).OverrideDiscount
               Next
           Else
               ' A stub tier stored through DiscountTierID passes this check, because the getter
               ' returns the stub even when it is not loaded.
               If sourceItem.MajorCategory   IsNot Nothing AndAlso _
                  sourceItem.MinorCategory   IsNot Nothing AndAlso _
                  me.DiscountTier          IsNot Nothing Then
                   'Scenario: get the item minor category's discounts,
                   '              if they do not exists then get the item major category's discounts,
                   '              if they do not exists return whatever the system default for those flags may be, ie: False (for now)
                   '            What is the precedence for: Site,Workstation,Project,Global,Preset,Category,Menu
                   Dim minorCatFound As Boolean = false
                   tierMajorCategory = Nothing
                   If Me.DiscountTier.MajorCategories.TryGetValue(sourceItem.MajorCategory.Number, tierMajorCategory) = True Then
                       tierMinorCategory = Nothing
                       If tierMajorCategory.MinorCategories.TryGetValue(sourceItem.MinorCategory.Number,tierMinorCategory) = True Then
                           ' Minor category discounts win only when there is at least one, and
                           ' then none of the major category's flags are applied.
                           If tierMinorCategory.Discounts.Count > 0 Then
                               minorCatFound = True
                               For Each Discount In tierMinorCategory.Discounts.Keys
                                   rtnDiscountDict.Item(Discount) = tierMinorCategory.Discounts.item(Discount).DiscountFlag
                               Next
                           End If
                       End If
                       If minorCatFound = False Then
                           For Each Discount In tierMajorCategory.Discounts.Keys
                               rtnDiscountDict.Item(Discount) = tierMajorCategory.Discounts.item(Discount).DiscountFlag
                           Next
                       End If
                   End If
               Else
                   ' Debug.Assert only reports in debug builds, and the method still returns the
                   ' all-False table in that case.
                   Debug.Assert(False,"Site does not have a Discount Tier or item is missing major/minor category")
               End If
           End If
           Return rtnDiscountDict
       End Function

       public Function GetMenuTaxes(sourceMenu As Menu) As Dictionary(Of Integer, Boolean)
           Dim rtnTaxDict As New Dictionary(Of Integer, Boolean)(DataObjects.TaxTier.TaxLevelCount)
           For i = 1 to DataObjects.TaxTier.TaxLevelCount
               rtnTaxDict.Add(i,false)
           Next

           Dim tax As Integer
           Dim tierMenu As TaxTierMenu

           ' Menu overrides, when enabled, are the only source, and the tax tier is not consulted.
           If sourceMenu.UseTaxOverrides Then
               For Each tax In sourceMenu.TaxOverrides.Keys
                   rtnTaxDict.Item(tax) = sourceMenu.TaxOverrides.Item(tax).OverrideTax
               Next
           Else
               If Me.TaxTier IsNot Nothing Then
                   Dim tierTaxes as TaxTier
                   tierTaxes = Me.TaxTier
                   ' Every TaxTierMenu whose MenuID equals the menu's ID is applied in list order.
                   ' When two entries for the same menu set one level, the later entry wins, and a
                   ' menu with no entry keeps all levels False.
                   For Each tierMenu in tierTaxes.MenuTaxes
                       If tierMenu.MenuID = sourceMenu.ID Then
                           For Each tax In tierMenu.Taxes.Keys
                               rtnTaxDict.Item(tax) = tierMenu.Taxes.item(tax).TaxFlag
                           Next
                       End If
                   Next
                   tierTaxes = Nothing
               Else
                   Debug.Assert(False,"Site does not have a Tax Tier")
               End If
           End If
           Return rtnTaxDict
       End Function

       public Function GetMenuShiftPriceLevels(sourceMenu As Menu) As Dictionary(Of Integer, Integer)
           ' Returns eight slots keyed 1 to 8, each starting at price level 0.
           Dim rtnShiftDict As New Dictionary(Of Integer, Integer)(8)
           For i = 1 to 8
               rtnShiftDict.Add(i,0)
           Next

           Dim shiftOverride As Integer
           Dim tierShift As ShiftLevel

           If sourceMenu.UseShiftOverrides Then
               For Each shiftOverride In sourceMenu.ShiftOverrides.Keys
                   rtnShiftDict.Item(shiftOverride) = sourceMenu.ShiftOverrides.Item(shiftOverride).OverrideShiftPriceLevel
               Next
           Else
               ' When overrides are not used, every shift in the site's shift tier is applied,
               ' whatever the menu. The menu only matters through its own overrides.
               If Me.ShiftTier IsNot Nothing Then
                   Dim tierShifts As ShiftTier
                   tierShifts = Me.ShiftTier
                   ' Each tier shift writes its priceNumber at its ShiftNumber, and a ShiftNumber
                   ' outside 1 to 8 is added as an extra key. Example: shifts 1 with price 3 and 4
                   ' with price 2 give 1 to 3, 4 to 2, and 0 for the rest.
                   For Each tierShift in tierShifts.Shifts
                       rtnShiftDict.Item(tierShift.ShiftNumber) = tierShift.priceNumber
                   Next
                   tierShifts = Nothing
               Else
                   Debug.Assert(False,"Site does not have a Shift Tier")
               End If
           End If

           Return rtnShiftDict            
       End Function

       Public Function GetPrepCategoryName(ByVal defaultPrepCategoryId As Guid, ByVal overRidePrepCategoryId As Guid) As String

           ' Returns this placeholder unless the concept uses site prep categories and a matching
           ' mapping exists.
           Dim rtnVal As String = "(None or Not Mapped)"
           If Concept.UseSitePrepCategories Then
               ' The override ID takes precedence, and only an empty override falls back to the
               ' default ID.
               Dim pcID As Guid = overRidePrepCategoryId
               If pcID = Guid.Empty Then
                   pcID = defaultPrepCategoryId
               End If
               ' The first mapping whose PrepCategoryID matches supplies the site category.
               ' Reading PrepCategoryMapping and PrepCategories here can load both lists from the
               ' database.
               For Each Map As PrepCategoryMapping In PrepCategoryMapping
                   If pcID = Map.PrepCategoryID Then
                       Dim sPc As SitePrepCategory = PrepCategories(Map.SitePrepCategoryID)
                       rtnVal = sPc.NumberName
                       Exit For
                   End If
               Next
           End If

           Return rtnVal
       End Function

       ''' --------------------------------------------------------------------------------
       ''' <summary>
       ''' This function will return the name of the Site Prep Category mapped to the given Prep Category Id
       ''' The returned string will be the name and number of the Site Prep Category (Number - Name)
       ''' </summary>
       ''' --------------------------------------------------------------------------------
       Public Function GetPrepCategoryName(ByVal defaultPrepCategoryId As Guid, ByVal overRidePrepCategoryId As Guid,
                                           ByVal padNumber As Boolean) As String

           Dim rtnVal As String = "(None or Not Mapped)"
           If Concept.UseSitePrepCategories Then
               Dim pcID As Guid = overRidePrepCategoryId
               If pcID = Guid.Empty Then
                   pcID = defaultPrepCategoryId
               End If
               For Each Map As PrepCategoryMapping In PrepCategoryMapping
                   If pcID = Map.PrepCategoryID Then
                       Dim sPc As SitePrepCategory = PrepCategories(Map.SitePrepCategoryID)
                       ' Example: Number 7 and Name Hot give 007 - Hot. The 000 format pads to at
                       ' least three digits, so 1234 stays 1234. Without padding, the category's
                       ' NumberName is returned.
                       If padnumber Then
                           rtnVal = String.Format("{0} - {1}", sPc.Number.ToString("000"), sPc.Name)
                       Else
                           rtnVal = sPc.NumberName
                       End If
                       Exit For
                   End If
               Next
           End If

           Return rtnVal
       End Function

#Region " Query Builder Support "

       Public Overloads Function Compare(ByVal CompareID As Guid, ByVal CompareSiteNumber As String) As Boolean

           Dim GuidComparedValue As Integer

           Compare = False

           ' With an empty CompareID, this is a plain site-number match: both numbers are trimmed
           ' and lower-cased, so " A12 " equals "a12".
           If ( CompareID = Guid.Empty ) Then
               Return CompareSiteNumber.Trim.ToLower = SiteNumber.Trim.ToLower
           End If

           GuidComparedValue = 0
           ' With a non-empty CompareID, the result is True only when the numbers match and the
           ' IDs differ, so a site compared with its own ID never matches. Example: numbers A12
           ' and a12 with IDs g1 and g2 give True; with g1 and g1 they give False.
           If ( CompareSiteNumber.Trim.ToLower = SiteNumber.Trim.ToLower _
              AndAlso ( CompareID <> ID ) ) Then
               GuidComparedValue = 1
           End If

           Compare = ( GuidComparedValue <> 0 )


       End Function

       Public Function CreateWorkstation(ByVal Name As String) As Workstation

           ' Passes this site's ID to the Workstation constructor. The new workstation is not
           ' added to Workstations, so it is only linked if it is added there before
           ' SaveWorkstations runs.
           Return New Workstation(ID, Name)

       End Function

       Public Overloads Function GetQueryBuilder() As QueryBuilder

           Return BaseQueryBuilder

       End Function

       Protected Overrides ReadOnly Property BaseQueryBuilder() As QueryBuilder
           Get

               ' Built lazily by whichever Site instance reads it first. The schema uses no
               ' instance state, so every site shares the result.
               If ( m_QueryBuilder Is Nothing ) Then
                   m_QueryBuilder = CreatePrivateQueryBuilder()
               End If

               Return m_QueryBuilder

           End Get
       End Property

       Private Function CreatePrivateQueryBuilder() As QueryBuilder

           Dim privateQB As QueryBuilder

           ' Starts from the base builder and adds the site columns. The second value in each row
           ' matches a property name on this class.
           privateQB = New QueryBuilder(MyBase.BaseQueryBuilder)

           With ( privateQB )

               .Table = "MELVAVEL.Sites"

               .Schema.Rows.Add("SiteId", "ID", ColumnFlags.NoSelect Or ColumnFlags.NotNull Or ColumnFlags.Unique)
               .Schema.Rows.Add("SiteName", "Name")
               .Schema.Rows.Add("SiteDescription", "Description")
               ' The address columns bind to the Friend address properties, which forward to
               ' m_Address.
               .Schema.Rows.Add("SiteAddress1", "Address1")
               .Schema.Rows.Add("SiteAddress2", "Address2")
               .Schema.Rows.Add("SiteCity", "City")
               .Schema.Rows.Add("SitePostalCode", "PostalCode")
               .Schema.Rows.Add("SiteState", "State")
               .Schema.Rows.Add("SitePhone", "Phone")

               ' The tier columns bind to the ID properties. Their setters store stubs, and the
               ' TaxTierID and TaxRateTierID getters can load their tiers when read.
               .Schema.Rows.Add("DiscountTierId", "DiscountTierID")
               .Schema.Rows.Add("TaxTierId", "TaxTierID")
               .Schema.Rows.Add("ShiftTierId", "ShiftTierID")
               .Schema.Rows.Add("TaxRateTierId", "TaxRateTierID")

               BindAttributes( privateQB )
           End With

           Return privateQB

       End Function

#End Region

       Public Overrides Sub LoadAssociatedObjects()
           ' Loads everything eagerly instead of waiting for the lazy getters. Lists that were
           ' already loaded are reloaded, which discards unsaved changes in them, except that
           ' LoadWorkstations keeps in-memory workstations for a site without an ID.
           MyBase.LoadAssociatedObjects()

           ' Each tier is read through its getter, which already loads an unloaded stub with a
           ' non-empty ID, and then Load is called on it again.
           If ( Me.DiscountTier IsNot Nothing ) Then
               Me.DiscountTier.Load()
           End If

           If ( Me.ShiftTier IsNot Nothing ) Then
               Me.ShiftTier.Load()
           End If

           If ( Me.TaxTier IsNot Nothing ) Then
               Me.TaxTier.Load()
           End If

           LoadPrepCategories()
           LoadPrepSequences()

           LoadScreenTiers()
           LoadPriceTiers()
           LoadGroups()
           LoadProjects()
           LoadWorkstations()
           LoadUsers()
       End Sub

       Public Sub LoadPrepCategoryOverrides()

           ' Unlike the lazy getter, this public routine reloads on every call.
           ' CopyPrepCategoryOverrides calls it on the source site to get the stored rows.
           If ( m_PrepCategoryOverride Is Nothing ) Then
               m_PrepCategoryOverride = New DataObjectList( Of ButtonPropertiesPrepCategoryOverride )
           Else
               m_PrepCategoryOverride.Clear(False)
           End If

           ' A site with an empty ID has no stored rows, so it keeps an empty list.
           If Not ID = Guid.Empty Then

               Dim QueryText As String
               QueryText = String.Empty

               Dim bppco As New ButtonPropertiesPrepCategoryOverride
               ' Uses the override type's own query builder, adds a SiteId filter, and fills one
               ' object per returned row through Fill.
               Dim qb As QueryBuilder = bppco.QueryBuilder


               Dim SearchParameter As SqlParameter = Nothing

               qb.AppendWhere( qb.GetQualifiedColumn( "SiteId" ) & " = @SiteId" )

               SearchParameter = New SqlClient.SqlParameter( "@SiteId", ID )

               QueryText = qb.GetSelectQuery

               Using dt = Connection.ExecuteDataTable( QueryText, _
                  New DbParameter( 0 ) {SearchParameter} )

                   For Each dr As System.Data.DataRow In dt.Rows
                       Dim btnPropsOvrd As New ButtonPropertiesPrepCategoryOverride
                       btnPropsOvrd.Fill(dr)
                       m_PrepCategoryOverride.Add(btnPropsOvrd)
                   Next
               End Using
           End If
       End Sub

       Public Sub LoadPrepCategories()

           If ( m_PrepCategories Is Nothing ) Then
               m_PrepCategories = New NumberedObjectList( Of SitePrepCategory )
           Else
               m_PrepCategories.Clear(True)
           End If

           If Not ID = Guid.Empty Then

               Dim QueryText As String
               QueryText = String.Empty

               Dim bpo As New SitePrepCategory
               Dim qb As New QueryBuilder
               Dim sParam As New SqlParameter

               ' Builds a query on the site prep categories table. The schema rows list the
               ' selected columns, and every dr lookup below must use one of these names.
               qb.Table = "MELVAVEL.Sites.PrepCategories"
               qb.Schema.Rows.Add( "SitePrepCategoryId" )
               qb.Schema.Rows.Add( "SiteId" )
               qb.Schema.Rows.Add( "SitePrepCategoryName" )
               qb.Schema.Rows.Add( "SitePrepCategoryDescription" )
               qb.Schema.Rows.Add( "SitePrepCategoryNumber" )
               qb.Schema.Rows.Add( "Disabled" )

               qb.AppendWhere( qb.GetQualifiedColumn( "SiteId" ) & " = @SiteId" )
               sParam = New SqlParameter( "@SiteId", ID )
               QueryText = qb.GetSelectQuery

               Using dt = Connection.ExecuteDataTable( QueryText, _
                   New DbParameter( 0 ) {sParam} )

                   For Each dr As DataRow In dt.Rows
                       bpo = New SitePrepCategory
                       ' A NULL in any of these columns arrives as DBNull, and CType then throws
                       ' InvalidCastException.
                       bpo.ID = CType( dr("SitePrepCategoryId"), Guid )
                       bpo.SiteID = CType( dr("SiteId"), Guid )
                       bpo.Name = CType( dr("SitePrepCategoryName"), String )
                       bpo.Description = CType( dr("SitePrepCategoryDescription"), String )
                       bpo.Number = CType( dr("SitePrepCategoryNumber"), Integer )
                       bpo.Disabled = CType( dr("Disabled"), Boolean )
                       m_PrepCategories.Add( bpo )
                   Next
               End Using
           End If
       End Sub

       Public Sub LoadPrepCategoryMapping()

           If ( m_PrepCategoryMapping Is Nothing ) Then
               m_PrepCategoryMapping = New DataObjectList(Of PrepCategoryMapping)
           Else
               m_PrepCategoryMapping.Clear(True)
           End If

           If Not ID = Guid.Empty Then

               Dim QueryText As String = String.Empty

               Dim pcm As New PrepCategoryMapping
               Dim qb As New QueryBuilder
               Dim sParam As New SqlParameter

               ' Reads only the three key columns. Each row becomes a mapping object with no other
               ' state.
               qb.Table = "MELVAVEL.Sites.PrepCategory.Mapping"
               qb.Schema.Rows.Add("SiteId")
               qb.Schema.Rows.Add("PrepCategoryId")
               qb.Schema.Rows.Add("SitePrepCategoryId")

               qb.AppendWhere(qb.GetQualifiedColumn("SiteId") & " = @SiteId")
               sParam = New SqlParameter("@SiteId", ID)
               QueryText = qb.GetSelectQuery

               Using dt = Connection.ExecuteDataTable(QueryText, _
                   New DbParameter(0) {sParam})

                   For Each dr As DataRow In dt.Rows
                       pcm = New PrepCategoryMapping
                       pcm.SiteID = CType(dr("SiteId"), Guid)
                       pcm.PrepCategoryID = CType(dr("PrepCategoryId"), Guid)
                       pcm.SitePrepCategoryID = CType(dr("SitePrepCategoryId"), Guid)
                       m_PrepCategoryMapping.Add(pcm)
                   Next
               End Using
           End If
       End Sub


       Public Sub LoadPrepSequenceOverrides()

           ' Mirrors LoadPrepCategoryOverrides for prep sequence overrides, reloading on every
           ' call.
           If ( m_PrepSequenceOverride Is Nothing ) Then
               m_PrepSequenceOverride = New DataObjectList( Of ButtonPropertiesPrepSequenceOverride )
           Else
               m_PrepSequenceOverride.Clear(False)
           End If

           If Not ID = Guid.Empty Then

               Dim QueryText As String
               QueryText = String.Empty

               Dim bppso As New ButtonPropertiesPrepSequenceOverride
               Dim qb As QueryBuilder = bppso.QueryBuilder


               Dim SearchParameter As SqlParameter = Nothing

               qb.AppendWhere( qb.GetQualifiedColumn( "SiteId" ) & " = @SiteId" )

               SearchParameter = New SqlClient.SqlParameter( "@SiteId", ID )

               QueryText = qb.GetSelectQuery

               Using dt = Connection.ExecuteDataTable( QueryText, _
                  New DbParameter( 0 ) {SearchParameter} )

                   For Each dr As System.Data.DataRow In dt.Rows
                       Dim btnPropsOvrd As New ButtonPropertiesPrepSequenceOverride

                       btnPropsOvrd.Fill(dr)

                       m_PrepSequenceOverride.Add(btnPropsOvrd)

                   Next
               End Using
           End If
       End Sub

       Public Sub LoadPrepSequences()

           If ( m_PrepSequences Is Nothing ) Then
               m_PrepSequences = New DataObjectList( Of SitePrepSequence )
           Else
               m_PrepSequences.Clear(True)
           End If

		If Not ID = Guid.Empty Then

			Dim QueryText As String
				QueryText = String.Empty

			Dim PrepSequence As New SitePrepSequence
			Dim qb As New QueryBuilder
			Dim sParam As New SqlParameter

				qb.Table = "MELVAVEL.Sites.PrepSequences"
				' Each column is qualified with its table because both joined tables have a
				' PrepSequenceId column, as the join condition shows.
				qb.Schema.Rows.Add("[MELVAVEL.Sites.PrepSequences].SiteId as SiteId")
				qb.Schema.Rows.Add("[MELVAVEL.Sites.PrepSequences].PrepSequenceId as PrepSequenceId")
				qb.Schema.Rows.Add("[MELVAVEL.Sites.PrepSequences].PrepSequenceNumber as PrepSequenceNumber")
				qb.Schema.Rows.Add("[MELVAVEL.Sites.PrepSequences].Disabled as Disabled")
				qb.Schema.Rows.Add("[MELVAVEL.PrepSequences].PrepSequenceName as PrepSequenceName")

				' The INNER JOIN drops site sequences that have no row in MELVAVEL.PrepSequences.
				' Columns are aliased so that dr("...") finds them by their plain names.
				qb.AppendJoin( "INNER JOIN [MELVAVEL.PrepSequences] on [MELVAVEL.Sites.PrepSequences].PrepSequenceId = [MELVAVEL.PrepSequences].PrepSequenceId" )
				qb.AppendWhere( qb.GetQualifiedColumn("SiteId") & " = @SiteId" )
				sParam = New SqlParameter("@SiteId",ID)
				QueryText = qb.GetSelectQuery

			Using dt = Connection.ExecuteDataTable( QueryText, _
				New DbParameter( 0 ) {sParam} )

				For Each dr As DataRow In dt.Rows
					' One SitePrepSequence is built per joined row, and its name is taken from the
					' MELVAVEL.PrepSequences side of the join.
					PrepSequence = New SitePrepSequence
						PrepSequence.SiteID				    = CType(dr("SiteId"),Guid)
						PrepSequence.PrepSequenceId         = CType(dr("PrepSequenceId"),Guid)
						PrepSequence.PrepSequenceName       = CType(dr("PrepSequenceName"),String)
						PrepSequence.PrepSequenceNumber		= CType(dr("PrepSequenceNumber"),Integer)
						PrepSequence.Disabled			    = CType(dr("Disabled"),Boolean)
					m_PrepSequences.Add(PrepSequence)

				Next
				End Using
			End If
       End Sub

       ''' <summary>
       ''' The Languages getter calls this without an argument, so by default each language is
       ''' filled from its row only, and its own associated objects are not loaded.
       ''' </summary>
       Private Sub LoadLanguages(Optional ByVal LoadAssociatedObjects As Boolean = False)

           If ( m_Languages Is Nothing ) Then
               m_Languages = New NamedTimestampedObjectList( Of Language )
           Else
               m_Languages.Clear(True)
           End If

           If ( ID <> Guid.Empty ) Then
               Dim QueryText As String = String.Empty
			Dim Language As New Language
               Dim qb As QueryBuilder = Language.QueryBuilder
               Dim objParameter As SqlParameter = Nothing
               Dim joinStmt As New StringBuilder

               ' Joins the language table to the site-language link table and filters by this
               ' site. Ordering by LanguageName decides which language the Language property
               ' reports.
               joinStmt.Append( "INNER JOIN [MELVAVEL.Sites.Languages] ON [MELVAVEL.Sites.Languages].LanguageId = " )
               joinStmt.Append( qb.GetQualifiedColumn( "LanguageId" ) )
               qb.AppendJoin( joinStmt.ToString )
               qb.AppendWhere( "[MELVAVEL.Sites.Languages].SiteId = @SiteID" )
               qb.AppendOrderBy( "LanguageName" )
               
			objParameter = New SqlParameter( "@SiteID", ID )
               QueryText = qb.GetSelectQuery()

               Using DT = Connection.ExecuteDataTable(QueryText, _
                   New DbParameter(0) {objParameter})

                   For Each dr As DataRow In DT.Rows
					Dim Lang As New Language
					Lang.Fill(dr)
					If ( LoadAssociatedObjects = True ) Then
						Lang.LoadAssociatedObjects()
					End If
					Me.m_Languages.Add(Lang)
                   Next

               End Using
           End If
       End Sub

       Public Sub LoadGroups()

           If ( m_Groups Is Nothing ) Then
               m_Groups = New NamedTimestampedObjectList( Of SiteGroup )
           Else
               m_Groups.Clear(True)
           End If

           If ( ID <> Guid.Empty ) Then
               Dim QueryText As String = String.Empty
			Dim SiteGroup As New SiteGroup
               Dim qb As QueryBuilder = SiteGroup.QueryBuilder
               Dim objParameter As SqlParameter = Nothing
               Dim joinStmt As New StringBuilder

               ' Selects from the group table through its link table, so only groups linked to
               ' this site are returned.
               joinStmt.Append( "INNER JOIN [MELVAVEL.Groups.Sites] ON [MELVAVEL.Groups.Sites].GroupId = " )
               joinStmt.Append( qb.GetQualifiedColumn( "GroupId" ) )
               qb.AppendJoin( joinStmt.ToString )
               qb.AppendWhere( "[MELVAVEL.Groups.Sites].SiteId = @SiteID" )

			objParameter = New SqlParameter( "@SiteID", ID )
               QueryText = qb.GetSelectQuery()

               Using DT = Connection.ExecuteDataTable( QueryText, _
                   New DbParameter( 0 ) {objParameter} )

                   For Each dr As DataRow In DT.Rows
					Dim Group As New SiteGroup
					Group.Fill(dr)
					Me.m_Groups.Add(Group)
				Next

			End Using
		End If
	End Sub

       Public Sub LoadProjects()

           If ( m_Projects Is Nothing ) Then
               m_Projects = New NamedTimestampedObjectList( Of Project )
           Else
               m_Projects.Clear(True)
           End If

		If ( ID <> Guid.Empty ) Then
			Dim QueryText As String = String.Empty
			Dim qb As QueryBuilder = (New Project).QueryBuilder
			Dim objParameter As SqlParameter = Nothing
               Dim joinStmt As New StringBuilder

               ' Same join pattern as LoadGroups, applied to the project link table.
               joinStmt.Append("INNER JOIN [MELVAVEL.Projects.Sites] ON [MELVAVEL.Projects.Sites].ProjectId = ")
               joinStmt.Append(qb.GetQualifiedColumn("ProjectId"))
               qb.AppendJoin(joinStmt.ToString)
               qb.AppendWhere("[MELVAVEL.Projects.Sites].SiteId = @SiteID")

               objParameter = New SqlParameter("@SiteID", ID)
			QueryText = qb.GetSelectQuery()

			Using DT = Connection.ExecuteDataTable(QueryText, _
				New DbParameter(0) {objParameter} )

				For Each dr As DataRow In DT.Rows
                       Dim Project As New Project
                       Project.Fill(dr)
                       Me.m_Projects.Add(Project)
                   Next

               End Using
           End If
       End Sub

       Private Sub LoadWorkstations()

           If ( m_Workstations Is Nothing ) Then
               m_Workstations = New NamedTimestampedObjectList( Of Workstation )
           End If

           ' Clears only when the site has an ID. For a site with an empty ID, workstations
           ' already in the list, such as ones copied or added in memory, are kept, whereas
           ' LoadGroups and LoadProjects clear first.
           If ( ID <> Guid.Empty ) Then
               m_Workstations.Clear(True)
               Dim QueryText As String = String.Empty
               Dim qb As QueryBuilder = (New Workstation).QueryBuilder
               Dim objParameter As SqlParameter = Nothing
               Dim JoinStatements As New StringBuilder

               JoinStatements.Append("INNER JOIN [MELVAVEL.Sites.Workstations] ON [MELVAVEL.Sites.Workstations].WorkstationId = ")
               JoinStatements.Append(qb.GetQualifiedColumn("WorkstationId"))
               qb.AppendJoin(JoinStatements.ToString)
               qb.AppendWhere("[MELVAVEL.Sites.Workstations].SiteId = @SiteID")

               objParameter = New SqlParameter("@SiteID", ID)
               QueryText = qb.GetSelectQuery()

               Using dt = Connection.ExecuteDataTable(QueryText,
                                                      New DbParameter(0) {objParameter})

                   For Each dr As DataRow In dt.Rows
                       Dim Workstation As New Workstation
                       Workstation.Fill(dr)
                       Me.m_Workstations.Add(Workstation)
                   Next
               End Using
           End If
       End Sub
       
       Public Sub LoadScreenTiers()
           ' Always assigns a new, empty dictionary, so a reference obtained earlier from
           ' ScreenTiers keeps the old contents and no longer reflects this site.
           m_ScreenTiers = New Dictionary(Of ScreenTierGroup, ScreenTier)

           If Not ID = Guid.Empty Then
               Dim QueryText As String = String.Empty
               Dim qb As New QueryBuilder

               qb.Table = "MELVAVEL.Sites.ScreenTiers"
               qb.Schema.Rows.Add("SiteId")
               qb.Schema.Rows.Add("ScreenTierGroupId")
               qb.Schema.Rows.Add("ScreenTierId")

               qb.AppendWhere(qb.GetQualifiedColumn("SiteId") & " = @SiteId")

               Using dt = Connection.ExecuteDataTable(qb.GetSelectQuery,
                                                      New DbParameter(0) {New SqlParameter("@SiteId", ID)})
                   Dim sg As ScreenTierGroup
                   For Each dr As DataRow In dt.Rows
                       ' The group is resolved from concept.ScreenTierGroups and the tier from
                       ' that group's ScreenTiers. A row whose group lookup gives Nothing, or
                       ' whose tier is not in the group, is skipped. A second row for the same
                       ' group overwrites the first through the Item setter.
                       sg = concept.ScreenTierGroups.Item(dr("ScreenTierGroupId"))
                       If sg IsNot Nothing Then
                           If sg.ScreenTiers.Contains(DirectCast(dr("ScreenTierId"), System.Guid)) Then
                               m_ScreenTiers.Item(sg) = sg.ScreenTiers.Item(dr("ScreenTierId"))
                           End If
                       End If
                   Next
               End Using
           End If

       End Sub
       
       Public Sub LoadPriceTiers()
           ' Same as LoadScreenTiers, for price tier groups and their price tiers.
           m_PriceTiers = New Dictionary(Of PriceTierGroup, PriceTier)

           If Not ID = Guid.Empty Then
               Dim QueryText As String = String.Empty
               Dim qb As New QueryBuilder

               qb.Table = "MELVAVEL.Sites.PriceTiers"
               qb.Schema.Rows.Add("SiteId")
               qb.Schema.Rows.Add("PriceTierGroupId")
               qb.Schema.Rows.Add("PriceTierId")

               qb.AppendWhere(qb.GetQualifiedColumn("SiteId") & " = @SiteId")

               Using dt = Connection.ExecuteDataTable(qb.GetSelectQuery,
                                                      New DbParameter(0) {New SqlParameter("@SiteId", ID)})
                   Dim sg As PriceTierGroup
                   For Each dr As DataRow In dt.Rows
                       sg = concept.PriceTierGroups.Item(dr("PriceTierGroupId"))
                       If sg IsNot Nothing Then
                           If sg.PriceTiers.Contains(DirectCast(dr("PriceTierId"), System.Guid)) Then
                               m_PriceTiers.Item(sg) = sg.PriceTiers.Item(dr("PriceTierId"))
                           End If
                       End If
                   Next
               End Using
           End If

       End Sub
       
       Public Sub LoadUsers()
        ' Replaced with a new list on every call, so even a site with an empty ID ends with an
        ' empty list rather than Nothing.
        m_Users = New NamedObjectList(Of User)
           If Not ID = Guid.Empty Then
               Dim QueryText As String = String.Empty
               Dim qb As New QueryBuilder

               qb.Table = "MELVAVEL.Sites.Users.Accounts"
               qb.Schema.Rows.Add("SiteId")
               qb.Schema.Rows.Add("UserId")

               qb.AppendWhere(qb.GetQualifiedColumn("SiteId") & " = @SiteId")

               Using dt = Connection.ExecuteDataTable(qb.GetSelectQuery,
                                                      New DbParameter(0) {New SqlParameter("@SiteId", ID)})
                   Dim u As User
                   For Each dr As DataRow In dt.Rows
                       ' UserId rows whose lookup in Security.Users gives Nothing are dropped.
                       u = Security.Users.Item(dr("UserId"))
                       If u IsNot Nothing Then
                           m_Users.Add(u)
                       End If
                   Next
               End Using
           End If
       End Sub

       Public Overrides Function Save(Optional ByVal SaveAll As Boolean = True) As Boolean

           Dim bReturn As Boolean

           bReturn = False

           bReturn = MyBase.Save(SaveAll)

           ' Language links are written only after the base save reports success. A False result
           ' returns without touching them.
           If ( bReturn ) Then
               SaveLanguages()
           End If

           Return bReturn

       End Function

       Public Overrides Sub SaveAssociatedObjects()
           MyBase.SaveAssociatedObjects()

           ' Each call below builds and executes its own command batch, so each link table is
           ' written in a separate ExecuteTransaction call. SavePrepCategories runs before
           ' SavePrepCategoryMapping, which inserts rows that refer to site prep category IDs.
           ' Language links are written by Save instead.
           SaveGroups()

           SaveProjects()
		SaveScreenTiers()
           SaveWorkstations()
           SavePriceTiers()
           SaveUsers()

           SavePrepCategories()
           SavePrepCategoryMapping()
           SavePrepCategoryOverrides()
           SavePrepSequences()
       End Sub

       Private Sub SaveLanguages()
           If Not m_Languages Is Nothing Then
               Dim Commands As New List(Of String)
               Dim Parameters As New List(Of SqlClient.SqlParameter)

               ' Deletes all language links for the site, then inserts at most one row, for
               ' Language, the first list entry. Further entries in m_Languages are not written.
               Commands.Add( "DELETE FROM [MELVAVEL.Sites.Languages] WHERE SiteId = @SiteID" )
               Parameters.Add( New SqlClient.SqlParameter( "@SiteID", ID ) )

               If Not Language Is Nothing Then
                   Commands.Add( "INSERT INTO [MELVAVEL.Sites.Languages] (SiteId, LanguageId) VALUES ( @SiteID, @LanguageID )" )
                   Parameters.Add( New SqlClient.SqlParameter( "@LanguageID", Language.ID ) )
               End If

               Connection.ExecuteTransaction( Commands, Parameters.ToArray )
           End If
       End Sub


       Public Sub SaveGroups()
           If Not m_Groups Is Nothing Then
               Dim Commands As New List(Of String)
               Dim Parameters As New List(Of SqlClient.SqlParameter)
               Dim CurrentGroupParameter As String = String.Empty
               Dim iCount As Integer = 0

               ' Delete then insert, so the stored links become exactly the current list, and an
               ' empty list removes all of the site's group links. Three groups give @Group0 to
               ' @Group2 plus @SiteID: four commands and four parameters.
               Commands.Add( "DELETE FROM [MELVAVEL.Groups.Sites] WHERE SiteId = @SiteID" )
               Parameters.Add( New SqlClient.SqlParameter( "@SiteID", ID ) )

               For Each grp As SiteGroup In m_Groups
                   CurrentGroupParameter = "@Group" & iCount.ToString
                   Commands.Add( "INSERT INTO [MELVAVEL.Groups.Sites] (GroupId, SiteId) VALUES (" & CurrentGroupParameter & ", @SiteID)" )
                   Parameters.Add( New SqlClient.SqlParameter( CurrentGroupParameter, grp.ID ) )
                   iCount += 1
               Next

               Connection.ExecuteTransaction( Commands, Parameters.ToArray )
           End If
       End Sub

       Public Sub SaveProjects()
           If Not m_Projects Is Nothing Then
               Dim Commands As New List(Of String)
               Dim Parameters As New List(Of SqlClient.SqlParameter)
               Dim CurrentGroupParameter As String = String.Empty
               Dim iCount As Integer = 0

               ' Same delete-then-insert as SaveGroups. The per-project parameters reuse the
               ' @Group prefix, and names stay unique within this one batch.
               Commands.Add( "DELETE FROM [MELVAVEL.Projects.Sites] WHERE SiteId = @SiteID" )
               Parameters.Add( New SqlClient.SqlParameter( "@SiteID", ID ) )

               For Each proj As Project In m_Projects
                   CurrentGroupParameter = "@Group" & iCount.ToString
                   Commands.Add( "INSERT INTO [MELVAVEL.Projects.Sites] (ProjectId, SiteId) VALUES (" & CurrentGroupParameter & ", @SiteID)" )
                   Parameters.Add( New SqlClient.SqlParameter( CurrentGroupParameter, proj.ID ) )
                   iCount += 1
               Next

               Connection.ExecuteTransaction( Commands, Parameters.ToArray )
           End If
       End Sub

       Public Sub SaveWorkstations()
           If Not m_Workstations Is Nothing Then

               'Initialize Command List 
               Dim Commands As New List(Of String)
               'Initialize Parameter List
               Dim Parameters As New List(Of SqlClient.SqlParameter)
               'Initialize temp to hold string parameter name
               Dim CurrentGroupParameter As String = String.Empty
               'Initialize a counter to use append to end of parameter
               Dim iCount As Integer = 0

               ' New workstations are saved in a separate pass before the link batch is built, so
               ' the second loop reads ws.ID after those saves. Workstations that already have an
               ' ID are not saved by this method.
               For Each ws As Workstation In m_Workstations
                   'If ID = zero then a new workstation object
                   If ( ws.ID = Guid.Empty ) Then
                       'Perform save (the workstation currently doesn't exists, so we are creating it
                       ws.Save(True)
                   End If
               Next

               'Add command to delete all instances of site in Sites.Workstations table for given site
               Commands.Add( "DELETE FROM [MELVAVEL.Sites.Workstations] WHERE SiteId = @SiteID" )
               'Add parameters for site
               Parameters.Add( New SqlClient.SqlParameter( "@SiteID", ID ) )

               'Loop over each workstation in m_Workstations list
               For Each ws As Workstation In m_Workstations
                   'Create a string (@workstation0 - @workstationX) to set as parameter name of parameters to add
                   CurrentGroupParameter = "@Workstation" & iCount.ToString
                   'Add command to insert into table[MELVAVEL.Sites.Workstations] the new workstation to site
                   Commands.Add( "INSERT INTO [MELVAVEL.Sites.Workstations] (WorkstationId, SiteId) VALUES (" & CurrentGroupParameter & ", @SiteID)" )
                   'Add new parameter to parameter list with Name=Value <CurrentGroupParamter, ws.ID>
                   Parameters.Add( New SqlClient.SqlParameter( CurrentGroupParameter, ws.ID ) )
                   'increase counter
                   iCount += 1
               Next

               'Execute commands
               Connection.ExecuteTransaction( Commands, Parameters.ToArray )
           End If
       End Sub

       Public Sub SaveScreenTiers()
		If Me.m_ScreenTiers IsNot Nothing Then
			Dim Commands As New List(Of String)
			Dim Parameters As New List(Of SqlClient.SqlParameter)
			Dim GroupParameter As String = String.Empty
			Dim TierParameter As String = String.Empty
			Dim iCount As Integer = 0

			' Entries whose tier is Nothing are skipped, so setting a group's tier to Nothing
			' removes that link on the next save. Each stored pair uses @GroupN and @TierN with
			' the same N, so two pairs give five parameters including @SiteId.
			Commands.Add("DELETE FROM [MELVAVEL.Sites.ScreenTiers] WHERE SiteId = @SiteId")
			Parameters.Add(New SqlClient.SqlParameter("@SiteId",ID))
			For Each sg As ScreenTierGroup In ScreenTiers.keys
				If ScreenTiers.ContainsKey(sg) AndAlso ScreenTiers.Item(sg) IsNot Nothing Then
					GroupParameter = "@Group" & iCount.ToString
					TierParameter = "@Tier" & iCount.ToString
					Commands.Add("INSERT INTO [MELVAVEL.Sites.ScreenTiers] (SiteId, ScreenTierGroupId, ScreenTierId) VALUES (@SiteId," & GroupParameter & "," & TierParameter & ")")
					Parameters.Add(New SqlClient.SqlParameter(GroupParameter,sg.id))
					Parameters.Add(New SqlClient.SqlParameter(TierParameter,screenTiers.Item(sg).ID))
					iCount += 1
				End If
			Next
			Connection.ExecuteTransaction(Commands,Parameters.ToArray)	
		End If
	End Sub
               
       Public Sub SavePriceTiers()
		If Me.m_PriceTiers IsNot Nothing Then
			Dim Commands As New List(Of String)
			Dim Parameters As New List(Of SqlClient.SqlParameter)
			Dim GroupParameter As String = String.Empty
			Dim TierParameter As String = String.Empty
			Dim iCount As Integer = 0

			' Same as SaveScreenTiers, for price tier groups.
			Commands.Add("DELETE FROM [MELVAVEL.Sites.PriceTiers] WHERE SiteId = @SiteId")
			Parameters.Add(New SqlClient.SqlParameter("@SiteId",ID))
			For Each pg As PriceTierGroup In PriceTiers.Keys
				If PriceTiers.ContainsKey(pg) AndAlso PriceTiers.Item(pg) IsNot Nothing Then
					GroupParameter = "@Group" & iCount.ToString
					TierParameter = "@Tier" & iCount.ToString
					Commands.Add("INSERT INTO [MELVAVEL.Sites.PriceTiers] (SiteId, PriceTierGroupId, PriceTierId) VALUES (@SiteId," & GroupParameter & "," & TierParameter & ")")
					Parameters.Add(New SqlClient.SqlParameter(GroupParameter,pg.id))
					Parameters.Add(New SqlClient.SqlParameter(TierParameter,priceTiers.Item(pg).ID))
					iCount += 1
				End If
			Next
			Connection.ExecuteTransaction(Commands,Parameters.ToArray)
		End If
	End Sub
	
       Public Sub SaveUsers()
		If Not m_Users Is Nothing Then
			Dim Commands As New List(Of String)
			Dim Parameters As New List(Of SqlClient.SqlParameter)
			Dim CurrentUserParameter As String = String.Empty
			Dim iCount As Integer = 0
		
			' Stores exactly the users currently in the list, writing only each user's ID. An
			' empty list removes every user link for the site.
			Commands.Add( "DELETE FROM [MELVAVEL.Sites.Users.Accounts] WHERE SiteId = @SiteID" )
			Parameters.Add( New SqlClient.SqlParameter( "@SiteID", ID ) )

			For Each usr As User In m_Users
				CurrentUserParameter = "@User" & iCount.ToString
				Commands.Add( "INSERT INTO [MELVAVEL.Sites.Users.Accounts] (UserId, SiteId) VALUES (" & CurrentUserParameter & ", @SiteID)" )
				Parameters.Add( New SqlClient.SqlParameter( CurrentUserParameter, usr.ID ) )
				iCount += 1
			Next
				
			Connection.ExecuteTransaction( Commands, Parameters.ToArray )
		End If
	End Sub

       Public Sub SavePrepCategories()
           If Not m_PrepCategories Is Nothing Then
               Dim Commands As New List(Of String) 'Initialize Command List 
               Dim Parameters As New List(Of SqlClient.SqlParameter)  'Initialize Parameter List
               Dim iCount As Integer = 0
               Dim StringBuilder As StringBuilder

               ' Upserts rather than replaces: no DELETE is issued, so categories removed from the
               ' list stay in the table.
               Parameters.Add(New SqlClient.SqlParameter("@SiteId", ID))

               For Each pc As SitePrepCategory In PrepCategories
                   ' The counter is incremented before use, so suffixes start at 1, and @SiteId is
                   ' shared by every INSERT branch. Two categories give two commands and 11
                   ' parameters.
                   iCount += 1 'increase counter

                   Parameters.Add(New SqlClient.SqlParameter($"@SitePrepCategoryId{iCount}", pc.ID))
                   Parameters.Add(New SqlClient.SqlParameter($"@SitePrepCategoryNumber{iCount}", pc.Number))
                   Parameters.Add(New SqlClient.SqlParameter($"@SitePrepCategoryName{iCount}", pc.Name))
                   Parameters.Add(New SqlClient.SqlParameter($"@SitePrepCategoryDescription{iCount}", pc.Description))
                   Parameters.Add(New SqlClient.SqlParameter($"@Disabled{iCount}", pc.Disabled))

                   StringBuilder = New StringBuilder
                   'syntax: Update [table] on [column] with [value] WHERE [column] = [value]
                   StringBuilder.AppendLine("UPDATE")
                   StringBuilder.AppendLine("[MELVAVEL.Sites.PrepCategories]")
                   StringBuilder.AppendLine("SET")
                   StringBuilder.AppendLine($"[SitePrepCategoryNumber]=@SitePrepCategoryNumber{iCount}")
                   StringBuilder.AppendLine($",[SitePrepCategoryName]=@SitePrepCategoryName{iCount}")
                   StringBuilder.AppendLine($",[SitePrepCategoryDescription]=@SitePrepCategoryDescription{iCount}")
                   StringBuilder.AppendLine($",[Disabled]=@Disabled{iCount}")
                   StringBuilder.AppendLine("WHERE")
                   StringBuilder.AppendLine($"[SitePrepCategoryId]=@SitePrepCategoryId{iCount}")
                   ' @@ROWCOUNT is 0 when the UPDATE matched no row with this SitePrepCategoryId,
                   ' and only then does the INSERT run. A category with a fresh Guid, such as one
                   ' made by CopySitePrepCategories, is therefore inserted.
                   StringBuilder.AppendLine("IF @@ROWCOUNT=0")

                   'syntax: INSERT here
                   StringBuilder.AppendLine("INSERT")
                   StringBuilder.AppendLine("INTO")
                   StringBuilder.AppendLine("[MELVAVEL.Sites.PrepCategories]")
                   StringBuilder.AppendLine("(")
                   StringBuilder.AppendLine("[SitePrepCategoryId]")
                   StringBuilder.AppendLine(",[SiteId]")
                   StringBuilder.AppendLine(",[SitePrepCategoryNumber]")
                   StringBuilder.AppendLine(",[SitePrepCategoryName]")
                   StringBuilder.AppendLine(",[SitePrepCategoryDescription]")
                   StringBuilder.AppendLine(",[Disabled]")
                   StringBuilder.AppendLine(")")
                   StringBuilder.AppendLine("VALUES")
                   StringBuilder.AppendLine("(")
                   StringBuilder.AppendLine($"@SitePrepCategoryId{iCount}")
                   StringBuilder.AppendLine(",@SiteId")
                   StringBuilder.AppendLine($",@SitePrepCategoryNumber{iCount}")
                   StringBuilder.AppendLine($",@SitePrepCategoryName{iCount}")
                   StringBuilder.AppendLine($",@SitePrepCategoryDescription{iCount}")
                   StringBuilder.AppendLine($",@Disabled{iCount}")
                   StringBuilder.AppendLine(")")

                   Commands.Add(StringBuilder.ToString) 'Add command to insert or update into table[MELVAVEL.Sites.PrepCategories] the new PrepCategory under site
               Next

               Connection.ExecuteTransaction(Commands, Parameters.ToArray) 'Execute commands
           End If
       End Sub

       Public Sub SavePrepCategoryMapping()
           If Not m_PrepCategoryMapping Is Nothing Then

               Dim Commands As New List(Of String) 'Initialize Command List 
               Dim Parameters As New List(Of SqlClient.SqlParameter)  'Initialize Parameter List
               Dim iCount As Integer = 0

               ' Delete then insert, as for the other link tables, so the stored mappings become
               ' exactly the current list.
               Commands.Add("DELETE FROM [MELVAVEL.Sites.PrepCategory.Mapping] WHERE SiteId = @SiteId") 'Add command to delete current mapping records by Site
               Parameters.Add(New SqlClient.SqlParameter("@SiteId", ID)) 'Add new parameter to parameter list with Name=Value

               For Each pcm As PrepCategoryMapping In PrepCategoryMapping
                   iCount += 1 'increase counter

                   Parameters.Add(New SqlClient.SqlParameter($"@SiteId{iCount}", ID))
                   Parameters.Add(New SqlClient.SqlParameter($"@PrepCategoryId{iCount}", pcm.PrepCategoryID))
                   Parameters.Add(New SqlClient.SqlParameter($"@SitePrepCategoryId{iCount}", pcm.SitePrepCategoryID))

                   ' The INSERT takes the site ID from the shared @SiteId, not from pcm.SiteID, so
                   ' copied mappings without a SiteID are still stored under this site. Suffixes
                   ' start at 1, and each mapping adds three parameters.
                   Commands.Add($"INSERT INTO [MELVAVEL.Sites.PrepCategory.Mapping] ([SiteId],[PrepCategoryId],[SitePrepCategoryId]) VALUES (@SiteId,@PrepCategoryId{iCount},@SitePrepCategoryId{iCount})") 'Add command to insert into table[MELVAVEL.Sites.PrepCategory.Mapping] the new mapping.
               Next

               Connection.ExecuteTransaction(Commands, Parameters.ToArray) 'Execute commands
           End If
       End Sub

       Public Sub SavePrepCategoryOverrides()
           If Not m_PrepCategoryOverride Is Nothing Then
               Dim Commands As New List(Of String)
               Dim Parameters As New List(Of SqlClient.SqlParameter)
               Dim iCount As Integer = 0


               ' Replaces all of the site's overrides. Each row is written with this site's ID
               ' from @SiteId rather than the override's own SiteId.
               Commands.Add( "DELETE FROM [MELVAVEL.ButtonProperty.Overrides.PrepCategory] WHERE SiteId = @SiteId" )
               Parameters.Add( New SqlClient.SqlParameter( "@SiteId", ID ) )
               For Each bpo As ButtonPropertiesPrepCategoryOverride In PrepCategoryOverride
                   iCount += 1

                   Parameters.Add( New SqlClient.SqlParameter( "@ButtonPropertyId" & iCount.ToString, bpo.ButtonPropertyId ) )
                   Parameters.Add( New SqlClient.SqlParameter( "@PrepCategoryId" & iCount.ToString, bpo.PrepCategoryId ) )
                   ' The created and modified fields both get the current user and time for every
                   ' row, because the old rows were deleted and every row is inserted anew.
                   Parameters.Add( New SqlClient.SqlParameter( "@CreatedBy" & iCount.ToString, CurrentUserID) )
                   Parameters.Add( New SqlClient.SqlParameter( "@CreatedDate" & iCount.ToString, Date.Now ) )
                   Parameters.Add( New SqlClient.SqlParameter( "@ModifiedBy" & iCount.ToString, CurrentUserID ) )
                   Parameters.Add( New SqlClient.SqlParameter( "@ModifiedDate" & iCount.ToString, Date.Now ) )
                   Commands.Add( "INSERT INTO [MELVAVEL.ButtonProperty.Overrides.PrepCategory] ([ButtonPropertyId],[SiteId],[PrepCategoryId],[CreatedBy],[CreatedDate],[ModifiedBy],[ModifiedDate]) VALUES (@ButtonPropertyId" & iCount.ToString & ",@SiteId,@PrepCategoryId" & iCount.ToString & ",@CreatedBy" & iCount.ToString & ",@CreatedDate" & iCount.ToString & ",@ModifiedBy" & iCount.ToString & ",@ModifiedDate" & iCount.ToString & ")" )

                   ' The DELETE opens the first batch. Once the list holds more than 2000
                   ' parameters, the batch is executed and a new one starts with only @SiteId,
                   ' which the remaining INSERTs need. Each override adds six parameters, so 1 + 6
                   ' × 334 = 2005 triggers a flush every 334 overrides. iCount keeps rising across
                   ' batches, so no parameter name repeats. If a flush falls on the last override,
                   ' the final call gets no commands and only @SiteId.
                   If Parameters.Count > 2000 Then
                       Connection.ExecuteTransaction( Commands, Parameters.ToArray )
                       Commands.Clear()
                       Parameters.Clear()
                       Parameters.Add( New SqlClient.SqlParameter( "@SiteId", ID ) )
                   End If
               Next

               Connection.ExecuteTransaction( Commands, Parameters.ToArray )

           End If
       End Sub

       Public Sub SavePrepSequences()
           If Not m_PrepSequences Is Nothing Then

               Dim Commands As New List(Of String)
               Dim Parameters As New List(Of SqlClient.SqlParameter)
               Dim PrepSequenceIdParameter    As String = String.Empty
               Dim PrepSequenceNumberParameter   As String = String.Empty
               Dim DisabledParameter As String = String.Empty
               Dim iCount As Integer = 0

               ' Only runs once PrepSequences has been loaded. PrepSequenceName is not written
               ' here; it is read from MELVAVEL.PrepSequences through the join in LoadPrepSequences.
               Commands.Add( "DELETE FROM [MELVAVEL.Sites.PrepSequences] WHERE SiteId = @SiteId" )
               Parameters.Add( New SqlClient.SqlParameter( "@SiteId", ID ) )

               ' Suffixes start at 0, and each sequence adds one INSERT and three parameters, so
               ' two sequences give seven parameters including @SiteId.
               For Each pseq As SitePrepSequence In PrepSequences
                   PrepSequenceIdParameter = "@PrepSequenceId" & iCount.ToString
				PrepSequenceNumberParameter = "@PrepSequenceNumber" & iCount.ToString
				DisabledParameter = "@Disabled" & iCount.ToString
                   Commands.Add( "INSERT INTO [MELVAVEL.Sites.PrepSequences] (SiteId, PrepSequenceId, PrepSequenceNumber, Disabled) VALUES (@SiteId," & PrepSequenceIdParameter & "," & PrepSequenceNumberParameter & "," & DisabledParameter & ")" )
                   Parameters.Add( New SqlClient.SqlParameter( PrepSequenceIdParameter, pseq.PrepSequenceId ) )
                   Parameters.Add( New SqlClient.SqlParameter( PrepSequenceNumberParameter, pseq.PrepSequenceNumber ) )
                   Parameters.Add( New SqlClient.SqlParameter( DisabledParameter, pseq.Disabled ) )
                   iCount += 1
               Next

               Connection.ExecuteTransaction( Commands, Parameters.ToArray )
           End If
       End Sub

	Public Overrides Function GetDeleteQueryInfo(Optional ByVal ParameterSuffix As String = "") As QueryInfo
		Dim BaseQuery As QueryInfo = MyBase.GetDeleteQueryInfo(ParameterSuffix)
		Dim Query As New QueryInfo
		
		' The link-table deletes come ahead of the base query info appended below, so the site's
		' link rows are removed before whatever the base class deletes. ParameterSuffix is
		' appended in every statement, so all of them bind to one parameter named @SiteId plus
		' that suffix.
		Query.Queries.Add("DELETE FROM [MELVAVEL.Projects.Sites] WHERE SiteId = @SiteId" & ParameterSuffix)
		Query.Queries.Add("DELETE FROM [MELVAVEL.Deployments.Sites] WHERE SiteId = @SiteId" & ParameterSuffix)
		Query.Queries.Add("DELETE FROM [MELVAVEL.Groups.Sites] WHERE SiteId = @SiteId" & ParameterSuffix)
		Query.Queries.Add("DELETE FROM [MELVAVEL.Sites.Languages] WHERE SiteId = @SiteId" & ParameterSuffix)
		Query.Queries.Add("DELETE FROM [MELVAVEL.Sites.ScreenTiers] WHERE SiteId = @SiteId" & ParameterSuffix)
		Query.Queries.Add("DELETE FROM [MELVAVEL.Sites.PriceTiers] WHERE SiteId = @SiteId" & ParameterSuffix)
		Query.Queries.Add("DELETE FROM [MELVAVEL.Sites.Workstations] WHERE SiteId = @SiteId" & ParameterSuffix)
		Query.Queries.Add("DELETE FROM [MELVAVEL.Sites.Users.Accounts] WHERE SiteId = @SiteId" & ParameterSuffix)
		
		Query.Append(BaseQuery)
		
		Return Query
	End Function
	
	Public Overrides Sub OnDeleted()
		MyBase.OnDeleted()
		' Resets these cached collections to Nothing. A later read then runs the Load routine
		' again instead of showing the deleted site's links, and the matching Save routines skip
		' them until they are read.
		m_Projects = Nothing
		m_Groups = Nothing
		m_Languages = Nothing
		m_PriceTiers = Nothing
		m_ScreenTiers = Nothing
		m_Workstations = Nothing
		m_Users = Nothing
	End Sub

       Public Overrides Function DumpObject(Optional Indent As Integer = 0) As String
           Dim sb As New StringBuilder
           Dim IndentString As String = String.Empty

           ' PadLeft on an empty string yields Indent spaces, so 4 gives four spaces, and an
           ' Indent of 0 or less adds none.
           If Indent > 0 Then IndentString = IndentString.PadLeft(Indent)

           sb.Append(MyBase.DumpObject(Indent))
           sb.Append(Address.DumpObject(Indent))
           ' DiscountTierID and ShiftTierID read their fields, but TaxTierID goes through TaxTier
           ' and can load the tax tier while dumping.
           sb.AppendLine(IndentString & "DiscountTierID: " & DiscountTierID.ToString)
           sb.AppendLine(IndentString & "TaxTierID: " & TaxTierID.ToString)
           sb.AppendLine(IndentString & "ShiftTierID: " & ShiftTierID.ToString)

           If Not Language Is Nothing Then
               sb.AppendLine(IndentString & "Language ID: " & Language.ID.ToString)
               sb.AppendLine(IndentString & "Language Name: " & Language.Name)
           End If
           sb.AppendLine("")
           sb.AppendLine(IndentString & "---------------------------------")
           sb.AppendLine(IndentString & "Site Groups: ")
           ' Reading Groups and Projects loads them from the database if they were not loaded yet,
           ' so dumping a site can run queries.
           For Each grp As SiteGroup In Groups
               sb.AppendLine(IndentString & "    Site Group ID: " & grp.ID.ToString)
               sb.AppendLine(IndentString & "    Site Group Name: " & grp.Name)
           Next
           sb.AppendLine(IndentString & "---------------------------------")
           sb.AppendLine("")
           sb.AppendLine(IndentString & "---------------------------------")
           sb.AppendLine(IndentString & "Projects: ")
           For Each proj As Project In Projects
               sb.AppendLine(IndentString & "    Project ID: " & proj.ID.ToString)
               sb.AppendLine(IndentString & "    Project Name: " & proj.Name)
           Next
           sb.AppendLine(IndentString & "---------------------------------")

           Return sb.ToString
       End Function
#End Region

   End Class
