Option Strict On
Option Explicit On

Imports System
Imports Utility = TorreTo.Data.Utility
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Text
Imports Cyvofen
Imports Cyvofen.MELVAVEL
Imports TorreTo.Data
Imports TorreTo.Data.Connectivity
Imports Microsoft.VisualBasic

Partial Public Class Concept
    Inherits NamedTimestampedObject

#Region " Methods "


    ''' <summary>
    ''' Load ScreenTierGroups specifically for this concept
    ''' </summary>
    ''' <param name="LoadAssociatedObjects"></param>
    ''' <remarks></remarks>
    Public Sub LoadScreenTierGroups(Optional ByVal LoadAssociatedObjects As Boolean = False)

        ' Create a new instance of the list object
        m_ScreenTierGroups = New NamedObjectList(Of ScreenTierGroup)

        ' Were we passed a valid ID?
        If Me.ID <> Guid.Empty Then

            ' Get a few variables ready
            Dim strSql As String = String.Empty
            ' This list is replaced by a new instance on each call, so a reference kept from an
            ' earlier load still holds the old contents. An empty ID skips the query and leaves
            ' the new list empty rather than Nothing.
            Dim SQLParam As SqlParameter
            Dim oScreenTierGroup As New ScreenTierGroup
            Dim qb As QueryBuilder = oScreenTierGroup.QueryBuilder

            SQLParam = Nothing
            qb.AppendWhere(qb.GetQualifiedColumn("ConceptId") & " = @ConceptID")
            qb.AppendOrderBy("ScreenTierGroupName")
            SQLParam = New SqlParameter("@ConceptID", Me.ID)

            ' Get the query to execute
            strSql = qb.GetSelectQuery()

            ' Execute and load all corresponding data
            Using dt As DataTable = Me.Connection.ExecuteDataTable(strSql, SQLParam)
                For Each oRow As DataRow In dt.Rows
                    ' Get the Concept object from the database
                    Dim oObject As New ScreenTierGroup
                    oObject.Fill(oRow)

                    ' Populate any other associated objects?
                    If LoadAssociatedObjects Then
                        oObject.LoadAssociatedObjects()
                    End If

                    ' Add this object to the list
                    m_ScreenTierGroups.Add(oObject)
                Next
            End Using

        End If


    End Sub

    ''' <summary>
    ''' Load Workstations specifically for this concept
    ''' </summary>
    ''' <param name="LoadAssociatedObjects"></param>
    ''' <remarks></remarks>
    Public Sub LoadWorkstations(Optional ByVal LoadAssociatedObjects As Boolean = False)

        ' Create a new instance of the list object
        If m_Workstations Is Nothing Then
            ' Clearing and reusing the existing list keeps references held elsewhere pointing at
            ' the current contents.
            m_Workstations = New NamedTimestampedObjectList(Of Workstation)
        Else
            m_Workstations.Clear()
        End If

        ' Were we passed a valid ID?
        If Me.ID <> Guid.Empty Then

            ' Get a few variables ready
            Dim strSql As String = String.Empty
            Dim oqb As QueryBuilder = New Workstation().QueryBuilder

            ' No concept filter is added, so every row the Workstation query returns is loaded,
            ' ordered by name. The ID check only decides whether the query runs.
            oqb.AppendOrderBy("WorkstationName")
            strSql = oqb.GetSelectQuery()

            ' Execute and load all corresponding data
            Using dt As DataTable = Me.Connection.ExecuteDataTable(strSql, Nothing)
                For Each oRow As DataRow In dt.Rows
                    ' Get the Concept object from the database
                    Dim oObject As New Workstation
                    oObject.Fill(oRow)

                    ' Populate any other associated objects?
                    If LoadAssociatedObjects Then
                        oObject.LoadAssociatedObjects()
                    End If

                    ' Add this object to the list
                    m_Workstations.Add(oObject)
                Next
            End Using

        End If
    End Sub

    ''' <summary>
    ''' Load PriceTierGroups specifically for this concept
    ''' </summary>
    ''' <param name="LoadAssociatedObjects"></param>
    ''' <remarks></remarks>
    Public Sub LoadPriceTierGroups(Optional ByVal LoadAssociatedObjects As Boolean = False)

        ' Create a new instance of the list object
        m_PriceTierGroups = New NamedObjectList(Of PriceTierGroup)

        ' Were we passed a valid ID?
        If Me.ID <> Guid.Empty Then

            ' Get a few variables ready
            Dim strSql As String = String.Empty
            Dim SQLParam As SqlParameter
            ' As with screen tier groups, the list is a new instance each call and stays empty
            ' when the ID is empty.
            Dim oPriceTierGroup As New PriceTierGroup
            Dim qb As QueryBuilder = oPriceTierGroup.QueryBuilder

            SQLParam = Nothing
            qb.AppendWhere(qb.GetQualifiedColumn("ConceptId") & " = @ConceptID")
            qb.AppendOrderBy("PriceTierGroupName")
            SQLParam = New SqlParameter("@ConceptID", Me.ID)

            ' Get the query to execute
            strSql = qb.GetSelectQuery()

            ' Execute and load all corresponding data
            Using dt As DataTable = Me.Connection.ExecuteDataTable(strSql, SQLParam)
                For Each oRow As DataRow In dt.Rows
                    ' Get the Concept object from the database
                    Dim oObject As New PriceTierGroup
                    oObject.Fill(oRow)

                    ' Populate any other associated objects?
                    If LoadAssociatedObjects Then
                        oObject.LoadAssociatedObjects()
                    End If

                    ' Add this object to the list
                    m_PriceTierGroups.Add(oObject)
                Next
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Loads the Nics for this concept
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub LoadNics()

        ' Create a new instance of the list object
        If m_Nics Is Nothing Then
            m_Nics = New UniqueObjectList(Of Nic)
        Else
            m_Nics.Clear(True)
        End If

        ' Were we passed a valid ID?
        If Me.ID <> Guid.Empty Then

            ' Get a few variables ready
            Dim strSql As String = String.Empty
            Dim SQLParam As SqlParameter
            ' No concept filter or ordering is added, so every Nic row is loaded in whatever order
            ' the server returns.
            Dim qb As QueryBuilder = New Nic().QueryBuilder

            SQLParam = Nothing
            Dim NicIds As StringBuilder = New StringBuilder()

            ' Get the query to execute
            strSql = qb.GetSelectQuery()

            ' Execute and load all corresponding data
            Using dt As DataTable = Me.Connection.ExecuteDataTable(strSql)
                For Each oRow As DataRow In dt.Rows
                    ' Get the Concept object from the database
                    Dim oObject As New Nic
                    oObject.Fill(oRow)

                    ' Add this object to the list
                    m_Nics.Add(oObject)
                Next
            End Using

        End If
    End Sub

    ''' <summary>
    ''' Load Applications specifically for this concept
    ''' </summary>
    ''' <param name="LoadAssociatedObjects"></param>
    ''' <remarks></remarks>
    Public Sub LoadApplications(Optional ByVal LoadAssociatedObjects As Boolean = False)

        ' Create a new instance of the list object
        If m_Applications Is Nothing Then
            m_Applications = New NamedTimestampedObjectList(Of Application)
        Else
            m_Applications.Clear()
        End If

        ' Were we passed a valid ID?
        If Me.ID <> Guid.Empty Then

            ' Get a few variables ready
            Dim strSql As String = String.Empty
            Dim oqb As QueryBuilder = New Application().QueryBuilder

            ' As with workstations, no concept filter is added, so every application row is
            ' loaded, ordered by name.
            oqb.AppendOrderBy("ApplicationName")
            strSql = oqb.GetSelectQuery()

            ' Execute and load all corresponding data
            Using dt As DataTable = Me.Connection.ExecuteDataTable(strSql, Nothing)
                For Each oRow As DataRow In dt.Rows
                    ' Get the Concept object from the database
                    Dim oObject As New Application
                    oObject.Fill(oRow)

                    ' Populate any other associated objects?
                    If LoadAssociatedObjects Then
                        oObject.LoadAssociatedObjects()
                    End If

                    ' Add this object to the list
                    m_Applications.Add(oObject)
                Next
            End Using

        End If
    End Sub

    ''' <summary>
    ''' Loads the items's Item Tags for this concept
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub LoadItemTagTypes(Optional loadAssociatedObjects As Boolean = False)

        ' Create a new instance of the list object
        If m_ItemTagTypes Is Nothing Then
            m_ItemTagTypes = New NamedTimestampedObjectList(Of ItemTagType)
        Else
            m_ItemTagTypes.Clear()
        End If

        ' Were we passed a valid ID?
        If Me.ID <> Guid.Empty Then

            ' Get a few variables ready
            Dim strSql As String = String.Empty

            Dim oItemTagType As New ItemTagType()
            Dim qb As QueryBuilder = oItemTagType.QueryBuilder
            Dim SQLParam As SqlParameter = Nothing

            qb.AppendWhere(qb.GetQualifiedColumn("ConceptId") & " = @ConceptID")
            ' Tag types are ordered by their number, not their name.
            qb.AppendOrderBy("ItemTagTypeNumber")
            SQLParam = New SqlParameter("@ConceptID", Me.ID)

            ' Get the query to execute
            strSql = qb.GetSelectQuery()

            ' Execute and load all corresponding data
            Using dt As DataTable = Me.Connection.ExecuteDataTable(strSql, SQLParam)
                For Each oRow As DataRow In dt.Rows
                    ' Get the Concept object from the database
                    Dim oItemTagTypeItem As New ItemTagType
                    oItemTagTypeItem.Fill(oRow)

                    ' Populate any other associated objects?
                    If loadAssociatedObjects Then
                        oItemTagTypeItem.LoadAssociatedObjects()
                    End If

                    ' Add this object to the list
                    m_ItemTagTypes.Add(oItemTagTypeItem)
                Next
            End Using

        End If
    End Sub

    ''' <summary>
    ''' Passing Nothing for a Guid gives Guid.Empty, so the default loads every tag link of the
    ''' concept. A non-empty itemId narrows the result to that item.
    ''' </summary>
    Public Sub LoadItemTagItems(Optional ByVal itemId As Guid = Nothing)

        ' Create a new instance of the list object
        If m_ItemTagItems Is Nothing Then
            m_ItemTagItems = New DataObjectList(Of ItemTagItem)
        Else
            m_ItemTagItems.Clear(True)
        End If

        ' Were we passed a valid ID?
        If Me.ID <> Guid.Empty Then

            ' Get a few variables ready
            Dim strSql As String = String.Empty

            Dim qb As New QueryBuilder()
            Dim SQLParams As List(Of SqlParameter) = New List(Of SqlParameter)

            SQLParams.Add(New SqlParameter("@ConceptId", Me.ID))
            ' @ItemId is sent even when the text does not use it, and SQL Server ignores a
            ' parameter that the query never references.
            SQLParams.Add(New SqlParameter("@ItemId", itemId))

            qb.Table = "MELVAVEL.ItemTag.Items"
            ' Only ItemTagId and ItemId are selected, so Fill receives rows with just these two
            ' columns.
            qb.Schema.Rows.Add("[MELVAVEL.ItemTag.Items].ItemTagId AS [ItemTagId]")
            qb.Schema.Rows.Add("[MELVAVEL.ItemTag.Items].ItemId AS [ItemId]")

            ' These joins reach ConceptId, which is stored on the tag type rather than on the link
            ' row.
            qb.AppendJoin("INNER JOIN [MELVAVEL.ItemTags] ON [MELVAVEL.ItemTag.Items].ItemTagId = [MELVAVEL.ItemTags].ItemTagId")
            qb.AppendJoin("INNER JOIN [MELVAVEL.ItemTagTypes] ON [MELVAVEL.ItemTags].ItemTagTypeId = [MELVAVEL.ItemTagTypes].ItemTagTypeId")

            If itemId = Nothing Then
                qb.AppendWhere("[MELVAVEL.ItemTagTypes].ConceptId = @ConceptId")
            Else
                qb.AppendWhere("[MELVAVEL.ItemTagTypes].ConceptId = @ConceptId AND [MELVAVEL.ItemTag.Items].ItemId = @ItemId")
            End If

            ' Get the query to execute
            strSql = qb.GetSelectQuery()

            ' Execute and load all corresponding data
            Using dt As DataTable = Me.Connection.ExecuteDataTable(strSql, SQLParams.ToArray())
                For Each dr As DataRow In dt.Rows
                    Dim ii As New ItemTagItem()

                    ii.Fill(dr)
                    m_ItemTagItems.Add(ii)
                Next
            End Using

        End If
    End Sub

    ''' <summary>
    ''' Loads the price change reasons for this concept
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub LoadItemPriceChangeReasons()

        ' Create a new instance of the list object
        If m_ItemPriceChangeReasons Is Nothing Then
            m_ItemPriceChangeReasons = New List(Of ItemPriceChangeReason)
        Else
            m_ItemPriceChangeReasons.Clear()
        End If

        ' Were we passed a valid ID?
        If Me.ID <> Guid.Empty Then

            Dim oPriceChange As New ItemPriceChangeReason()

            ' Get a few variables ready
            Dim strSql As String = String.Empty
            Dim qb As QueryBuilder = oPriceChange.QueryBuilder
            Dim SQLParam As SqlParameter = Nothing

            ' No ORDER BY is added, so the reasons come back in no set order.
            qb.AppendWhere(qb.GetQualifiedColumn("ConceptId") & " = @ConceptID")
            SQLParam = New SqlParameter("@ConceptID", Me.ID)

            ' Get the query to execute
            strSql = qb.GetSelectQuery()

            ' Execute and load all corresponding data
            Using dt As DataTable = Me.Connection.ExecuteDataTable(strSql, SQLParam)
                For Each oRow As DataRow In dt.Rows
                    ' Get the Concept object from the database
                    Dim opc As New ItemPriceChangeReason()
                    opc.Fill(oRow)

                    m_ItemPriceChangeReasons.Add(opc)
                Next
            End Using

        End If
    End Sub

#End Region

#Region " Save Methods "

    ''' <summary>
    ''' Despite the name, this deletes every button of the concept that no project item and no
    ''' coupon refers to, whether duplicated or not. The statement runs in a transaction of its own.
    ''' </summary>
    Public Sub DeleteDuplicateCompButtons()

        Dim sb As StringBuilder = New StringBuilder()
        Dim sql As List(Of String) = New List(Of String)()
        Dim SQLParams As List(Of SqlParameter) = New List(Of SqlParameter)()

        sb.AppendLine("DELETE")
        sb.AppendLine("FROM")
        sb.AppendLine("[dbo].[MELVAVEL.Buttons]")
        sb.AppendLine("WHERE")
        sb.AppendLine("ConceptId = @ConceptId")
        sb.AppendLine("AND")
        ' If either subquery yields a NULL id, NOT IN is unknown for every row and nothing is
        ' deleted.
        sb.AppendLine("(ButtonId NOT IN (SELECT ObjectId FROM [dbo].[MELVAVEL.Projects.Items]))")
        sb.AppendLine("AND")
        sb.AppendLine("(ButtonId NOT IN (SELECT ButtonId FROM [dbo].[MELVAVEL.Coupons]))")

        sql.Add(sb.ToString())
        SQLParams.Add(New SqlParameter("@ConceptID", Me.ID))
        Me.Connection.ExecuteTransaction(sql, SQLParams.ToArray)

    End Sub
    ''' <summary>
    ''' Returns one row per layout cell that holds more than one layout entry for the same screen
    ''' and tier. With an empty ID the table comes back with no columns and no rows.
    ''' </summary>
    Public Function GetScreenButtonsDups(Optional ByVal LoadAssociatedObjects As Boolean = False) As DataTable

        Dim tbl As DataTable = New DataTable()

        ' Were we passed a valid ID?
        If Me.ID <> Guid.Empty Then

            ' Get a few variables ready
            Dim sb As StringBuilder = New StringBuilder()
            Dim s As Screen = New Screen()
            Dim qb As QueryBuilder = s.QueryBuilder
            Dim SQLParam As SqlParameter = Nothing

            ' The first statement fills a table variable and returns no result set, so the final
            ' SELECT is the only result.
            sb.AppendLine("DECLARE @DUPLICATES table")
            sb.AppendLine("(")
            sb.AppendLine("[Count] int")
            sb.AppendLine(",ScreenId uniqueidentifier")
            sb.AppendLine(",ScreenTierId uniqueidentifier")
            sb.AppendLine(",ScreenName nvarchar(255)")
            sb.AppendLine(",ScreenLayoutRow int")
            sb.AppendLine(",ScreenLayoutColumn int")
            sb.AppendLine(")")
            sb.AppendLine("INSERT INTO @DUPLICATES")
            sb.AppendLine("SELECT")
            sb.AppendLine("Count(*)")
            sb.AppendLine(",A.ScreenId")
            sb.AppendLine(",A.ScreenTierId")
            ' ScreenName is not in the GROUP BY, so MAX carries the single name that belongs to
            ' each ScreenId.
            sb.AppendLine(",MAX(B.ScreenName) AS ScreenName")
            sb.AppendLine(",A.ScreenLayoutRow")
            sb.AppendLine(",A.ScreenLayoutColumn")
            sb.AppendLine("FROM")
            sb.AppendLine("[dbo].[MELVAVEL.Screens.Layouts] A")
            sb.AppendLine("JOIN")
            sb.AppendLine("[dbo].[MELVAVEL.Screens] B")
            sb.AppendLine("ON")
            sb.AppendLine("A.ScreenId = B.ScreenId")
            sb.AppendLine("WHERE")
            sb.AppendLine("B.ConceptId = @ConceptId")
            sb.AppendLine("GROUP BY")
            sb.AppendLine("A.screenid")
            sb.AppendLine(",A.ScreenTierId")
            sb.AppendLine(",A.ScreenLayoutRow")
            sb.AppendLine(",A.ScreenLayoutColumn")
            sb.AppendLine("Having Count(*) > 1")
            sb.AppendLine("SELECT")
            sb.AppendLine("B.ScreenName")
            sb.AppendLine(",C.ScreenTierName")

            ' Adding 1 turns the stored row and column into one-based values. For example, stored
            ' row 0, column 2 is reported as row 1, column 3.
            sb.AppendLine(",A.ScreenLayoutColumn + 1 [ScreenLayoutColumn]")
            sb.AppendLine(",A.ScreenLayoutRow + 1 [ScreenLayoutRow]")
            sb.AppendLine("FROM")
            sb.AppendLine("[dbo].[MELVAVEL.Screens.Layouts] A")
            sb.AppendLine("JOIN")
            sb.AppendLine("@DUPLICATES B")
            sb.AppendLine("ON")
            sb.AppendLine("A.ScreenId = B.ScreenId")
            sb.AppendLine("AND")
            sb.AppendLine("A.ScreenTierId = B.ScreenTierId")
            sb.AppendLine("AND")
            sb.AppendLine("A.ScreenLayoutRow = B.ScreenLayoutRow")
            sb.AppendLine("AND")
            sb.AppendLine("A.ScreenLayoutColumn = B.ScreenLayoutColumn")
            sb.AppendLine("JOIN")
            sb.AppendLine("[dbo].[MELVAVEL.ScreenTiers] C")
            sb.AppendLine("ON")
            sb.AppendLine("A.ScreenTierId = C.ScreenTierId")
            ' This grouping collapses the repeated layout rows of one cell into a single line. It
            ' groups by name rather than id, so two screens with the same name and tier report a
            ' shared cell only once.
            sb.AppendLine("GROUP BY")
            sb.AppendLine("B.ScreenName")
            sb.AppendLine(",A.ScreenLayoutColumn")
            sb.AppendLine(",A.ScreenLayoutRow")
            sb.AppendLine(",C.ScreenTierName")


            SQLParam = New SqlParameter("@ConceptID", Me.ID)

            tbl = Me.Connection.ExecuteDataTable(sb.ToString(), SQLParam)

        End If

        Return tbl

    End Function

    ''' <summary>
    ''' Treats each button's ButtonDefaultColor as a ColorNumber of the button's concept and
    ''' replaces it with that color's ConceptColorNumber. For example, if ColorNumber 5 maps to
    ''' ConceptColorNumber 12, a default color of 5 becomes 12. Defaults with no matching color stay
    ''' as they are. Running it a second time maps the values again, so 12 changes too if 12 is also
    ''' a ColorNumber.
    ''' </summary>
    Public Sub SetButtonColorsToConceptColors()
        Dim sb As StringBuilder = New StringBuilder()
        Dim sql As List(Of String) = New List(Of String)()
        Dim SQLParams As List(Of SqlParameter) = New List(Of SqlParameter)()

        ' Set the button default colors in the properties table to the colors in the concepts color table.

        sb.AppendLine("UPDATE P")
        sb.AppendLine("SET P.ButtonDefaultColor = C.ConceptColorNumber")
        sb.AppendLine("FROM")
        sb.AppendLine("dbo.[MELVAVEL.Buttons.Properties] AS P")
        sb.AppendLine("INNER JOIN")
        sb.AppendLine("dbo.[MELVAVEL.Buttons] AS B")
        sb.AppendLine("ON")
        sb.AppendLine("P.ButtonPropertyId = B.ButtonPropertyId")
        sb.AppendLine("INNER JOIN")
        sb.AppendLine("dbo.[MELVAVEL.Concepts.Colors] AS C")
        sb.AppendLine("ON")
        ' Matching on both the number and the concept keeps other concepts' colors out of the
        ' mapping.
        sb.AppendLine("P.ButtonDefaultColor = C.ColorNumber")
        sb.AppendLine("AND")
        sb.AppendLine("B.ConceptId = C.ConceptId")
        sb.AppendLine("WHERE")
        sb.AppendLine("B.ConceptId = @ConceptId")

        sql.Add(sb.ToString())
        SQLParams.Add(New SqlParameter("@ConceptID", Me.ID))
        Me.Connection.ExecuteTransaction(sql, SQLParams.ToArray)

    End Sub
    ''' <summary>
    ''' Applies the same mapping as SetButtonColorsToConceptColors to the button properties
    ''' referenced by screen layouts. Only layouts whose button belongs to this concept are touched,
    ''' and running it twice maps the values again.
    ''' </summary>
    Public Sub SetLayoutButtonColorsToConceptColors()
        Dim sb As StringBuilder = New StringBuilder()
        Dim sql As List(Of String) = New List(Of String)()
        Dim SQLParams As List(Of SqlParameter) = New List(Of SqlParameter)()

        ' Set the screen layout button colors in the properties table to the colors in the concepts color table

        sb.AppendLine("UPDATE P")
        sb.AppendLine("SET P.ButtonDefaultColor = C.ConceptColorNumber")
        sb.AppendLine("FROM")
        sb.AppendLine("dbo.[MELVAVEL.Concepts.Colors] AS C")
        sb.AppendLine("INNER JOIN")
        sb.AppendLine("dbo.[MELVAVEL.Screens.Layouts] AS L")
        ' This is a nested join: L joins P first, and the following ON then joins that pair to C.
        sb.AppendLine("INNER JOIN")
        sb.AppendLine("dbo.[MELVAVEL.Buttons.Properties] AS P")
        sb.AppendLine("ON")
        sb.AppendLine("L.ButtonPropertiesId = P.ButtonPropertyId")
        sb.AppendLine("ON")
        sb.AppendLine("C.ColorNumber = P.ButtonDefaultColor")
        sb.AppendLine("INNER JOIN")
        sb.AppendLine("dbo.[MELVAVEL.Buttons] AS B")
        sb.AppendLine("ON C.ConceptId = B.ConceptId")
        sb.AppendLine("AND")
        sb.AppendLine("L.ButtonId = B.ButtonId")
        sb.AppendLine("WHERE")
        sb.AppendLine("B.ConceptId = @ConceptId")

        sql.Add(sb.ToString())
        SQLParams.Add(New SqlParameter("@ConceptID", Me.ID))
        Me.Connection.ExecuteTransaction(sql, SQLParams.ToArray)
    End Sub

    ''' <summary>
    ''' The base class saves first, then each list in the order below. Any list that is still
    ''' Nothing is skipped. Workstations, applications, modifier groups and item tag items are not
    ''' saved here and need their own Save calls.
    ''' </summary>
    Public Overrides Sub SaveAssociatedObjects()
        MyBase.SaveAssociatedObjects()

        SaveMajorCategories()
        SaveCostCenters()
        SavePrepCategories()
        SavePrepSequences()
        SaveColors()
        SaveLanguages()
        SaveTaxTiers()
        SaveShiftTiers()
        SaveDiscountTiers()
        SavePriceTierGroups()
        SavePriceLevels()
        SaveScreenTierGroups()
        SaveItems()
        SaveItemTagTypes()

        SaveButtons()
        SaveCoupons()
        SaveScreens()
        SaveMenus()

        SaveSites()
        SaveGroups()
        SaveProjects()
        SaveDeployments()
        SaveProperties()
        SaveItemPriceChangeReasons()

    End Sub

    ''' <summary>
    ''' Properties are replaced rather than updated: all rows for the concept are deleted, then
    ''' every property is saved with a cleared ID.
    ''' </summary>
    Public Sub SaveProperties()
        If m_Properties IsNot Nothing Then
            Dim sqlList As List(Of String) = New List(Of String)()
            Dim parameters As List(Of SqlClient.SqlParameter) = New List(Of SqlClient.SqlParameter)()

            ' Delete all the old Property for the concept, as the rows may have changed on the form.
            sqlList.Add("DELETE FROM [MELVAVEL.Properties] WHERE ObjectId = @ConceptId")
            parameters.Add(New SqlClient.SqlParameter("@ConceptId", Me.ID))
            ' The delete commits in its own transaction before Save runs. If Save then fails, the
            ' concept is left with no property rows.
            Connection.ExecuteTransaction(sqlList, parameters.ToArray())

            ' Clear all the existing Property ID values, as they were all deleted when the
            ' concept itself was deleted.
            For Each oProperty As PropertyObject In Properties
                ' Clearing the ID keeps each property from pointing at a row that no longer
                ' exists.
                oProperty.ID = Guid.Empty
            Next

            ' Save all the Property
            Me.m_Properties.Save(Me.ID, False)
        End If
    End Sub

    Public Sub SaveMajorCategories()
        If m_MajorCategories IsNot Nothing Then
            m_MajorCategories.Save(Me.ID, False)
        End If
    End Sub

    Public Sub SaveCostCenters()
        If m_CostCenters IsNot Nothing Then
            m_CostCenters.Save(ID, False)
        End If
    End Sub

    Public Sub SavePrepCategories()
        If m_PrepCategories IsNot Nothing Then
            m_PrepCategories.Save(Me.ID, False)
        End If
    End Sub

    Public Sub SavePrepSequences()
        If m_PrepSequences IsNot Nothing Then
            m_PrepSequences.Save(Me.ID, False)
        End If
    End Sub

    Public Sub SaveColors()
        If m_Colors IsNot Nothing Then
            Me.m_Colors.Save(Me.ID, True)
        End If
    End Sub

    Public Sub SaveLanguages()
        If m_Languages IsNot Nothing Then
            m_Languages.Save(Me.ID, False)
        End If
    End Sub

    Public Sub SaveTaxTiers()
        If m_TaxTiers IsNot Nothing Then
            m_TaxTiers.Save(Me.ID, False)
        End If
    End Sub

    Public Sub SaveShiftTiers()
        If m_ShiftTiers IsNot Nothing Then
            m_ShiftTiers.Save(Me.ID, False)
        End If
    End Sub

    Public Sub SaveDiscountTiers()
        If m_DiscountTiers IsNot Nothing Then
            m_DiscountTiers.Save(Me.ID, False)
        End If
    End Sub

    ''' <summary>
    ''' Price levels follow the same replace pattern as SaveProperties, keyed on ConceptId instead
    ''' of ObjectId.
    ''' </summary>
    Public Sub SavePriceLevels()
        If m_PriceLevels IsNot Nothing Then
            Dim sqlList As List(Of String) = New List(Of String)()
            Dim parameters As List(Of SqlClient.SqlParameter) = New List(Of SqlClient.SqlParameter)()

            ' Delete all the old price levels for the concept, as the rows may have changed on the form.
            sqlList.Add("DELETE FROM [MELVAVEL.PriceLevels] WHERE ConceptId = @ConceptID")
            parameters.Add(New SqlClient.SqlParameter("@ConceptID", Me.ID))
            ' The delete commits separately from the Save below, so a failing Save leaves the
            ' concept with no price levels.
            Connection.ExecuteTransaction(sqlList, parameters.ToArray())

            ' Clear all the existing Level ID values, as they were all deleted when the
            ' concept itself was deleted.
            For Each oPriceLevel As PriceLevel In m_PriceLevels
                oPriceLevel.ID = Guid.Empty
            Next

            ' Save all the levels
            Me.m_PriceLevels.Save(Me.ID, True)
        End If
    End Sub

    Public Sub SaveItems()
        If m_Items IsNot Nothing Then
            m_Items.Save(Me.ID, False)
        End If
    End Sub

    Public Sub SaveItemTagTypes()
        If m_ItemTagTypes IsNot Nothing Then
            m_ItemTagTypes.Save(Me.ID, False)
        End If
    End Sub

    ''' <summary>
    ''' Deletions run before saves. Each item is deleted or saved on its own with no shared
    ''' transaction, so a failure part way leaves the earlier changes applied.
    ''' </summary>
    Public Sub SaveItemTagItems()
        ' First delete everything marked for deletion
        If DeleteItemTagItems IsNot Nothing Then
            For Each oItemTagItem As ItemTagItem In DeleteItemTagItems
                oItemTagItem.Delete()
            Next
        End If

        ' Next save everything marked for saving
        If DirtyItemTagItems IsNot Nothing Then
            For Each oItemTagItem As ItemTagItem In DirtyItemTagItems
                oItemTagItem.Save()
            Next
        End If
    End Sub

    Public Sub SaveMenus()
        If m_Menus IsNot Nothing Then
            m_Menus.Save(Me.ID, False)
        End If
    End Sub

    Public Sub SaveButtons()
        If m_Buttons IsNot Nothing Then
            m_Buttons.Save(Me.ID, False)
        End If
    End Sub

    Public Sub SaveModifierGroups()
        If m_ModifierGroups IsNot Nothing Then
            m_ModifierGroups.Save(Me.ID, False)
        End If
    End Sub

    Public Sub SaveCoupons()
        If m_Coupons IsNot Nothing Then
            m_Coupons.Save(Me.ID, False)
        End If
    End Sub

    Public Sub SaveSites()
        If m_Sites IsNot Nothing Then
            m_Sites.Save(Me.ID, False)
        End If
    End Sub

    ''' <summary>
    ''' Returns one more than the site's highest prep category Number, or num unchanged when the
    ''' site has none. For example, numbers 3, 7 and 5 give 8.
    ''' </summary>
    Private Function GetNextPrepCategoryNumber(ByVal targetSite As Site, ByVal num As Integer) As Integer
        Dim highest As Integer = 0

        If targetSite.PrepCategories.Count > 0 Then

            ' Seeding from the first entry instead of zero lets a list of only negative numbers
            ' yield its true maximum.
            highest = targetSite.PrepCategories(0).Number

            For j As Integer = 0 To targetSite.PrepCategories.Count - 1
                If highest < targetSite.PrepCategories(j).Number Then
                    highest = targetSite.PrepCategories(j).Number
                End If
            Next

            highest += 1

        Else
            highest = num
        End If

        Return highest

    End Function

    Public Sub SaveGroups()
        If m_Groups IsNot Nothing Then
            m_Groups.Save(Me.ID, False)
        End If
    End Sub

    Public Sub SaveProjects()
        If m_Projects IsNot Nothing Then
            m_Projects.Save(Me.ID, False)
        End If
    End Sub

    Public Sub SaveDeployments()
        If m_Deployments IsNot Nothing Then
            m_Deployments.Save(Me.ID, False)
        End If
    End Sub

    Public Sub SaveScreens()
        If m_Screens IsNot Nothing Then
            m_Screens.Save(Me.ID, False)
        End If
    End Sub

    Public Sub SaveScreenTierGroups()
        If m_ScreenTierGroups IsNot Nothing Then
            m_ScreenTierGroups.Save(Me.ID, False)
        End If
    End Sub

    Public Sub SaveApplications()
        If m_Applications IsNot Nothing Then
            m_Applications.Save(Me.ID, False)
        End If
    End Sub

    Public Sub SavePriceTierGroups()
        If m_PriceTierGroups IsNot Nothing Then
            m_PriceTierGroups.Save(Me.ID, False)
        End If
    End Sub

    Public Sub SaveWorkstations()
        If m_Workstations IsNot Nothing Then
            m_Workstations.Save(Me.ID, False)
        End If
    End Sub

    ''' <summary>
    ''' Each reason saves on its own, without the concept ID being passed. A failure stops the loop
    ''' with the earlier reasons already saved.
    ''' </summary>
    Public Sub SaveItemPriceChangeReasons()
        If m_ItemPriceChangeReasons IsNot Nothing Then
            For Each oReason As ItemPriceChangeReason In m_ItemPriceChangeReasons
                oReason.Save()
            Next
        End If
    End Sub


    ''' <summary>
    ''' With DeleteAll, the associated objects are removed before the concept row itself. With
    ''' False, only the base delete runs.
    ''' </summary>
    Public Overrides Function Delete(Optional ByVal DeleteAll As Boolean = True) As Boolean
        If DeleteAll Then
            DeleteAssociatedObjects()
        End If

        Return MyBase.Delete(DeleteAll)
    End Function

#End Region

End Class
