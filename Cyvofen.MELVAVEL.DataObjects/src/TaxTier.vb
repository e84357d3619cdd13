' Represents a tax tier stored in MELVAVEL.TaxTiers, with its tax levels and its per-tier tax
' settings for major and minor categories, menus, menu tax codes and item overrides. Each
' associated collection is loaded lazily on first property access by a Load method that queries by
' the tier's ID. When that ID is Guid.Empty the query is skipped and the collection stays empty.
' SaveAssociatedObjects writes the collections back, and the Copy methods rebuild them as new
' objects made from another tier's collections. The lookup functions resolve an item's settings
' from its minor category first, then its major category. MenuTaxesDictionary is built from
' MenuTaxes, so code that adds menus must update both.
Imports TorreTo.Data
Imports System.ComponentModel

Public Class TaxTier
    Inherits Tier(Of TaxLevel)

    ''' <summary>
    ''' Fixes how many levels CreateDefaults makes ("Tax 1" to "Tax 4") and which keys GetItemTaxes
    ''' always returns (1 to 4, seeded False).
    ''' </summary>
    Public Const TaxLevelCount As Integer = 4

#Region " Object Collections "

    <Description("Wrapper for the internal object collection"), Category("Default"), Browsable(True)>
    Public ReadOnly Property TaxLevels As DataObjectList(Of TaxLevel)
        Get
            ' Exposes the base tier's object collection. LoadTaxLevels fills it through the
            ' LoadObjectCollection override.
            Return Objects
        End Get
    End Property

    ''' <summary>
    ''' Keyed by major category number: CategoryNumber when loaded or copied, MajorCategory.Number
    ''' when created by the CreateDefaults methods. Nothing means not yet loaded.
    ''' </summary>
    Private m_MajorCategories As DataObjectDictionary(Of Integer, TaxTierMajorCategory) = Nothing
    <Category("Default"), Browsable(True)>
    <Description("Collection of Major Category Taxes")> _
     Public ReadOnly Property MajorCategories() As DataObjectDictionary(Of Integer, TaxTierMajorCategory)
        Get
            ' After one load the field is an empty dictionary rather than Nothing, even for an
            ' unsaved tier, so the getter does not query again.
            If m_MajorCategories Is Nothing Then
                LoadMajorCategories()
            End If
            Return m_MajorCategories
        End Get
    End Property

    ''' <summary>
    ''' Holds one TaxTierMenu per menu, grouped from MenuTax rows by LoadMenuTaxes.
    ''' </summary>
    Private m_MenuTaxes As DataObjectList(Of TaxTierMenu) = Nothing
    <Category("Default"), Browsable(True)>
    <Description("Collection of Menu Tax Flags")>
    Public ReadOnly Property MenuTaxes() As DataObjectList(Of TaxTierMenu)
        Get
            If m_MenuTaxes Is Nothing Then
                LoadMenuTaxes()
            End If
            Return m_MenuTaxes
        End Get
    End Property

    ''' <summary>
    ''' Built once from MenuTaxes and keyed by MenuID. LoadMenuTaxes and CopyMenuTaxes do not
    ''' rebuild it, so call LoadMenuTaxDictionary after either to keep the two views in step.
    ''' </summary>
    Private m_MenuTaxesDictionary As DataObjectDictionary(Of System.Guid, TaxTierMenu) = Nothing
    <Description("Menu taxes exposed as a dictionary by menu")> _
    <Browsable(True)> _
    <Category("Default")> _
    Public ReadOnly Property MenuTaxesDictionary() As DataObjectDictionary(Of System.Guid, TaxTierMenu)
        Get
            If m_MenuTaxesDictionary Is Nothing Then
                ' Reading MenuTaxes inside LoadMenuTaxDictionary also triggers the MenuTaxes load
                ' if it has not happened yet.
                LoadMenuTaxDictionary()
            End If
            Return m_MenuTaxesDictionary
        End Get
    End Property

    ''' <summary>
    ''' GetMenuTaxeCode reads this field directly and never triggers the load, so its behaviour
    ''' depends on whether this property has been read.
    ''' </summary>
    Private m_MenuTaxCodes As DataObjectList(Of TaxTierMenuTaxCodes) = Nothing
    <Description("Collection of Menu Tax Codes"), Category("Default"), Browsable(True)>
    Public ReadOnly Property MenuTaxeCodes() As DataObjectList(Of TaxTierMenuTaxCodes)
        Get
            If m_MenuTaxCodes Is Nothing Then
                Call LoadMenuTaxeCodes()
            End If
            Return m_MenuTaxCodes
        End Get
    End Property

    Private m_ItemOverrideTaxes As DataObjectList(Of ItemOverrideTax) = Nothing
    <Description("Collection of Item Override Taxes"), Browsable(True), Category("Default")>
    Public ReadOnly Property ItemOverrideTaxes() As DataObjectList(Of ItemOverrideTax)
        Get
            If m_ItemOverrideTaxes Is Nothing Then
                LoadItemOverrideTaxes()
            End If
            Return m_ItemOverrideTaxes
        End Get
    End Property

    ''' <summary>
    ''' Resets the list, then reads every ItemOverrideTax row whose TaxTierId equals this tier's ID.
    ''' The query comes from ItemOverrideTax's own QueryBuilder with a parameterized filter.
    ''' </summary>
    Public Sub LoadItemOverrideTaxes()

        ' Creating or clearing the list first means the property never returns Nothing after a
        ' load, even when no query runs.
        If m_ItemOverrideTaxes Is Nothing Then m_ItemOverrideTaxes = New DataObjectList(Of ItemOverrideTax) Else m_ItemOverrideTaxes.Clear(True)

        ' An unsaved tier has no rows to read, so the list is left empty.
        If Me.ID <> System.Guid.Empty Then
            Dim strQuery As String = String.Empty
            Dim oItem As New ItemOverrideTax
            Dim qb As QueryBuilder = oItem.QueryBuilder
            Dim taxTierParam As SqlClient.SqlParameter = Nothing

            qb.AppendWhere(qb.GetQualifiedColumn("TaxTierId") & " = @TaxTierId")
            taxTierParam = New System.Data.SqlClient.SqlParameter("@TaxTierId", Me.ID)

            strQuery = qb.GetSelectQuery()

            Using objData As DataTable = Me.Connection.ExecuteDataTable(strQuery, taxTierParam)
                For Each objRow As DataRow In objData.Rows
                    Dim oItemOverrideTaxes = New ItemOverrideTax
                    oItemOverrideTaxes.Fill(objRow)
                    ' The field was already set above, so this property read does not start a
                    ' nested reload.
                    ItemOverrideTaxes.Add(oItemOverrideTaxes)
                Next
            End Using
        End If

    End Sub

    ''' <summary>
    ''' Each row with Override True is saved and every other row is deleted, so clearing an override
    ''' removes its row. Reading the property loads the list first if it has not been loaded yet.
    ''' </summary>
    Public Sub SaveItemOverrideTaxes()
        For Each eitemoverridetaxes As ItemOverrideTax In ItemOverrideTaxes
            If eitemoverridetaxes.Override = True Then
                eitemoverridetaxes.Save(True)
            Else
                eitemoverridetaxes.Delete(True)
            End If
        Next
    End Sub

#End Region

#Region " Constructors "

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal TierName As String)
        MyBase.New(TierName)
    End Sub
    Public Sub New(ByVal TierID As System.Guid)
        MyBase.New(TierID)
    End Sub
    ''' <summary>
    ''' MyBase.New() is followed by Copy with CopyAll defaulting to True, so the base fields and the
    ''' tax levels, category taxes, menu taxes and menu tax codes are all copied as new objects.
    ''' </summary>
    Public Sub New(ByVal SourceTier As TaxTier)
        MyBase.New()
        Me.Copy(SourceTier)
    End Sub

    Friend Sub New(ByVal ThisConceptID As System.Guid, ByVal SourceTier As TaxTier)
        MyBase.New()
        Me.Copy(SourceTier)
        ' ConceptID is assigned after Copy, so the given concept is the one the new tier ends
        ' with, whatever Copy set.
        Me.ConceptID = ThisConceptID
    End Sub

#End Region

    ''' <summary>
    ''' Sets the name through the name constructor and assigns the concept. When CreateDefaultTaxes
    ''' is True it also adds the four default tax levels.
    ''' </summary>
    Friend Sub New(ByVal ThisConceptID As System.Guid, ByVal TierName As String, ByVal CreateDefaultTaxes As Boolean)
        Me.New(TierName)
        Me.ConceptID = ThisConceptID
        If CreateDefaultTaxes = True Then
            CreateDefaults()
        End If
    End Sub

    ''' <summary>
    ''' Appends levels numbered 1 to TaxLevelCount, named "Tax 1" and so on. TaxLevels is not
    ''' cleared first, so calling this on a tier that already has levels adds more.
    ''' </summary>
    Public Sub CreateDefaults()
        ' create the tax names
        Dim taxName As String = String.Empty
        For taxNum As Integer = 1 To TaxLevelCount
            taxName = "Tax " & taxNum.ToString
            Me.TaxLevels.Add(New TaxLevel(taxName, taxNum))
        Next

    End Sub

    ''' <summary>
    ''' Adds a TaxTierMajorCategory for each source category whose Number is not yet a key, with one
    ''' tax flag per current tax level, each set to TaxFlagDefault. Existing entries are left
    ''' unchanged. TaxLevels must be populated first, otherwise the new categories get no flags.
    ''' With IncludeMinors the minor pass runs for every major category, including existing ones.
    ''' </summary>
    Public Sub CreateDefaultsForNewMajorCategories(ByVal SourceMajorCategories As NamedTimestampedObjectList(Of MajorCategory), _
                                                   ByVal SalesButtonItemType As Integer, _
                                                   ByVal TaxFlagDefault As Boolean, Optional ByVal IncludeMinors As Boolean = False)
        Dim MajorCategoryTax As TaxTierMajorCategory = Nothing
        For Each m As MajorCategory In SourceMajorCategories

            ' The first read of MajorCategories loads this tier's saved categories, so only
            ' categories missing from the database are created.
            If Not Me.MajorCategories.TryGetValue(m.Number, MajorCategoryTax) Then
                MajorCategoryTax = New TaxTierMajorCategory(m, SalesButtonItemType)
                MajorCategoryTax.TaxTierID = Me.ID
                ' The FillTaxSettings overload is chosen by the type of Taxes. It clears that
                ' dictionary and adds one entry per level, keyed by TaxNumber.
                Me.FillTaxSettings(MajorCategoryTax.Taxes, m.ID, TaxFlagDefault)
                Me.MajorCategories.Item(m.Number) = MajorCategoryTax
            End If

            ' If We also want to include minor categories the call the sub to add those.

            If IncludeMinors = True Then
                CreateDefaultsForNewMinorCategories(m, SalesButtonItemType, TaxFlagDefault)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Ensures the major category entry exists, then adds a TaxTierMinorCategory for each minor
    ''' category number not already under it. Flags default to FlagDefault for every current tax
    ''' level, and existing minors keep their flags.
    ''' </summary>
    Public Sub CreateDefaultsForNewMinorCategories(ByVal MyMajorCategory As MajorCategory, _
                                                    ByVal SalesButtonItemType As Integer, _
                                                    ByVal TaxFlagDefault As Boolean)

        Dim MajorCategoryTax As TaxTierMajorCategory = Nothing

        ' A major category created here gets tax flags from the current TaxLevels, as in
        ' CreateDefaultsForNewMajorCategories.
        If Not Me.MajorCategories.TryGetValue(MyMajorCategory.Number, MajorCategoryTax) Then
            MajorCategoryTax = New TaxTierMajorCategory(MyMajorCategory, SalesButtonItemType)
            MajorCategoryTax.TaxTierID = Me.ID
            Me.FillTaxSettings(MajorCategoryTax.Taxes, MyMajorCategory.ID, TaxFlagDefault)
            Me.MajorCategories.Item(MyMajorCategory.Number) = MajorCategoryTax
        End If

        Dim MinorCategoryTax As TaxTierMinorCategory = Nothing

        For Each minCategory As MinorCategory In MyMajorCategory.MinorCategories

            ' MajorCategoryTax is non-Nothing here: it came either from the lookup or from the
            ' creation step above.
            If Not MajorCategoryTax.MinorCategories.TryGetValue(minCategory.Number, MinorCategoryTax) Then
                MinorCategoryTax = New TaxTierMinorCategory(minCategory, SalesButtonItemType)
                MinorCategoryTax.TaxTierID = Me.ID
                Me.FillTaxSettings(MinorCategoryTax.Taxes, minCategory.ID, TaxFlagDefault)
                MajorCategoryTax.MinorCategories.Item(minCategory.Number) = MinorCategoryTax
            End If

        Next
    End Sub

    ''' <summary>
    ''' Ensures each menu has a TaxTierMenu holding a MenuTax for every number in listTaxLevels, not
    ''' Me.TaxLevels. For example, a menu with taxes 1 and 2 and levels 1 to 4 gains taxes 3 and 4
    ''' set to DefaultTaxFlag, while 1 and 2 keep their flags.
    ''' </summary>
    Public Sub CreateDefaultsForMenus(ByVal listMenus As NamedTimestampedObjectList(Of Menu), _
                                      ByVal listTaxLevels As DataObjectList(Of TaxLevel), _
                                      ByVal DefaultTaxFlag As Boolean)

        For Each oMenu In listMenus
            Dim menuTaxList As TaxTierMenu = Nothing
            Dim oMenuTax As MenuTax = Nothing

            ' Reading the dictionary first also loads MenuTaxes, so menus already saved for this
            ' tier are found rather than duplicated.
            If Not Me.MenuTaxesDictionary.TryGetValue(oMenu.ID, menuTaxList) Then
                menuTaxList = New TaxTierMenu(Me.ID, oMenu.ID)
                Me.MenuTaxesDictionary(oMenu.ID) = menuTaxList
                ' The new entry goes into both the dictionary and the list; SaveMenuTaxes saves
                ' only the list.
                Me.MenuTaxes.Add(menuTaxList)
            End If

            For Each taxlevelnum In listTaxLevels
                oMenuTax = Nothing
                If Not menuTaxList.Taxes.TryGetValue(taxlevelnum.TaxNumber, oMenuTax) Then
                    menuTaxList.Taxes(taxlevelnum.TaxNumber) = New MenuTax(taxlevelnum.TaxNumber, DefaultTaxFlag)
                End If
            Next
        Next

    End Sub

#Region " Copy "

    ''' <summary>
    ''' The base copy always runs. When CopyAll is False only the base fields are copied, and the
    ''' associated collections stay as they were.
    ''' </summary>
    Public Overloads Sub Copy(ByVal SourceTier As TaxTier, Optional ByVal CopyAll As Boolean = True)
        MyBase.Copy(SourceTier, CopyAll)
        If SourceTier IsNot Nothing Then
            With SourceTier
                If CopyAll = True Then
                    CopyAssociatedObjects(SourceTier)
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Copies tax levels, category taxes, menu taxes and menu tax codes, in that order. Item
    ''' override taxes are not copied.
    ''' </summary>
    Public Sub CopyAssociatedObjects(ByVal SourceTier As TaxTier)
        If SourceTier IsNot Nothing Then
            CopyTaxLevels(SourceTier)
            CopyCategoryTaxes(SourceTier)
            CopyMenuTaxes(SourceTier)
            CopyMenuTaxCodes(SourceTier)
        End If
    End Sub

    ''' <summary>
    ''' Clears this tier's levels and adds a new TaxLevel built from each source level, so the two
    ''' tiers share no TaxLevel instances.
    ''' </summary>
    Public Sub CopyTaxLevels(ByVal SourceTier As TaxTier)
        If SourceTier IsNot Nothing Then
            With SourceTier
                Me.TaxLevels.Clear(True)
                For Each cpsTaxLevel As TaxLevel In .TaxLevels
                    Me.TaxLevels.Add(New TaxLevel(cpsTaxLevel))
                Next
            End With
        End If
    End Sub

    ''' <summary>
    ''' Reading Me.MajorCategories loads this tier's saved categories before they are cleared. Each
    ''' copy is re-keyed by its CategoryNumber instead of the source key.
    ''' </summary>
    Public Sub CopyCategoryTaxes(ByVal SourceTier As TaxTier)
        If SourceTier IsNot Nothing Then
            With SourceTier
                Me.MajorCategories.Clear(True)
                For Each id As Integer In SourceTier.MajorCategories.Keys
                    Me.MajorCategories.Add(SourceTier.MajorCategories.Item(id).CategoryNumber, New TaxTierMajorCategory(SourceTier.MajorCategories.Item(id)))
                Next
            End With
        End If
    End Sub

    ''' <summary>
    ''' Only the list is replaced; MenuTaxesDictionary still holds its earlier entries until
    ''' LoadMenuTaxDictionary runs.
    ''' </summary>
    Public Sub CopyMenuTaxes(ByVal SourceTier As TaxTier)
        If SourceTier IsNot Nothing Then
            With SourceTier
                Me.MenuTaxes.Clear(True)
                For Each cpsMenuTaxes As TaxTierMenu In .MenuTaxes
                    Me.MenuTaxes.Add(New TaxTierMenu(cpsMenuTaxes))
                Next
            End With
        End If
    End Sub

    ''' <summary>
    ''' Clears this tier's menu tax codes and adds a new TaxTierMenuTaxCodes built from each source
    ''' entry.
    ''' </summary>
    Public Sub CopyMenuTaxCodes(ByVal SourceTier As TaxTier)
        If SourceTier IsNot Nothing Then
            With SourceTier
                Me.MenuTaxeCodes.Clear(True)
                For Each cpsTaxeCode As TaxTierMenuTaxCodes In .MenuTaxeCodes
                    Me.MenuTaxeCodes.Add(New TaxTierMenuTaxCodes(cpsTaxeCode))
                Next
            End With
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Returns a flag for each tax number. Keys 1 to TaxLevelCount start False and are overwritten
    ''' by the first source that applies: the item's overrides, then minor category flags, then
    ''' major category flags. For example, no overrides, a minor category with {1: True, 2: False}
    ''' and 4 levels give {1: True, 2: False, 3: False, 4: False}. Because the indexer is used, a
    ''' source key outside 1 to 4 is added rather than ignored.
    ''' </summary>
    Public Function GetItemTaxes(ByVal SourceItem As Item) As Dictionary(Of Integer, Boolean)
        Dim ReturnTaxes As New Dictionary(Of Integer, Boolean)

        For taxLevel As Integer = 1 To TaxLevelCount
            ReturnTaxes.Add(taxLevel, False)
        Next

        ' When overrides are used, the category settings are not consulted at all.
        If SourceItem.UseTaxOverrides Then
            For Each key As Integer In SourceItem.TaxOverrides.Keys
                ReturnTaxes.Item(key) = SourceItem.TaxOverrides.Item(key).OverrideTax
            Next
        ElseIf SourceItem.MajorCategory IsNot Nothing AndAlso SourceItem.MinorCategory IsNot Nothing Then
            Dim NodeFound As Boolean = False
            Dim MajorCategory As TaxTierMajorCategory = Nothing
            If Me.MajorCategories.TryGetValue(SourceItem.MajorCategory.Number, MajorCategory) Then
                Dim MinorCategory As TaxTierMinorCategory = Nothing
                If MajorCategory.MinorCategories.TryGetValue(SourceItem.MinorCategory.Number, MinorCategory) Then
                    ' A minor category with no tax entries counts as not found, so the major
                    ' category flags apply instead.
                    If MinorCategory.Taxes.Count > 0 Then
                        NodeFound = True
                        For Each key As Integer In MinorCategory.Taxes.Keys
                            ReturnTaxes.Item(key) = MinorCategory.Taxes.Item(key).TaxFlag
                        Next
                    End If
                End If
                ' This also covers the case where the minor category number is missing under the
                ' major category.
                If NodeFound = False Then
                    For Each key As Integer In MajorCategory.Taxes.Keys
                        ReturnTaxes.Item(key) = MajorCategory.Taxes.Item(key).TaxFlag
                    Next
                End If
            End If
        Else
            ' Debug.Assert only fires in debug builds. Otherwise the all-False seed is returned.
            Debug.Assert(False, "Item is missing major/minor category")
        End If
        Return ReturnTaxes

    End Function

    ''' <summary>
    ''' Uses the minor category's UseDryAreaTaxRules when the minor entry exists, even if its Taxes
    ''' is empty, unlike GetItemTaxes. Otherwise it uses the major category's setting. It returns
    ''' False when the major entry is missing or the item lacks either category, and it ignores item
    ''' overrides.
    ''' </summary>
    Public Function GetItemDryAreaTaxRule(ByVal SourceItem As Item) As Boolean
        Dim ReturnUseDryareas As Boolean = False

        If SourceItem.MajorCategory IsNot Nothing AndAlso SourceItem.MinorCategory IsNot Nothing Then
            Dim MajorCategory As TaxTierMajorCategory = Nothing
            If Me.MajorCategories.TryGetValue(SourceItem.MajorCategory.Number, MajorCategory) Then
                Dim MinorCategory As TaxTierMinorCategory = Nothing
                If MajorCategory.MinorCategories.TryGetValue(SourceItem.MinorCategory.Number, MinorCategory) Then
                    ReturnUseDryareas = MinorCategory.UseDryAreaTaxRules
                Else
                    ReturnUseDryareas = MajorCategory.UseDryAreaTaxRules
                End If
            Else
                ReturnUseDryareas = False
            End If
        Else
            ReturnUseDryareas = False
        End If

        Return ReturnUseDryareas
    End Function

    ''' <summary>
    ''' Uses the same minor-then-major lookup as GetItemDryAreaTaxRule. It returns 0 when the item
    ''' lacks a category or the tier has no entry for its major category.
    ''' </summary>
    Public Function CheckOverrideSalesButtonType(ByVal SourceItem As Item) As Integer
        Dim SalesButtonType As Integer = 0
        If SourceItem.MajorCategory IsNot Nothing AndAlso SourceItem.MinorCategory IsNot Nothing Then
            Dim MajorCategory As TaxTierMajorCategory = Nothing
            If Me.MajorCategories.TryGetValue(SourceItem.MajorCategory.Number, MajorCategory) Then
                Dim MinorCategory As TaxTierMinorCategory = Nothing
                If MajorCategory.MinorCategories.TryGetValue(SourceItem.MinorCategory.Number, MinorCategory) Then
                    SalesButtonType = MinorCategory.SalesButtonItemType
                Else
                    SalesButtonType = MajorCategory.SalesButtonItemType
                End If
            End If
        End If
        Return SalesButtonType

    End Function

    ''' <summary>
    ''' Returns False when the menu has no TaxTierMenu in this tier or lacks the given tax number.
    ''' Reading MenuTaxesDictionary can trigger the menu tax load.
    ''' </summary>
    Public Function GetMenuTax(ByVal MenuID As Guid, ByVal TaxLevelNumber As Integer) As Boolean
        Dim blnMenuTax As Boolean = False
        Dim MenuTaxes As TaxTierMenu = Nothing
        If Me.MenuTaxesDictionary.TryGetValue(MenuID, MenuTaxes) Then
            Dim Tax As MenuTax = Nothing
            If MenuTaxes.Taxes.TryGetValue(TaxLevelNumber, Tax) Then
                blnMenuTax = Tax.TaxFlag
            End If
        End If
        Return blnMenuTax
    End Function


    ''' <summary>
    ''' Rebuilds TaxFlags from the tier's levels in TaxLevels order, keyed by TaxNumber. Empty
    ''' TaxLevels gives an empty dictionary, and two levels with the same TaxNumber make
    ''' Dictionary.Add throw.
    ''' </summary>
    Private Sub FillTaxSettings(ByRef TaxFlags As Dictionary(Of Integer, MajorCategoryTax), ByVal MyCategoryID As System.Guid, ByVal FlagDefault As Boolean)

        TaxFlags.Clear()
        For i As Integer = 0 To Me.TaxLevels.Count - 1
            Dim Tax As New MajorCategoryTax(MyCategoryID, Me.TaxLevels(i).TaxNumber, FlagDefault)
            TaxFlags.Add(Me.TaxLevels(i).TaxNumber, Tax)
        Next
    End Sub

    ''' <summary>
    ''' Same as the MajorCategoryTax overload, but builds MinorCategoryTax entries.
    ''' </summary>
    Private Sub FillTaxSettings(ByRef TaxFlags As Dictionary(Of Integer, MinorCategoryTax), ByVal MyCategoryID As System.Guid, ByVal FlagDefault As Boolean)
        TaxFlags.Clear()
        For i As Integer = 0 To Me.TaxLevels.Count - 1
            Dim Tax As New MinorCategoryTax(MyCategoryID, Me.TaxLevels(i).TaxNumber, FlagDefault)
            TaxFlags.Add(Me.TaxLevels(i).TaxNumber, Tax)
        Next
    End Sub

    ''' <summary>
    ''' Cached in a Shared field, so the builder is created once and then shared by every TaxTier
    ''' instance.
    ''' </summary>
    Protected Overrides ReadOnly Property BaseQueryBuilder() As QueryBuilder
        Get
            If m_QueryBuilder Is Nothing Then
                m_QueryBuilder = CreatePrivateQueryBuilder()
            End If
            Return m_QueryBuilder
        End Get
    End Property
    Private Shared m_QueryBuilder As QueryBuilder = Nothing
    Private Function CreatePrivateQueryBuilder() As QueryBuilder

        ' Starts from the base tier builder and adds this table plus schema rows pairing TaxTierId
        ' with ID (identity, object ID and search), TaxTierName with Name and TaxTierDescription
        ' with Description.
        Dim Q As New QueryBuilder(MyBase.BaseQueryBuilder)
        With Q

            .Table = "MELVAVEL.TaxTiers"
            .Schema.Rows.Add("TaxTierId", "ID", ColumnFlags.Identity_ObjectID_And_SearchColumn)
            .Schema.Rows.Add("TaxTierName", "Name")
            .Schema.Rows.Add("TaxTierDescription", "Description")

        End With

        Return Q

    End Function

    ''' <summary>
    ''' Reloads major categories, item overrides and menu taxes after the base load, even if they
    ''' were already loaded. Menu tax codes and the menu dictionary stay lazy.
    ''' </summary>
    Public Overrides Sub LoadAssociatedObjects()
        MyBase.LoadAssociatedObjects()
        LoadMajorCategories()
        LoadItemOverrideTaxes()
        LoadMenuTaxes()
    End Sub

    Protected Overrides Sub LoadObjectCollection()
        LoadTaxLevels()
    End Sub

    ''' <summary>
    ''' Ordering by TaxLevelNumber makes the TaxLevels list order follow the level numbers.
    ''' FillTaxSettings adds entries in that order.
    ''' </summary>
    Public Sub LoadTaxLevels()
        If m_Objects Is Nothing Then m_Objects = New DataObjectList(Of TaxLevel) Else m_Objects.Clear(True)
        If Me.ID <> System.Guid.Empty Then

            Dim strQuery As String = String.Empty
            Dim oTaxLevel As New TaxLevel
            Dim qb As QueryBuilder = oTaxLevel.QueryBuilder
            Dim taxTierParam As SqlClient.SqlParameter = Nothing
            qb.AppendWhere(qb.GetQualifiedColumn("TaxTierId") & " = @TaxTierID")
            qb.AppendOrderBy("TaxLevelNumber")
            taxTierParam = New System.Data.SqlClient.SqlParameter("@TaxTierID", Me.ID)

            strQuery = qb.GetSelectQuery()

            Using objData As DataTable = Me.Connection.ExecuteDataTable(strQuery, taxTierParam)
                For Each objRow As DataRow In objData.Rows
                    Dim oTaxLev As New TaxLevel
                    oTaxLev.Fill(objRow)
                    Me.TaxLevels.Add(oTaxLev)
                Next
            End Using
        End If

    End Sub

    ''' <summary>
    ''' Resets the dictionary, then reads this tier's major category rows keyed by CategoryNumber.
    ''' When LoadAssociatedObjects is True, each category's LoadAssociatedObjects runs before it is
    ''' added.
    ''' </summary>
    Public Sub LoadMajorCategories(Optional ByVal LoadAssociatedObjects As Boolean = False)
        If Me.m_MajorCategories Is Nothing Then Me.m_MajorCategories = New DataObjectDictionary(Of Integer, TaxTierMajorCategory) Else Me.m_MajorCategories.Clear(True)
        If MyBase.ID <> System.Guid.Empty Then

            Dim strQuery As String = String.Empty
            Dim obj As New TaxTierMajorCategory
            Dim qb As QueryBuilder = obj.QueryBuilder
            Dim taxTierParam As SqlClient.SqlParameter = Nothing

            qb.AppendWhere(qb.GetQualifiedColumn("TaxTierId") & " = @TaxTierId")
            taxTierParam = New SqlClient.SqlParameter("@TaxTierId", MyBase.ID)
            strQuery = qb.GetSelectQuery
            Using objData As DataTable = Me.Connection.ExecuteDataTable(strQuery, taxTierParam)
                For Each objRow As DataRow In objData.Rows
                    Dim objMajorCategoryTaxes As New TaxTierMajorCategory
                    objMajorCategoryTaxes.Fill(objRow)
                    If LoadAssociatedObjects Then
                        objMajorCategoryTaxes.LoadAssociatedObjects()
                    End If
                    Me.MajorCategories.Add(objMajorCategoryTaxes.CategoryNumber, objMajorCategoryTaxes)
                Next
            End Using

        End If
    End Sub

    ''' <summary>
    ''' Rows are grouped into one TaxTierMenu only while consecutive rows share a MenuID. A new
    ''' group starts whenever the MenuID differs from the previous row. The query orders rows by MenuId.
    ''' </summary>
    Public Sub LoadMenuTaxes()
        If Me.m_MenuTaxes Is Nothing Then Me.m_MenuTaxes = New DataObjectList(Of TaxTierMenu) Else Me.m_MenuTaxes.Clear(True)

        If Me.ID <> System.Guid.Empty Then
            Dim strQuery As String = String.Empty
            Dim oMenuTaxes As New MenuTax
            Dim qb As QueryBuilder = oMenuTaxes.QueryBuilder
            Dim taxTierParam As SqlClient.SqlParameter = Nothing
            ' Placeholder with an empty MenuID, so the first row with a real MenuID starts a new
            ' group. The placeholder itself is never added to the list.
            Dim CurrMenuTaxObj As New TaxTierMenu(System.Guid.Empty, System.Guid.Empty)

            qb.AppendWhere(qb.GetQualifiedColumn("TaxTierId") & " = @TaxTierId")
            qb.AppendOrderBy("MenuId")
            taxTierParam = New System.Data.SqlClient.SqlParameter("@TaxTierId", Me.ID)

            strQuery = qb.GetSelectQuery()

            ' For example, rows (A,1), (A,2), (B,1) become two TaxTierMenu objects: A with taxes 1
            ' and 2, and B with tax 1.
            Using objData As DataTable = Me.Connection.ExecuteDataTable(strQuery, taxTierParam)
                For Each objRow As DataRow In objData.Rows
                    Dim omenutax As New MenuTax
                    omenutax.Fill(objRow)
                    If omenutax.MenuID = CurrMenuTaxObj.MenuID Then
                        ' Assigning by tax number means a repeated number for the same menu keeps
                        ' the last row read.
                        CurrMenuTaxObj.Taxes.Item(omenutax.Number) = omenutax
                    Else
                        CurrMenuTaxObj = New TaxTierMenu(omenutax.TaxTierID, omenutax.MenuID)
                        CurrMenuTaxObj.Taxes.Item(omenutax.Number) = omenutax
                        Me.m_MenuTaxes.Add(CurrMenuTaxObj)
                    End If
                Next
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Joins MELVAVEL.Menus to get each menu's name and keep only menus in this tier's concept.
    ''' Me.Concept must therefore resolve.
    ''' </summary>
    Public Sub LoadMenuTaxeCodes()
        If Me.m_MenuTaxCodes Is Nothing Then m_MenuTaxCodes = New DataObjectList(Of TaxTierMenuTaxCodes) Else m_MenuTaxCodes.Clear(True)
        If Me.ID <> System.Guid.Empty Then
            Dim strQuery As String = String.Empty
            Dim oMenuTaxCodes As New TaxTierMenuTaxCodes
            Dim qb As QueryBuilder = oMenuTaxCodes.QueryBuilder
            Dim queryParams As New List(Of System.Data.SqlClient.SqlParameter)
            Dim sbJoin As New System.Text.StringBuilder
            Dim oMenuTaxCodeVals As TaxTierMenuTaxCodes
            ' Build the join statement.

            qb.Schema.Rows.Add("[MELVAVEL.Menus].MenuName as 'MenuName'", "MenuName", ColumnFlags.Search)
            ' The joined Menus name is added as a searchable column and MenuName is also flagged
            ' SortOrder. Both rows are added to this call's builder after it is taken from
            ' oMenuTaxCodes.
            qb.Schema.Rows.Add("MenuName", "MenuName", ColumnFlags.SortOrder)

            ' The alias is set before the join text is built, so GetQualifiedColumn("MenuId") in
            ' the join and the TaxTierId filter both use it.
            qb.TableAlias = "taxcode"
            sbJoin.Append("INNER JOIN [MELVAVEL.Menus] ON [MELVAVEL.Menus].MenuId = ")
            sbJoin.Append(qb.GetQualifiedColumn("MenuId"))
            qb.AppendJoin(sbJoin.ToString())

            qb.AppendWhere(qb.GetQualifiedColumn("TaxTierId") & " = @TaxTierId")
            qb.AppendWhere(qb.GetQualifiedColumn("[MELVAVEL.Menus].ConceptId") & " = @ConceptId")
            queryParams.Add(New System.Data.SqlClient.SqlParameter("@TaxTierId", Me.ID))
            queryParams.Add(New System.Data.SqlClient.SqlParameter("@ConceptId", Me.Concept.ID))

            strQuery = qb.GetSelectQuery()

            Using dtMenuTaxCodes = Me.Connection.ExecuteDataTable(strQuery, queryParams.ToArray)
                For Each menutaxcodeRows As DataRow In dtMenuTaxCodes.Rows
                    oMenuTaxCodeVals = New TaxTierMenuTaxCodes()
                    oMenuTaxCodeVals.MenuID = menutaxcodeRows("MenuID")
                    oMenuTaxCodeVals.MenuName = menutaxcodeRows("MenuName")
                    ' A NULL TaxCode becomes 1 through checkDBNull.
                    oMenuTaxCodeVals.TaxCode = checkDBNull(menutaxcodeRows("TaxCode"))
                    ' Loaded rows get a non-empty TaxTierID, so SaveMenuTaxCodes does not insert
                    ' them again unless InsertStatus is set.
                    oMenuTaxCodeVals.TaxTierID = Me.ID
                    m_MenuTaxCodes.Add(oMenuTaxCodeVals)
                Next
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Returns the menu's tax code, defaulting to 1. Once the list is loaded, the first matching
    ''' entry is used and a missing menu gives 1. Otherwise a direct query by tier and menu runs,
    ''' without the concept join, and a missing row or NULL code gives 1. An unsaved tier always
    ''' gets 1.
    ''' </summary>
    Public Function GetMenuTaxeCode(ByVal MenuId As System.Guid) As Integer
        Dim intTaxeCode As Integer = 1

        ' if the list is populated check line by line.
        If Me.m_MenuTaxCodes IsNot Nothing Then
            For Each taxCodeLine As TaxTierMenuTaxCodes In Me.m_MenuTaxCodes
                If taxCodeLine.MenuID = MenuId Then
                    intTaxeCode = taxCodeLine.TaxCode
                    Exit For
                End If
            Next
        Else
            ' Otherwise we just want to run a quick simple query to return the value.

            If Me.ID <> System.Guid.Empty Then
                Dim strQuery As String = String.Empty
                Dim oMenuTaxCodes As New TaxTierMenuTaxCodes
                Dim qb As QueryBuilder = oMenuTaxCodes.QueryBuilder
                Dim queryParams As New List(Of System.Data.SqlClient.SqlParameter)
                Dim sbJoin As New System.Text.StringBuilder
                qb.AppendWhere(qb.GetQualifiedColumn("TaxTierId") & " = @TaxTierId")
                qb.AppendWhere(qb.GetQualifiedColumn("MenuId") & " = @MenuId")
                queryParams.Add(New System.Data.SqlClient.SqlParameter("@TaxTierId", Me.ID))
                queryParams.Add(New System.Data.SqlClient.SqlParameter("@MenuId", MenuId))

                strQuery = qb.GetSelectQuery()

                Using dtMenuTaxCodes = Me.Connection.ExecuteDataTable(strQuery, queryParams.ToArray)
                    If dtMenuTaxCodes.Rows.Count > 0 Then
                        intTaxeCode = checkDBNull(dtMenuTaxCodes.Rows(0)("TaxCode"))
                    End If
                End Using
            End If

        End If

        Return intTaxeCode
    End Function

    ''' <summary>
    ''' Maps DBNull to 1 and converts any other value with CInt, which throws for values that cannot
    ''' convert to Integer.
    ''' </summary>
    Private Function checkDBNull(ByVal val As Object) As Integer
        Dim iReturn As Integer = 0
        If IsDBNull(val) Then
            iReturn = 1
        Else
            iReturn = CInt(val)
        End If
        Return iReturn
    End Function

#Region " Associated Objects "

    ''' <summary>
    ''' Replaces the tier's sites with the Site rows whose TaxTierId is this tier's ID, ordered by
    ''' SiteNumber. An unsaved tier gets an empty list.
    ''' </summary>
    Public Overrides Sub LoadSites()
        If m_Sites Is Nothing Then m_Sites = New NamedTimestampedObjectList(Of Site)() Else m_Sites.Clear(True)
        If Me.ID <> System.Guid.Empty Then

            Dim strQuery As String = String.Empty
            Dim oSite As New Site
            Dim qb As QueryBuilder = oSite.QueryBuilder
            Dim taxTierParam As SqlClient.SqlParameter = Nothing
            qb.AppendWhere(qb.GetQualifiedColumn("TaxTierId") & " = @TaxTierID")
            qb.AppendOrderBy("SiteNumber")
            taxTierParam = New System.Data.SqlClient.SqlParameter("@TaxTierID", Me.ID)

            strQuery = qb.GetSelectQuery()

            Using objData As DataTable = Me.Connection.ExecuteDataTable(strQuery, taxTierParam)
                For Each objRow As DataRow In objData.Rows
                    Dim objSite As New Site
                    objSite.Fill(objRow)
                    m_Sites.Add(objSite)
                Next
            End Using
        End If

    End Sub

    Public Sub LoadMenuTaxDictionary()
        If Me.m_MenuTaxesDictionary Is Nothing Then Me.m_MenuTaxesDictionary = New DataObjectDictionary(Of System.Guid, TaxTierMenu) Else Me.m_MenuTaxesDictionary.Clear(True)
        For Each obj As TaxTierMenu In MenuTaxes
            ' Adds entries by MenuID in list order.
            Me.m_MenuTaxesDictionary.Add(obj.MenuID, obj)
        Next
    End Sub

    ''' <summary>
    ''' Saves the base, then menu taxes, major categories, item overrides and menu tax codes. Menu
    ''' taxes, major categories and menu tax codes are skipped when never loaded, but
    ''' SaveItemOverrideTaxes loads overrides first. Tax levels are not saved here; SaveTaxLevels
    ''' does that.
    ''' </summary>
    Public Overrides Sub SaveAssociatedObjects()

        MyBase.SaveAssociatedObjects()

        SaveMenuTaxes()

        SaveMajorCategories()

        SaveItemOverrideTaxes()

        SaveMenuTaxCodes()

    End Sub

    ''' <summary>
    ''' Collections never loaded stay Nothing and are left untouched in the database.
    ''' </summary>
    Public Sub SaveMenuTaxes()
        If Me.m_MenuTaxes IsNot Nothing Then
            Me.m_MenuTaxes.Save(Me.ID, False)
        End If
    End Sub
    Public Sub SaveMajorCategories()
        If Me.m_MajorCategories IsNot Nothing Then
            Me.m_MajorCategories.Save(Me.ID, False)
        End If
    End Sub

    ''' <summary>
    ''' New entries (empty TaxTierID) take this tier's ID and are inserted, entries with
    ''' InsertStatus True are inserted, and other entries are saved only when IsDirty. A clean,
    ''' already-saved entry causes no database call.
    ''' </summary>
    Public Sub SaveMenuTaxCodes()
        If Me.m_MenuTaxCodes IsNot Nothing Then
            For Each TaxTierMenuTaxCodeVal As TaxTierMenuTaxCodes In Me.m_MenuTaxCodes
                If TaxTierMenuTaxCodeVal.TaxTierID = System.Guid.Empty Then
                    TaxTierMenuTaxCodeVal.TaxTierID = Me.ID
                    InsertIntoMenuTaxCodes(TaxTierMenuTaxCodeVal)
                Else
                    If TaxTierMenuTaxCodeVal.InsertStatus = True Then
                        InsertIntoMenuTaxCodes(TaxTierMenuTaxCodeVal)
                    Else
                        If TaxTierMenuTaxCodeVal.IsDirty = True Then
                            TaxTierMenuTaxCodeVal.Save(True)
                        End If
                    End If
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Runs one parameterized INSERT through ExecuteTransaction. It always uses Me.ID for the tier,
    ''' not the entry's TaxTierID.
    ''' </summary>
    Private Sub InsertIntoMenuTaxCodes(ByVal taxcode As TaxTierMenuTaxCodes)
        If taxcode IsNot Nothing Then
            Dim strQuery As New List(Of String)
            Dim parms As New List(Of System.Data.SqlClient.SqlParameter)
            strQuery.Add("INSERT INTO [MELVAVEL.TaxTiers.Menu.TaxeCode] (TaxTierId, MenuId, TaxCode) VALUES ( @TaxTierId, @MenuId, @TaxCode )")
            parms.Add(New SqlClient.SqlParameter("@TaxTierId", Me.ID))
            parms.Add(New SqlClient.SqlParameter("@MenuId", taxcode.MenuID))
            parms.Add(New SqlClient.SqlParameter("@TaxCode", taxcode.TaxCode))
            Me.Connection.ExecuteTransaction(strQuery, parms.ToArray)
        End If
    End Sub

#End Region

#Region " Save "

    ''' <summary>
    ''' Saves the tax levels through the base object collection save.
    ''' </summary>
    Public Sub SaveTaxLevels()
        MyBase.SaveObjectCollection()
    End Sub

#End Region

#Region " Delete "

    Public Overrides Function GetDeleteQueryInfo(Optional ByVal ParameterSuffix As String = "") As QueryInfo

        Dim objQI As QueryInfo = MyBase.GetDeleteQueryInfo(ParameterSuffix)

        Dim DeleteTaxes As New QueryInfo
        DeleteTaxes.Queries.Add("DELETE FROM [MELVAVEL.TaxTiers.MajorCategory.Taxes] WHERE TaxTierId = @TaxTierId" & ParameterSuffix)
        DeleteTaxes.Queries.Add("DELETE FROM [MELVAVEL.TaxTiers.MajorCategories] WHERE TaxTierId = @TaxTierId" & ParameterSuffix)
        DeleteTaxes.Queries.Add("DELETE FROM [MELVAVEL.TaxTiers.MinorCategory.Taxes] WHERE TaxTierId = @TaxTierId" & ParameterSuffix)
        DeleteTaxes.Queries.Add("DELETE FROM [MELVAVEL.TaxTiers.MinorCategories] WHERE TaxTierId = @TaxTierId" & ParameterSuffix)
        DeleteTaxes.Queries.Add("DELETE FROM [MELVAVEL.TaxTiers.Menu.Taxes] WHERE TaxTierId = @TaxTierId" & ParameterSuffix)
        DeleteTaxes.Queries.Add("DELETE FROM [MELVAVEL.TaxTiers.TaxLevels] WHERE TaxTierId = @TaxTierId" & ParameterSuffix)

        DeleteTaxes.Append(objQI)

        Return DeleteTaxes

    End Function

    ''' <summary>
    ''' Clears the cached major categories, menu taxes and sites so the next access reloads them.
    ''' Only these three caches are reset.
    ''' </summary>
    Public Overrides Sub OnDeleted()
        MyBase.OnDeleted()
        m_MajorCategories = Nothing
        m_MenuTaxes = Nothing
        m_Sites = Nothing
    End Sub

#End Region

#Region " Dump "

    ''' <summary>
    ''' Appends the base dump and then the major category and menu tax dumps. Reading those
    ''' properties can trigger database loads.
    ''' </summary>
    Public Overrides Function DumpObject(Optional ByVal Indent As Integer = 0) As String
        Dim objBuilder As New Text.StringBuilder
        Dim strPad As String = String.Empty
        If Indent > 0 Then strPad = strPad.PadLeft(Indent)

        objBuilder.Append(MyBase.DumpObject(Indent))
        objBuilder.Append(MajorCategories.Dump("Major Categories:", Indent))
        objBuilder.Append(MenuTaxes.Dump("Menu Taxes:", Indent))
        Return objBuilder.ToString()
    End Function

#End Region

End Class
