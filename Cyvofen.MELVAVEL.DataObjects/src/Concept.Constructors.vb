' Gives a concept its lazily loaded item tag lists, a shared ordered cache of every concept, and
' constructors that can build default children or deep-copy another concept. The copy constructor
' rebuilds each child collection with the child's own copy constructor and strips "Copy of " from
' names and descriptions. CreateDefaults fills a new concept with price levels, major categories
' and one tier or group of each kind. The GetItemTable functions build parameterized joins over
' items, categories and projects, and return Nothing until the concept has been saved.
Imports System.Data.SqlClient
Imports System.Data.Common
Imports System.ComponentModel
Imports System.Collections.Generic
Imports TorreTo.Data
Imports TorreTo.Data.Authentication

Partial Public Class Concept
    Inherits NamedTimestampedObject

#Region "Lists"

    ''' <summary>
    ''' Gets or sets the list of Item Tag Items.
    ''' </summary>
    Public Property ItemTagItems() As DataObjectList(Of ItemTagItem)
        Get
            ' The list is loaded on first read, and again whenever it has been set to Nothing.
            If (m_ItemTagItems Is Nothing) Then
                LoadItemTagItems(Guid.Empty)
            End If
            Return m_ItemTagItems
        End Get
        Set(ByVal value As DataObjectList(Of ItemTagItem))
            m_ItemTagItems = value
        End Set
    End Property
    Public Property DirtyItemTagItems() As DataObjectList(Of ItemTagItem)
        Get
            ' The getter never returns Nothing; if the setter stored Nothing, the next read makes
            ' a new empty list.
            If (m_DirtyItemTagItems Is Nothing) Then m_DirtyItemTagItems = New DataObjectList(Of ItemTagItem)
            Return m_DirtyItemTagItems
        End Get
        Set(ByVal value As DataObjectList(Of ItemTagItem))
            If (m_DirtyItemTagItems Is Nothing) Then m_DirtyItemTagItems = New DataObjectList(Of ItemTagItem)
            m_DirtyItemTagItems = value
        End Set
    End Property
    Public Property DeleteItemTagItems() As DataObjectList(Of ItemTagItem)
        Get
            ' Works like DirtyItemTagItems: the first read, or a read after Nothing was assigned,
            ' yields an empty list.
            If (m_DeleteItemTagItems Is Nothing) Then m_DeleteItemTagItems = New DataObjectList(Of ItemTagItem)
            Return m_DeleteItemTagItems
        End Get
        Set(ByVal value As DataObjectList(Of ItemTagItem))
            If (m_DeleteItemTagItems Is Nothing) Then m_DeleteItemTagItems = New DataObjectList(Of ItemTagItem)
            m_DeleteItemTagItems = value
        End Set
    End Property

    ''' <summary>
    ''' Shared by every Concept instance; it is filled once by LoadConcepts and then served by
    ''' Concepts until LoadConcepts runs again.
    ''' </summary>
    Private Shared m_Concepts As NamedObjectList(Of Concept)

    Public Shared Sub LoadConcepts()
        ' The old cache is replaced before the query runs, so a reload never mixes old and new
        ' rows.
        m_Concepts = New NamedObjectList(Of Concept)
        ' A throwaway Concept supplies the QueryBuilder, so the select uses the same table and
        ' columns that Fill reads.
        Dim qb As QueryBuilder = New Concept().QueryBuilder
        qb.OrderBy = "ConceptName"
        ' If no select text is produced, the cache stays an empty list; Concepts then returns it
        ' as is and does not reload.
        If qb.GetSelectQuery.Length > 0 Then
            Using dt As DataTable = Security.Connection.ExecuteDataTable(qb.GetSelectQuery)
                For Each dr As DataRow In dt.Rows
                    Dim o As Concept = New Concept
                    o.Fill(dr)
                    m_Concepts.Add(o)
                Next
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Gets a list of concepts in the database.
    ''' </summary>
    <Browsable(False), Category("Default"), Description("Gets a list of concepts in the database.")> _
    Public Shared ReadOnly Property Concepts() As NamedObjectList(Of Concept)
        Get
            ' Loads only on the first access; later calls return the cached list even if the
            ' database has changed.
            If (m_Concepts Is Nothing) Then LoadConcepts()
            Return m_Concepts
        End Get
    End Property

#End Region

#Region "Constructors"

    Public Sub New()
        MyBase.New()
    End Sub
    Public Sub New(ByVal ConceptName As String, Optional CreateDefaultTiers As Boolean = False)
        MyBase.New(ConceptName)
        ' With CreateDefaultTiers set, the new concept gets price levels, categories and one tax,
        ' shift, discount, screen and price tier or group.
        If CreateDefaultTiers Then CreateDefaults()
    End Sub
    Public Sub New(ByVal ObjectID As Guid)
        MyBase.New(ObjectID)
    End Sub
    Public Sub New(ByVal SourceConcept As Concept)
        MyBase.New()
        Copy(SourceConcept, True, False)
        Dim AddedPropertiesList As List(Of String) = New List(Of String)
        InventoryBreakpoint = SourceConcept.InventoryBreakpoint
        ' Each major category is rebuilt through its own copy constructor, and that copy's minor
        ' categories are cleaned the same way.
        For Each mc In SourceConcept.MajorCategories
            Dim newMc As MajorCategory = New MajorCategory(mc)
            ' Replace removes every occurrence of the text, not just a leading one: "Copy of Copy
            ' of Beer" becomes "Beer".
            newMc.Name = newMc.Name.Replace("Copy of ", "")
            newMc.Description = newMc.Description.Replace("Copy of ", "")
            For Each mnc In newMc.MinorCategories
                mnc.Name = mnc.Name.Replace("Copy of ", "")
                mnc.Description = mnc.Description.Replace("Copy of ", "")
            Next
            MajorCategories.Add(newMc)
        Next
        For Each pl In SourceConcept.PriceLevels
            Dim pl2 As PriceLevel = New PriceLevel(pl)
            pl2.Name = pl2.Name.Replace("Copy of ", "")
            pl2.Description = pl2.Description.Replace("Copy of ", "")
            PriceLevels.Add(pl2)
        Next
        For Each cc In SourceConcept.CostCenters
            Dim cc2 As CostCenter = New CostCenter(cc)
            cc2.Name = cc2.Name.Replace("Copy of ", "")
            cc2.Description = cc2.Description.Replace("Copy of ", "")
            CostCenters.Add(cc2)
        Next
        For Each pc In SourceConcept.PrepCategories
            Dim pc2 As PrepCategory = New PrepCategory(pc)
            pc2.Name = pc2.Name.Replace("Copy of ", "")
            pc2.Description = pc2.Description.Replace("Copy of ", "")
            PrepCategories.Add(pc2)
        Next
        For Each ps In SourceConcept.PrepSequences
            Dim ps2 As PrepSequence = New PrepSequence(ps)
            ps2.Name = ps2.Name.Replace("Copy of ", "")
            ps2.Description = ps2.Description.Replace("Copy of ", "")
            PrepSequences.Add(ps2)
        Next
        ' Color maps are copied without renaming, because no name or description is rewritten for
        ' them.
        For Each color In SourceConcept.Colors
            Dim color2 As ColorMap = New ColorMap(color)
            Colors.Add(color2)
        Next
    End Sub
    Private Sub CopyRequestedProperties(ByVal SourceConcept As Concept, ByVal PropertiesList As List(Of String), ByVal IncludeProperties As Boolean)
        ' GetProperties returns only public properties of Concept, including inherited ones.
        Dim Properties() As System.Reflection.PropertyInfo = GetType(Concept).GetProperties()
        For counter As Integer = 0 To Properties.Length - 1
            Try
                Dim propertytoCopy As Boolean = PropertiesList.Contains(Properties(counter).Name)
                ' With IncludeProperties True, only the listed names are copied; with False, every
                ' property except the listed ones is copied. For example, with the list {"Name"}
                ' and False, all properties but Name are copied.
                If propertytoCopy = IncludeProperties Then
                    Dim p As System.Reflection.PropertyInfo = Properties(counter)
                    ' Any property that cannot be read or written, such as one without a setter,
                    ' throws here and is skipped by the empty Catch, so the copy goes on with the
                    ' next property.
                    p.SetValue(Me, p.GetValue(SourceConcept, Nothing), Nothing)
                End If
            Catch ex As Exception
            End Try
        Next
    End Sub
#End Region

#Region "Public Properties"

    Public Sub SetDefaultLanguage(ByVal LanguageId As Guid)
        For Each lg In Me.Languages
            ' Exactly the language whose ID matches is flagged as default; if none matches, every
            ' language is left unflagged.
            If Object.Equals(lg.ID, LanguageId) Then
                lg.IsDefault = True
            Else
                lg.IsDefault = False
            End If
        Next
        ' The changes are saved at once under this concept's ID, so the concept's ID should be set
        ' before this is called.
        Me.Languages.Save(ID)
    End Sub
#End Region

#Region "Methods"

    Public Sub CreateDefaults()
        ' Price levels and categories are rebuilt first; the tier and group lists below are added
        ' to, not cleared.
        CreateDefaultPriceLevels()
        CreateDefaultCategories()
        TaxTiers.Add(CreateTaxTier("Tax Tier 1", True))
        ShiftTiers.Add(CreateShiftTier("Shift Tier 1", True))
        DiscountTiers.Add(CreateDiscountTier("Discount Tier 1", True))
        ScreenTierGroups.Add(CreateScreenTierGroup("Screen Tier Group 1"))
        PriceTierGroups.Add(CreatePriceTierGroup("Price Tier Group 1"))
    End Sub

    Public Sub CreateDefaultPriceLevels()
        PriceLevels.Clear(True)
        ' Produces "Price 1" through "Price N" with level numbers 1..N, where N is
        ' PriceTier.PriceLevelCount; if N is 0, the list is left empty.
        For i As Integer = 1 To PriceTier.PriceLevelCount
            PriceLevels.Add(New PriceLevel("Price " & i.ToString, i))
        Next
    End Sub

    Public Sub CreateDefaultCategories()
        MajorCategories.Clear(True)
        For i As Integer = 1 To MajorCategory.MajorCategoryCount
            ' Each category is bound to this concept's ID, has an empty name, and gets its
            ' position i as its number.
            MajorCategories.Add(New MajorCategory(ID, String.Empty, i, True))
        Next
    End Sub

    Public Function GetItems(ByVal priceTierGroup As PriceTierGroup) As ItemList(Of Item)
        Dim result As New ItemList(Of Item)
        For Each itm As Item In Items
            ' This is a linear scan over Items; a Nothing priceTierGroup raises
            ' NullReferenceException.
            If itm.PriceTierGroupId = priceTierGroup.ID Then result.Add(itm)
        Next
        Return result
    End Function
    Public Function GetItemTable(Optional ByVal ProjectId As String = "", Optional ByVal MinorCategoryId As String = "") As DataTable
        Dim dt As DataTable = Nothing
        ' New concepts have no rows yet, so the function returns Nothing instead of an empty
        ' table.
        If Not [IsNew] Then

            Dim qb As New QueryBuilder
            Dim colist As New List(Of SqlParameter)
            colist.Add(New SqlParameter("@ConceptId", ID))
            qb.Table = "MELVAVEL.Items"
            qb.Schema.Rows.Add("ItemId")
            qb.Schema.Rows.Add("ItemName as 'Name'")
            qb.Schema.Rows.Add("ItemDescription as 'Description'")
            qb.Schema.Rows.Add("ItemOverrideNumber as 'Number'")
            qb.Schema.Rows.Add("MajorCategoryName as 'Major'")
            qb.Schema.Rows.Add("MinorCategoryName as 'Minor'")
            qb.Schema.Rows.Add("ProjectName as 'Project'")
            qb.AppendJoin("INNER JOIN [MELVAVEL.MajorCategories] ON [MELVAVEL.Items].MajorCategoryId = [MELVAVEL.MajorCategories].MajorCategoryId")
            qb.AppendJoin("INNER JOIN [MELVAVEL.MinorCategories] ON [MELVAVEL.Items].MinorCategoryId = [MELVAVEL.MinorCategories].MinorCategoryId")
            ' These inner joins drop items that lack a category or a project link, and an item
            ' linked to two projects comes back twice.
            qb.AppendJoin("INNER JOIN [MELVAVEL.Projects.Items] ON [MELVAVEL.Items].ItemId = [MELVAVEL.Projects.Items].ObjectId")
            qb.AppendJoin("INNER JOIN [MELVAVEL.Projects] ON [MELVAVEL.Projects.Items].ProjectId = [MELVAVEL.Projects].ProjectId")
            qb.AppendWhere("[MELVAVEL.Items].ConceptId = @ConceptId")
            qb.AppendOrderBy("ItemOverrideNumber")
            If ProjectId.Length > 0 Then
                qb.AppendWhere("[MELVAVEL.Projects].ProjectId=@ProjectId")
                ' ProjectId must be GUID text; any other non-empty text makes New Guid throw
                ' FormatException before the query runs.
                colist.Add(New SqlParameter("@ProjectId", New System.Guid(ProjectId)))
            End If
            If MinorCategoryId.Length > 0 Then
                qb.AppendWhere("[MELVAVEL.Items].MinorCategoryId=@MinorCategoryId")
                ' As with ProjectId, the filter is applied only when the string is non-empty, and
                ' its value goes in as a parameter, never as inline SQL.
                colist.Add(New SqlParameter("@MinorCategoryId", New System.Guid(MinorCategoryId)))
            End If
            ' The result columns are aliased to Name, Description, Number, Major, Minor and
            ' Project for display.
            dt = Connection.ExecuteDataTable(qb.GetSelectQuery, colist.ToArray)
        End If
        Return dt
    End Function
    Public Function GetItemTableForItemTags() As DataTable
        Dim dt As DataTable = Nothing
        If Not [IsNew] Then

            Dim qb As New QueryBuilder
            Dim colist As New List(Of SqlParameter)
            colist.Add(New SqlParameter("@ConceptId", ID))
            qb.Table = "MELVAVEL.Items"
            qb.Schema.Rows.Add("ItemId")
            ' Disabled is qualified with its table because the joined tables may have a column of
            ' the same name.
            qb.Schema.Rows.Add("[MELVAVEL.Items].Disabled AS Disabled")
            qb.Schema.Rows.Add("ItemName")
            qb.Schema.Rows.Add("ItemDescription")
            qb.Schema.Rows.Add("ItemOverrideNumber")
            ' The category and project IDs are returned along with their names, so callers can
            ' filter or link rows without running another query.
            qb.Schema.Rows.Add("[MELVAVEL.Items].MajorCategoryId AS MajorCategoryId")
            qb.Schema.Rows.Add("MajorCategoryName")
            qb.Schema.Rows.Add("[MELVAVEL.Items].MinorCategoryId AS MinorCategoryId")
            qb.Schema.Rows.Add("MinorCategoryName")
            qb.Schema.Rows.Add("[MELVAVEL.Projects].ProjectId AS ProjectId")
            qb.Schema.Rows.Add("ProjectName")
            qb.AppendJoin("INNER JOIN [MELVAVEL.MajorCategories] ON [MELVAVEL.Items].MajorCategoryId = [MELVAVEL.MajorCategories].MajorCategoryId")
            qb.AppendJoin("INNER JOIN [MELVAVEL.MinorCategories] ON [MELVAVEL.Items].MinorCategoryId = [MELVAVEL.MinorCategories].MinorCategoryId")
            qb.AppendJoin("INNER JOIN [MELVAVEL.Projects.Items] ON [MELVAVEL.Items].ItemId = [MELVAVEL.Projects.Items].ObjectId")
            qb.AppendJoin("INNER JOIN [MELVAVEL.Projects] ON [MELVAVEL.Projects.Items].ProjectId = [MELVAVEL.Projects].ProjectId")
            qb.AppendWhere("[MELVAVEL.Items].ConceptId = @ConceptId")
            qb.AppendOrderBy("ItemOverrideNumber")
            dt = Connection.ExecuteDataTable(qb.GetSelectQuery, colist.ToArray)
        End If
        Return dt
    End Function

    Public Function GetItemTableForItemTags(ByVal itemTagId As String) As DataTable
        Dim dt As DataTable = Nothing
        If Not [IsNew] Then

            Dim qb As New QueryBuilder
            Dim colist As New List(Of SqlParameter)
            ' The tag ID is passed as a string parameter and is not parsed into a Guid first.
            colist.Add(New SqlParameter("@ItemTagId", itemTagId))
            qb.Table = "MELVAVEL.Items"
            qb.Schema.Rows.Add("[MELVAVEL.Items].ItemId AS [ItemId]")
            qb.Schema.Rows.Add("[MELVAVEL.Items].ItemName AS [Name]")
            qb.Schema.Rows.Add("[MELVAVEL.Items].ItemDescription AS [Description]")
            qb.Schema.Rows.Add("[MELVAVEL.Items].ItemOverrideNumber AS [Number]")
            qb.Schema.Rows.Add("[MELVAVEL.MajorCategories].MajorCategoryName AS [Major]")
            qb.Schema.Rows.Add("[MELVAVEL.MinorCategories].MinorCategoryName AS [Minor]")
            qb.Schema.Rows.Add("[MELVAVEL.Projects].ProjectName AS [Project]")
            qb.AppendJoin("INNER JOIN [MELVAVEL.MajorCategories] ON [MELVAVEL.Items].MajorCategoryId = [MELVAVEL.MajorCategories].MajorCategoryId")
            qb.AppendJoin("INNER JOIN [MELVAVEL.MinorCategories] ON [MELVAVEL.Items].MinorCategoryId = [MELVAVEL.MinorCategories].MinorCategoryId")
            qb.AppendJoin("INNER JOIN [MELVAVEL.Projects.Items] ON [MELVAVEL.Items].ItemId = [MELVAVEL.Projects.Items].ObjectId")
            qb.AppendJoin("INNER JOIN [MELVAVEL.Projects] ON [MELVAVEL.Projects.Items].ProjectId = [MELVAVEL.Projects].ProjectId")
            qb.AppendJoin("INNER JOIN [MELVAVEL.ItemTag.Items] ON [MELVAVEL.Items].ItemId = [MELVAVEL.ItemTag.Items].ItemId")
            ' Rows are filtered by item tag only, not by this concept's ID; this object just
            ' supplies the IsNew check and the connection.
            qb.AppendWhere("[MELVAVEL.ItemTag.Items].ItemTagId = @ItemTagId")
            ' The column aliases match those of GetItemTable, so both tables can be bound to the
            ' same grid layout.
            qb.AppendOrderBy("[MELVAVEL.Items].ItemOverrideNumber")
            dt = Connection.ExecuteDataTable(qb.GetSelectQuery, colist.ToArray)
        End If
        Return dt
    End Function

#End Region

End Class
