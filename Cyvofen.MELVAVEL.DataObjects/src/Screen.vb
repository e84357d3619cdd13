Imports System.ComponentModel
Imports TorreTo.Data

''' <summary>
'''   Represents a Screen type that is used on a local
'''   level
''' </summary>
''' <remarks>The values of this enumeration represent a value stored as an Integer in the MELVAVEL.Screens table
''' For proper initialization of "ScreenType" values.  DO NOT CHANGE THE ORDER OR THE VALUES!
''' </remarks>
Public Class Screen
   Inherits DeployableObject

   ''' <summary>
   ''' Values are stored as integers in MELVAVEL.Screens, so renumbering a member changes the meaning
   ''' of rows already saved. IsSiteScreen is true only for Local.
   ''' </summary>
   Public Enum ScreenTypes As Integer
      ''' <summary>
      ''' This screen type is the standard screen type
      ''' </summary>
      ''' <remarks></remarks>
      General = 0

      ''' <summary>
      '''   Screens of this type are launched when a modifier button is clicked.
      ''' </summary>
      ''' <remarks>The hierarchy table looks like the following:
      ''' MELVAVEL.ScreenGroups
      '''    MELVAVEL.ScreenGroupMenuItems
      ''' 
      ''' </remarks>
      Modifier = 1

      ''' <summary>
      ''' This screen type launches when a Coupon button has been clicked from a main screen
      ''' </summary>
      ''' <remarks>
      ''' No screen hierarchy is required to enable coupon launch buttons.  An
      ''' MELVAVEL.ScreenButtons record has the ScreenButtonTargetScreenId field populated with a 
      ''' a valid MELVAVEL.Screens.ScreenID.  That MELVAVEL.Screens record is the Coupon screen which is
      ''' launched from the button click event
      ''' </remarks>
      Coupon = 2

      ''' <summary>
      ''' LocalScreens are screens created at the Site level only.  
      ''' LocalScreens SHOULD never be exported as they pass through deployment.
      ''' LocalScreens use the same structure as all other MELVAVEL.Screens
      ''' </summary>
      ''' <remarks></remarks>
      Local = 3
      Balance
      Basic
      CentralOrderDeviceScreen
      FoPNumericConfigScreen
      [Function]
      Master
      Menu
      Normal
      Transaction
   End Enum

#Region "Property Storage"


   Dim m_ScreenType As ScreenTypes = ScreenTypes.General
   ''' <summary>
   ''' The defaults give a 4 x 11 grid of 44 button cells until a loaded or copied value
   ''' replaces them.
   ''' </summary>
   Dim m_NumberOfColumns As Integer = 4 'default to four for now
   Dim m_NumberOfRows As Integer = 11 'default to eleven for now
   Dim m_IsTiered As Boolean = False
   Dim m_IsDailySpecial As Boolean = False
   Dim m_ShowQuantityButtons As Boolean = False
   ''' <summary>
   ''' Nothing means the list has not been loaded yet; the property getter loads it from the
   ''' database on first access.
   ''' </summary>
   Dim m_MasterScreenButtons As DataObjectList(Of ScreenButton) = Nothing
   Dim m_ScreenTierGroupId As Guid = Guid.Empty
   ''' <summary>
   ''' Cached group object resolved from m_ScreenTierGroupId; the ID setter clears it when the
   ''' ID changes.
   ''' </summary>
   Dim m_ScreenTierGroup As ScreenTierGroup = Nothing

   ''' <summary>
   ''' This <strong>Collection</strong> property represents the actual <strong>DisplayOrder</strong> in the Point of Sale(s)
   ''' </summary>
   ''' <remarks></remarks>
   Dim m_TieredScreenButtons As DataObjectList(Of ScreenButton) = Nothing

#End Region

#Region "Properties"


   ''' <summary>
   '''   This property represents the general type this <see cref="Cyvofen.MELVAVEL.DataObjects.Screen"/>.
   ''' </summary>
   ''' <value></value>
   ''' <returns>ScreenTypes</returns>
   ''' <remarks>
   ''' The default <strong>ScreenType</strong> is <strong>Cyvofen.MELVAVEL.DataObjects.Screen.ScreenTypes.General</strong>
   ''' </remarks>
   <Category("Default"), Browsable(True), DataFieldBinding("ScreenType"), Description("Screen Type")> _
   Public Property ScreenType() As ScreenTypes
      Get
         Return m_ScreenType
      End Get
      Set(ByVal value As ScreenTypes)
         m_ScreenType = value
      End Set
   End Property

   ''' <summary>
   ''' This <strong>Property</strong> is used to return or set the no.  of columns a <strong>Screen</strong> definition calls for.
   ''' </summary>
   ''' <value>Integer</value>
   ''' <returns>Integer</returns>
   ''' <remarks></remarks>
   <Category("Default"), Browsable(True), DataFieldBinding("ScreenNumberColumns"), Description("Number Of Columns")> _
   Public Property NumberOfColumns() As Integer
      Get
         Return m_NumberOfColumns
      End Get
      Set(ByVal value As Integer)
         m_NumberOfColumns = value
      End Set
   End Property

   ''' <summary>
   ''' This <strong>Property</strong> is used to return or set the no.  of rows a <strong>Screen</strong> definition calls for.
   ''' </summary>
   ''' <value>Integer</value>
   ''' <returns>Integer</returns>
   ''' <remarks></remarks>
   <Category("Default"), Browsable(True), DataFieldBinding("ScreenNumberRows"), Description("Number Of Rows")> _
   Public Property NumberOfRows() As Integer
      Get
         Return m_NumberOfRows
      End Get
      Set(ByVal value As Integer)
         m_NumberOfRows = value
      End Set
   End Property

   ''' <summary>
   ''' This <strong>Property</strong> is used to determine if this <strong>Screen</strong> definition is tiered
   ''' </summary>
   ''' <value>Boolean</value>
   ''' <returns>Boolean</returns>
   ''' <remarks></remarks>
   <Category("Default"), Browsable(True), DataFieldBinding("ScreenIsTiered"), Description("Screen Is Tiered flag")> _
   Public Property IsTiered() As Boolean
      Get
         Return m_IsTiered
      End Get
      Set(ByVal value As Boolean)
         m_IsTiered = value
      End Set
   End Property

   ''' <summary>
   ''' Derived only from ScreenType = Local. It has no DataFieldBinding, so it is never written
   ''' to its own column.
   ''' </summary>
   <Category("Default"), Browsable(True), Description("If this value is flagged, then this screen will NOT be exported to the sites on Deployment")>
   Public ReadOnly Property IsSiteScreen As Boolean
      Get
         Return (Me.ScreenType = Screen.ScreenTypes.Local)
      End Get
   End Property

  ''' <summary>
  ''' This <strong>Property</strong> is used to determine if this <strong>Screen</strong> is the "Daily Special" screen
  ''' </summary>
  ''' <value>Boolean</value>
  ''' <returns>Boolean</returns>
  ''' <remarks></remarks>
   <Category("Default"), Browsable(True), DataFieldBinding("ScreenIsDailySpecial"), Description("Daily Special flag")> _
   Public Property IsDailySpecial() As Boolean
      Get
         Return m_IsDailySpecial
      End Get
      Set(ByVal value As Boolean)
         m_IsDailySpecial = value
      End Set
   End Property

   ''' <summary>
   ''' This <strong>Property</strong> is used to determine if the Quantity buttons should be shown
   ''' </summary>
   ''' <value>Boolean</value>
   ''' <returns>Boolean</returns>
   ''' <remarks></remarks>
   <Category("Default"), Browsable(True), DataFieldBinding("ScreenShowQuantityButtons"), Description("Show Quantity Buttons flag")> _
   Public Property ShowQuantityButtons() As Boolean
      Get
         Return m_ShowQuantityButtons
      End Get
      Set(ByVal value As Boolean)
         m_ShowQuantityButtons = value
      End Set
   End Property

   ''' <summary>
   ''' This property represents the full List of Buttons that belong to this <strong>Screen</strong>
   ''' </summary>
   ''' <value>DataObjectList(Of ScreenButton)</value>
   ''' <returns>DataObjectList(Of ScreenButton)</returns>
   ''' <remarks></remarks>
   <Category("Default"), Browsable(True), Description("CouponType")> _
   Public ReadOnly Property MasterScreenButtons() As DataObjectList(Of ScreenButton)
      Get
         ' Lazy load. If ID is Guid.Empty, the list comes back empty without querying the
         ' database.
         If m_MasterScreenButtons Is Nothing Then
            LoadMasterScreenButtons()
         End If
         Return m_MasterScreenButtons
      End Get
   End Property

   <DataFieldBinding("ScreenTierGroupId")> _
   Public Property ScreenTierGroupId As Guid
      Get
         Return m_ScreenTierGroupId
      End Get
      Set(ByVal value As Guid)
         ' The cached group is dropped only when the ID really changes. Assigning the same ID
         ' keeps the cached object.
         If value <> m_ScreenTierGroupId Then
            m_ScreenTierGroup = Nothing
         End If
         m_ScreenTierGroupId = value
      End Set
   End Property

   ''' <summary>
   ''' This property represents the Screen Tier Group to which this Screen conforms to
   ''' </summary>
   ''' <value>Cyvofen.MELVAVEL.DataObjects.ScreenTierGroup</value>
   ''' <returns>Cyvofen.MELVAVEL.DataObjects.ScreenTierGroup</returns>
   ''' <remarks></remarks>
   Public Property ScreenTierGroup As ScreenTierGroup
      Get
         If m_ScreenTierGroup Is Nothing Then
            ' Looked up by ID in Concept.ScreenTierGroups. If the lookup returns Nothing, the
            ' lookup is repeated on every Get.
            m_ScreenTierGroup = Concept.ScreenTierGroups(m_ScreenTierGroupId)
         End If
         Return m_ScreenTierGroup
      End Get
      Set(ByVal value As ScreenTierGroup)
         m_ScreenTierGroup = value
         ' Assigning Nothing leaves m_ScreenTierGroupId unchanged, so the next Get looks the
         ' group up again from that ID.
         If value IsNot Nothing Then
            m_ScreenTierGroupId = value.ID
         End If
      End Set
   End Property


   ''' <summary>
   ''' This property is used to return a collection of ALL buttons located in this screen for all tiers; it is <strong>NOT meant for anything to be persisted</strong>
   ''' </summary>
   ''' <value>Object</value>
   ''' <returns>Object</returns>
   ''' <remarks></remarks>
   <Category("Default"), Browsable(True), Description("Collection of all screen buttons that belong to this screen for all tiers ")> _
   Public ReadOnly Property TieredScreenButtons() As DataObjectList(Of ScreenButton)
      Get
         ' The first access loads every tier's buttons in one query; later reads use this
         ' cached list.
         If m_TieredScreenButtons Is Nothing Then
            LoadTieredScreenButtons()
         End If
         Return m_TieredScreenButtons
      End Get
   End Property

   ''' <summary>
   ''' Gets the collection of buttons for a specific Tier
   ''' </summary>
   ''' <value>Object</value>
   ''' <returns>Object</returns>
   ''' <remarks></remarks>
   Default Public ReadOnly Property TieredScreenButtonsForTier(ByVal ScreenTierID As Guid) As DataObjectList(Of ScreenButton)
      Get
         ' Loads every tier once; each call after that only filters the cached list.
         If m_TieredScreenButtons Is Nothing Then
            LoadTieredScreenButtons()
         End If

         ' Returns Nothing rather than an empty list for Guid.Empty, so callers must check for
         ' Nothing.
         If ScreenTierID = Guid.Empty Then Return Nothing

         ' A new list is built on every call. It holds the same button instances as the cache,
         ' so edits to a button show up in TieredScreenButtons, but Add or Remove on this list
         ' does not.
         Dim SpecificTierCollection As New DataObjectList(Of ScreenButton)

         For Each sb As ScreenButton In m_TieredScreenButtons
            If sb.ScreenTierID = ScreenTierID Then
               SpecificTierCollection.Add(sb)
            End If
         Next

         Return SpecificTierCollection
      End Get
   End Property

#End Region

#Region "Constructors"


   '''
   ''' <summary>
   ''' Creates a new instance of this object
   ''' </summary>
   ''' <remarks></remarks>
   Public Sub New()
      'Let the base constructor initialize the connection values
      MyBase.new()
   End Sub

   ''' <summary>
   ''' Creates a new instance of this object
   ''' </summary>
   ''' <param name="UniqueID">Unique ID of record to read in</param>
   ''' <remarks></remarks>
   Public Sub New(ByVal UniqueID As Guid)
      'Let the base constructor initialize the connection values
      MyBase.New(UniqueID)
   End Sub


   ''' <summary>
   ''' Creates a new instance of this object
   ''' </summary>
   ''' <param name="ScreenName">ScreenName (Unique together with ScreenNumber) - Cannot be an Empty String</param>
   ''' <param name="ScreenNumber">ScreenNumber (Unique together with ScreenName) - Cannot be less than 0</param>
   ''' <remarks></remarks>
   Public Sub New(ByVal ScreenName As String, ByVal ScreenNumber As Integer)
      'Let the base constructor initialize the connection values
      MyBase.new(ScreenName, ScreenNumber)
   End Sub

   ''' <summary>
   ''' Creates a new instance of this object based on an existing Screen Object
   ''' </summary>
   ''' <param name="SourceObject">Screen Object to copy properties from</param>
   ''' <remarks></remarks>
   Public Sub New(ByVal SourceObject As Screen)
      'Let the base constructor initialize the connection values
      MyBase.New()

      ' CopyAll is True, so this deep-copies the master and tiered buttons as well as the
      ' screen fields.
      Copy(SourceObject, True)
   End Sub

#End Region

#Region "Internal Constructors"

   Friend Sub New(ByVal ThisConceptID As Guid, ByVal SourceObject As Screen)
      'Let the base constructor initialize the connection values
      MyBase.New()

      ' ConceptID is assigned after Copy, so it replaces any concept taken from the source.
      Copy(SourceObject, True)
      Me.ConceptID = ThisConceptID
   End Sub

   Friend Sub New(ByVal ThisConceptID As Guid, ByVal ScreenName As String, ByVal ScreenNumber As Integer)
      'Let the base constructor initialize the connection values
      Me.new(ScreenName, ScreenNumber)

      ' Set after the name/number constructor has run, overriding whatever concept that
      ' constructor left.
      Me.ConceptID = ThisConceptID
   End Sub

#End Region

#Region "Public Methods"


   ''' <summary>
   ''' Copies properties from an existing object to this object
   ''' </summary>
   ''' <param name="SourceObject">Object to be copied - cannot be Nothing</param>
   ''' <param name="CopyAll">If True, the entire heirarchy below this level will be copied/cloned as well</param> 
   ''' <remarks></remarks>
   Public Overloads Sub Copy(ByVal SourceObject As Screen, Optional ByVal CopyAll As Boolean = True)
      'Copy the base (all non-array) items first
      MyBase.Copy(SourceObject, CopyAll)

      ' The base copy has already run even when SourceObject is Nothing. Exiting here leaves
      ' the screen-specific fields and the buttons unchanged.
      If SourceObject Is Nothing Then Exit Sub

      'Copy properties for just this object
      With SourceObject
         Me.IsDailySpecial = .IsDailySpecial
         Me.IsTiered = .IsTiered
         Me.NumberOfColumns = .NumberOfColumns
         Me.NumberOfRows = .NumberOfRows
         Me.ScreenType = .ScreenType
         Me.ShowQuantityButtons = .ShowQuantityButtons
         ' Reading the source's ScreenTierGroup may resolve it through Concept by ID; the
         ' setter then also copies that group's ID.
         Me.ScreenTierGroup = .ScreenTierGroup

         Me.Project = .Project
      End With

      ' With CopyAll False, the button collections are left as they are.
      If CopyAll Then
         'Copy Children and Sub Children
         CopyAssociatedObjects(SourceObject)
      End If

   End Sub

   ''' <summary>
   ''' Copies Master and Tier Screen Buttons from an existing object to this object
   ''' </summary>
   ''' <param name="SourceObject">Object to be copied - cannot be Nothing></param>
   ''' <remarks></remarks>
   Public Sub CopyAssociatedObjects(ByVal SourceObject As Screen)
      'Get collections directly (don't load them from the database)
      If SourceObject Is Nothing Then Return

      'Copy all the associated objects
      CopyMasterButtons(SourceObject)
      ' Master buttons are copied before tiered buttons. Each copy gets this screen's current
      ' ID as its ScreenID.
      CopyTieredButtons(SourceObject)
   End Sub

   Public Sub CopyMasterButtons(ByVal SourceObject As Screen)
      'Get collections directly (don't load them from the database)
      If SourceObject Is Nothing Then Return

      With SourceObject
         ' Reading MasterScreenButtons on either screen loads it from the database if it has
         ' not been loaded yet.
         Me.MasterScreenButtons.Clear(True)
         ' Each button is copied into a new ScreenButton, so the two screens never share
         ' button instances.
         For Each Button As ScreenButton In .MasterScreenButtons
            'Create a Deep Copy of the ScreenButton
            Dim sb As New ScreenButton(Button)

            'Set it's Parent Reference
            sb.ScreenID = Me.ID

            ' Add the Button to the Collection
            Me.MasterScreenButtons.Add(sb)
         Next
      End With
   End Sub

   Public Sub CopyTieredButtons(ByVal SourceObject As Screen)
      'Get collections directly (don't load them from the database)
      If SourceObject Is Nothing Then Return

      With SourceObject
         ' As with the master list, reading TieredScreenButtons on either screen triggers a
         ' database load if needed.
         Me.TieredScreenButtons.Clear(True)
         For Each Button As ScreenButton In .TieredScreenButtons
            'Create a Deep Copy of the ScreenButton
            Dim sb As New ScreenButton(Button)

            'Set it's Parent Reference
            sb.ScreenID = Me.ID

            ' Add the Button to the Collection
            Me.TieredScreenButtons.Add(sb)
         Next
      End With
   End Sub

#End Region

#Region "Database Methods"

   ''' <summary>
   ''' Shared by every Screen instance and built on first access, so schema changes here affect
   ''' all screens.
   ''' </summary>
   Private Shared m_QueryBuilder As TorreTo.Data.QueryBuilder = Nothing
   Protected Overrides ReadOnly Property BaseQueryBuilder() As TorreTo.Data.QueryBuilder
      Get
         If m_QueryBuilder Is Nothing Then
            m_QueryBuilder = CreatePrivateQueryBuilder()
         End If
         Return m_QueryBuilder
      End Get
   End Property

   Private Overloads Function CreatePrivateQueryBuilder() As TorreTo.Data.QueryBuilder
      'Start with the Schema of the parent object
      Dim Builder As New TorreTo.Data.QueryBuilder(MyBase.BaseQueryBuilder)

      With Builder
         ' Base columns come from MyBase.BaseQueryBuilder; only the MELVAVEL.Screens-specific
         ' columns are added here.
         .Table = "MELVAVEL.Screens"

         'Add in all unique columns for this object here
         .Schema.Rows.Add("ScreenId", "ID", TorreTo.Data.ColumnFlags.PrimaryKey Or TorreTo.Data.ColumnFlags.Filterable)
         .Schema.Rows.Add("ScreenName", "Name")
         .Schema.Rows.Add("ScreenDescription", "Description")
         .Schema.Rows.Add("ScreenNumber", "Number")

         'Bind Attributes from the Object to the Schema
         BindAttributes(Builder)
      End With

      'Return the Builder
      Return Builder

   End Function

   ''' <summary>
   ''' Loads all array and collection type objects that are a part of this object from the Database.
   ''' </summary>
   ''' <remarks></remarks>
   Public Overrides Sub LoadAssociatedObjects()
      'Load the Base data for this object
      MyBase.LoadAssociatedObjects()
      'Load the Tiered Screen Buttons 
      LoadTieredScreenButtons()
      'Load the Master Screen Buttons 
      LoadMasterScreenButtons()
   End Sub

   ''' <summary>
   ''' Loads the Master Screen Buttons from the database
   ''' </summary>
   ''' <remarks></remarks>
   Public Sub LoadMasterScreenButtons()
      'Make sure the master collection has been re-init
      If m_MasterScreenButtons Is Nothing Then
         m_MasterScreenButtons = New DataObjectList(Of ScreenButton)
      Else
         m_MasterScreenButtons.Clear(True)
      End If

      'Make sure we have an ID value for the Screen
      If Me.ID = Guid.Empty Then Exit Sub

      'Create one of the child objects to make use of the Query Builder
      Dim QueryText As String = String.Empty
      Dim ChildObject As New ScreenButton
      Dim sp As System.Data.SqlClient.SqlParameter = Nothing
      With ChildObject.QueryBuilder

         'Build the Select statement for this child object

         'Filter Criteria
         .AppendWhere(.GetQualifiedColumn("ScreenTierId") + " is null")
         .AppendWhere(.GetQualifiedColumn("ScreenId") + " = @ScreenID")

         'Sort Criteria
         .AppendOrderBy("ScreenLayoutRow")
         ' Ordering by row and then column returns the buttons in reading order: row by row,
         ' left to right.
         .AppendOrderBy("ScreenLayoutColumn")

         'Add the ID of the parent
         sp = New System.Data.SqlClient.SqlParameter("@ScreenID", Me.ID)

         'Get the SQL from the Builder
         QueryText = .GetSelectQuery()
      End With


      'Fill List with Child Objects
      Using rstData As DataTable = Me.Connection.ExecuteDataTable(QueryText, sp)
         For Each dr As DataRow In rstData.Rows
            'Create and Fill a new child object
            Dim b As New ScreenButton
            ' Filled through the base DataObject, so the column-to-property mapping comes from
            ' ScreenButton's schema.
            DirectCast(b, TorreTo.Data.DataObject).Fill(dr)

            'Add it to return list 
            m_MasterScreenButtons.Add(b)
         Next
      End Using

   End Sub
   ''' <summary>
   ''' Loads the Tiered Screen Buttons from the database
   ''' </summary>
   ''' <remarks></remarks>
   Public Sub LoadTieredScreenButtons()
      'Make sure the master collection has been re-init
      If m_TieredScreenButtons Is Nothing Then
         m_TieredScreenButtons = New DataObjectList(Of ScreenButton)
      Else
         m_TieredScreenButtons.Clear(True)
      End If

      'Make sure we have an ID value for the Screen
      If Me.ID = Guid.Empty Then Exit Sub

      'Create one of the child objects to make use of the Query Builder
      Dim QueryText As String = String.Empty
      Dim ChildObject As New ScreenButton
      Dim sp As System.Data.SqlClient.SqlParameter = Nothing
      With ChildObject.QueryBuilder

         'Build the Select statement for this child object
         Dim sbJoin As New System.Text.StringBuilder
         ' Both joined tables also contain ScreenTierId or ScreenId, so the button columns
         ' must be qualified through this alias.
         .TableAlias = "scrBtn"
         sbJoin.Append("INNER JOIN [" & "MELVAVEL.ScreenTiers" & "] ON [" & "MELVAVEL.ScreenTiers" & "].ScreenTierId = " & .GetQualifiedColumn("ScreenTierId"))
         ' The inner joins keep only buttons whose tier belongs to the screen's current
         ' ScreenTierGroupId. Buttons with a null tier, or in tiers of another group, are not
         ' loaded.
         sbJoin.Append(" INNER JOIN [" & "MELVAVEL.Screens" & "] ON " & .GetQualifiedColumn("ScreenId") & " = [" & "MELVAVEL.Screens" & "].ScreenId" & " AND [" & "MELVAVEL.ScreenTiers" & "].ScreenTierGroupId = [" & "MELVAVEL.Screens" & "].ScreenTierGroupId")
         .AppendJoin(sbJoin.ToString)

         'Filter Criteria
         .AppendWhere(.GetQualifiedColumn("ScreenId") + " = @ScreenID")
         'Sort Criteria
         .AppendOrderBy("ScreenTierId")
         ' Sorting by tier first keeps each tier's buttons together, then row by row and left
         ' to right within a tier.
         .AppendOrderBy("ScreenLayoutRow")
         .AppendOrderBy("ScreenLayoutColumn")

         'Add the ID of the parent
         sp = New System.Data.SqlClient.SqlParameter("@ScreenID", Me.ID)

         'Get the SQL from the Builder
         QueryText = .GetSelectQuery()
      End With


      'Fill List with Child Objects
      Using rstData As DataTable = Me.Connection.ExecuteDataTable(QueryText, sp)
         For Each dr As DataRow In rstData.Rows
            'Create and Fill a new child object
            Dim b As New ScreenButton
            DirectCast(b, TorreTo.Data.DataObject).Fill(dr)

            'Add it to return list 
            m_TieredScreenButtons.Add(b)
         Next
      End Using

   End Sub

   ''' <summary>
   ''' Saves the object to the Database
   ''' </summary>
   ''' <param name="SaveAll">Flag indicating whether to save all heirarchical objects as well (Optional - defaults to True)</param>
   ''' <returns>True if successful, false if not</returns>
   ''' <remarks></remarks>
   Public Overrides Function Save(Optional ByVal SaveAll As Boolean = True) As Boolean
      'Autoset the ID if the ScreenTierGroup is populated, but the ID isn't
      If m_ScreenTierGroup IsNot Nothing AndAlso m_ScreenTierGroupId = Guid.Empty Then
         ' Only an empty ID is filled in; a non-empty ID that differs from the group's ID is
         ' kept as it is.
         m_ScreenTierGroupId = m_ScreenTierGroup.ID
      End If

      'Call the base method
      Return MyBase.Save(SaveAll)
   End Function

   ''' <summary>
   ''' Saves all array and collection type objects that are a part of this object from the Database.
   ''' </summary>
   ''' <remarks></remarks>
   Public Overrides Sub SaveAssociatedObjects()
      'Save the Base data for this object
      MyBase.SaveAssociatedObjects()

      'Save the Tiered Screen Buttons
      SaveTieredScreenButtons()

      'Save the Master Screen Buttons 
      SaveMasterScreenButtons()
   End Sub

   ''' <summary>
   ''' Save the Master Screen Buttons to the database
   ''' </summary>
   ''' <remarks></remarks>
   Public Sub SaveMasterScreenButtons()
      'Set the Parent Reference for all children
      If m_MasterScreenButtons IsNot Nothing Then m_MasterScreenButtons.Save(Me.ID, False)
   End Sub

   ''' <summary>
   ''' Save the Tiered Screen Buttons to the database
   ''' </summary>
   ''' <remarks></remarks>
   Public Sub SaveTieredScreenButtons()
      'Set the Parent Reference for all children
      If m_TieredScreenButtons IsNot Nothing Then m_TieredScreenButtons.Save(Me.ID, False)
   End Sub

   ''' <summary>
   ''' Reading both button properties here loads them from the database if they have not been
   ''' loaded yet.
   ''' </summary>
   Public Overrides Function GetDeleteQueryInfo(Optional ByVal ParameterSuffix As String = "") As TorreTo.Data.QueryInfo
      'First get the delete query info for THIS object
      Dim QI As TorreTo.Data.QueryInfo = MyBase.GetDeleteQueryInfo(ParameterSuffix)

      'Now append the Children
      Dim ChildQI As New TorreTo.Data.QueryInfo

      ' One counter runs across both lists so parameter suffixes never collide. Example: 3
      ' master and 2 tiered buttons with suffix "X" give SB0X to SB2X, then SB3X and SB4X.
      Dim Index As Integer = 0
      For Each sb As ScreenButton In Me.MasterScreenButtons
         ChildQI.Append(sb.GetDeleteQueryInfo("SB" & Index.ToString & ParameterSuffix))
         Index += 1
      Next
      For Each sb As ScreenButton In Me.TieredScreenButtons
         ChildQI.Append(sb.GetDeleteQueryInfo("SB" & Index.ToString & ParameterSuffix))
         Index += 1
      Next

      'now append the parent
      ChildQI.Append(QI)

      Return ChildQI

   End Function


   Public Overrides Sub OnDeleted()
      MyBase.OnDeleted()
      ' Clearing the caches means a later read reloads the buttons, rather than returning
      ' buttons that were just deleted.
      m_MasterScreenButtons = Nothing
      m_TieredScreenButtons = Nothing

      'Used to ensure unique name for soft unique index check
      Me.Name = "DELETED"

   End Sub

#End Region

#Region "Object Dump"

   Public Overrides Function DumpObject(Optional ByVal Indent As Integer = 0) As String
      Dim sbTemp As New Text.StringBuilder
      Dim IndentString As String = String.Empty

      If Indent > 0 Then IndentString = IndentString.PadLeft(Indent)

      'Dump all properties of the base (all non-array) items first
      sbTemp.Append(MyBase.DumpObject(Indent))

      'Dump Arrays of Child Objects
      sbTemp.Append(Me.MasterScreenButtons.Dump("Master Buttons:", Indent))
      ' Dumping reads both button properties, which loads them from the database if they have
      ' not been loaded yet.
      sbTemp.Append(Me.TieredScreenButtons.Dump("Tiered Buttons:", Indent))

      Return sbTemp.ToString
   End Function

#End Region

End Class
