' Loads a concept's related records from the database into lists cached on the Concept object, and
' defines how the concept's own row maps onto its properties. Most loaders follow one pattern:
' create the list if it is missing or else clear it, stop early when the concept has no ID, take a
' query builder from a throwaway instance of the child type, add a ConceptId filter and an
' ordering, run the select with one parameter, and fill one new child object per returned row.
' LoadAssociatedObjects runs the loaders in a fixed sequence. Because existing lists are cleared
' rather than replaced, a caller holding one of those lists sees the reloaded contents.
' LoadProperties and LoadGlobalItemsDataTable differ from this pattern, as their own comments
' describe.
#Region " Namespaces "

Imports System.Data.Common
Imports System.Data.SqlClient
Imports TorreTo.Data
Imports TorreTo.Data.Connectivity

#End Region

Partial Public Class Concept
    Inherits NamedTimestampedObject

#Region " QueryBuilder "

    ''' <summary>
    ''' Builds the table mapping on top of the base builder: the first argument of each row is the
    ''' column in MELVAVEL.Concepts and the second is the property it fills.
    ''' </summary>
    Private Function CreatePrivateQueryBuilder() As TorreTo.Data.QueryBuilder
        ' The new builder is constructed from the base class builder, and the rows below add this
        ' class's table and column pairs on top of whatever that builder already holds.
        Dim qb As New TorreTo.Data.QueryBuilder(MyBase.BaseQueryBuilder)
        With qb
            .Table = "MELVAVEL.Concepts"
            ' Only the key row carries flags, and Or combines them so that both Identity and
            ' ReadOnly apply to ConceptId.
            .Schema.Rows.Add("ConceptId", "ID", ColumnFlags.Identity Or ColumnFlags.ReadOnly)
            .Schema.Rows.Add("ConceptName", "Name")
            .Schema.Rows.Add("ConceptDescription", "Description")
            .Schema.Rows.Add("ConceptPOSType", "POSType")
            .Schema.Rows.Add("ConceptPOSVersion", "POSVersion")
            .Schema.Rows.Add("ConceptInventoryBreakpoint", "InventoryBreakpoint")
            .Schema.Rows.Add("ConceptIsLocked", "Locked")
            .Schema.Rows.Add("ConceptDIFSWebServiceURI", "DIFSWebServiceURI")
            .Schema.Rows.Add("ConceptDIFSJobManagerURL", "DIFSJobManagerURL")
            .Schema.Rows.Add("ConceptDIFSEnabled", "DIFSEnabled")
            .Schema.Rows.Add("ConceptDIFSApplicationID", "DIFSApplicationID")
            .Schema.Rows.Add("ConceptGlobalItemListEnabled", "GlobalItemListEnabled")
            .Schema.Rows.Add("ConceptInterfaceID", "InterfaceID")
            .Schema.Rows.Add("OptimizeModifierScreens", "OptimizeModifierScreens")
            ' Column and property names do not always match in prefix or casing. Here
            ' ConceptIsIWayDeployEnabled fills IsiWayDeployEnabled, so property names must be kept
            ' exactly as spelled for the mapping to resolve.
            .Schema.Rows.Add("ConceptIsIWayDeployEnabled", "IsiWayDeployEnabled")
            .Schema.Rows.Add("ConceptIWayPayloadDeployPath", "iWayPayloadFolderPath")
            .Schema.Rows.Add("ConceptIWayInstructionsDeployPath", "iWayInstructionsFolderPath")
            .Schema.Rows.Add("UseSitePrepCategories", "UseSitePrepCategories")
            .Schema.Rows.Add("LockDefaultPrepCategory", "LockDefaultPrepCategory")
            .Schema.Rows.Add("EnableItemPriceImportExport", "EnableItemPriceImportExport")
            .Schema.Rows.Add("EnableDeploymentHistory", "EnableDeploymentHistory")
            .Schema.Rows.Add("DeploymentHistoryUrl", "DeploymentHistoryUrl")
            .Schema.Rows.Add("LPadSQLEnabled", "LPadSQLEnabled")
            .Schema.Rows.Add("LPadSQLServerName", "LPadSQLServerName")
            .Schema.Rows.Add("LPadSQLDatabaseName", "LPadSQLDatabaseName")
            .Schema.Rows.Add("LPadSQLUserName", "LPadSQLUserName")
            .Schema.Rows.Add("LPadSQLPassword", "LPadSQLPassword")
            .Schema.Rows.Add("LPadUseLegacyExportPath", "LPadUseLegacyExportPath")
            .Schema.Rows.Add("IncludeNTags", "IncludeNTags")
            .Schema.Rows.Add("Enable150Screens", "Enable150Screens")
            .Schema.Rows.Add("DisableButtonEditingFromScreenDesigner", "DisableButtonEditingFromScreenDesigner")
            .Schema.Rows.Add("ExportCoversPre64x", "ExportCoversPre64x")
            .Schema.Rows.Add("EnableItemTags", "EnableItemTags")
            .Schema.Rows.Add("UseReportingDiscountFieldsInCell", "UseReportingDiscountFieldsInCell")
        End With
        ' The builder is returned without running any query; callers use it to generate the SQL
        ' for this table.
        Return qb
    End Function

#End Region

#Region " Override "

    ''' <summary>
    ''' Every loader here runs one or more queries, so a full load costs one round trip per list at
    ''' least, plus more where a loader also loads children.
    ''' </summary>
    Public Overrides Sub LoadAssociatedObjects()
        ' Load all related Objects
        LoadCostCenters()
        ' The default False means each major category is filled from its row only, and its own
        ' associated objects are not loaded here.
        LoadMajorCategories()
        LoadPrepCategories()
        LoadPrepSequences()
        LoadColors()
        LoadLanguages(False)
        LoadTaxTiers(False)
        LoadShiftTiers(False)
        LoadDiscountTiers(False)
        LoadPriceLevels(False)
        LoadModifierGroupsTable(True, False)
        ' Items are loaded without their associated objects; LoadItem can later refresh a single
        ' item with them.
        LoadItems()
        LoadItemTagTypes(True)
        ' Global items are not filtered by concept, so this loads the whole global item table
        ' whenever the concept has an ID.
        LoadGlobalItems()
        LoadPriceTierGroups(False)
        LoadScreenTierGroups(False)
        LoadButtons(False)
        LoadCoupons(False)
        LoadMenus(False)
        LoadScreens(False)
        LoadSites(False)
        LoadWorkstations(False)
        LoadNics()
        LoadApplications(False)
        LoadGroups()
        LoadProjects(False)
        LoadDeployments(False)

        ' Properties and maintenance records come last; neither depends on the lists loaded above
        ' within this file.
        LoadProperties()
        LoadConceptMaintenanceRecords()
    End Sub

#End Region

#Region " Object Lists "

    ''' <summary>
    ''' Unlike the other loaders, this always assigns a brand new list. A reference to the old list
    ''' taken before the call keeps the old contents, and rows are then added through Properties
    ''' rather than through the field just set.
    ''' </summary>
    Public Sub LoadProperties()
        m_Properties = New NamedTimestampedObjectList(Of PropertyObject)

        If Me.ID = Guid.Empty Then
            Exit Sub ' don't load if there is no id
        End If

        ' WhereClause is assigned outright here instead of appended, and the filter column is
        ' ObjectId, matched against the concept's ID.
        With (New PropertyObject).QueryBuilder
            .WhereClause = "ObjectId=@ConceptId"
            ' The DataTable is disposed when the block ends, which is safe because each row's
            ' values have already been copied into a PropertyObject.
            Using dt As DataTable = Connection.ExecuteDataTable(.GetSelectQuery, New DbParameter() {New SqlParameter("@ConceptId", Me.ID)})
                For Each dr As DataRow In dt.Rows
                    Properties.Add(New PropertyObject(dr))
                Next
            End Using
        End With
    End Sub

    ''' <summary>
    ''' When LoadAssociatedObjects is True, every category also loads its own children, which adds
    ''' that category's queries for each returned row.
    ''' </summary>
    Public Sub LoadMajorCategories(Optional ByVal LoadAssociatedObjects As Boolean = False)

        If m_MajorCategories Is Nothing Then
            m_MajorCategories = New NamedTimestampedObjectList(Of MajorCategory)
        Else
            ' Clearing keeps the same list instance, so references handed out earlier stay valid
            ' and show the new rows.
            m_MajorCategories.Clear()
        End If

        'Shortcut to ensure we're not wasting resources, bug #48555
        If Me.ID = Guid.Empty Then
            'Don't load if there is no ID (for new concept)
            Exit Sub
        End If

        Dim command As String = String.Empty
        Dim cat As New MajorCategory
        With cat.QueryBuilder
            Dim SqlParam As SqlParameter = Nothing

            ' The column is qualified through the builder so the filter names the right table in
            ' the generated select, and the parameter name must match the one created below.
            .AppendWhere(.GetQualifiedColumn("ConceptId") & " = @ConceptID")
            .AppendOrderBy("MajorCategoryNumber")
            ' The parameter type is set explicitly to UniqueIdentifier before the value is
            ' assigned; the cost center and prep loaders instead let SqlParameter infer the type
            ' from the Guid value.
            SqlParam = New SqlParameter("@ConceptID", SqlDbType.UniqueIdentifier)
            SqlParam.Value = Me.ID
            command = .GetSelectQuery
            Using dt As DataTable = Connection.ExecuteDataTable(command, SqlParam)
                For Each dr As DataRow In dt.Rows
                    Dim majorCat As New MajorCategory
                    majorCat.Fill(dr)

                    ' Children are loaded before the category is added, so a failure part way
                    ' leaves the list holding only the categories added before it.
                    If LoadAssociatedObjects Then majorCat.LoadAssociatedObjects()

                    m_MajorCategories.Add(majorCat)
                Next
            End Using
        End With

    End Sub

    ''' <summary>
    ''' Items go into an ItemList, which LoadItem also queries by ID through Contains and Item,
    ''' ordered by ItemOverrideNumber.
    ''' </summary>
    Public Sub LoadItems(Optional ByVal LoadAssociatedObjects As Boolean = False)

        If m_Items Is Nothing Then
            ' Create a new list
            m_Items = New ItemList(Of Item)
        Else
            ' Clear the list and load from the db
            m_Items.Clear()
        End If

        'Shortcut to ensure we're not wasting resources, bug #48555
        If Me.ID = Guid.Empty Then
            'Don't load if there is no ID (for new concept)
            Exit Sub
        End If

        Dim command As String = String.Empty
        Dim queryItem As New Item
        With queryItem.QueryBuilder
            Dim SqlParam As SqlParameter = Nothing

            .AppendWhere(.GetQualifiedColumn("ConceptId") & " = @ConceptID")
            .AppendOrderBy("ItemOverrideNumber")
            SqlParam = New SqlParameter("@ConceptID", SqlDbType.UniqueIdentifier)
            SqlParam.Value = Me.ID
            command = .GetSelectQuery
            Using dt As DataTable = Connection.ExecuteDataTable(command, SqlParam)

                For Each dr As DataRow In dt.Rows
                    Dim newItem As New Item

                    newItem.Fill(dr)

                    If LoadAssociatedObjects Then newItem.LoadAssociatedObjects()

                    m_Items.Add(newItem)
                Next

            End Using

        End With

    End Sub

    ''' <summary>
    ''' Example: when m_Items is Nothing, LoadItems(False) fills every item of the concept. If
    ''' ItemId is among them, that item reloads itself and the method ends. If not, its row is
    ''' fetched by ID and appended. For a concept with an empty ID, LoadItems leaves an empty list,
    ''' Contains is False, and the ID check below ends the method.
    ''' </summary>
    Public Sub LoadItem(ByVal ItemId As Guid, Optional ByVal LoadAssociatedObjects As Boolean = False)

        ' When no list exists yet, all items are loaded first, and the item's row is fetched by ID
        ' and added only if it is not among them.
        If m_Items Is Nothing Then
            ' Create a new list
            LoadItems(False)
        End If
        ' This lookup comes before the empty-ID check, so an item already cached is reloaded even
        ' for a concept that has no ID.
        If m_Items.Contains(ItemId) Then
            ' The cached object is reloaded in place, passing the flag on, so no second copy of
            ' the item enters the list.
            m_Items.Item(ItemId).Load(LoadAssociatedObjects)
            Exit Sub
        End If

        'Shortcut to ensure we're not wasting resources, bug #48555
        If Me.ID = Guid.Empty Then
            'Don't load if there is no ID (for new concept)
            Exit Sub
        End If

        Dim command As String = String.Empty
        Dim queryItem As New Item
        With queryItem.QueryBuilder
            Dim SqlParam As SqlParameter = Nothing

            ' The filter is on ItemId alone, not on the concept. If no row matches, nothing is
            ' added and the list stays as it was.
            .AppendWhere(.GetQualifiedColumn("ItemId") & " = @ItemID")
            .AppendOrderBy("ItemOverrideNumber")
            SqlParam = New SqlParameter("@ItemID", SqlDbType.UniqueIdentifier)
            SqlParam.Value = ItemId
            command = .GetSelectQuery
            Using dt As DataTable = Connection.ExecuteDataTable(command, SqlParam)

                For Each dr As DataRow In dt.Rows
                    Dim newItem As New Item

                    newItem.Fill(dr)

                    If LoadAssociatedObjects Then newItem.LoadAssociatedObjects()

                    ' Adding the fetched item to m_Items lets a later call find it through
                    ' Contains and reload it in place.
                    m_Items.Add(newItem)
                Next

            End Using

        End With

    End Sub

    ''' <summary>
    ''' The concept ID only decides whether loading happens; the select has no filter and returns
    ''' every global item row.
    ''' </summary>
    Public Sub LoadGlobalItems()

        If m_GlobalItems Is Nothing Then
            ' Create a new list
            m_GlobalItems = New GlobalItemList(Of GlobalItem)
        Else
            ' Clear the list and load from the db
            m_GlobalItems.Clear(True)
        End If

        If Me.ID = Guid.Empty Then
            ' Don't load if there is no id
            Exit Sub
        End If

        Dim cmd As String = String.Empty
        Dim g As New GlobalItem

        With g.QueryBuilder
            ' No where clause or ordering is appended, so the builder's default select is used
            ' with no parameters.
            cmd = .GetSelectQuery
        End With

        With Connection
            Using dt As DataTable = .ExecuteDataTable(cmd)
                For Each dr As DataRow In dt.Rows
                    Dim glob As New GlobalItem
                    glob.Fill(dr)
                    m_GlobalItems.Add(glob)
                Next
            End Using
        End With

    End Sub

    ''' <summary>
    ''' This loads once per object. If it is first called while the ID is empty, an empty table is
    ''' created, and later calls skip loading because the table is no longer Nothing, even after an
    ''' ID is assigned.
    ''' </summary>
    Public Sub LoadGlobalItemsDataTable()

        If m_GlobalItemsDataTable Is Nothing Then 'Otherwise we have already populated the datatable
            ' Create a new list
            m_GlobalItemsDataTable = New DataTable

            If Me.ID <> Guid.Empty Then 'Don't load if there is no id
                Dim cmd As String = String.Empty
                Dim g As New GlobalItem

                'Note: The code that populates the global item list on the
                '      "Global Item Maintenance" screen in NSpect requires concept name
                '      AS WELL AS concept ID. Hence the inclusion of the extra two columns.

                Dim SqlCommand = "SELECT distinct " & Chr(13) & Chr(10)
                ' The query is a UNION of two selects with the same column list. The first returns
                ' global items that some item row uses, joined through Concepts and
                ' GlobalItemNumberConcepts. The second returns every global item, with those joins
                ' made optional.
                SqlCommand = SqlCommand & "  t.[GlobalItemId] " & Chr(13) & Chr(10)
                SqlCommand = SqlCommand & ", t.[GlobalItemName] " & Chr(13) & Chr(10)
                SqlCommand = SqlCommand & ", t.[GlobalItemDescription] " & Chr(13) & Chr(10)
                SqlCommand = SqlCommand & ", t.[GlobalItemNumber] " & Chr(13) & Chr(10)
                SqlCommand = SqlCommand & ", t.[GlobalItemAlternateNumber]  " & Chr(13) & Chr(10)
                ' IsDirty is the constant 0 in both branches, so every row in the table starts
                ' with that value.
                SqlCommand = SqlCommand & ", 0 As 'IsDirty' " & Chr(13) & Chr(10)
                ' The flag is 1 when a global item name occurs in more than one MELVAVEL.Items row.
                ' Example: a name used by 3 item rows gives DuplicateCount 3 and a flag of 1. A
                ' name used once gives 1 and a flag of 0. A name no item uses gives NULL, which is
                ' read as 0.
                SqlCommand = SqlCommand & ", CASE WHEN ISNULL(sp1.DuplicateCount, 0) <= 1 THEN 0 ELSE  1  END AS 'HasDuplicateNamedItem' " & Chr(13) & Chr(10)
                ' ConceptNames comes from GlobalItemNumberConcepts matched on GlobalItemNumber. In
                ' this branch the inner join keeps only global items whose number has a row there.
                SqlCommand = SqlCommand & ", ginc.ConceptNames " & Chr(13) & Chr(10)
                ' The number is selected twice, once under the alias OriginalGlobalItemNumber, so
                ' the table holds two columns with the same starting value.
                SqlCommand = SqlCommand & ", t.[GlobalItemNumber] as 'OriginalGlobalItemNumber' " & Chr(13) & Chr(10)
                SqlCommand = SqlCommand & "FROM [MELVAVEL.Globals.Items] t   " & Chr(13) & Chr(10)
                SqlCommand = SqlCommand & "Inner Join [MELVAVEL.Items] i on t.GlobalItemId = i.GlobalItemId " & Chr(13) & Chr(10)
                SqlCommand = SqlCommand & "Inner Join [MELVAVEL.Concepts] cpt on i.ConceptId = cpt.ConceptId " & Chr(13) & Chr(10)
                SqlCommand = SqlCommand & "Inner Join [MELVAVEL.GlobalItemNumberConcepts] ginc on t.GlobalItemNumber = ginc.GlobalItemNumber " & Chr(13) & Chr(10)
                SqlCommand = SqlCommand & "left join ( " & Chr(13) & Chr(10)
                ' The count is grouped by name, not by ID. Example: two global items named alike,
                ' each used by one item row, both get DuplicateCount 2 and so both are flagged.
                SqlCommand = SqlCommand & " select t.GlobalItemName, COUNT(GlobalItemName) as DuplicateCount " & Chr(13) & Chr(10)
                SqlCommand = SqlCommand & " From [MELVAVEL.Globals.Items] t " & Chr(13) & Chr(10)
                SqlCommand = SqlCommand & " Inner Join [MELVAVEL.Items] i on t.GlobalItemId = i.GlobalItemId  " & Chr(13) & Chr(10)
                SqlCommand = SqlCommand & " Group by t.GlobalItemName " & Chr(13) & Chr(10)
                SqlCommand = SqlCommand & ") as sp1 on sp1.GlobalItemName = t.GlobalItemName " & Chr(13) & Chr(10)
                SqlCommand = SqlCommand & "LEFT OUTER JOIN [Security.Users.Accounts] c ON c.UserId = t.CreatedBy  " & Chr(13) & Chr(10)
                SqlCommand = SqlCommand & "LEFT OUTER JOIN [Security.Users.Accounts] m ON m.UserId = t.ModifiedBy " & Chr(13) & Chr(10)
                ' UNION, unlike UNION ALL, drops rows that are equal in every column, so an item
                ' that qualifies in both branches with the same ConceptNames appears once.
                SqlCommand = SqlCommand & "  UNION " & Chr(13) & Chr(10)
                SqlCommand = SqlCommand & "Select distinct " & Chr(13) & Chr(10)
                SqlCommand = SqlCommand & "  t.[GlobalItemId] " & Chr(13) & Chr(10)
                SqlCommand = SqlCommand & ", t.[GlobalItemName] " & Chr(13) & Chr(10)
                SqlCommand = SqlCommand & ", t.[GlobalItemDescription] " & Chr(13) & Chr(10)
                SqlCommand = SqlCommand & ", t.[GlobalItemNumber] " & Chr(13) & Chr(10)
                SqlCommand = SqlCommand & ", t.[GlobalItemAlternateNumber]  " & Chr(13) & Chr(10)
                SqlCommand = SqlCommand & ", 0 As 'IsDirty' " & Chr(13) & Chr(10)
                SqlCommand = SqlCommand & ", CASE WHEN ISNULL(sp1.DuplicateCount, 0) <= 1 THEN 0 ELSE  1  END AS 'HasDuplicateNamedItem' " & Chr(13) & Chr(10)
                ' The left join can yield NULL here, so ISNULL turns a missing concept list into
                ' an empty string.
                SqlCommand = SqlCommand & ", ISNULL(ginc.ConceptNames, '') As 'ConceptNames' " & Chr(13) & Chr(10)
                SqlCommand = SqlCommand & ", t.[GlobalItemNumber] as 'OriginalGlobalItemNumber' " & Chr(13) & Chr(10)
                SqlCommand = SqlCommand & "From [MELVAVEL.Globals.Items] t " & Chr(13) & Chr(10)
                ' With left joins, global items unused by any item and without a concept number
                ' row still appear, with an empty ConceptNames and a flag of 0.
                SqlCommand = SqlCommand & "left Join [MELVAVEL.GlobalItemNumberConcepts] ginc on t.GlobalItemNumber = ginc.GlobalItemNumber " & Chr(13) & Chr(10)
                SqlCommand = SqlCommand & "left join ( " & Chr(13) & Chr(10)
                SqlCommand = SqlCommand & " select t.GlobalItemName, COUNT(GlobalItemName) as DuplicateCount " & Chr(13) & Chr(10)
                SqlCommand = SqlCommand & " From [MELVAVEL.Globals.Items] t " & Chr(13) & Chr(10)
                SqlCommand = SqlCommand & " Inner Join [MELVAVEL.Items] i on t.GlobalItemId = i.GlobalItemId  " & Chr(13) & Chr(10)
                SqlCommand = SqlCommand & " Group by t.GlobalItemName " & Chr(13) & Chr(10)
                SqlCommand = SqlCommand & ") as sp1 on sp1.GlobalItemName = t.GlobalItemName " & Chr(13) & Chr(10)
                ' This ordering applies to the whole UNION result, not just the second select.
                SqlCommand = SqlCommand & "Order By t.GlobalItemNumber, t.GlobalItemName, ginc.ConceptNames"
                cmd = SqlCommand

                With Connection
                    ' The returned table is stored directly and not disposed, because the object
                    ' keeps it for later use.
                    m_GlobalItemsDataTable = Connection.ExecuteDataTable(cmd)
                End With
            End If

        End If

    End Sub

    ''' <summary>
    ''' Cost centers go into a NumberedObjectList ordered by CostCenterNumber; this loader has no
    ''' option to load associated objects.
    ''' </summary>
    Public Sub LoadCostCenters()

        If m_CostCenters Is Nothing Then
            ' Create a new list
            m_CostCenters = New NumberedObjectList(Of CostCenter)
        Else
            ' Clear the list and load from the db
            m_CostCenters.Clear()
        End If

        If Me.ID = Guid.Empty Then
            Exit Sub ' don't load if there is no id
        End If

        Dim cmd As String = String.Empty
        Dim c As New CostCenter
        With c.QueryBuilder
            Dim SqlParam As SqlParameter = Nothing

            .AppendWhere(.GetQualifiedColumn("ConceptId") & " = @ConceptID")
            .AppendOrderBy("CostCenterNumber")
            ' This SqlParameter constructor takes the value directly and infers the parameter type
            ' from the Guid.
            SqlParam = New SqlParameter("@ConceptID", Me.ID)
            cmd = .GetSelectQuery
            Using dt As DataTable = Connection.ExecuteDataTable(cmd, SqlParam)
                For Each dr As DataRow In dt.Rows
                    Dim cost As New CostCenter
                    cost.Fill(dr)
                    m_CostCenters.Add(cost)
                Next
            End Using

        End With

    End Sub

    ''' <summary>
    ''' Groups are ordered by GroupName, and with the flag set each group loads its own associated
    ''' objects before being added.
    ''' </summary>
    Public Sub LoadGroups(Optional ByVal LoadAssociatedObjects As Boolean = False)

        If m_Groups Is Nothing Then
            ' Create a new list
            m_Groups = New NamedTimestampedObjectList(Of SiteGroup)
        Else
            ' Clear the list and load from the db
            m_Groups.Clear()
        End If

        If Me.ID = Guid.Empty Then
            Exit Sub ' don't load if there is no id
        End If
        Dim cmd As String = String.Empty
        Dim g As New SiteGroup
        With g.QueryBuilder
            Dim SqlParam As SqlParameter = Nothing

            .AppendWhere(.GetQualifiedColumn("ConceptId") & " = @ConceptID")
            .AppendOrderBy("GroupName")
            SqlParam = New SqlParameter("@ConceptID", SqlDbType.UniqueIdentifier)
            SqlParam.Value = Me.ID
            cmd = .GetSelectQuery
            Using dt As DataTable = Connection.ExecuteDataTable(cmd, SqlParam)
                For Each dr As DataRow In dt.Rows
                    Dim group As New SiteGroup
                    group.Fill(dr)
                    If LoadAssociatedObjects Then group.LoadAssociatedObjects()
                    m_Groups.Add(group)
                Next
            End Using

        End With

    End Sub

    ''' <summary>
    ''' Prep categories follow the cost center pattern: filtered by concept, ordered by
    ''' PrepCategoryNumber, with no associated-object option.
    ''' </summary>
    Public Sub LoadPrepCategories()

        If m_PrepCategories Is Nothing Then
            ' Create a new list
            m_PrepCategories = New NumberedObjectList(Of PrepCategory)
        Else
            ' Clear the list and load from the db
            m_PrepCategories.Clear()
        End If

        If Me.ID = Guid.Empty Then
            Exit Sub ' don't load if there is no id
        End If
        Dim cmd As String = String.Empty
        Dim p As New PrepCategory
        With p.QueryBuilder
            Dim SqlParam As SqlParameter = Nothing

            .AppendWhere(.GetQualifiedColumn("ConceptId") & " = @ConceptID")
            .AppendOrderBy("PrepCategoryNumber")
            SqlParam = New SqlParameter("@ConceptID", Me.ID)
            cmd = .GetSelectQuery
            Using dt As DataTable = Connection.ExecuteDataTable(cmd, SqlParam)
                For Each dr As DataRow In dt.Rows
                    Dim prepCat As New PrepCategory
                    prepCat.Fill(dr)
                    m_PrepCategories.Add(prepCat)
                Next
            End Using

        End With

    End Sub

    ''' <summary>
    ''' Prep sequences are filtered by concept and ordered by PrepSequenceNumber into a
    ''' NumberedObjectList.
    ''' </summary>
    Public Sub LoadPrepSequences()

        If m_PrepSequences Is Nothing Then
            ' Create a new list
            m_PrepSequences = New NumberedObjectList(Of PrepSequence)
        Else
            ' Clear the list and load from the db
            m_PrepSequences.Clear()
        End If

        If Me.ID = Guid.Empty Then
            Exit Sub ' don't load if there is no id
        End If
        Dim cmd As String = String.Empty
        Dim p As New PrepSequence
        With p.QueryBuilder
            Dim SqlParam As SqlParameter = Nothing

            .AppendWhere(.GetQualifiedColumn("ConceptId") & " = @ConceptID")
            .AppendOrderBy("PrepSequenceNumber")
            SqlParam = New SqlParameter("@ConceptID", Me.ID)
            cmd = .GetSelectQuery
            Using dt As DataTable = Connection.ExecuteDataTable(cmd, SqlParam)
                For Each dr As DataRow In dt.Rows
                    Dim prepSeq As New PrepSequence
                    prepSeq.Fill(dr)
                    m_PrepSequences.Add(prepSeq)
                Next
            End Using

        End With

    End Sub

    ''' <summary>
    ''' Color maps go into a plain DataObjectList ordered by ColorNumber.
    ''' </summary>
    Public Sub LoadColors()

        If m_Colors Is Nothing Then
            ' Create a new list
            m_Colors = New TorreTo.Data.DataObjectList(Of ColorMap)
        Else
            ' Clear the list and load from the db
            m_Colors.Clear()
        End If

        If Me.ID = Guid.Empty Then
            Exit Sub ' don't load if there is no id
        End If
        Dim cmd As String = String.Empty
        Dim m As New ColorMap
        With m.QueryBuilder
            Dim SqlParam As SqlParameter = Nothing

            .AppendWhere(.GetQualifiedColumn("ConceptId") & " = @ConceptID")
            .AppendOrderBy("ColorNumber")
            SqlParam = New SqlParameter("@ConceptID", Me.ID)
            cmd = .GetSelectQuery
            Using dt As DataTable = Connection.ExecuteDataTable(cmd, SqlParam)
                For Each dr As DataRow In dt.Rows
                    Dim color As New ColorMap
                    color.Fill(dr)
                    m_Colors.Add(color)
                Next
            End Using

        End With

    End Sub

    ''' <summary>
    ''' Maintenance records are filtered by concept and ordered by DateIssued; LoadAssociatedObjects
    ''' loads them last.
    ''' </summary>
    Public Sub LoadConceptMaintenanceRecords()

        If m_ConceptMaintenanceRecords Is Nothing Then
            ' Create a new list
            m_ConceptMaintenanceRecords = New NamedTimestampedObjectList(Of ConceptMaintenance)
        Else
            ' Clear the list and load from the db
            m_ConceptMaintenanceRecords.Clear()
        End If

        If Me.ID = Guid.Empty Then
            Exit Sub ' don't load if there is no id
        End If
        Dim cmd As String = String.Empty
        Dim m As New ConceptMaintenance
        With m.QueryBuilder
            Dim SqlParam As SqlParameter = Nothing

            .AppendWhere(.GetQualifiedColumn("ConceptId") & " = @ConceptID")
            .AppendOrderBy("DateIssued")
            SqlParam = New SqlParameter("@ConceptID", Me.ID)
            cmd = .GetSelectQuery
            Using dt As DataTable = Connection.ExecuteDataTable(cmd, SqlParam)
                For Each dr As DataRow In dt.Rows
                    Dim notice As New ConceptMaintenance
                    notice.Fill(dr)
                    m_ConceptMaintenanceRecords.Add(notice)
                Next
            End Using

        End With

    End Sub

#End Region

End Class
