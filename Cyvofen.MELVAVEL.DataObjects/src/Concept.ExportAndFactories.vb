' Concept's methods here read price and screen tiers from this concept's tier groups, map screen
' numbers to their current use, run the export stored procedures into DataSets, and construct
' child objects tied to this concept. GetFirstPriceTier queries the database through a borrowed
' query builder. The GetAll methods only walk the in-memory group collections. Each export method
' opens its own SqlConnection from this object's connection string, fills a DataSet, then appends
' a one-row Proc_Error table holding the procedure's return value. Most factory methods pass Me.ID
' as the owner, and the Append methods hand the new object to the matching collection's Add and
' return what Add returns.
Imports TorreTo.Data

Partial Public Class Concept
    Inherits NamedTimestampedObject

    ''' <summary>
    ''' Shared, so every Concept instance reuses the single builder that BaseQueryBuilder creates on
    ''' its first read.
    ''' </summary>
    Private Shared m_QueryBuilder As QueryBuilder

    ''' <summary>
    ''' Returns the PriceTierId from the first row of price tiers whose group belongs to this
    ''' concept, ordered by CreatedDate. The result is an empty Guid when ID is unset or no tier
    ''' matches.
    ''' </summary>
    Public Function GetFirstPriceTier() As Guid

        ' Nothing assigned to a Guid gives Guid.Empty, and that value is returned when the query
        ' yields no rows.
        Dim priceTierId As Guid = Nothing

        If Me.ID <> Nothing Then
            Dim sql As String = String.Empty
            ' A new PriceTier is built only to use its QueryBuilder, whose GetQualifiedColumn
            ' supplies the tier-side column names for the join and the ordering.
            Dim tier As PriceTier = New PriceTier()
            Dim pgParam As SqlClient.SqlParameter = Nothing

            With tier.QueryBuilder

                ' The inner join keeps only tiers that have a matching PriceTierGroups row, so a
                ' tier without a group never appears.
                .AppendJoin("INNER JOIN [MELVAVEL.PriceTierGroups] ON [MELVAVEL.PriceTierGroups].PriceTierGroupId = " & .GetQualifiedColumn("PriceTierGroupId"))
                ' The concept ID goes in through the @ConceptID parameter built below, and the two
                ' names must stay identical.
                .AppendWhere("[MELVAVEL.PriceTierGroups].ConceptId = @ConceptID")
                ' The first row under this ordering is the one whose PriceTierId is returned, so
                ' changing the sort changes which tier counts as first.
                .AppendOrderBy(.GetQualifiedColumn("CreatedDate"))

                ' The parameter is created inside the With block but only passed to
                ' ExecuteDataTable after the SQL text is built.
                pgParam = New SqlClient.SqlParameter("@ConceptID", Me.ID)
                sql = .GetSelectQuery()
            End With

            ' The Using block disposes the DataTable once the single value has been read.
            Using dt As DataTable = Me.Connection.ExecuteDataTable(sql, pgParam)
                If dt.Rows.Count > 0 Then
                    ' Only row 0 is read, and any other tiers of the concept are ignored.
                    priceTierId = dt.Rows(0).Item("PriceTierId")
                End If
            End Using


        Else
            Return Nothing
        End If

        Return priceTierId

    End Function

    ''' <summary>
    ''' Collects the active screen tiers of every screen tier group into one new list, group by
    ''' group, in the order the groups enumerate. Adding to or removing from the returned list
    ''' leaves the groups' own collections unchanged.
    ''' </summary>
    Public Function GetAllScreenTiers() As NamedObjectList(Of ScreenTier)
        Dim screenTiers As New NamedObjectList(Of ScreenTier)

        For Each tierGroup As ScreenTierGroup In ScreenTierGroups
            ' ToArray takes a snapshot of each group's active tiers before AddRange appends them.
            screenTiers.AddRange(tierGroup.ScreenTiers.GetActive.ToArray())
        Next

        Return screenTiers
    End Function

    ''' <summary>
    ''' Works like GetAllScreenTiers over PriceTierGroups, keeping only the tiers that GetActive
    ''' returns.
    ''' </summary>
    Public Function GetAllPriceTiers() As NamedObjectList(Of PriceTier)
        Dim priceTiers As New NamedObjectList(Of PriceTier)

        For Each tierGroup As PriceTierGroup In PriceTierGroups
            priceTiers.AddRange(tierGroup.PriceTiers.GetActive.ToArray())
        Next

        Return priceTiers
    End Function

    ''' <summary>
    ''' Unlike GetAllPriceTiers, this takes every tier in each group with no GetActive filter, so
    ''' disabled tiers are included.
    ''' </summary>
    Public Function GetAllPriceTiersIncludeDisabled() As NamedObjectList(Of PriceTier)
        Dim priceTiers As New NamedObjectList(Of PriceTier)

        For Each tierGroup As PriceTierGroup In PriceTierGroups
            priceTiers.AddRange(tierGroup.PriceTiers.ToArray())
        Next

        Return priceTiers
    End Function


    ''' <summary>
    ''' Builds one entry for key 0 plus one per number from 1 to the screen limit, each labelled
    ''' with its user or as available. With Enable150Screens off that is 121 entries. Each entry is
    ''' first matched against a screen, then a modifier group, then marked available. Numbers
    ''' outside 1 to the limit are not listed, and when two screens share a number only the first
    ''' one found is shown.
    ''' </summary>
    Public Function GetScreenNumberUsageDictionary() As Dictionary(Of Integer, String)

        Dim screenNumberUsage As New Dictionary(Of Integer, String)
        ' Reset for each number so a match found for one number does not carry over to the next.
        Dim usedIndicator As Boolean = False
        ' The default ceiling is 120, and the check below raises it to 150.
        Dim screenLimit As Integer = 120

        If Me.Enable150Screens = True Then
            screenLimit = 150
        End If

        ' Key 0 is added before the loop, which starts at 1, so a screen or modifier group
        ' numbered 0 is never looked up and cannot collide with this entry.
        screenNumberUsage.Add(0, "Use dynamic screen number generation (default setting)")

        For screenNum As Integer = 1 To screenLimit
            usedIndicator = False

            ' Each number scans the full Screens collection, so the cost grows as the limit times
            ' the number of screens plus modifier groups.
            For Each usedScreen As Screen In Screens
                If usedScreen.Number = screenNum Then
                    screenNumberUsage.Add(usedScreen.Number, usedScreen.Number & " - used by Screen: " & usedScreen.Name & ", " & usedScreen.Description)
                    usedIndicator = True
                    ' Exit For stops at the first screen with this number, so a second screen with
                    ' the same number cannot cause a duplicate-key Add.
                    Exit For
                End If
            Next

            ' A number held by both a screen and a modifier group is listed once, for the
            ' screen. The modifier group is skipped for that number.
            For Each modGroup As ModifierGroup In ModifierGroups
                If usedIndicator = False AndAlso modGroup.Number = screenNum Then
                    screenNumberUsage.Add(modGroup.Number, modGroup.Number.ToString & " - used by Modifier Group:" & modGroup.Name & ", " & modGroup.Description)
                    usedIndicator = True
                    Exit For
                End If

            Next

            ' A number reaches this point unclaimed only when neither loop matched it. For
            ' example, if no screen or group uses 7, the entry becomes "7 - *Available".
            If usedIndicator = False Then
                screenNumberUsage.Add(screenNum, screenNum.ToString & " - *Available")
            End If

        Next

        Return screenNumberUsage

    End Function

    ''' <summary>
    ''' Runs [MELVAVEL.Export.Items] and returns its result sets. A Proc_Error table carrying the
    ''' procedure's return code is added after them.
    ''' </summary>
    Public Function GetExportDataSourceItems(ByVal siteId As Guid, ByVal groupId As Guid, ByVal conceptId As Guid,
                                             ByVal flgMultiSite As Boolean) As DataSet
        ' When ID is unset this empty DataSet is returned, with no result tables and no Proc_Error
        ' table.
        Dim dsExportItems As New DataSet

        If Me.ID <> Nothing Then
            ' A separate SqlConnection is built from Me.Connection's connection string rather than
            ' using Me.Connection directly, and the Finally block closes and disposes it.
            Dim conCyvofenNewExport As New SqlClient.SqlConnection
            Dim cmdNewExport As New SqlClient.SqlCommand
            Dim daNewExport As New SqlClient.SqlDataAdapter

            Try
                'THESE WRITE STATEMENTS ARE FOR TROUBLESHOOTING PURPOSES ONLY
                Debug.WriteLine("Running stored procedure '[MELVAVEL.Export.Items]' with parameters:")
                Debug.WriteLine(String.Format("DECLARE @SiteId uniqueidentifier = '{0}'", siteId.ToString))
                Debug.WriteLine(String.Format("DECLARE @GroupId uniqueidentifier = '{0}'", groupId.ToString))
                Debug.WriteLine(String.Format("DECLARE @ConceptId uniqueidentifier = '{0}'", conceptId.ToString))
                ' Convert.ToByte turns True and False into 1 and 0, which is the form a bit
                ' literal takes in the printed script.
                Debug.WriteLine(String.Format("DECLARE @MultiSite bit = {0}", Convert.ToByte(flgMultiSite)))
                Debug.WriteLine("DECLARE @CreatedBy uniqueidentifier = null")
                Debug.WriteLine("DECLARE @Version1 bit = 0")

                With conCyvofenNewExport
                    .ConnectionString = Me.Connection.ConnectionString
                End With

                With cmdNewExport
                    ' The timeout is taken from Me.Connection, so this call waits as long as that
                    ' connection's other commands do.
                    .CommandTimeout = Me.Connection.CommandTimeOut
                    .CommandType = CommandType.StoredProcedure
                    .CommandText = "[MELVAVEL.Export.Items]"

                    .Connection = conCyvofenNewExport
                    .Parameters.Add("@SiteId", SqlDbType.UniqueIdentifier).Value = siteId
                    .Parameters.Add("@GroupId", SqlDbType.UniqueIdentifier).Value = groupId
                    .Parameters.Add("@ConceptId", SqlDbType.UniqueIdentifier).Value = conceptId
                    .Parameters.Add("@MultiSite", SqlDbType.Bit).Value = flgMultiSite
                    ' A ReturnValue parameter is filled with the procedure's RETURN code, and the
                    ' value becomes readable only after the data reader from Fill has been closed.
                    .Parameters.Add("@Return", SqlDbType.Int)
                    .Parameters.Item("@Return").Direction = ParameterDirection.ReturnValue
                End With

                With daNewExport
                    .SelectCommand = cmdNewExport
                End With

                ' Opened explicitly before Fill, and Fill leaves an already open connection open,
                ' so the Finally block has to close it.
                conCyvofenNewExport.Open()

                ' Fill adds one DataTable per result set the procedure returns, named Table,
                ' Table1 and so on by default.
                daNewExport.Fill(dsExportItems)

                Debug.WriteLine(String.Format("@Return = '{0}'", cmdNewExport.Parameters.Item("@Return").Value.ToString))

                ' Proc_Error is added after the filled tables, so callers should find it by name
                ' rather than by position.
                dsExportItems.Tables.Add("Proc_Error")
                ' Column Return_Code is typed Int32 to hold the procedure's integer return value.
                dsExportItems.Tables("Proc_Error").Columns.Add("Return_Code", Type.GetType("System.Int32"))
                dsExportItems.Tables("Proc_Error").Rows.Add(cmdNewExport.Parameters.Item("@Return").Value)
            Catch
                ' Contains guards against failures raised before the @Return parameter was added,
                ' such as while setting the connection string.
                If cmdNewExport.Parameters.Contains("@Return") Then
                    Debug.WriteLine(String.Format("@Return = '{0}'", cmdNewExport.Parameters.Item("@Return").Value))

                    dsExportItems.Tables.Add("Proc_Error")
                    dsExportItems.Tables("Proc_Error").Columns.Add("Return_Code", Type.GetType("System.Int32"))
                    dsExportItems.Tables("Proc_Error").Rows.Add(cmdNewExport.Parameters.Item("@Return").Value)
                End If
                ' Throw with no argument re-raises the original exception with its stack trace,
                ' after the Finally block has released the connection, command and adapter.
                Throw
            Finally
                ' Finally runs on success and on failure, so the connection is closed whether Fill
                ' succeeded or threw.
                If Not conCyvofenNewExport Is Nothing Then
                    conCyvofenNewExport.Close()
                    conCyvofenNewExport.Dispose()
                    conCyvofenNewExport = Nothing

                End If
                If Not cmdNewExport Is Nothing Then
                    cmdNewExport.Dispose()
                    cmdNewExport = Nothing

                End If

                If Not daNewExport Is Nothing Then
                    daNewExport.Dispose()
                    daNewExport = Nothing
                End If
            End Try

        End If

        Return (dsExportItems)

    End Function

    ''' <summary>
    ''' Runs [MELVAVEL.Export.Main] with the site, group, concept, multi-site and OptimizeJigsaw
    ''' flags. It follows the same open, Fill, append Proc_Error and rethrow pattern as
    ''' GetExportDataSourceItems.
    ''' </summary>
    Public Function GetExportDataSource(ByVal siteId As Guid, ByVal groupId As Guid, ByVal conceptId As Guid,
                                        ByVal flgMultiSite As Boolean, ByVal OptimizeJigsaw As Boolean) As DataSet
        Dim dsNewExport As New DataSet

        If Me.ID <> Nothing Then
            Dim conCyvofenNewExport As New SqlClient.SqlConnection
            Dim cmdNewExport As New SqlClient.SqlCommand
            Dim daNewExport As New SqlClient.SqlDataAdapter

            Try
                'THESE WRITE STATEMENTS ARE FOR TROUBLESHOOTING PURPOSES ONLY
                Debug.WriteLine("Running stored procedure '[MELVAVEL.Export.Main]' with parameters:")
                Debug.WriteLine(String.Format("DECLARE @SiteId uniqueidentifier = '{0}'", siteId.ToString))
                Debug.WriteLine(String.Format("DECLARE @GroupId uniqueidentifier = '{0}'", groupId.ToString))
                Debug.WriteLine(String.Format("DECLARE @ConceptId uniqueidentifier = '{0}'", conceptId.ToString))
                Debug.WriteLine(String.Format("DECLARE @MultiSite bit = {0}", Convert.ToByte(flgMultiSite)))
                Debug.WriteLine("DECLARE @CreatedBy uniqueidentifier = null")
                Debug.WriteLine("DECLARE @Version12 bit = 0")


                With conCyvofenNewExport
                    .ConnectionString = Me.Connection.ConnectionString
                End With

                With cmdNewExport
                    .CommandTimeout = Me.Connection.CommandTimeOut
                    .CommandType = CommandType.StoredProcedure
                    .CommandText = "[MELVAVEL.Export.Main]"

                    .Connection = conCyvofenNewExport
                    .Parameters.Add("@SiteId", SqlDbType.UniqueIdentifier).Value = siteId
                    .Parameters.Add("@GroupId", SqlDbType.UniqueIdentifier).Value = groupId
                    .Parameters.Add("@ConceptId", SqlDbType.UniqueIdentifier).Value = conceptId
                    .Parameters.Add("@MultiSite", SqlDbType.Bit).Value = flgMultiSite
                    ' This overload sends @OptimizeJigsaw but no @ExportAllModifiers, so the
                    ' procedure uses its own handling for that parameter.
                    .Parameters.Add("@OptimizeJigsaw", SqlDbType.Bit).Value = OptimizeJigsaw
                    .Parameters.Add("@Return", SqlDbType.Int)
                    .Parameters.Item("@Return").Direction = ParameterDirection.ReturnValue
                End With

                With daNewExport
                    .SelectCommand = cmdNewExport
                End With

                conCyvofenNewExport.Open()

                daNewExport.Fill(dsNewExport)

                Debug.WriteLine(String.Format("@Return = '{0}'", cmdNewExport.Parameters.Item("@Return").Value.ToString))

                ' As in the items export, the Proc_Error table with the return code is added after
                ' all the result tables.
                dsNewExport.Tables.Add("Proc_Error")
                dsNewExport.Tables("Proc_Error").Columns.Add("Return_Code", Type.GetType("System.Int32"))
                dsNewExport.Tables("Proc_Error").Rows.Add(cmdNewExport.Parameters.Item("@Return").Value)
            Catch
                Debug.WriteLine(String.Format("@Return = '{0}'", cmdNewExport.Parameters.Item("@Return").Value))

                dsNewExport.Tables.Add("Proc_Error")
                dsNewExport.Tables("Proc_Error").Columns.Add("Return_Code", Type.GetType("System.Int32"))
                dsNewExport.Tables("Proc_Error").Rows.Add(cmdNewExport.Parameters.Item("@Return").Value)
                Throw
            Finally
                If Not conCyvofenNewExport Is Nothing Then
                    conCyvofenNewExport.Close()
                    conCyvofenNewExport.Dispose()
                    conCyvofenNewExport = Nothing

                End If
                If Not cmdNewExport Is Nothing Then
                    cmdNewExport.Dispose()
                    cmdNewExport = Nothing

                End If

                If Not daNewExport Is Nothing Then
                    daNewExport.Dispose()
                    daNewExport = Nothing
                End If
            End Try

        End If

        Return (dsNewExport)
    End Function

    Public Function GetExportDataSource(ByVal siteId As Guid, ByVal groupId As Guid, ByVal conceptId As Guid,
                                        ByVal flgMultiSite As Boolean, ByVal ExportAllModifiers As Boolean, ByVal OptimizeJigsaw As Boolean) As DataSet
        Dim dsNewExport As New DataSet

        If Me.ID <> Nothing Then
            Dim conCyvofenNewExport As New SqlClient.SqlConnection
            Dim cmdNewExport As New SqlClient.SqlCommand
            Dim daNewExport As New SqlClient.SqlDataAdapter

            Try
                With conCyvofenNewExport
                    .ConnectionString = Me.Connection.ConnectionString
                End With

                With cmdNewExport
                    ' SqlCommand timeouts are counted in seconds, so Int32.MaxValue lets the
                    ' export run effectively without a time limit, unlike the other overload,
                    ' which uses the connection's timeout.
                    .CommandTimeout = Int32.MaxValue
                    .CommandType = CommandType.StoredProcedure
                    .CommandText = "[MELVAVEL.Export.Main]"

                    .Connection = conCyvofenNewExport
                    .Parameters.Add("@SiteId", SqlDbType.UniqueIdentifier).Value = siteId
                    .Parameters.Add("@GroupId", SqlDbType.UniqueIdentifier).Value = groupId
                    .Parameters.Add("@ConceptId", SqlDbType.UniqueIdentifier).Value = conceptId
                    .Parameters.Add("@MultiSite", SqlDbType.Bit).Value = flgMultiSite
                    .Parameters.Add("@ExportAllModifiers", SqlDbType.Bit).Value = ExportAllModifiers
                    .Parameters.Add("@OptimizeJigsaw", SqlDbType.Bit).Value = OptimizeJigsaw
                    .Parameters.Add("@Return", SqlDbType.Int)
                    .Parameters.Item("@Return").Direction = ParameterDirection.ReturnValue
                End With

                With daNewExport
                    .SelectCommand = cmdNewExport
                End With

                conCyvofenNewExport.Open()

                daNewExport.Fill(dsNewExport)

                Debug.WriteLine(String.Format("@Return = '{0}'", cmdNewExport.Parameters.Item("@Return").Value.ToString))

                ' Callers read the procedure's outcome from Proc_Error.Return_Code in the returned
                ' DataSet.
                dsNewExport.Tables.Add("Proc_Error")
                dsNewExport.Tables("Proc_Error").Columns.Add("Return_Code", Type.GetType("System.Int32"))
                dsNewExport.Tables("Proc_Error").Rows.Add(cmdNewExport.Parameters.Item("@Return").Value)
            Catch
                Debug.WriteLine(String.Format("@Return = '{0}'", cmdNewExport.Parameters.Item("@Return").Value))

                dsNewExport.Tables.Add("Proc_Error")
                dsNewExport.Tables("Proc_Error").Columns.Add("Return_Code", Type.GetType("System.Int32"))
                dsNewExport.Tables("Proc_Error").Rows.Add(cmdNewExport.Parameters.Item("@Return").Value)
                Throw
            Finally
                If Not conCyvofenNewExport Is Nothing Then
                    conCyvofenNewExport.Close()
                    conCyvofenNewExport.Dispose()
                    conCyvofenNewExport = Nothing

                End If
                If Not cmdNewExport Is Nothing Then
                    cmdNewExport.Dispose()
                    cmdNewExport = Nothing

                End If

                If Not daNewExport Is Nothing Then
                    daNewExport.Dispose()
                    daNewExport = Nothing
                End If
            End Try

        End If

        Return (dsNewExport)
    End Function

    ''' <summary>
    ''' The Application factories do not pass Me.ID, unlike most factories here. The workstation ID
    ''' is an optional argument in some overloads.
    ''' </summary>
    Public Function CreateApplication() As Application
        Return New Application()
    End Function

    Public Function CreateApplication(ByVal Name As String) As Application
        Return New Application(Name)
    End Function

    Public Function CreateApplication(ByVal SourceApplication As Application) As Application
        Return New Application(SourceApplication)
    End Function

    Public Function CreateApplication(ByVal ThisWorkstationId As Guid, ByVal Name As String) As Application
        Return New Application(ThisWorkstationId, Name)
    End Function

    Public Function CreateApplication(ByVal ThisWorkstationId As Guid, ByVal SourceApplication As Application) As Application
        Return New Application(ThisWorkstationId, SourceApplication)
    End Function

    ''' <summary>
    ''' With no name given, the tier is created as "Default Tax Tier" and owned by this concept's
    ''' ID. CreateDefaultTaxes is passed straight through to the TaxTier constructor.
    ''' </summary>
    Public Function CreateTaxTier(Optional ByVal CreateDefaultTaxes As Boolean = False) As TaxTier
        Return New TaxTier(Me.ID, "Default Tax Tier", CreateDefaultTaxes)
    End Function

    Public Function CreateTaxTier(ByVal Name As String, Optional ByVal CreateDefaultTaxes As Boolean = False) As TaxTier
        Return New TaxTier(Me.ID, Name, CreateDefaultTaxes)
    End Function

    ''' <summary>
    ''' The copy overloads pass the source object together with this concept's ID to the
    ''' constructor.
    ''' </summary>
    Public Function CreateTaxTier(ByVal SourceTaxTier As TaxTier) As TaxTier
        Return New TaxTier(Me.ID, SourceTaxTier)
    End Function

    Public Function CreateTaxRateTier(Optional ByVal CreateDefaultTaxes As Boolean = False) As TaxRateTier
        Return New TaxRateTier(Me.ID, "Default Tax Rate Tier", CreateDefaultTaxes)
    End Function

    Public Function CreateTaxRateTier(ByVal Name As String,
                                      Optional ByVal CreateDefaultTaxes As Boolean = False) As TaxRateTier
        Return New TaxRateTier(Me.ID, Name, CreateDefaultTaxes)
    End Function

    Public Function CreateTaxRateTier(ByVal SourceTaxRateTier As TaxRateTier) As TaxRateTier
        Return New TaxRateTier(Me.ID, SourceTaxRateTier)
    End Function

    Public Function CreateShiftTier(Optional ByVal CreateDefaultShifts As Boolean = False) As ShiftTier
        Return New ShiftTier(Me.ID, "Default Shift Tier", CreateDefaultShifts)
    End Function

    Public Function CreateShiftTier(ByVal Name As String, Optional ByVal CreateDefaultShifts As Boolean = False) As ShiftTier
        Return New ShiftTier(Me.ID, Name, CreateDefaultShifts)
    End Function

    Public Function CreateShiftTier(ByVal SourceShiftTier As ShiftTier) As ShiftTier
        Return New ShiftTier(Me.ID, SourceShiftTier)
    End Function

    Public Function CreateDiscountTier(Optional ByVal CreateDefaultDiscounts As Boolean = False) As DiscountTier
        Return New DiscountTier(Me.ID, "Default Discount Tier", CreateDefaultDiscounts)
    End Function

    Public Function CreateDiscountTier(ByVal Name As String, Optional ByVal CreateDefaultDiscounts As Boolean = False) As DiscountTier
        Return New DiscountTier(Me.ID, Name, CreateDefaultDiscounts)
    End Function

    Public Function CreateDiscountTier(ByVal SourceDiscountTier As DiscountTier) As DiscountTier
        Return New DiscountTier(Me.ID, SourceDiscountTier)
    End Function

    Public Function CreateScreenTierGroup() As ScreenTierGroup
        Return New ScreenTierGroup(Me.ID, "Default Screen Tier Group")
    End Function

    Public Function CreateScreenTierGroup(ByVal Name As String) As ScreenTierGroup
        Return New ScreenTierGroup(Me.ID, Name)
    End Function

    Public Function CreateScreenTierGroup(ByVal SourceScreenTierGroup As ScreenTierGroup) As ScreenTierGroup
        Return New ScreenTierGroup(Me.ID, SourceScreenTierGroup)
    End Function

    ''' <summary>
    ''' Creates the group and adds it to ScreenTierGroups in one step, returning whatever
    ''' ScreenTierGroups.Add returns.
    ''' </summary>
    Public Function AppendScreenTierGroup(ByVal Name As String) As ScreenTierGroup
        Return Me.ScreenTierGroups.Add(Me.CreateScreenTierGroup(Name))
    End Function

    Public Function CreatePriceTierGroup() As PriceTierGroup
        Return New PriceTierGroup(Me.ID, "Default Price Tier Group")
    End Function

    Public Function CreatePriceTierGroup(ByVal name As String) As PriceTierGroup
        Return New PriceTierGroup(Me.ID, name)
    End Function

    Public Function CreatePriceTierGroup(ByVal sourceGroup As PriceTierGroup) As PriceTierGroup
        Return New PriceTierGroup(Me.ID, sourceGroup)
    End Function

    Public Function AppendPriceTierGroup(ByVal name As String) As PriceTierGroup
        Return Me.PriceTierGroups.Add(Me.CreatePriceTierGroup(name))
    End Function

    Public Function CreateButton() As Button
        Return New Button(Me.ID, String.Empty)
    End Function

    Public Function CreateButton(ByVal Name As String) As Button
        Return New Button(Me.ID, Name)
    End Function

    Public Function CreateButton(ByVal SourceButton As Button) As Button
        Return New Button(Me.ID, SourceButton)
    End Function

    ''' <summary>
    ''' A modifier group created without a number gets 0, which GetScreenNumberUsageDictionary never
    ''' checks because its loop starts at 1.
    ''' </summary>
    Public Function CreateModifierGroup() As ModifierGroup
        Return New ModifierGroup(Me.ID, String.Empty, 0)
    End Function

    Public Function CreateModifierGroup(ByVal Name As String, ByVal Number As Integer) As ModifierGroup
        Return New ModifierGroup(Me.ID, Name, Number)
    End Function

    Public Function CreateModifierGroup(ByVal SourceModifierGroup As ModifierGroup) As ModifierGroup
        Return New ModifierGroup(Me.ID, SourceModifierGroup)
    End Function

    Public Function CreateModifierGroup(ByVal Name As String) As ModifierGroup
        Return New ModifierGroup(Me.ID, Name, 0)
    End Function

    Public Function AppendModifierGroup(ByVal Name As String) As ModifierGroup
        ' An appended modifier group always gets number 0, so it shows in no numbered entry of the
        ' screen usage dictionary until its number is changed.
        Return Me.ModifierGroups.Add(Me.CreateModifierGroup(Name, 0))
    End Function

    Public Function CreateColorMap() As ColorMap
        ' With no arguments, both the concept colour number and the POS colour number are 0.
        Return New ColorMap(Me.ID, 0, 0)
    End Function

    Public Function CreateColorMap(ByVal ConceptColorNumber As Integer, ByVal POSColorNumber As Integer) As ColorMap
        Return New ColorMap(Me.ID, ConceptColorNumber, POSColorNumber)
    End Function

    Public Function CreateColorMap(ByVal SourceColorMap As ColorMap) As ColorMap
        Return New ColorMap(Me.ID, SourceColorMap)
    End Function

    Public Function CreateCostCenter() As CostCenter
        Return New CostCenter(Me.ID, String.Empty)
    End Function

    Public Function CreateCostCenter(ByVal Name As String, ByVal RangeStart As Integer, ByVal RangeEnd As Integer) As CostCenter
        Return New CostCenter(Me.ID, Name)
    End Function

    Public Function CreateCostCenter(ByVal SourceCostCenter As CostCenter) As CostCenter
        Return New CostCenter(Me.ID, SourceCostCenter)
    End Function

    Public Function CreateCoupon() As Coupon
        Return New Coupon(Me.ID, 0)
    End Function

    Public Function CreateCoupon(ByVal CouponType As Integer) As Coupon
        Return New Coupon(Me.ID, CouponType)
    End Function

    Public Function CreateCoupon(ByVal SourceCoupon As Coupon) As Coupon
        Return New Coupon(Me.ID, SourceCoupon)
    End Function

    Public Function CreateProject() As Project
        Return New Project(Me.ID, String.Empty)
    End Function

    Public Function CreateProject(ByVal Name As String) As Project
        Return New Project(Me.ID, Name)
    End Function

    Public Function CreateProject(ByVal SourceProject As Project) As Project
        Return New Project(Me.ID, SourceProject)
    End Function

    Public Function CreateGroup() As SiteGroup
        Return New SiteGroup(Me.ID, String.Empty)
    End Function

    Public Function CreateGroup(ByVal Name As String) As SiteGroup
        Return New SiteGroup(Me.ID, Name)
    End Function

    Public Function CreateGroup(ByVal SourceGroup As SiteGroup) As SiteGroup
        Return New SiteGroup(Me.ID, SourceGroup)
    End Function

    Public Function CreateItem() As Item
        ' Both item factories that build a new item pass True as the third constructor argument.
        Return New Item(Me.ID, String.Empty, True)
    End Function

    Public Function CreateItem(ByVal ItemDescription As String) As Item
        Return New Item(Me.ID, ItemDescription, True)
    End Function

    Public Function CreateItem(ByVal SourceItem As Item) As Item
        Return New Item(Me.ID, SourceItem)
    End Function

    Public Function CreateLanguage() As Language
        Return New Language(Me.ID, String.Empty)
    End Function

    Public Function CreateLanguage(ByVal Name As String) As Language
        Return New Language(Me.ID, Name)
    End Function

    Public Function CreateLanguage(ByVal SourceLanguage As Language) As Language
        Return New Language(Me.ID, SourceLanguage)
    End Function

    Public Function CreateMenu() As Menu
        Return New Menu(Me.ID, String.Empty)
    End Function

    Public Function CreateMenu(ByVal Name As String) As Menu
        Return New Menu(Me.ID, Name)
    End Function

    Public Function CreateMenu(ByVal SourceMenu As Menu) As Menu
        Return New Menu(Me.ID, SourceMenu)
    End Function

    Public Function CreateMajorCategory() As MajorCategory
        ' With no arguments, the major category gets an empty name, 0 for its number and range
        ' values, and False for the last argument.
        Return New MajorCategory(Me.ID, String.Empty, 0, 0, 0, False)
    End Function

    Public Function CreateMajorCategory(ByVal Name As String, ByVal Number As Integer, ByVal RangeStart As Integer, ByVal RangeEnd As Integer) As MajorCategory
        Return New MajorCategory(Me.ID, Name, Number, RangeStart, RangeEnd, False)
    End Function

    Public Function CreateMajorCategory(ByVal SourceMajorCategory As MajorCategory) As MajorCategory
        Return New MajorCategory(Me.ID, SourceMajorCategory)
    End Function

    Public Function CreatePrepSequence() As PrepSequence
        Return New PrepSequence(Me.ID, String.Empty, 0)
    End Function

    Public Function CreatePrepSequence(ByVal Name As String, ByVal Number As Integer) As PrepSequence
        Return New PrepSequence(Me.ID, Name, Number)
    End Function

    Public Function CreatePrepSequence(ByVal SourcePrepSequence As PrepSequence) As PrepSequence
        Return New PrepSequence(Me.ID, SourcePrepSequence)
    End Function

    Public Function CreatePrepCategory() As PrepCategory
        Return New PrepCategory(Me.ID, String.Empty, 0)
    End Function

    Public Function CreatePrepCategory(ByVal Name As String, ByVal Number As Integer) As PrepCategory
        Return New PrepCategory(Me.ID, Name, Number)
    End Function

    Public Function CreatePrepCategory(ByVal SourcePrepCategory As PrepCategory) As PrepCategory
        Return New PrepCategory(Me.ID, SourcePrepCategory)
    End Function

    Public Function CreatePriceLevel() As PriceLevel
        Return New PriceLevel(Me.ID, String.Empty, 0)
    End Function

    Public Function CreatePriceLevel(ByVal Name As String, ByVal Number As Integer) As PriceLevel
        Return New PriceLevel(Me.ID, Name, Number)
    End Function

    Public Function CreatePriceLevel(ByVal SourcePriceLevel As PriceLevel) As PriceLevel
        Return New PriceLevel(Me.ID, SourcePriceLevel)
    End Function

    Public Function CreateScreen() As Screen
        Return New Screen(Me.ID, String.Empty, 0)
    End Function

    Public Function CreateScreen(ByVal Name As String, ByVal Number As Integer) As Screen
        Return New Screen(Me.ID, Name, Number)
    End Function

    Public Function CreateScreen(ByVal SourceScreen As Screen) As Screen
        Return New Screen(Me.ID, SourceScreen)
    End Function

    Public Function AppendScreen(ByVal Name As String) As Screen
        ' An appended screen gets number 0, which sits outside the 1 to limit range that
        ' GetScreenNumberUsageDictionary checks.
        Return Me.Screens.Add(Me.CreateScreen(Name, 0))
    End Function

    Public Function CreateSite() As Site
        Return New Site(Me.ID, String.Empty, String.Empty)
    End Function

    Public Function CreateSite(ByVal Name As String) As Site
        Return New Site(Me.ID, Name, String.Empty)
    End Function

    Public Function CreateSite(ByVal Name As String, ByVal SiteNumber As String) As Site
        Return New Site(Me.ID, Name, SiteNumber)
    End Function

    Public Function CreateSite(ByVal SourceSite As Site) As Site
        Return New Site(Me.ID, SourceSite)
    End Function

    ''' <summary>
    ''' The site is created with the given name and site number, then added to Sites, and the result
    ''' of Sites.Add is returned.
    ''' </summary>
    Public Function AppendSite(ByVal Name As String, ByVal SiteNumber As String) As Site
        Return Me.Sites.Add(Me.CreateSite(Name, SiteNumber))
    End Function

    Public Function AppendSite(ByVal Name As String) As Site
        ' The one-argument AppendSite leaves the site number as an empty string through
        ' CreateSite(Name).
        Return Me.Sites.Add(Me.CreateSite(Name))
    End Function

    Public Function CreateItemTagType() As ItemTagType
        Return New ItemTagType(Me.ID, String.Empty, 0)
    End Function

    Public Function CreateItemTagType(ByVal Name As String, ByVal Number As Integer) As ItemTagType
        Return New ItemTagType(Me.ID, Name, Number)
    End Function

    Public Function CreateItemTagType(ByVal SourceItemTagType As ItemTagType) As ItemTagType
        Return New ItemTagType(Me.ID, SourceItemTagType)
    End Function

    ''' <summary>
    ''' The Workstation factories do not pass Me.ID, and only the overloads that take ThisSiteId
    ''' give the workstation a site.
    ''' </summary>
    Public Function CreateWorkstation() As Workstation
        Return New Workstation
    End Function

    Public Function CreateWorkstation(ByVal Name As String) As Workstation
        Return New Workstation(Name)
    End Function

    Public Function CreateWorkstation(ByVal SourceWorkstation As Workstation) As Workstation
        Return New Workstation(SourceWorkstation)
    End Function

    Public Function CreateWorkstation(ByVal ThisSiteId As Guid, ByVal Name As String) As Workstation
        Return New Workstation(ThisSiteId, Name)
    End Function

    Public Function CreateWorkstation(ByVal ThisSiteId As Guid, ByVal SourceWorkstation As Workstation) As Workstation
        Return New Workstation(ThisSiteId, SourceWorkstation)
    End Function

    ''' <summary>
    ''' Creates the shared builder through CreatePrivateQueryBuilder on its first read and returns
    ''' that same instance on every later read by any Concept.
    ''' </summary>
    Protected Overloads Overrides ReadOnly Property BaseQueryBuilder() As QueryBuilder
        Get
            If m_QueryBuilder Is Nothing Then m_QueryBuilder = CreatePrivateQueryBuilder()
            Return m_QueryBuilder
        End Get
    End Property

End Class
