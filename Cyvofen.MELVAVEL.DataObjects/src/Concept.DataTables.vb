' Reads a concept's items, prices, coupons, buttons and modifier groups into DataTables and
' DataSets for display. Some methods build a SELECT with QueryBuilder, passing column expressions,
' joins, filters and parameters, and run it through Me.Connection.ExecuteDataTable; these return
' Nothing or an empty table for a new concept. The stored-procedure methods open their own
' SqlConnection with Me.Connection's connection string and timeout, fill a DataSet whose result
' sets are renamed by table mappings, and dispose everything in Finally; they return an empty
' DataSet when ID is Guid.Empty. The modifier-group methods share the m_dsModifierGroups DataSet,
' which each GetModifierGroupsTable call clears and rebuilds.
Imports System.Data.SqlClient
Imports TorreTo.Data


Partial Public Class Concept
    Inherits NamedTimestampedObject

#Region "Private Members"

#End Region

#Region "Public Properties"

    ''' <summary>
    ''' Returns Nothing for a new concept. A non-empty PriceTierGroupId must be a GUID string,
    ''' because New Guid throws FormatException otherwise. The inner joins drop items that lack a
    ''' category or a project link, and an item linked to two projects comes back as two rows.
    ''' </summary>
    Public Function GetItemTableForPriceTierGroup(ByVal Optional PriceTierGroupId As String = "") As DataTable

        'PriceTierGroupId - if PriceTierGroupId specified then only display prices for a specific PriceTierGroup
        '                   if not specified then display prices for all PriceTierGroups

        Dim ReturnTable As DataTable = Nothing

        ' Callers must handle a Nothing result, because a new concept never reaches the query.
        If Not Me.IsNew Then

            Dim q As New QueryBuilder

            Dim Parameters As New List(Of SqlParameter)


            q.Table = "MELVAVEL.Items"

            ' Each Schema row adds one expression to the SELECT list, and the alias after "as"
            ' becomes the column name in the returned DataTable.
            q.Schema.Rows.Add(New Object() {"ItemName as 'Name'"})
            q.Schema.Rows.Add(New Object() {"ItemDescription as 'Description'"})
            q.Schema.Rows.Add(New Object() {"ItemOverrideNumber as 'Number'"})
            q.Schema.Rows.Add(New Object() {"MajorCategoryName as 'Major'"})
            q.Schema.Rows.Add(New Object() {"MinorCategoryName as 'Minor'"})
            q.Schema.Rows.Add(New Object() {"ProjectName as 'Project'"})
            q.Schema.Rows.Add(New Object() {"ItemId"})

            q.AppendJoin("INNER JOIN [MELVAVEL.MajorCategories] ON [MELVAVEL.Items].MajorCategoryId = [MELVAVEL.MajorCategories].MajorCategoryId")
            q.AppendJoin("INNER JOIN [MELVAVEL.MinorCategories] ON [MELVAVEL.Items].MinorCategoryId = [MELVAVEL.MinorCategories].MinorCategoryId")
            q.AppendJoin("INNER JOIN [MELVAVEL.Projects.Items] ON [MELVAVEL.Items].ItemId = [MELVAVEL.Projects.Items].ObjectId")
            q.AppendJoin("INNER JOIN [MELVAVEL.Projects] ON [MELVAVEL.Projects.Items].ProjectId = [MELVAVEL.Projects].ProjectId")

            q.AppendWhere("[MELVAVEL.Items].ConceptId=@ConceptId")
            ' Only items whose ItemPriceType is 0 or 1 are listed.
            q.AppendWhere("([MELVAVEL.Items].ItemPriceType=0 OR [MELVAVEL.Items].ItemPriceType=1)")

            Parameters.Add(New SqlClient.SqlParameter("@ConceptId", Me.ID))

            q.AppendOrderBy("ItemOverrideNumber")

            ' An empty string adds no filter, so the prices of all tier groups are returned.
            If PriceTierGroupId.Length > 0 Then
                q.AppendWhere("[MELVAVEL.Items].PriceTierGroupId=@PriceTierGroupId")
                Parameters.Add(New SqlClient.SqlParameter("@PriceTierGroupId", New System.Guid(PriceTierGroupId)))
            End If

            ' The values travel as SqlParameters, so the GUIDs are never pasted into the SQL text.
            ReturnTable = Me.Connection.ExecuteDataTable(q.GetSelectQuery, Parameters.ToArray)

        End If

        Return ReturnTable

    End Function

    ''' <summary>
    ''' Pivots prices into one row per item. The query yields one row per item and price level;
    ''' these rows are grouped by ItemId into an ItemRecord, and the result has columns Name,
    ''' Number, Price1 to PriceN and ItemId. For example, rows for one item at level 1 (2.50) and
    ''' level 3 (3.00) give Price1 = 2.50 and Price3 = 3.00.
    ''' </summary>
    Public Function GetItemTableForPriceTier(ByVal Optional PriceTierId As String = "") As DataTable

        'PriceTierId - if PriceTierId specified then only display prices for a specific PriceTier
        '                   if not specified then display prices for all PriceTiers

        Dim ReturnTable As DataTable = Nothing

        ' tb is returned even for a new concept, so the caller then gets a table with no columns
        ' instead of Nothing.
        Dim tb As New DataTable

        If Not Me.IsNew Then

            Dim q As New QueryBuilder

            Dim Parameters As New List(Of SqlParameter)

            q.Table = "MELVAVEL.Items"

            q.Schema.Rows.Add(New Object() {"ItemName as 'Name'"})
            q.Schema.Rows.Add(New Object() {"ItemOverrideNumber as 'Number'"})

            q.Schema.Rows.Add(New Object() {"PriceLevelNumber"})
            q.Schema.Rows.Add(New Object() {"ItemPrice"})
            ' ItemId is qualified because both Items and Items.Prices carry it, and an unqualified
            ' name would be ambiguous.
            q.Schema.Rows.Add(New Object() {"[MELVAVEL.Items].[ItemId]"})

            q.AppendJoin("INNER JOIN [MELVAVEL.Items.Prices] ON [MELVAVEL.Items].ItemId = [MELVAVEL.Items.Prices].ItemId")


            q.AppendWhere("[MELVAVEL.Items].ConceptId=@ConceptId")

            q.AppendWhere("([MELVAVEL.Items].ItemPriceType=0 OR [MELVAVEL.Items].ItemPriceType=1)")

            Parameters.Add(New SqlClient.SqlParameter("@ConceptId", Me.ID))

            q.AppendOrderBy("ItemOverrideNumber")

            ' Without a tier filter, several tiers can supply the same level for one item; each
            ' row overwrites Prices at that level, so the last row read wins.
            If PriceTierId.Length > 0 Then
                q.AppendWhere("[MELVAVEL.Items.Prices].PriceTierId=@PriceTierId")
                Parameters.Add(New SqlClient.SqlParameter("@PriceTierId", New System.Guid(PriceTierId)))
            End If

            ReturnTable = Me.Connection.ExecuteDataTable(q.GetSelectQuery, Parameters.ToArray)

            ' The first row seen for an ItemId creates its record, and later rows for that item
            ' only fill in prices.
            Dim Items As New Dictionary(Of Guid, ItemRecord)
            Dim dr As DataRow
            Dim CurrentRecord As ItemRecord
            Dim p As Integer

            For Each dr In ReturnTable.Rows
                If Not Items.ContainsKey(dr("ItemId")) Then
                    Items.Add(dr("ItemId"), New ItemRecord(dr("ItemId"), dr("Name"), dr("Number")))
                End If
                CurrentRecord = Items(dr("ItemId"))
                ' PriceLevelNumber counts from 1, so level 3 is stored in Prices(2).
                CurrentRecord.Prices(dr("PriceLevelNumber") - 1) = dr("ItemPrice")
                CurrentRecord = Nothing

            Next

            If Not ReturnTable Is Nothing Then
                With tb.Columns
                    .Add("Name")
                    .Add("Number")
                    ' The number of PriceN columns comes from PriceTier.PriceLevelCount. For
                    ' example, with 4 levels the columns are Name, Number, Price1 to Price4 and
                    ' ItemId, so Price1 sits at index 2.
                    For i As Integer = 1 To PriceTier.PriceLevelCount
                        .Add("Price" & i.ToString)
                    Next
                    .Add("ItemId", System.Type.GetType("System.Guid"))
                End With
            End If

            ' The number of prices copied per row comes from this concept's PriceLevels, not from
            ' the number of columns created above.
            Dim PriceLevelCount = Me.PriceLevels.Count

            Dim ThisRecord As ItemRecord
            For Each ThisRecord In Items.Values
                ' Rows.Add with one value fills only Name by position, and the other columns are
                ' then set by name.
                With tb.Rows.Add(New Object() {ThisRecord.Name})
                    .Item("Number") = ThisRecord.Number
                    .Item("ItemId") = ThisRecord.ItemId
                    ' changed price level from constant to a variable number
                    For p = 0 To PriceLevelCount - 1
                        ' The offset of 2 skips Name and Number, so Prices(0) lands in Price1.
                        .Item(p + 2) = ThisRecord.Prices(p)
                    Next
                End With
            Next

        End If
        Return tb

    End Function

    ''' <summary>
    ''' Runs the items-with-prices stored procedure and returns its first result set as table
    ''' "Items" and its second as "Prices". A concept whose ID is Guid.Empty gets an empty DataSet.
    ''' </summary>
    Public Function GetItemsWithPricesDataset(ByVal Optional IncludeDisabledItems As Boolean = False) As System.Data.DataSet

        Dim ds As New System.Data.DataSet

        If Me.ID <> Guid.Empty Then


            ' A separate connection is opened here, taking only the connection string and timeout
            ' from Me.Connection.
            Dim cn As SqlClient.SqlConnection = New SqlClient.SqlConnection
            Dim cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand
            Dim da As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter

            Try
                cn.ConnectionString = Me.Connection.ConnectionString
                cmd.CommandTimeout = Me.Connection.CommandTimeOut
                cmd.CommandType = System.Data.CommandType.StoredProcedure
                cmd.CommandText = "[MELVAVEL.GetItemsWithPrices]"
                cmd.Connection = cn

                cmd.Parameters.Add("@ConceptId", System.Data.SqlDbType.UniqueIdentifier).Value = Me.ID
                ' Convert.ToByte turns True into 1 and False into 0 for the Bit parameter.
                cmd.Parameters.Add("@IncludeDisabledItems", System.Data.SqlDbType.Bit).Value = Convert.ToByte(IncludeDisabledItems)

                da.SelectCommand = cmd

                cn.Open()

                ' SqlDataAdapter names the result sets "Table", "Table1" and so on, and these
                ' mappings rename them. Any further result set keeps its default name.
                da.TableMappings.Add("Table", "Items")
                da.TableMappings.Add("Table1", "Prices")

                ' The connection is already open, so Fill leaves it open, and the Finally block
                ' closes it.
                da.Fill(ds)

            Finally

                ' There is no Catch, so exceptions still reach the caller after this cleanup runs.
                If Not cn Is Nothing Then
                    cn.Close()
                    cn.Dispose()
                    cn = Nothing
                End If

                If Not cmd Is Nothing Then
                    cmd.Dispose()
                    cmd = Nothing
                End If

                If Not da Is Nothing Then
                    da.Dispose()
                    da = Nothing
                End If

            End Try


        End If

        Return ds

    End Function

    ''' <summary>
    ''' Counts every item of the concept with no price-type filter, so the total can exceed the rows
    ''' listed by the item tables above. Returns 0 when ID is Guid.Empty.
    ''' </summary>
    Public Function GetItemCount() As Integer

        Dim iCount As Integer = 0

        If Me.ID <> Guid.Empty Then

            Dim cn As SqlClient.SqlConnection = New SqlClient.SqlConnection
            Dim cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand

            Try
                cn.ConnectionString = Me.Connection.ConnectionString
                cmd.CommandTimeout = Me.Connection.CommandTimeOut
                cmd.CommandType = System.Data.CommandType.Text
                cmd.CommandText = "SELECT COUNT(i.ItemId) FROM [MELVAVEL.Items] AS i" & _
                                  " WHERE i.ConceptId = @ConceptId"
                cmd.Parameters.Add("@ConceptId", System.Data.SqlDbType.UniqueIdentifier).Value = Me.ID
                cmd.Connection = cn

                cn.Open()

                ' COUNT always returns exactly one row, so ExecuteScalar yields a number here.
                iCount = CInt(cmd.ExecuteScalar())

            Finally

                If Not cn Is Nothing Then
                    cn.Close()
                    cn.Dispose()
                    cn = Nothing
                End If

                If Not cmd Is Nothing Then
                    cmd.Dispose()
                    cmd = Nothing
                End If

            End Try
        End If

        Return iCount

    End Function

    ''' <summary>
    ''' No return type is declared, so the DataSet is returned as Object. The result sets are
    ''' renamed "ItemsWithEmptyPrices" and "ItemsPrices", and Guid.Empty arguments are sent as
    ''' values, not as NULL.
    ''' </summary>
    Public Function GetItemsWithTieredPricingDataSet(ByVal PriceTierID As Guid, ByVal PriceTierGroupID As Guid)

        Dim ds As New System.Data.DataSet

        If Me.ID <> Guid.Empty Then


            Dim cn As SqlClient.SqlConnection = New SqlClient.SqlConnection
            Dim cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand
            Dim da As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter

            Try
                cn.ConnectionString = Me.Connection.ConnectionString
                cmd.CommandTimeout = Me.Connection.CommandTimeOut
                cmd.CommandType = System.Data.CommandType.StoredProcedure
                cmd.CommandText = "[MELVAVEL.GetTieredPricing2]"
                cmd.Connection = cn

                cmd.Parameters.Add("@ConceptId", System.Data.SqlDbType.UniqueIdentifier).Value = Me.ID
                cmd.Parameters.Add("@PriceTierId", System.Data.SqlDbType.UniqueIdentifier).Value = PriceTierID
                cmd.Parameters.Add("@PriceTierGroupId", System.Data.SqlDbType.UniqueIdentifier).Value = PriceTierGroupID

                da.SelectCommand = cmd

                cn.Open()

                da.TableMappings.Add("Table", "ItemsWithEmptyPrices")
                da.TableMappings.Add("Table1", "ItemsPrices")

                da.Fill(ds)

            Finally

                If Not cn Is Nothing Then
                    cn.Close()
                    cn.Dispose()
                    cn = Nothing
                End If

                If Not cmd Is Nothing Then
                    cmd.Dispose()
                    cmd = Nothing
                End If

                If Not da Is Nothing Then
                    da.Dispose()
                    da = Nothing
                End If

            End Try

        End If

        Return ds

    End Function

    ''' <summary>
    ''' Lists a concept's coupons, each joined through its button to an item and through the project
    ''' link table to a project, and replaces the numeric coupon type with a display label. A
    ''' non-empty ProjectId must be a GUID string and limits the list to that project.
    ''' </summary>
    Public Function GetCouponTable(ByVal Optional ProjectId As String = "") As DataTable

        Dim dt As DataTable = Nothing

        If Not Me.IsNew Then

            Dim q As New QueryBuilder
            Dim Parameters As New List(Of SqlParameter)

            q.Table = "MELVAVEL.Coupons"

            With q.Schema
                .Rows.Add(New Object() {"CouponName as 'Name'"})
                .Rows.Add(New Object() {"ItemName as 'Item'"})
                .Rows.Add(New Object() {"CouponDescription as 'Description'"})
                ' The type is cast to nvarchar so that the Type column is text, which lets the
                ' loop below overwrite the number with a label; an integer column would reject
                ' "BOGO".
                .Rows.Add(New Object() {"CAST(CouponType as nvarchar(50)) as 'Type'"})
                .Rows.Add(New Object() {"ProjectName as 'Project'"})
                .Rows.Add(New Object() {"CouponStartDate as 'StartDate'"})
                .Rows.Add(New Object() {"CouponEndDate as 'EndDate'"})
                ' CouponIsOpenDollar is selected so that a PriceReduction coupon can be labeled as
                ' either of two kinds.
                .Rows.Add(New Object() {"CouponIsOpenDollar"})
                .Rows.Add(New Object() {"CouponId"})
            End With

            q.AppendJoin("INNER JOIN [MELVAVEL.Buttons] ON [MELVAVEL.Buttons].ButtonId = [MELVAVEL.Coupons].ButtonId")
            q.AppendJoin("INNER JOIN [MELVAVEL.Items] ON [MELVAVEL.Items].ItemId = [MELVAVEL.Buttons].ItemId")
            q.AppendJoin("INNER JOIN [MELVAVEL.Projects.Items] ON [MELVAVEL.Projects.Items].ObjectId = [MELVAVEL.Coupons].CouponId")
            q.AppendJoin("INNER JOIN [MELVAVEL.Projects] ON [MELVAVEL.Projects].ProjectId = [MELVAVEL.Projects.Items].ProjectId")

            q.AppendWhere("[MELVAVEL.Coupons].ConceptId=@ConceptId")
            Parameters.Add(New SqlClient.SqlParameter("@ConceptId", Me.ID))

            If ProjectId.Length > 0 Then
                q.AppendWhere("[MELVAVEL.Projects].ProjectId=@ProjectId")
                Parameters.Add(New SqlClient.SqlParameter("@ProjectId", New System.Guid(ProjectId)))
            End If

            q.AppendOrderBy("CouponName")

            dt = Me.Connection.ExecuteDataTable(q.GetSelectQuery, Parameters.ToArray)

            If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then

                For Each dr As DataRow In dt.Rows

                    ' Enum.Parse reads the numeric string, so "0" becomes the enum member with
                    ' value 0. A number with no named member still parses, matches no Case and is
                    ' labeled "Unknown".
                    Select Case CType([Enum].Parse(GetType(Coupon.CouponTypes), dr("Type")), Coupon.CouponTypes)
                        Case Coupon.CouponTypes.BOGO
                            dr("Type") = "BOGO"
                        Case Coupon.CouponTypes.Comp
                            dr("Type") = "Comp"
                        Case Coupon.CouponTypes.Conditional
                            dr("Type") = "Conditional"
                        Case Coupon.CouponTypes.PrevailingValue
                            dr("Type") = "Prevailing"
                        Case Coupon.CouponTypes.PriceReduction
                            ' A CouponIsOpenDollar value of 0 gives "Price Reduction", and any
                            ' other value gives "Open $ Coup".
                            If dr("CouponIsOpenDollar") = 0 Then
                                dr("Type") = "Price Reduction"
                            Else
                                dr("Type") = "Open $ Coup"
                            End If
                        Case Coupon.CouponTypes.LinkToDiscount
                            dr("Type") = "Link to Disc"
                        Case Coupon.CouponTypes.Percent100
                            dr("Type") = "100% Comp"
                        Case Coupon.CouponTypes.OpenDollarCanReportAsDiscount
                            dr("Type") = "Open$ Disc"
                        Case Coupon.CouponTypes.OpenDollarMaxAmount
                            dr("Type") = "Open$ Disc 5.35*"
                        Case Coupon.CouponTypes.PercentFixedCanReportAsDiscount
                            dr("Type") = "Fixed% Disc"
                        Case Coupon.CouponTypes.PercentFixedMaxAmount
                            dr("Type") = "Fixed% Disc w/Max $"
                        Case Coupon.CouponTypes.PercentFixedWithScreenQualifiers
                            dr("Type") = "Fixed% Disc w/Screen Qualifiers"
                        Case Coupon.CouponTypes.PercentOpenMaxAmount
                            dr("Type") = "Open% Disc"
                        Case Else
                            dr("Type") = "Unknown"
                    End Select

                Next
            End If

        End If

        Return dt

    End Function

    ''' <summary>
    ''' Lists a concept's buttons with item and project names, and replaces the numeric button type
    ''' with a label. A ButtonType of -1 (the default) means no type filter, and any value from 0 up
    ''' filters on that type. A non-empty ProjectId must be a GUID string.
    ''' </summary>
    Public Function GetButtonTable(ByVal Optional ProjectId As String = "", ByVal Optional ButtonType As Button.ButtonTypes = -1) As DataTable

        Dim dt As DataTable = Nothing

        If Not Me.IsNew Then

            Dim q As New QueryBuilder
            Dim Parameters As New List(Of SqlParameter)

            q.Table = "MELVAVEL.Buttons"

            q.Schema.Rows.Add(New Object() {"ButtonName as 'Name'"})
            q.Schema.Rows.Add(New Object() {"ButtonDescription as 'Description'"})
            ' As with coupons, the cast lets Type take a text label. The raw ButtonType column
            ' selected below keeps the numeric value for callers.
            q.Schema.Rows.Add(New Object() {"CAST(ButtonType as nvarchar(50)) as 'Type'"})
            q.Schema.Rows.Add(New Object() {"ItemName as 'Item'"})
            q.Schema.Rows.Add(New Object() {"ProjectName as 'Project'"})
            q.Schema.Rows.Add(New Object() {"ButtonId"})
            q.Schema.Rows.Add(New Object() {"ButtonType"})

            q.AppendJoin("INNER JOIN [MELVAVEL.Projects.Items] ON [MELVAVEL.Buttons].ButtonId = [MELVAVEL.Projects.Items].ObjectId")
            q.AppendJoin("INNER JOIN [MELVAVEL.Projects] ON [MELVAVEL.Projects.Items].ProjectId = [MELVAVEL.Projects].ProjectId")
            q.AppendJoin("INNER JOIN [MELVAVEL.Items] ON [MELVAVEL.Buttons].ItemId = [MELVAVEL.Items].ItemId")

            q.AppendWhere("[MELVAVEL.Buttons].ConceptId=@ConceptId")
            Parameters.Add(New SqlClient.SqlParameter("@ConceptId", Me.ID))


            If ButtonType > -1 Then
                ' The enum goes into the parameter as its integer value.
                q.AppendWhere("ButtonType=@ButtonType")
                ' The enum goes to the filter as an integer parameter.
                Parameters.Add(New SqlClient.SqlParameter("@ButtonType", CInt(ButtonType)))
            End If

            If ProjectId.Length > 0 Then
                q.AppendWhere("[MELVAVEL.Projects].ProjectId=@ProjectId")
                Parameters.Add(New SqlClient.SqlParameter("@ProjectId", New System.Guid(ProjectId)))
            End If

            q.AppendOrderBy("ButtonName")

            dt = Me.Connection.ExecuteDataTable(q.GetSelectQuery, Parameters.ToArray)

            If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then

                For Each dr As DataRow In dt.Rows

                    ' Any number with no named ButtonTypes member falls to Case Else and becomes
                    ' "Unknown".
                    Select Case CType([Enum].Parse(GetType(Button.ButtonTypes), dr("Type")), Button.ButtonTypes)
                        Case Button.ButtonTypes.MenuItem
                            dr("Type") = "Sales"
                        Case Button.ButtonTypes.Function
                            dr("Type") = "Function"
                        Case Button.ButtonTypes.ModifierFunction
                            dr("Type") = "Function Modifier"
                        Case Button.ButtonTypes.Modifier
                            dr("Type") = "Modifier"
                        Case Button.ButtonTypes.Discount
                            dr("Type") = "Discount"
                        Case Button.ButtonTypes.Coupon
                            dr("Type") = "Coupon"
                        Case Else
                            dr("Type") = "Unknown"
                    End Select

                Next
            End If

        End If

        Return dt

    End Function

    ''' <summary>
    ''' Runs the buttons-with-prices stored procedure for this concept, returning tables "Buttons"
    ''' and "Prices". A concept whose ID is Guid.Empty gets an empty DataSet.
    ''' </summary>
    Public Function GetButtonsWithPricesDataset(ByVal Optional IncludeDisabledButtons As Boolean = False) As System.Data.DataSet

        Dim ds As New System.Data.DataSet

        If Me.ID <> Guid.Empty Then


            Dim cn As SqlClient.SqlConnection = New SqlClient.SqlConnection
            Dim cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand
            Dim da As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter

            Try
                cn.ConnectionString = Me.Connection.ConnectionString
                cmd.CommandTimeout = Me.Connection.CommandTimeOut
                cmd.CommandType = System.Data.CommandType.StoredProcedure
                cmd.CommandText = "[MELVAVEL.GetButtonsWithPrices3]"
                cmd.Connection = cn

                cmd.Parameters.Add("@ConceptId", System.Data.SqlDbType.UniqueIdentifier).Value = Me.ID
                ' The Boolean is sent as a Bit value of 1 or 0.
                cmd.Parameters.Add("@IncludeDisabledButtons", System.Data.SqlDbType.Bit).Value = Convert.ToByte(IncludeDisabledButtons)

                da.SelectCommand = cmd

                cn.Open()

                da.TableMappings.Add("Table", "Buttons")
                da.TableMappings.Add("Table1", "Prices")

                da.Fill(ds)

            Finally

                If Not cn Is Nothing Then
                    cn.Close()
                    cn.Dispose()
                    cn = Nothing
                End If

                If Not cmd Is Nothing Then
                    cmd.Dispose()
                    cmd = Nothing
                End If

                If Not da Is Nothing Then
                    da.Dispose()
                    da = Nothing
                End If

            End Try


        End If

        Return ds

    End Function

    ''' <summary>
    ''' Rebuilds the table of m_dsModifierGroups. With RefreshData, the groups
    ''' are reloaded from the database before the table is built.
    ''' </summary>
    Private Sub LoadModifierGroupsTable(Optional ByVal RefreshData As Boolean = False, Optional ByVal LoadSearchStrings As Boolean = False)

        If RefreshData = True Then
            LoadModifierGroups(True)
        End If

        ' Clearing the tables keeps the same DataSet instance, so a caller that already holds the
        ' one returned by GetModifierGroupsTable sees the rebuilt table.
        m_dsModifierGroups.Tables.Clear()

        m_dsModifierGroups.Tables.Add(New DataTable("Table"))

        With m_dsModifierGroups.Tables(0)
            ' Rows are added by position, so this column order must match the order of RowValues
            ' below. The string values "True" and "3" are converted by the DataTable into the
            ' Boolean and Int64 columns.
            .Columns.Add(New DataColumn("Disabled", System.Type.GetType("System.Boolean")))
            .Columns.Add(New DataColumn("ModifierGroupId", System.Type.GetType("System.String")))
            .Columns.Add(New DataColumn("Name", System.Type.GetType("System.String")))
            .Columns.Add(New DataColumn("Description", System.Type.GetType("System.String")))
            .Columns.Add(New DataColumn("Modifiers", System.Type.GetType("System.String")))
            .Columns.Add(New DataColumn("Count", System.Type.GetType("System.Int64")))
            .Columns.Add(New DataColumn("SearchStrings", System.Type.GetType("System.String")))
        End With

        Dim mg As ModifierGroup
        Dim ModifierList As String
        For Each mg In Me.ModifierGroups 'sort by Name Ascending
            ModifierList = String.Empty
            ' With LoadSearchStrings, SearchStrings holds every modifier name, one per line.
            ' Otherwise it holds only the first name plus a line break. For modifiers A and B this
            ' gives "A" newline "B" newline, or just "A" newline.
            If LoadSearchStrings Then
                ModifierList = GetModifierList(New Guid(mg.ID.ToString))
            Else
                If mg.Modifiers.Count > 0 Then
                    ModifierList = mg.Modifiers.Item(0).ButtonName.ToString + vbNewLine '- show only first Modifier
                End If
            End If
            ' Modifiers takes the text before the first line break, so it shows the first
            ' modifier's name in both modes. An empty group gives an empty string and a Count of
            ' 0.
            Dim RowValues() As String = {mg.Disabled.ToString, mg.ID.ToString, mg.Name.ToString, mg.Description.ToString,
                                    ModifierList.Split(System.Environment.NewLine)(0).ToString, mg.Modifiers.Count.ToString(), ModifierList}
            m_dsModifierGroups.Tables(0).Rows.Add(RowValues)
        Next

    End Sub

    ''' <summary>
    ''' Joins the button names of the group's modifiers, each followed by a line break, so a
    ''' non-empty result ends with a line break and an empty group gives "". The group is looked up
    ''' by ModifierGroupId in this concept's ModifierGroups.
    ''' </summary>
    Public Function GetModifierList(ModifierGroupId As Guid) As String
        Dim ReturnList As New System.Text.StringBuilder
        Dim ThisItem As ModifierGroupButton
        For Each ThisItem In Me.ModifierGroups.Item(ModifierGroupId).Modifiers
            ReturnList.Append(ThisItem.ButtonName.ToString & Environment.NewLine)
        Next
        Return ReturnList.ToString
    End Function


    ''' <summary>
    ''' Rebuilds the shared m_dsModifierGroups and returns it. With RefreshData the groups are first
    ''' reloaded from the database, and LoadSearchStrings decides how much of each group's modifier
    ''' list goes into SearchStrings.
    ''' </summary>
    Public Function GetModifierGroupsTable(Optional ByVal RefreshData As Boolean = False, Optional ByVal LoadSearchStrings As Boolean = False) As DataSet

        LoadModifierGroupsTable(RefreshData, LoadSearchStrings)
        Return m_dsModifierGroups

    End Function

    ''' <summary>
    ''' Runs the button-modifiers stored procedure for one modifier group of this concept, returning
    ''' tables "Modifiers" and "Prices". A concept whose ID is Guid.Empty gets an empty DataSet.
    ''' </summary>
    Public Function GetButtonModifiersWithPricesDataset(ByVal modifierGroupId As Guid) As System.Data.DataSet

        Dim ds As New System.Data.DataSet

        If Me.ID <> Guid.Empty Then


            Dim cn As SqlClient.SqlConnection = New SqlClient.SqlConnection
            Dim cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand
            Dim da As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter

            Try
                cn.ConnectionString = Me.Connection.ConnectionString
                cmd.CommandTimeout = Me.Connection.CommandTimeOut
                cmd.CommandType = System.Data.CommandType.StoredProcedure
                cmd.CommandText = "[MELVAVEL.GetButtonModifiersWithPrices]"
                cmd.Connection = cn

                cmd.Parameters.Add("@ConceptId", System.Data.SqlDbType.UniqueIdentifier).Value = Me.ID
                cmd.Parameters.Add("@ModifierGroupId", System.Data.SqlDbType.UniqueIdentifier).Value = modifierGroupId

                da.SelectCommand = cmd

                cn.Open()

                ' The mappings rename the first two result sets, and any later set keeps its
                ' default adapter name.
                da.TableMappings.Add("Table", "Modifiers")
                da.TableMappings.Add("Table1", "Prices")

                da.Fill(ds)

            Finally

                If Not cn Is Nothing Then
                    cn.Close()
                    cn.Dispose()
                    cn = Nothing
                End If

                If Not cmd Is Nothing Then
                    cmd.Dispose()
                    cmd = Nothing
                End If

                If Not da Is Nothing Then
                    da.Dispose()
                    da = Nothing
                End If

            End Try


        End If

        Return ds

    End Function

#End Region

End Class
