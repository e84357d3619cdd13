Imports TorreTo.Data
Imports System.Data.Common
Imports System.ComponentModel
Imports System.Text

''' <summary>
''' A menu button stored in MELVAVEL.Buttons. Its properties and modifiers are saved along with it,
''' while its item, coupon and screen placements are read on demand.
''' </summary>
Public Class Button
    Inherits DeployableObject

#Region " Private Constants "

    Private m_ButtonType As ButtonTypes
    Private m_Item As Item
    Private m_ButtonProperties As ButtonProperties
    Private m_Modifiers As UniqueObjectList(Of Modifier)
    Private m_Coupon As Coupon
    Private m_NotProcessModifierFlag As Boolean
    Private m_BitMapNumber As Integer
    Private m_MasterScreenButtons As DataObjectList(Of ScreenButton)
    Private m_TieredScreenButtons As DataObjectList(Of ScreenButton)

#End Region

#Region " Public Properties "
    Public Enum ButtonTypes
        MenuItem
        Modifier
        ModifierFunction
        Discount
        [Function]
        Coupon
        Action
        Add
        AddItemToDraft
        BaseComp
        BlankButton
        ChangeSecurity
        Combo
        Comp
        Container
        CouponActivation
        Couponable
        CreateTransaction
        Custom
        CustomText
        CyvoFen
        Data
        DropdownButton
        Enhancer
        Entertainment
        Final
        FunctionCall
        Green
        Group
        Image
        ItemFunction
        ItemLookup
        Klose
        Lucky7
        Menu
        Navigation
        Offer
        PLMWorkflow
        POSiScreenKey
        Payment
        PercentDiscoutWithScreenQualifier
        Price
        PrintFormat
        PrintFunction
        PromptForAmount
        Push
        RedYellow
        Redeemable
        Retail
        SaveClose
        SavePages
        SetModifier
        Swipe
        Tax
        TelnoRioOneClick
        Tender
        Toggle
        Transaction
        VisualComp
        Yellow
        None = -1
        Initiate
        Contract
        Terminate
        ModifierFunctions = ModifierFunction
        All = -1
        Sell = MenuItem
        SalesItems = MenuItem
        Sales = MenuItem
        Sale = MenuItem
        Item = MenuItem
        Modify = Modifier
        Modifiers = Modifier
        Control = [Function]
        Functions = [Function]
        FunctionModifiers = ModifierFunction
        FunctionModifier = ModifierFunction
        Modifier_Function = ModifierFunction
        Button = MenuItem
        Toolbar = Modifier
        Submenu = ModifierFunction
        LinkGroup = [Function]
        SpecialFunction = [Function]
    End Enum

    ''' <summary>
    ''' Returns the value of the ButtonType property
    ''' </summary>
    ''' <value>Button Type</value>
    ''' <returns>ButtonTypes</returns>
    ''' <remarks></remarks>
    <DataFieldBindingAttribute("ButtonType")> _
    <CategoryAttribute("Default")> _
     <DescriptionAttribute("ButtonType")> _
    <Browsable(True)> Public Property ButtonType() As ButtonTypes
        Get
            Return m_ButtonType
        End Get
        Set(ByVal Value As ButtonTypes)
            m_ButtonType = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns the value of the Item ID
    ''' </summary>
    ''' <value>ItemID</value>
    ''' <returns>Guid</returns>
    ''' <remarks></remarks>
    <DataFieldBindingAttribute("ItemId")> _
    <CategoryAttribute("Default")> _
        <DescriptionAttribute("ItemID")> _
    <Browsable(True)> Public Property ItemID() As Guid
        Get
            If m_Item Is Nothing Then
                Return Guid.Empty
            Else
                Return m_Item.ID
            End If
        End Get
        Set(ByVal Value As Guid)
            ' A new, unloaded Item is created only when the ID changes. Setting the same ID
            ' keeps the item that is already loaded.
            If m_Item Is Nothing OrElse m_Item.ID <> Value Then
                m_Item = New Item(Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Returns the value of the Item property
    ''' </summary>
    ''' <value>Item</value>
    ''' <returns>Item</returns>
    ''' <remarks></remarks>
    <CategoryAttribute("Default")> _
        <DescriptionAttribute("Item")> _
    <Browsable(True)> Public Property Item() As Item
        Get
            If Not m_Item Is Nothing Then
                ' The item is loaded lazily on first read, and only when its ID is non-empty.
                If m_Item.ID <> Guid.Empty AndAlso Not m_Item.IsLoaded Then
                    m_Item.Load()
                End If
            End If

            Return m_Item
        End Get
        Set(ByVal Value As Item)
            m_Item = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns the value of the Properties ID
    ''' </summary>
    ''' <value>PropertiesID</value>
    ''' <returns>Guid</returns>
    ''' <remarks></remarks>
    <DataFieldBindingAttribute("ButtonPropertyId")> _
    <CategoryAttribute("Default")> _
        <DescriptionAttribute("PropertiesID")> _
    <Browsable(True)> Public Property PropertiesID() As Guid
        Get
            If m_ButtonProperties Is Nothing Then
                Return Guid.Empty
            Else
                Return m_ButtonProperties.ID
            End If
        End Get
        Set(ByVal Value As Guid)
            ' A new ButtonProperties is created only when the ID changes. Setting the same ID
            ' keeps the properties that are already loaded.
            If m_ButtonProperties Is Nothing OrElse m_ButtonProperties.ID <> Value Then
                m_ButtonProperties = New ButtonProperties
                m_ButtonProperties.ID = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Returns the value of the Properties property
    ''' </summary>
    ''' <value>Properties</value>
    ''' <returns>object</returns>
    ''' <remarks></remarks>
    <CategoryAttribute("Default")> _
        <DescriptionAttribute("ButtonType")> _
    <Browsable(True)> Public Property Properties() As ButtonProperties
        Get
            ' This getter never returns Nothing. A missing properties object is replaced by a
            ' new empty one, and an unloaded one is loaded only when it has a non-empty ID.
            If Not m_ButtonProperties Is Nothing Then
                If Not m_ButtonProperties.IsLoaded AndAlso _
                    m_ButtonProperties.ID <> Guid.Empty Then
                    m_ButtonProperties.Load()
                End If
            ElseIf m_ButtonProperties Is Nothing Then
                m_ButtonProperties = New ButtonProperties
            End If

            Return m_ButtonProperties
        End Get
        Set(ByVal value As ButtonProperties)
            m_ButtonProperties = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the value of the Modifiers Collection
    ''' </summary>
    ''' <value>ModifiersCollection</value>
    ''' <returns>UniqueObjectList(Of Modifier)</returns>
    ''' <remarks></remarks>
    <CategoryAttribute("Default")> _
        <DescriptionAttribute("ButtonType")> _
<Browsable(True)> Public ReadOnly Property Modifiers() As UniqueObjectList(Of Modifier)
        Get
            ' The modifiers load only on first access. After that the cached list is returned
            ' until LoadButtonModifiers or OnDeleted replaces it.
            If m_Modifiers Is Nothing Then
                LoadButtonModifiers()
            End If
            Return m_Modifiers
        End Get
    End Property

    Public ReadOnly Property Coupon() As Coupon
        Get
            ' Only Coupon buttons load a coupon, and other types always get Nothing. For a
            ' Coupon button with no matching coupon row, reading this property throws.
            If (ButtonType = ButtonTypes.Coupon AndAlso m_Coupon Is Nothing) Then
                LoadCoupon()
            End If

            Return m_Coupon
        End Get
    End Property

    ''' <summary>
    ''' Returns the value of the NotProcessModifier Flag
    ''' </summary>
    ''' <value>NotProcessFlag</value>
    ''' <returns>Boolean</returns>
    ''' <remarks></remarks>
    Public Property NotProcessModifierFlag() As Boolean
        Get
            Return m_NotProcessModifierFlag
        End Get
        Set(ByVal value As Boolean)
            m_NotProcessModifierFlag = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the value of the BitmapNumber
    ''' </summary>
    ''' <value>Bitmapnumber of the button</value>
    ''' <returns>Integer</returns>
    ''' <remarks></remarks>
    Public Property BitmapNumber() As Integer
        Get
            Return m_BitMapNumber
        End Get
        Set(ByVal value As Integer)
            m_BitMapNumber = value
        End Set
    End Property

#End Region

#Region " New (Constructor) "

    ''' <summary>
    ''' Creates a new instance of the Button class
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        ' A new button defaults to the MenuItem type with no item, properties, modifiers or
        ' coupon. Those are created or loaded lazily on first access.
        m_ButtonType = ButtonTypes.MenuItem
        m_Item = Nothing
        m_ButtonProperties = Nothing
        m_Modifiers = Nothing
        m_Coupon = Nothing
        m_NotProcessModifierFlag = False
        m_BitMapNumber = 0
    End Sub

    ''' <summary>
    ''' Creates a new instance of the Button class
    ''' </summary>
    ''' <param name="UniqueID">Button ID.</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal UniqueID As Guid)
        MyBase.New(UniqueID)

        m_ButtonType = ButtonTypes.MenuItem
        m_Item = Nothing
        m_ButtonProperties = Nothing
        m_Modifiers = Nothing
        m_Coupon = Nothing
        m_NotProcessModifierFlag = False
        m_BitMapNumber = 0
    End Sub

    ''' <summary>
    ''' Creates a new instance of the Button class
    ''' </summary>
    ''' <param name="ButtonName">Button Name</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal ButtonName As String)
        MyBase.New(ButtonName)

        m_ButtonType = ButtonTypes.MenuItem
        m_Item = Nothing
        m_ButtonProperties = Nothing
        m_Modifiers = Nothing
        m_Coupon = Nothing
        m_NotProcessModifierFlag = False
        m_BitMapNumber = 0
    End Sub

    ''' <summary>
    ''' Creates a new instance of a Button that is a copy of a given Button
    ''' </summary>
    ''' <param name="SourceButton">Source button to copy from.</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal SourceButton As Button)
        m_ButtonType = ButtonTypes.MenuItem
        m_Item = Nothing
        m_ButtonProperties = Nothing
        m_Modifiers = Nothing
        m_Coupon = Nothing
        m_NotProcessModifierFlag = False
        m_BitMapNumber = 0
        Copy(SourceButton)
    End Sub

    ''' <summary>
    ''' Creates a new instance of the Button class
    ''' </summary>
    ''' <param name="ThisConceptID">Concept ID.</param>
    ''' <param name="SourceButton">Button.</param>
    ''' <remarks></remarks>
    Friend Sub New(ByVal ThisConceptID As Guid, ByVal SourceButton As Button)
        m_ButtonType = ButtonTypes.MenuItem
        m_Item = Nothing
        m_ButtonProperties = Nothing
        m_Modifiers = Nothing
        m_Coupon = Nothing
        m_NotProcessModifierFlag = False
        m_BitMapNumber = 0

        Copy(SourceButton)
        ' ConceptID is assigned after Copy so it is not overwritten by anything that Copy
        ' sets.
        Me.ConceptID = ThisConceptID
    End Sub

    ''' <summary>
    ''' Creates a new instance of the Button class
    ''' </summary>
    ''' <param name="ThisConceptID">Concept ID.</param>
    ''' <param name="ButtonName">Button Name.</param>
    ''' <remarks></remarks>
    Friend Sub New(ByVal ThisConceptID As Guid, ByVal ButtonName As String)
        ' Chains to the name constructor, so the field defaults are set before ConceptID is
        ' applied.
        Me.New(ButtonName)

        Me.ConceptID = ThisConceptID
    End Sub

#End Region

#Region " Public Copy "

    ''' <summary>
    ''' Copies a given Button.
    ''' </summary>
    ''' <param name="SourceButton">Source button to copy from.</param>
    ''' <param name="CopyAll">Indicates whether to copy all subordinate objects.</param>
    ''' <remarks>
    ''' This method copies the structure, properties, and subclasses
    ''' of the given button.  Information about the ID of the source
    ''' Button is not copied, allowing this information to be
    ''' setup prior to calling this method.
    ''' </remarks>
    Public Overloads Sub Copy(ByVal SourceButton As Button, Optional ByVal CopyAll As Boolean = True)
        ' The base copy runs first. The ID is not copied, so one that was set before the call
        ' is kept.
        MyBase.Copy(SourceButton, CopyAll)

        If Not SourceButton Is Nothing Then
            With SourceButton
                Me.ButtonType = .ButtonType
                ' Only the item ID is copied. The Item object is created fresh and is loaded
                ' on first read of Item.
                Me.ItemID = .ItemID
                ' The button gets its own ButtonProperties built from the source's. Later
                ' edits to this button's properties object do not reach the source.
                Me.Properties = New ButtonProperties(.Properties)
                Me.Project = .Project

                ' With CopyAll False, the modifiers and language strings already on this
                ' button are left untouched.
                If CopyAll Then
                    CopyAssociatedObjects(SourceButton)
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Copy Associated Objects
    ''' </summary>
    ''' <param name="SourceButton">The Source Button</param>
    ''' <remarks></remarks>
    Public Sub CopyAssociatedObjects(ByVal SourceButton As Button)
        Dim Key As Guid

        If Not SourceButton Is Nothing Then
            CopyModifiers(SourceButton)

            ' Copy the Language String data
            Me.LanguageStrings.Clear()
            ' The language strings are replaced entirely with the source's key/value pairs.
            For Each Key In SourceButton.LanguageStrings.Keys
                Me.LanguageStrings.Add(Key, SourceButton.LanguageStrings(Key))
            Next
        End If
    End Sub

    Public Sub CopyModifiers(ByVal SourceButton As Button)
        ' Copy the structure (clear out any old associated data)
        Dim SequenceNumber As Integer = 1
        Dim sourceModifier As Modifier
        Dim sourceModifierSorted As SortedDictionary(Of Integer, Modifier)

        If Not SourceButton Is Nothing Then
            With SourceButton
                ' Reading Me.Modifiers lazy-loads this button's saved modifiers if none are
                ' cached yet. Clearing them first makes this button end up with only the
                ' source's modifiers, not a mix.
                Me.Modifiers.Clear(True)

                ' Put data in a sorted order based on sequence 
                sourceModifierSorted = New SortedDictionary(Of Integer, Modifier)()

                For Each sourceModifier In .Modifiers
                    ' Keyed by SequenceNumber, so two source modifiers with the same sequence
                    ' number make SortedDictionary.Add throw ArgumentException. In that case
                    ' the copy stops after Modifiers has already been cleared.
                    sourceModifierSorted.Add(sourceModifier.SequenceNumber, sourceModifier)
                Next

                ' Copy the associated Modifier list in order
                For Each sourceModifier In sourceModifierSorted.Values
                    Me.Modifiers.Add(New Modifier(sourceModifier)).SequenceNumber = SequenceNumber
                    SequenceNumber += 1
                Next
            End With
        End If
    End Sub

#End Region

#Region " Public Methods "

    ''' <summary>
    ''' Builds and returns a complete <see cref="QueryBuilder">QueryBuilder</see>
    ''' object that can be used to query for Buttons.
    ''' </summary>
    ''' <value>A fully-populated QueryBuilder object.</value>
    ''' <remarks>
    ''' Note that this property constructs a new QueryBuilder each time it is called. Also note
    ''' that the QueryBuilder provided by this function should only be used to query for
    ''' Buttons. Using this query to retrieve any other types of data will produce
    ''' undesireable results.</remarks>
    Shared m_QueryBuilder As QueryBuilder = Nothing

    Protected Overrides ReadOnly Property BaseQueryBuilder() As QueryBuilder
        Get
            ' The builder is Shared, so all Button instances use it. It is built on first use
            ' and reused afterwards, so nothing bound into it may depend on the state of one
            ' instance.
            If (m_QueryBuilder Is Nothing) Then
                m_QueryBuilder = CreatePrivateQueryBuilder()

            End If

            Return m_QueryBuilder
        End Get
    End Property

    ''' <summary>
    ''' Creates a private query builder object used to provide different 
    ''' querybuilder classes access to this object's query builder at the 
    ''' correct level of base query builder
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CreatePrivateQueryBuilder() As QueryBuilder

        Dim qb As New QueryBuilder(MyBase.BaseQueryBuilder)
        With qb
            .Table = "MELVAVEL.Buttons"
            .Schema.Rows.Add("ButtonId", "ID", ColumnFlags.PrimaryKey Or ColumnFlags.NotNull)
            .Schema.Rows.Add("ButtonName", "Name")
            .Schema.Rows.Add("ButtonDescription", "Description")
            .Schema.Rows.Add("BitmapNumber", "BitmapNumber")

            Me.BindAttributes(qb)
        End With

        Return qb

    End Function

    ''' <summary>
    ''' Loads the Button.  
    ''' </summary>
    ''' <param name="LoadAll">Indicates whether or not to
    ''' execute "LoadAssociatedObjects" after the load is complete.
    ''' <returns>Boolean</returns>
    ''' This method is overridded from the parent object to allow
    ''' the loading of the Button Properties at this level.</param>
    ''' <remarks>
    ''' This method overrides the parent method to allow the button
    ''' properties data to be loaded.
    ''' </remarks>
    Public Overrides Function Load(Optional ByVal LoadAll As Boolean = False) As Boolean
        Dim LoadSuccess As Boolean = False

        LoadSuccess = MyBase.Load(LoadAll)
        ' The properties are loaded only when the base load succeeded. On failure False is
        ' returned and the properties are left as they were.
        If LoadSuccess Then
            LoadProperties()
        End If

        Return LoadSuccess
    End Function

    ''' <summary>
    ''' Loads associated objects for this Button
    ''' </summary>
    ''' <overrides>LoadAssociatedObjects</overrides>
    ''' <remarks></remarks>
    Public Overrides Sub LoadAssociatedObjects()
        MyBase.LoadAssociatedObjects()
        LoadProperties()
        LoadButtonModifiers()
        LoadMasterScreenButtons()
        LoadTieredScreenButtons()
    End Sub

    ''' <summary>
    ''' Loads Projects for this Button
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub LoadProjects()
        MyBase.LoadProjects()

        If Me.Project Is Nothing Then
            ' When no project is set, the button falls back to its item's project. Reading
            ' Me.Item loads the item first if it has not been loaded.
            Me.Project = Me.Item.Project
        End If
    End Sub

    ''' <summary>
    ''' Loads the Button Properties based on the ButtonProperty ID that is set on this Button
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub LoadProperties()
        Me.Properties.Load()
    End Sub

    ''' <summary>
    ''' Loads the modifiers for this item.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub LoadButtonModifiers(Optional ByVal LoadAssociatedObjects As Boolean = False)

        ' Create a new Modifier list
        m_Modifiers = New UniqueObjectList(Of Modifier)

        ' Query for Modifier records for this Button
        Dim qb As QueryBuilder

        ' m_Modifiers is replaced before the query runs. If the query throws, the cached list
        ' is empty, and the Modifiers getter will not retry the load.
        qb = (New Modifier).QueryBuilder()
        qb.AppendWhere("ButtonId=@ButtonId")
        qb.AppendOrderBy("ButtonModifierSequenceNumber")

        Using ModifierDataTable As DataTable = Me.Connection.ExecuteDataTable(qb.GetSelectQuery(), New DbParameter() {New SqlClient.SqlParameter("@ButtonId", Me.ID)})
            ' With no rows the list stays empty rather than Nothing.
            If ModifierDataTable IsNot Nothing AndAlso ModifierDataTable.Rows.Count > 0 Then
                For Each ModifierData As DataRow In ModifierDataTable.Rows
                    ' Create a new Modifier object, populate it with the data from the dataset,
                    ' and add the object to the collection
                    m_Modifiers.Add(New Modifier(ModifierData))
                Next
            End If
        End Using

    End Sub

    ''' <summary>
    ''' Loads MasterScreenButtons for this Button
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub LoadMasterScreenButtons()

        If m_MasterScreenButtons Is Nothing Then
            m_MasterScreenButtons = New DataObjectList(Of ScreenButton)
        Else
            m_MasterScreenButtons.Clear(True)
        End If

        'Query for MasterScreenButtons  for this Button
        If Me.ID <> Guid.Empty Then
            Dim sSql As String = String.Empty
            Dim screenButton As New ScreenButton
            Dim qb As QueryBuilder = screenButton.QueryBuilder
            Dim parameter As SqlClient.SqlParameter = Nothing

            'Build where clause 
            qb.AppendWhere(qb.GetQualifiedColumn("ScreenTierId") & " is null")
            qb.AppendWhere(qb.GetQualifiedColumn("ButtonId") & " = @ButtonID")

            parameter = New SqlClient.SqlParameter("@ButtonID", Me.ID)

            sSql = qb.GetSelectQuery()

            'Get screenbutton for this button 
            Using dt As DataTable = Me.Connection.ExecuteDataTable(sSql, New DbParameter() {parameter})
                For Each dr As DataRow In dt.Rows
                    'Create a new Screen Button and populate from DataRow
                    Dim newScrBtn As New ScreenButton
                    newScrBtn.Fill(dr)
                    m_MasterScreenButtons.Add(newScrBtn)
                Next
            End Using

        End If
    End Sub

    ''' <summary>
    ''' Loads Tiered ScreenButtons for this Button
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub LoadTieredScreenButtons()

        If m_TieredScreenButtons Is Nothing Then
            m_TieredScreenButtons = New DataObjectList(Of ScreenButton)
        Else
            m_TieredScreenButtons.Clear(True)
        End If

        'Query for TieredScreenButtons  for this Button
        If Me.ID <> Guid.Empty Then
            Dim sSql As String = String.Empty
            Dim screenButton As New ScreenButton
            Dim qb As QueryBuilder = screenButton.QueryBuilder
            Dim parameter As SqlClient.SqlParameter = Nothing
            Dim strBuilder As New StringBuilder

            'Add Join to the ScreenTiers Table
            qb.TableAlias = "scrBtn"
            ' Because this is an INNER JOIN, a screen button whose ScreenTierId has no
            ' ScreenTiers row is left out. So is a screen button whose ScreenTierId is null.
            strBuilder.Append("INNER JOIN [MELVAVEL.ScreenTiers] ON [MELVAVEL.ScreenTiers].ScreenTierId = ")
            strBuilder.Append(qb.GetQualifiedColumn("ScreenTierId"))
            qb.AppendJoin(strBuilder.ToString())

            'Add the where clause 
            qb.AppendWhere(qb.GetQualifiedColumn("ButtonId") & " = @ButtonID")

            parameter = New SqlClient.SqlParameter("@ButtonID", Me.ID)

            sSql = qb.GetSelectQuery()

            'Get screenbutton for this button 
            Using dt As DataTable = Me.Connection.ExecuteDataTable(sSql, New DbParameter() {parameter})
                For Each dr As DataRow In dt.Rows
                    'Create a new Screen Button and populate from DataRow
                    Dim newScrBtn As New ScreenButton
                    newScrBtn.Fill(dr)
                    m_TieredScreenButtons.Add(newScrBtn)
                Next
            End Using

        End If
    End Sub


    ''' <summary>
    ''' Loads Coupon for this Button (if ButtonType is coupon)
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub LoadCoupon()
        If ButtonType = ButtonTypes.Coupon Then
            'Query for Coupon  for this Button
            Dim sSql As String = "SELECT CouponId FROM [MELVAVEL.Coupons] WHERE ButtonId=@ButtonId"
            Dim couponId As Guid

            Try
                ' When no coupon row matches this ButtonId, the scalar result does not convert
                ' to a valid GUID string. The Guid constructor then throws FormatException,
                ' which is rethrown as a general Exception and leaves m_Coupon as Nothing.
                ' Other failures, such as database errors, are not caught here.
                couponId = New Guid(Convert.ToString(Connection.ExecuteScalar(sSql, New DbParameter() {New SqlClient.SqlParameter("@ButtonId", Me.ID)})))
                m_Coupon = New Coupon(couponId)
                m_Coupon.Load()
            Catch ex As System.FormatException
                m_Coupon = Nothing
                Throw New System.Exception("There is no matching Coupon to ButtonId")
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Saves the Button and if indicated, all of the aggregate
    ''' classes beneath this Button
    ''' </summary>
    ''' <param name="SaveAll">Indicates whether or not to save
    ''' the metadata objects below this Button.</param>
    ''' <remarks>
    ''' This method overrides the parent Save method called "Save"
    ''' and causes the save for the properties and modifiers to be
    ''' handled from the button.
    ''' </remarks>
    Public Overrides Function Save(Optional ByVal SaveAll As Boolean = True) As Boolean
        ' The properties are saved before the base save writes the button row. That way the
        ' ButtonPropertyId bound to PropertiesID points at a stored properties record.
        SaveProperties()

        Return MyBase.Save(SaveAll)
    End Function

    ''' <summary>
    ''' Saves associated objects for this Button
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub SaveAssociatedObjects()
        MyBase.SaveAssociatedObjects()

        SaveModifiers()
    End Sub

    ''' <summary>
    ''' Saves the Properties for this Button
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Public Sub SaveProperties()
        If m_ButtonProperties Is Nothing Then
            m_ButtonProperties = New ButtonProperties
        End If

        'Save Default Button Property to this Button 
        m_ButtonProperties.DefaultColor = Me.Properties.DefaultColor
        m_ButtonProperties.Save(True)

    End Sub

    ''' <summary>
    ''' Saves the Modifiers for this Button
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SaveModifiers()

        'If the NotProcessModifierFlag is not set then save the modifiers
        If m_NotProcessModifierFlag = False Then
            ' Saving is skipped while NotProcessModifierFlag is True. Passing Me.ID keys each
            ' saved modifier row to this button. If the modifiers were never read,
            ' Me.Modifiers loads them first.
            Me.Modifiers.Save(Me.ID, True)
        End If
        m_NotProcessModifierFlag = False 'Reset the flag

    End Sub

    ''' <summary>
    ''' Returns a Delete Query Info for all systems in this class without assuming the system 
    ''' has been loaded.
    ''' </summary>
    ''' <param name="ParameterSuffix">Suffix that is appended to the end of 
    ''' parameter names to ensure the delete query info contains distinct 
    ''' parameter names (required for QueryInfo.Append method)</param>
    ''' <returns>Proper delete query info for this system</returns>
    ''' <remarks></remarks>
    Public Overrides Function GetDeleteQueryInfo(Optional ByVal ParameterSuffix As String = "") As QueryInfo

        Dim qi As QueryInfo
        Dim modifierQueryInfo As QueryInfo = Nothing
        Dim propertiesQueryInfo As QueryInfo = Nothing

        qi = MyBase.GetDeleteQueryInfo(ParameterSuffix)
        modifierQueryInfo = New QueryInfo()

        'Basebutton might not have a BaseButtonProperty, Only actual modified button will have a BaseButtonProperty
        If Not Properties Is Nothing Then
            ' The "BP" prefix keeps the properties parameter names distinct from the button's
            ' own when the two are combined. For example, suffix "1" gives @ButtonId1 for the
            ' button and "BP1"-suffixed names for the properties.
            propertiesQueryInfo = Properties.GetDeleteQueryInfo("BP" & ParameterSuffix)
        End If


        ' No @ButtonId parameter is added in this method. The value for @ButtonId plus the
        ' suffix has to come from the query info appended below.
        modifierQueryInfo.Queries.Add("DELETE FROM [MELVAVEL.Buttons.Modifiers.Buttons] WHERE ButtonId = @ButtonId" & ParameterSuffix)
        modifierQueryInfo.Queries.Add("DELETE FROM [MELVAVEL.Buttons.Modifiers] WHERE ButtonId = @ButtonId" & ParameterSuffix)

        ' The order of the combined delete is: modifier link rows, then modifier rows, then
        ' the button's own delete queries, then the properties record. Rows that refer to the
        ' ButtonId are removed before the button row itself.
        modifierQueryInfo.Append(qi)
        If Not propertiesQueryInfo Is Nothing Then
            modifierQueryInfo.Append(propertiesQueryInfo)
        End If

        Return modifierQueryInfo

    End Function

    ''' <summary>
    ''' Clears internal fields after the object has been deleted
    ''' </summary>
    Public Overrides Sub OnDeleted()
        MyBase.OnDeleted()

        'Clear fields after the object has been deleted
        m_ButtonProperties = Nothing
        m_Modifiers = Nothing
    End Sub

    ''' <summary>
    ''' Dumps the contents of the object to a string
    ''' </summary>
    ''' <returns></returns>
    Public Overrides Function DumpObject(Optional ByVal Indent As Integer = 0) As String
        Dim sb As New StringBuilder
        Dim strIndent As String = String.Empty

        ' Indent is the number of leading spaces, so 4 gives "    ". Zero or a negative value
        ' gives no indent.
        If Indent > 0 Then
            strIndent = strIndent.PadLeft(Indent)
        End If

        sb.Append(MyBase.DumpObject(Indent))

        sb.AppendLine(strIndent & "---------------------------------")
        ' Properties never returns Nothing, so this dump always has a properties section, even
        ' if it is empty.
        sb.Append(Me.Properties.DumpObject(Indent))

        sb.AppendLine(strIndent & "---------------------------------")
        sb.Append(Me.Modifiers.Dump("Modifiers:", Indent))

        Return sb.ToString()
    End Function

    Public ReadOnly Property MasterScreenButtons() As DataObjectList(Of ScreenButton)
        Get
            'Lazy load MasterScreenButtons
            LoadMasterScreenButtons()
            Return m_MasterScreenButtons
        End Get
    End Property

    Public ReadOnly Property TieredScreenButtons() As DataObjectList(Of ScreenButton)
        Get
            'Lazy load TieredScreenButtons
            LoadTieredScreenButtons()
            Return m_TieredScreenButtons
        End Get
    End Property

#End Region

End Class
'End of Class Button

Public Class ButtonList(Of T As Button)
    Inherits NamedTimestampedObjectList(Of T)

    ''' <summary>
    ''' Gets a sub-list of the current list containing only Buttons
    ''' of the given type.
    ''' </summary>
    ''' <param name="ButtonType">Type of Buttons to place in the list.</param>
    ''' <returns>A ButtonList containing all Buttons of the given type.</returns>
    ''' <remarks></remarks>
    Public Function GetButtonsByType(ByVal ButtonType As DataObjects.Button.ButtonTypes) As ButtonList(Of T)
        ' Buttons are kept in their current list order, and the source list is not changed.
        Dim Scratch As Button
        Dim RetList As New ButtonList(Of T)()

        For Each Scratch In Me
            If (Scratch.ButtonType = ButtonType) Then
                RetList.Add(CType(Scratch, T))
            End If
        Next

        Return RetList
    End Function

    ''' <summary>
    ''' Gets a sub-list of the current list containing only Buttons
    ''' that are not disabled and are not coupons.
    ''' </summary>
    ''' <returns>A ButtonList containing all active Buttons.</returns>
    ''' <remarks></remarks>
    Public Shadows Function GetActive() As ButtonList(Of T)
        Dim Scratch As Button
        Dim RetList As New ButtonList(Of T)

        For Each Scratch In Me
            ' Unlike a plain disabled check, this also leaves out Coupon buttons, even when
            ' they are enabled.
            If Not Scratch.Disabled AndAlso Scratch.ButtonType <> Button.ButtonTypes.Coupon Then
                RetList.Add(CType(Scratch, T))
            End If
        Next

        Return RetList
    End Function

    ''' <summary>
    ''' Gets a sub-list of the current list containing only Disabled Buttons
    ''' </summary>
    ''' <returns>A ButtonList containing all Disabled Buttons.</returns>
    ''' <remarks></remarks>
    Public Shadows Function GetDisabled() As ButtonList(Of T)
        Dim RetList As New ButtonList(Of T)

        ' The base result is wrapped in a ButtonList so callers keep the button-specific
        ' filters, such as GetButtonsByType.
        RetList.AddRange(MyBase.GetDisabled())

        Return RetList
    End Function

    ''' <summary>
    ''' Gets a sub-list of the current list containing only
    ''' objects modified on or after the given date.
    ''' </summary>
    ''' <param name="TargetDate">Earliest modification date of any object to be added to the RetList</param>
    ''' <returns>A ButtonList containing all objects modified on or after TargetDate.</returns>
    ''' <remarks></remarks>
    Public Shadows Function GetModifiedSince(ByVal TargetDate As Date) As ButtonList(Of T)
        Dim RetList As New ButtonList(Of T)

        ' The base result is wrapped in a ButtonList so callers keep the button-specific
        ' filters, such as GetButtonsByType.
        RetList.AddRange(MyBase.GetModifiedSince(TargetDate))

        Return RetList
    End Function

End Class
