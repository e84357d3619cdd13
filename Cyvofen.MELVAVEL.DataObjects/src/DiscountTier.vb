' Models a discount tier. It holds the tier's numbered discount levels, which are the inherited
' object collection. It also holds the per-category discount flags that apply to items under the
' tier, keyed by major category number. Discount levels load by tier ID. Major categories load on
' first use from every major category of the tier's concept, and each is wrapped in a
' DiscountTierMajorCategory that loads its own discounts and minor categories. GetItemDiscounts
' resolves an item's flag for each level, taking item overrides first, then minor category
' discounts, then major category discounts. Saving and deleting pass through the same objects, and
' child rows are queued for deletion before the tier row.
Option Strict On
Imports TorreTo.Data
Imports System.Text
Imports System.Data.SqlClient

''' <summary>
''' Represents a discount tier - the discount values are represented as unique
''' objects that can be contained within any discount tier.  A discount tier
''' exists for a single concept, although it is possible that multiple tiers
''' could exist for a single concept.
''' </summary>
''' <remarks></remarks>
Public Class DiscountTier
    Inherits Tier(Of DiscountLevel)

#Region " Member Variables "

    ''' <summary>
    ''' Fixes the level numbers 1 through 15 used by CreateDefaults and by the initial result of
    ''' GetItemDiscounts.
    ''' </summary>
    Public Const DiscountLevelCount As Integer = 15

    ''' <summary>
    ''' Stays Nothing until MajorCategories is first read or LoadMajorCategories runs, so Nothing
    ''' means not yet loaded rather than empty.
    ''' </summary>
    Private m_MajorCategories As DataObjectDictionary(Of Integer, DiscountTierMajorCategory) = Nothing

    ''' <summary>
    ''' Shared by every DiscountTier instance and built once, on the first read of BaseQueryBuilder.
    ''' </summary>
    Private Shared m_QueryBuilder As QueryBuilder = Nothing

#End Region ' Member Variables

#Region " Object Collections "

    <System.ComponentModel.Browsable(True), _
        System.ComponentModel.Description("Wrapper for the internal object collection"), _
        System.ComponentModel.Category("Default")> _
    Public ReadOnly Property DiscountLevels() As DataObjectList(Of DiscountLevel)
        Get
            ' Exposes the inherited object collection under a typed name, so the discount levels
            ' and the base collection are the same list.
            Return Me.Objects
        End Get
    End Property

    ''' <summary>
    ''' Maps the Major Category Number to a DiscountTierMajorCategory object
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property MajorCategories() As DataObjectDictionary(Of Integer, DiscountTierMajorCategory)
        Get
            ' The first read queries the database using the ConceptID current at that moment;
            ' later changes to ConceptID do not reload until LoadMajorCategories is called again.
            If (m_MajorCategories Is Nothing) Then
                LoadMajorCategories()
            End If
            Return m_MajorCategories
        End Get
    End Property

#End Region ' Object Collections

#Region " Constructors "

    Public Sub New()
        MyBase.New()
    End Sub
    Public Sub New(ByVal TierName As String)
        MyBase.New(TierName)
    End Sub
    Public Sub New(TierID As Guid)
        MyBase.New(TierID)
    End Sub
    ''' <summary>
    ''' Creates a copy of the specified discount tier
    ''' </summary>
    ''' <param name="SourceTier"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal SourceTier As DiscountTier)
        ' A full copy (CopyAll True), so the discount levels and major categories are rebuilt as
        ' new objects rather than shared with SourceTier.
        Me.Copy(SourceTier, True)
    End Sub

    ''' <summary>
    ''' Creates a copy of the specified discount tier
    ''' </summary>
    ''' <param name="ThisConceptID"></param>
    ''' <param name="SourceTier"></param>
    ''' <remarks></remarks>
    Friend Sub New(ByVal ThisConceptID As Guid, ByVal SourceTier As DiscountTier)
        Me.Copy(SourceTier, True)
        ' Assigned after the copy, so it replaces any concept the copy brought; the copied major
        ' categories are kept as they are and are not reloaded for the new concept.
        Me.ConceptID = ThisConceptID
    End Sub
    Friend Sub New(ByVal ThisConceptID As Guid, _
                         ByVal TierName As String, _
                         ByVal CreateDefaultDiscounts As Boolean)
        Me.New(TierName)
        Me.ConceptID = ThisConceptID
        If (CreateDefaultDiscounts = True) Then
            ' Only adds levels to the list in memory; nothing is written until the tier is saved.
            Me.CreateDefaults()
        End If
    End Sub

#End Region ' Constructors

#Region " Create default discount levels "

    ''' <summary>
    ''' Appends levels without clearing, so calling it on a tier that already has levels adds 15
    ''' more; level 3, for example, is named "Discount 3" with number 3.
    ''' </summary>
    Public Sub CreateDefaults()
        Dim FormatName As String = String.Empty

        For DiscountLevel As Integer = 1 To Me.DiscountLevelCount
            FormatName = "Discount " + DiscountLevel.ToString()
            Me.DiscountLevels.Add(New DiscountLevel(FormatName, DiscountLevel))
        Next

    End Sub

#End Region ' Create default discount levels

#Region " Copy Methods "

    ''' <summary>
    ''' The base copy runs first, then the associated collections are copied only when CopyAll is
    ''' True; a Nothing source is passed to the base copy and the rest is skipped.
    ''' </summary>
    Public Overloads Sub Copy(ByVal SourceTier As DiscountTier, Optional ByVal CopyAll As Boolean = True)
        MyBase.Copy(SourceTier, CopyAll)
        If (Not SourceTier Is Nothing) Then
            With SourceTier
            End With
            If (CopyAll = True) Then
                Me.CopyAssociatedObjects(SourceTier)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies the discount levels first, then the major categories with their discounts and minor
    ''' categories.
    ''' </summary>
    Public Overloads Sub CopyAssociatedObjects(ByVal SourceTier As DiscountTier)
        If (Not SourceTier Is Nothing) Then
            Me.CopyDiscountLevels(SourceTier)
            Me.CopyDiscounts(SourceTier)
        End If
    End Sub

    Public Sub CopyDiscountLevels(ByVal SourceTier As DiscountTier)
        If (Not SourceTier Is Nothing) Then
            With SourceTier
                ' Clears before copying, so the result mirrors the source list; each level is
                ' duplicated through the DiscountLevel copy constructor.
                Me.DiscountLevels.Clear(True)
                For Each DiscountLevel As DiscountLevel In .DiscountLevels
                    Me.DiscountLevels.Add(New DiscountLevel(DiscountLevel))
                Next
            End With
        End If
    End Sub

    Public Sub CopyDiscounts(ByVal SourceTier As DiscountTier)
        If (Not SourceTier Is Nothing) Then
            With SourceTier
                ' Reading MajorCategories on either tier can trigger a database load before the
                ' clear. Each entry is then re-keyed by the copied object's CategoryNumber, which
                ' matches the key that LoadMajorCategories uses.
                Me.MajorCategories.Clear(True)
                For Each MinorCategoryNumber As Integer In SourceTier.MajorCategories.Keys
                    Me.MajorCategories.Add(SourceTier.MajorCategories(MinorCategoryNumber).CategoryNumber, New DiscountTierMajorCategory(SourceTier.MajorCategories(MinorCategoryNumber)))
                Next
            End With
        End If
    End Sub

#End Region ' Copy Methods

#Region " GetDiscounts "

    ''' <summary>
    ''' Returns a flag for each discount level, defaulting to False. Example: an item with no
    ''' overrides, major 3 and minor 12, where this tier's minor 12 has discounts {2: True}, yields
    ''' level 2 True and every other level False, and major 3's own flags are ignored.
    ''' </summary>
    Public Function GetItemDiscounts(ByVal SourceItem As Item) As Dictionary(Of Integer, Boolean)
        Dim ReturnValue As New Dictionary(Of Integer, Boolean)

        ' Initialize all levels to false
        For DiscountLevel As Integer = 1 To Me.DiscountLevelCount
            ' Pre-filling 1 to 15 guarantees those keys exist. Later assignments through the
            ' indexer also add any key outside that range, so the result can hold more than 15
            ' entries.
            ReturnValue.Add(DiscountLevel, False)
        Next

        ' When overrides are on, category discounts are not consulted at all, and levels absent
        ' from the overrides stay False.
        If (SourceItem.UseDiscountOverrides = True) Then
            For Each DiscountLevel As Integer In SourceItem.DiscountOverrides.Keys
                ReturnValue(DiscountLevel) = SourceItem.DiscountOverrides(DiscountLevel).OverrideDiscount
            Next
        Else
            If (Not SourceItem.MajorCategory Is Nothing AndAlso Not SourceItem.MinorCategory Is Nothing) Then
                ' First, see if this tier contains the major/minor categories for this item
                Dim HasMinorCategory As Boolean = False
                Dim TierMajorCategory As DiscountTierMajorCategory = Nothing
                ' A major category that this tier does not hold leaves every level False.
                If (Me.MajorCategories.TryGetValue(SourceItem.MajorCategory.Number, TierMajorCategory) = True) Then
                    Dim TierMinorCategory As DiscountTierMinorCategory = Nothing
                    If (TierMajorCategory.MinorCategories.TryGetValue(SourceItem.MinorCategory.Number, TierMinorCategory) = True) Then
                        ' A minor category that is present but has no discount entries counts as
                        ' missing, so the major category's flags apply instead.
                        If (TierMinorCategory.Discounts.Count > 0) Then
                            HasMinorCategory = True
                            For Each DiscountLevel As Integer In TierMinorCategory.Discounts.Keys
                                ReturnValue(DiscountLevel) = TierMinorCategory.Discounts(DiscountLevel).DiscountFlag
                            Next
                        End If
                    End If

                    If (HasMinorCategory = False) Then
                        ' If no minor discounts for the item, then get the major discounts
                        For Each DiscountLevel As Integer In TierMajorCategory.Discounts.Keys
                            ReturnValue(DiscountLevel) = TierMajorCategory.Discounts(DiscountLevel).DiscountFlag
                        Next
                    End If
                End If ' Get Major Category from tier
            Else ' missing category number
                ' Debug.Assert acts only in debug builds; elsewhere the method quietly returns all
                ' levels False.
                Debug.Assert(False, "Item is missing major/minor category")
            End If
        End If

        Return ReturnValue
    End Function

#End Region ' GetDiscounts

#Region " QueryBuilder property "

    '''<summary>Returns a QueryBuilder initialized for multi-column select</summary>
    Protected Overrides ReadOnly Property BaseQueryBuilder() As QueryBuilder
        Get
            If (m_QueryBuilder Is Nothing) Then
                ' Built from the base builder once; after that every instance reuses the same
                ' object.
                m_QueryBuilder = CreatePrivateQueryBuilder()
            End If
            Return m_QueryBuilder
        End Get
    End Property

    Private Function CreatePrivateQueryBuilder() As QueryBuilder
        ' Starts from a copy of the base builder and adds this table and its columns on top.
        Dim ReturnValue As QueryBuilder = New QueryBuilder(MyBase.BaseQueryBuilder)
        With ReturnValue
            .Table = "MELVAVEL.DiscountTiers"
            ' Maps the ID property to DiscountTierId and flags it for use in WHERE clauses.
            .Schema.Rows.Add("DiscountTierId", "ID", ColumnFlags.AutoIncrement Or ColumnFlags.Where Or ColumnFlags.SelectWhere)
            .Schema.Rows.Add("DiscountTierName", "Name")
            .Schema.Rows.Add("DiscountTierDescription", "Description")
        End With
        Return ReturnValue
    End Function

#End Region ' QueryBuilder property

#Region " Load "

    ''' <summary>
    ''' Unlike the lazy MajorCategories property, this always re-queries the major categories after
    ''' the base loads.
    ''' </summary>
    Public Overrides Sub LoadAssociatedObjects()
        MyBase.LoadAssociatedObjects()
        Me.LoadMajorCategories()
    End Sub

    ''' <summary>
    ''' Base class method overload to load the collection of discount levels
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub LoadObjectCollection()
        ' Routes the base class's collection load to the discount level query.
        Me.LoadDiscountLevels()
    End Sub

    Public Sub LoadDiscountLevels()
        ' Reuses the existing list when there is one, so references already handed out see the
        ' reloaded contents.
        If (m_Objects Is Nothing) Then
            m_Objects = New DataObjectList(Of DiscountLevel)
        Else
            m_Objects.Clear(True)
        End If

        ' An unsaved tier with an empty ID keeps an empty list and runs no query.
        If (Me.ID <> Guid.Empty) Then
            Dim Command As String = String.Empty
            ' The instance is created only to obtain its QueryBuilder; the rows are then filtered
            ' to this tier and ordered by DiscountLevelNumber.
            Dim NewLevel As New DiscountLevel()
            Dim NewQueryBuilder As QueryBuilder = NewLevel.QueryBuilder
            Dim NewParameter As SqlParameter = Nothing

            With NewQueryBuilder
                .AppendWhere(.GetQualifiedColumn("DiscountTierId") & " = @DiscountTierID")
                .AppendOrderBy("DiscountLevelNumber")
                NewParameter = New SqlParameter("@DiscountTierID", Me.ID)
            End With

            Command = NewQueryBuilder.GetSelectQuery()

            ' Each returned row is filled into a fresh DiscountLevel and appended in query order.
            Using Result As DataTable = Me.Connection.ExecuteDataTable(Command, NewParameter)
                For Each DataRow As DataRow In Result.Rows
                    Dim NewDiscountLevel As New DiscountLevel()
                    NewDiscountLevel.Fill(DataRow)
                    Me.DiscountLevels.Add(NewDiscountLevel)
                Next
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Loads every major category of the concept, not only those with discounts in this tier, so
    ''' the dictionary covers the whole concept. The discount flags themselves load later, per
    ''' category.
    ''' </summary>
    Public Sub LoadMajorCategories(Optional ByVal LoadAssociatedObjects As Boolean = False)
        If (Me.m_MajorCategories Is Nothing) Then
            m_MajorCategories = New DataObjectDictionary(Of Integer, DiscountTierMajorCategory)
        Else
            m_MajorCategories.Clear(True)
        End If

        ' With an empty ConceptID the dictionary is left empty and no query runs.
        If (Me.ConceptID <> Guid.Empty) Then
            Dim Command As String = String.Empty
            Dim MajorCategory As New MajorCategory()
            Dim NewQueryBuilder As QueryBuilder = MajorCategory.QueryBuilder
            Dim ConceptParameters As SqlParameter = Nothing

            With NewQueryBuilder
                .AppendWhere(.GetQualifiedColumn("ConceptId") & " = @ConceptID")
                .AppendOrderBy("MajorCategoryNumber")
                ConceptParameters = New SqlParameter("@ConceptID", Me.ConceptID)
            End With

            Command = NewQueryBuilder.GetSelectQuery()

            Using Result As DataTable = Me.Connection.ExecuteDataTable(Command, ConceptParameters)
                For Each DocumentDataRow As DataRow In Result.Rows
                    Dim MajorCategoryItem As New MajorCategory()
                    Dim TierMajorCategoryItem As DiscountTierMajorCategory = Nothing
                    MajorCategoryItem.Fill(DocumentDataRow)
                    ' Wraps the master category with this tier's ID, so the wrapper can later load
                    ' the discounts for this tier.
                    TierMajorCategoryItem = New DiscountTierMajorCategory(Me.ID, MajorCategoryItem)
                    ' Keyed by the major category number, which is the key GetItemDiscounts looks
                    ' up from the item.
                    m_MajorCategories.Add(TierMajorCategoryItem.CategoryNumber, TierMajorCategoryItem)
                Next
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Loads the sites whose DiscountTierId is this tier, ordered by SiteNumber; an empty ID leaves
    ''' the list empty.
    ''' </summary>
    Public Overrides Sub LoadSites()
        If (m_Sites Is Nothing) Then
            m_Sites = New NamedTimestampedObjectList(Of Site)
        Else
            m_Sites.Clear(True)
        End If

        If (Me.ID <> Guid.Empty) Then
            Dim Command As String = String.Empty
            Dim CurrentSite As New Site()
            Dim NewQueryBuilder As QueryBuilder = CurrentSite.QueryBuilder
            Dim SiteParameters As SqlParameter = Nothing

            With NewQueryBuilder
                .AppendWhere(.GetQualifiedColumn("DiscountTierId") & " = @DiscountTierID")
                .AppendOrderBy("SiteNumber")
                SiteParameters = New SqlParameter("@DiscountTierID", Me.ID)
            End With

            Command = NewQueryBuilder.GetSelectQuery()

            Using Result As DataTable = Me.Connection.ExecuteDataTable(Command, SiteParameters)
                For Each SiteRow As DataRow In Result.Rows
                    Dim SiteItem As New Site()
                    SiteItem.Fill(SiteRow)
                    m_Sites.Add(SiteItem)
                Next
            End Using
        End If
    End Sub

#End Region ' Load

#Region " Save "

    Public Overrides Sub SaveAssociatedObjects()
        ' The base objects are saved first, then the major categories.
        MyBase.SaveAssociatedObjects()
        Me.SaveMajorCategories()
    End Sub

    ''' <summary>
    ''' Base class method override call to save the object list
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SaveDiscountLevels()
        ' Saves the inherited object collection, which is the discount level list.
        MyBase.SaveObjectCollection()
    End Sub

    ''' <summary>
    ''' Save the major category collection associated with this object
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SaveMajorCategories()
        ' Categories that were never loaded are not written, so an untouched tier does not cascade
        ' into them.
        If (m_MajorCategories Is Nothing = False) Then
            m_MajorCategories.Save(Me.ID, False)
        End If
    End Sub

#End Region ' Save

#Region " Delete "

    Public Overrides Function GetDeleteQueryInfo(Optional ByVal ParameterSuffix As String = "") As QueryInfo
        Dim ReturnValue As QueryInfo = MyBase.GetDeleteQueryInfo(ParameterSuffix)

        Dim DiscountTierInfo As New QueryInfo()

        ' Delete the associated major categories and associated discounts
        DiscountTierInfo.Queries.Add("DELETE FROM [MELVAVEL.DiscountTiers.MajorCategory.Discounts] WHERE DiscountTierId = @DiscountTierId" & ParameterSuffix)

        ' Minor category discounts are removed by tier ID directly, without loading the
        ' categories.
        DiscountTierInfo.Queries.Add("DELETE FROM [MELVAVEL.DiscountTiers.MinorCategory.Discounts] WHERE DiscountTierId = @DiscountTierId" & ParameterSuffix)

        ' Removes this tier's discount levels.
        DiscountTierInfo.Queries.Add("DELETE FROM [MELVAVEL.DiscountTiers.DiscountLevels] WHERE DiscountTierId = @DiscountTierId" & ParameterSuffix)

        ' Delete this object from the database
        DiscountTierInfo.Append(ReturnValue)
        ' The base queries were appended last, so the tier row goes only after the rows that refer
        ' to it.
        Return DiscountTierInfo
    End Function

    ''' <summary>
    ''' Dropping the cached collections makes the next read of MajorCategories reload from the
    ''' database instead of returning deleted objects.
    ''' </summary>
    Public Overrides Sub OnDeleted()
        MyBase.OnDeleted()
        m_MajorCategories = Nothing
        m_Sites = Nothing
    End Sub

#End Region ' Delete

#Region " DumpObject "

    Public Overrides Function DumpObject(Optional Indent As Integer = 0) As String
        Dim Results As New StringBuilder()
        Dim Pad As String = String.Empty
        If (Indent > 0) Then Pad = Pad.PadLeft(Indent)

        Results.Append(MyBase.DumpObject(Indent))
        ' Reading MajorCategories here can trigger a database load.
        Results.Append(Me.MajorCategories.Dump("Major Categories:", Indent))

        Return Results.ToString()
    End Function

#End Region ' DumpObject

End Class
