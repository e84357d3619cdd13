' Loads the child records of a Concept from the database into collections held on the concept, one
' Load method per child type. Each Load method first makes sure its backing list exists and is
' empty. Then, when the concept's ID is not Guid.Empty, it uses the child type's QueryBuilder to
' build a select on ConceptId with a fixed sort column and runs it on the concept's Connection. It
' fills one new child per returned row and, if asked, has each child load its own associated
' objects. LoadButton refreshes or fetches a single button within m_Buttons. GetButtons returns a
' separate list of buttons tied to a modifier group and leaves m_Buttons untouched.
Imports System.Data
Imports System.Data.SqlClient
Imports TorreTo.Data
Imports TorreTo.Data.Connectivity

Partial Public Class Concept
	Inherits NamedTimestampedObject

	#Region " Class Members "

	#End Region

	#Region " Methods "

       ''' <summary>
       ''' Rebuilds m_Sites from the database ordered by SiteNumber; passing True also makes every
       ''' loaded site call its own LoadAssociatedObjects before it joins the list.
       ''' </summary>
       Public Sub LoadSites(Optional ByVal LoadAssociatedObjects As Boolean = False)
           ' Creating the list only on first use and clearing it on later calls keeps the same
           ' list instance, so code already holding a reference to it sees the reloaded contents.
           ' After this step the list is never Nothing, even when no query runs.
           If m_Sites Is Nothing Then
               m_Sites = New NamedTimestampedObjectList(Of Site)
           Else
               m_Sites.Clear()
           End If
           ' An ID of Guid.Empty skips the query entirely, so the method finishes with an empty
           ' list rather than asking for rows with an empty key.
           If Me.ID <> System.Guid.Empty Then
               Dim SelectQuery As String = String.Empty
               ' This Site is used only for its QueryBuilder; every row is filled into a new Site
               ' created inside the loop.
               Dim o As New Site
               Dim q As QueryBuilder = o.QueryBuilder
               Dim pConceptID As SqlClient.SqlParameter = Nothing
               ' The concept ID reaches the SQL as the @ConceptID parameter, not as text in the
               ' query, and the column name comes from the builder's GetQualifiedColumn.
               q.AppendWhere(q.GetQualifiedColumn("ConceptId") & " = @ConceptID")
               q.AppendOrderBy("SiteNumber")
               pConceptID = New SqlClient.SqlParameter("@ConceptID", Me.ID)
               SelectQuery = q.GetSelectQuery()
               ' The DataTable is disposed when the Using block ends, after all rows have been
               ' copied into Site objects by Fill.
               Using dt As DataTable = Me.Connection.ExecuteDataTable(SelectQuery, pConceptID)
                   For Each dr As DataRow In dt.Rows
                       Dim f As New Site
                       f.Fill(dr)
                       ' This runs once per row before that child is added, so with the flag on,
                       ' each site's own loading happens during this loop.
                       If LoadAssociatedObjects Then f.LoadAssociatedObjects()
                       m_Sites.Add(f)
                   Next
               End Using
           End If
       End Sub

       ''' <summary>
       ''' Same reset-then-query pattern as LoadSites, filling m_TaxTiers for this concept sorted by
       ''' TaxTierName.
       ''' </summary>
       Public Sub LoadTaxTiers(Optional ByVal LoadAssociatedObjects As Boolean = False)
           If m_TaxTiers Is Nothing Then
               m_TaxTiers = New NamedTimestampedObjectList(Of TaxTier)
           Else
               m_TaxTiers.Clear()
           End If
           If Me.ID <> System.Guid.Empty Then
               Dim SelectQuery As String = String.Empty
               Dim o As New TaxTier
               Dim q As QueryBuilder = o.QueryBuilder
               Dim pConceptID As SqlClient.SqlParameter = Nothing
               q.AppendWhere(q.GetQualifiedColumn("ConceptId") & " = @ConceptID")
               q.AppendOrderBy("TaxTierName")
               pConceptID = New SqlClient.SqlParameter("@ConceptID", Me.ID)
               SelectQuery = q.GetSelectQuery()
               Using dt As DataTable = Me.Connection.ExecuteDataTable(SelectQuery, pConceptID)
                   For Each dr As DataRow In dt.Rows
                       Dim f As New TaxTier
                       f.Fill(dr)
                       If LoadAssociatedObjects Then f.LoadAssociatedObjects()
                       m_TaxTiers.Add(f)
                   Next
               End Using
           End If
       End Sub

       ''' <summary>
       ''' Same reset-then-query pattern, filling m_TaxRateTiers sorted by TaxRateTierName; an empty
       ''' concept ID leaves the list empty.
       ''' </summary>
       Public Sub LoadTaxRateTiers(Optional ByVal LoadAssociatedObjects As Boolean = False)
           If m_TaxRateTiers Is Nothing Then
               m_TaxRateTiers = New NamedTimestampedObjectList(Of TaxRateTier)
           Else
               m_TaxRateTiers.Clear()
           End If
           If Me.ID <> System.Guid.Empty Then
               Dim SelectQuery As String = String.Empty
               Dim o As New TaxRateTier
               Dim q As QueryBuilder = o.QueryBuilder
               Dim pConceptID As SqlClient.SqlParameter = Nothing
               q.AppendWhere(q.GetQualifiedColumn("ConceptId") & " = @ConceptID")
               q.AppendOrderBy("TaxRateTierName")
               pConceptID = New SqlClient.SqlParameter("@ConceptID", Me.ID)
               SelectQuery = q.GetSelectQuery()
               Using dt As DataTable = Me.Connection.ExecuteDataTable(SelectQuery, pConceptID)
                   For Each dr As DataRow In dt.Rows
                       Dim f As New TaxRateTier
                       f.Fill(dr)
                       If LoadAssociatedObjects Then f.LoadAssociatedObjects()
                       m_TaxRateTiers.Add(f)
                   Next
               End Using
           End If
       End Sub

       ''' <summary>
       ''' Same reset-then-query pattern, filling m_ShiftTiers sorted by ShiftTierName.
       ''' </summary>
       Public Sub LoadShiftTiers(Optional ByVal LoadAssociatedObjects As Boolean = False)
           If m_ShiftTiers Is Nothing Then
               m_ShiftTiers = New NamedTimestampedObjectList(Of ShiftTier)
           Else
               m_ShiftTiers.Clear()
           End If
           If Me.ID <> System.Guid.Empty Then
               Dim SelectQuery As String = String.Empty
               Dim o As New ShiftTier
               Dim q As QueryBuilder = o.QueryBuilder
               Dim pConceptID As SqlClient.SqlParameter = Nothing
               q.AppendWhere(q.GetQualifiedColumn("ConceptId") & " = @ConceptID")
               q.AppendOrderBy("ShiftTierName")
               pConceptID = New SqlClient.SqlParameter("@ConceptID", Me.ID)
               SelectQuery = q.GetSelectQuery()
               Using dt As DataTable = Me.Connection.ExecuteDataTable(SelectQuery, pConceptID)
                   For Each dr As DataRow In dt.Rows
                       Dim f As New ShiftTier
                       f.Fill(dr)
                       If LoadAssociatedObjects Then f.LoadAssociatedObjects()
                       m_ShiftTiers.Add(f)
                   Next
               End Using
           End If
       End Sub

       ''' <summary>
       ''' Same reset-then-query pattern, filling m_DiscountTiers sorted by DiscountTierName.
       ''' </summary>
       Public Sub LoadDiscountTiers(Optional ByVal LoadAssociatedObjects As Boolean = False)
           If m_DiscountTiers Is Nothing Then
               m_DiscountTiers = New NamedTimestampedObjectList(Of DiscountTier)
           Else
               m_DiscountTiers.Clear()
           End If
           If Me.ID <> System.Guid.Empty Then
               Dim SelectQuery As String = String.Empty
               Dim o As New DiscountTier
               Dim q As QueryBuilder = o.QueryBuilder
               Dim pConceptID As SqlClient.SqlParameter = Nothing
               q.AppendWhere(q.GetQualifiedColumn("ConceptId") & " = @ConceptID")
               q.AppendOrderBy("DiscountTierName")
               pConceptID = New SqlClient.SqlParameter("@ConceptID", Me.ID)
               SelectQuery = q.GetSelectQuery()
               Using dt As DataTable = Me.Connection.ExecuteDataTable(SelectQuery, pConceptID)
                   For Each dr As DataRow In dt.Rows
                       Dim f As New DiscountTier
                       f.Fill(dr)
                       If LoadAssociatedObjects Then f.LoadAssociatedObjects()
                       m_DiscountTiers.Add(f)
                   Next
               End Using
           End If
       End Sub

       ''' <summary>
       ''' Fills m_PriceLevels sorted by PriceLevelNumber, so the list follows the stored number
       ''' order rather than a name.
       ''' </summary>
       Public Sub LoadPriceLevels(Optional ByVal LoadAssociatedObjects As Boolean = False)
           If m_PriceLevels Is Nothing Then
               m_PriceLevels = New NamedTimestampedObjectList(Of PriceLevel)
           Else
               m_PriceLevels.Clear()
           End If
           If Me.ID <> System.Guid.Empty Then
               Dim SelectQuery As String = String.Empty
               Dim p As New PriceLevel
               ' The builder comes from a scratch PriceLevel instance; the rows are filled into
               ' separate instances in the loop.
               Dim qPriceLevel As QueryBuilder = p.QueryBuilder
               Dim pConceptID As SqlClient.SqlParameter = Nothing
               qPriceLevel.AppendWhere(qPriceLevel.GetQualifiedColumn("ConceptId") & " = @ConceptID")
               qPriceLevel.AppendOrderBy("PriceLevelNumber")
               pConceptID = New SqlClient.SqlParameter("@ConceptID", Me.ID)
               SelectQuery = qPriceLevel.GetSelectQuery()
               Using dt As DataTable = Me.Connection.ExecuteDataTable(SelectQuery, pConceptID)
                   For Each dr As DataRow In dt.Rows
                       Dim pl As New PriceLevel
                       pl.Fill(dr)
                       If LoadAssociatedObjects Then pl.LoadAssociatedObjects()
                       m_PriceLevels.Add(pl)
                   Next
               End Using
           End If
       End Sub

       ''' <summary>
       ''' Fills m_Projects sorted by ProjectName, following the same reset-then-query pattern as
       ''' the other loaders.
       ''' </summary>
       Public Sub LoadProjects(Optional ByVal LoadAssociatedObjects As Boolean = False)
           If m_Projects Is Nothing Then
               m_Projects = New NamedTimestampedObjectList(Of Project)
           Else
               m_Projects.Clear()
           End If
           If Me.ID <> System.Guid.Empty Then
               Dim SelectQuery As String = String.Empty
               ' The QueryBuilder is taken from a Project created inline, since that instance is
               ' needed only to build the query.
               Dim q As QueryBuilder = (New Project).QueryBuilder
               Dim pConceptID As SqlClient.SqlParameter = Nothing
               q.AppendWhere(q.GetQualifiedColumn("ConceptId") & " = @ConceptID")
               q.AppendOrderBy("ProjectName")
               pConceptID = New SqlClient.SqlParameter("@ConceptID", Me.ID)
               SelectQuery = q.GetSelectQuery()
               Using dt As DataTable = Me.Connection.ExecuteDataTable(SelectQuery, pConceptID)
                   For Each dr As DataRow In dt.Rows
                       Dim p As New Project
                       p.Fill(dr)
                       If LoadAssociatedObjects Then p.LoadAssociatedObjects()
                       m_Projects.Add(p)
                   Next
               End Using
           End If
       End Sub

       ''' <summary>
       ''' Fills m_Deployments for this concept sorted by DeploymentName, following the same
       ''' reset-then-query pattern.
       ''' </summary>
       Public Sub LoadDeployments(Optional ByVal LoadAssociatedObjects As Boolean = False)
           If m_Deployments Is Nothing Then
               m_Deployments = New NamedTimestampedObjectList(Of Deployment)
           Else
               m_Deployments.Clear()
           End If
           If Me.ID <> System.Guid.Empty Then
               Dim SelectQuery As String = String.Empty
               Dim q As QueryBuilder = (New Deployment).QueryBuilder
               Dim pConceptID As SqlClient.SqlParameter = Nothing
               q.AppendWhere(q.GetQualifiedColumn("ConceptId") & " = @ConceptID")
               q.AppendOrderBy("DeploymentName")
               pConceptID = New SqlClient.SqlParameter("@ConceptID", Me.ID)
               SelectQuery = q.GetSelectQuery()
               Using dt As DataTable = Me.Connection.ExecuteDataTable(SelectQuery, pConceptID)
                   For Each dr As DataRow In dt.Rows
                       Dim o As New Deployment
                       o.Fill(dr)
                       If LoadAssociatedObjects Then o.LoadAssociatedObjects()
                       m_Deployments.Add(o)
                   Next
               End Using
           End If
       End Sub

       ''' <summary>
       ''' Fills m_Languages for this concept sorted by LanguageName, following the same
       ''' reset-then-query pattern.
       ''' </summary>
       Public Sub LoadLanguages(Optional ByVal LoadAssociatedObjects As Boolean = False)
           If m_Languages Is Nothing Then
               m_Languages = New NamedTimestampedObjectList(Of Language)
           Else
               m_Languages.Clear()
           End If
           If Me.ID <> System.Guid.Empty Then
               Dim SelectQuery As String = String.Empty
               Dim q As QueryBuilder = (New Language).QueryBuilder
               Dim pConceptID As SqlClient.SqlParameter = Nothing
               q.AppendWhere(q.GetQualifiedColumn("ConceptId") & " = @ConceptID")
               q.AppendOrderBy("LanguageName")
               pConceptID = New SqlClient.SqlParameter("@ConceptID", Me.ID)
               SelectQuery = q.GetSelectQuery()
               Using dt As DataTable = Me.Connection.ExecuteDataTable(SelectQuery, pConceptID)
                   For Each dr As DataRow In dt.Rows
                       Dim c As New Language
                       c.Fill(dr)
                       If LoadAssociatedObjects Then c.LoadAssociatedObjects()
                       m_Languages.Add(c)
                   Next
               End Using
           End If
       End Sub

       ''' <summary>
       ''' Fills m_Buttons with every button of this concept sorted by ButtonName. m_Buttons is a
       ''' ButtonList, which LoadButton uses to look buttons up by their Guid.
       ''' </summary>
       Public Sub LoadButtons(Optional ByVal LoadAssociatedObjects As Boolean = False)
           If m_Buttons Is Nothing Then
               m_Buttons = New ButtonList(Of Button)
           Else
               m_Buttons.Clear()
           End If
           If Me.ID <> System.Guid.Empty Then
               Dim SelectQuery As String = String.Empty
               Dim o As New Button
               Dim q As QueryBuilder = o.QueryBuilder
               Dim pConceptID As SqlClient.SqlParameter = Nothing
               q.AppendWhere(q.GetQualifiedColumn("ConceptId") & " = @ConceptID")
               q.AppendOrderBy("ButtonName")
               pConceptID = New SqlClient.SqlParameter("@ConceptID", Me.ID)
               SelectQuery = q.GetSelectQuery()
               Using dt As DataTable = Me.Connection.ExecuteDataTable(SelectQuery, pConceptID)
                   For Each dr As DataRow In dt.Rows
                       Dim b As New Button
                       b.Fill(dr)
                       If LoadAssociatedObjects Then b.LoadAssociatedObjects()
                       m_Buttons.Add(b)
                   Next
               End Using
           End If
       End Sub

       ''' <summary>
       ''' Makes sure one button is present and current in m_Buttons, along three paths: load the
       ''' whole list if none exists, reload the button in place if it is already listed, or
       ''' otherwise query for it by ID and append it.
       ''' </summary>
       Public Sub LoadButton(ByVal ButtonId As Guid, Optional ByVal LoadAssociatedObjects As Boolean = False)
           ' When m_Buttons has never been loaded, the whole list is loaded and the method returns
           ' at once. That call passes no flag, so associated objects are not loaded on this path
           ' whatever LoadAssociatedObjects says, and ButtonId is not looked at again.
           If m_Buttons Is Nothing Then
               LoadButtons()
               Exit Sub
           Else
               ' An already-listed button is refreshed through its own Load, keeping the same
               ' object in the list instead of adding a second entry.
               If (m_Buttons.Contains(ButtonId)) Then
                   m_Buttons(ButtonId).Load(LoadAssociatedObjects)
                   Exit Sub
               End If
           End If
           ' Reached only when the list exists but lacks this ButtonId. With an empty concept ID
           ' nothing is queried and the list is left as it was.
           If Me.ID <> System.Guid.Empty Then
               Dim SelectQuery As String = String.Empty
               Dim o As New Button
               Dim q As QueryBuilder = o.QueryBuilder
               Dim pConceptID As SqlClient.SqlParameter = Nothing
               Dim pButtonID As SqlClient.SqlParameter = Nothing
               ' The filter is on ButtonId alone, with no ConceptId condition, so a matching row
               ' is appended whatever concept it belongs to.
               q.AppendWhere(q.GetQualifiedColumn("ButtonId") & " = @ButtonID")
               q.AppendOrderBy("ButtonName")
               pButtonID = New SqlClient.SqlParameter("@ButtonId", ButtonId)
               SelectQuery = q.GetSelectQuery
               ' Only the button-ID parameter is passed here. If no row matches, the method ends
               ' without adding anything and without an error.
               Using dt As DataTable = Me.Connection.ExecuteDataTable(SelectQuery, pButtonID)
                   For Each dr As DataRow In dt.Rows
                       Dim b As New Button()
                       b.Fill(dr)
                       If LoadAssociatedObjects Then b.LoadAssociatedObjects()
                       m_Buttons.Add(b)
                   Next
               End Using
           End If
       End Sub

       ''' <summary>
       ''' Returns a new ButtonList holding this concept's buttons that are linked to the given
       ''' modifier group through the buttons-modifiers table. m_Buttons is not read or changed.
       ''' </summary>
       Public Function GetButtons(ByVal ModifierGroupId As Guid) As ButtonList(Of Button)
           ' Assigning to the function name sets the return value, so an empty concept ID returns
           ' this empty list instead of Nothing.
           GetButtons = New ButtonList(Of Button)
           If Me.ID <> System.Guid.Empty Then
               Dim SelectQuery As String = String.Empty
               Dim o As New Button
               Dim q As QueryBuilder = o.QueryBuilder
               ' The parameters are gathered in a list because this query needs two, unlike the
               ' single-parameter loaders.
               Dim PARs As New Generic.List(Of SqlClient.SqlParameter)
               Dim pConceptID As SqlClient.SqlParameter = Nothing
               ' The join text refers to the main table as t, so it depends on the QueryBuilder
               ' giving the button table that alias.
               q.AppendJoin("INNER JOIN [melvavel.buttons.modifiers] ON t.ButtonId = [melvavel.buttons.modifiers].ButtonId")
               ' ConceptId is written without a table qualifier here, unlike the loaders, which
               ' qualify it through GetQualifiedColumn.
               q.AppendWhere("ConceptId=@ConceptId")
               PARs.Add(New SqlClient.SqlParameter("@ConceptId", Me.ID))
               ' The second AppendWhere adds the modifier-group condition next to the concept
               ' condition, and its value comes from the @ModifierGroupId entry in PARs.
               q.AppendWhere("[melvavel.buttons.modifiers].ModifierGroupId=@ModifierGroupId")
               PARs.Add(New SqlClient.SqlParameter("@ModifierGroupId", ModifierGroupId))
               q.AppendOrderBy("ButtonName")
               SelectQuery = q.GetSelectQuery()
               ' PARs.ToArray passes both parameters, so their names must match the @ConceptId and
               ' @ModifierGroupId placeholders used above.
               Using dt As DataTable = Me.Connection.ExecuteDataTable(SelectQuery, PARs.ToArray)
                   For Each dr As DataRow In dt.Rows
                       Dim b As New Button
                       ' Buttons returned here are only filled from the row; no
                       ' LoadAssociatedObjects call is made on them.
                       b.Fill(dr)
                       GetButtons.Add(b)
                   Next
               End Using
           End If
       End Function

       ''' <summary>
       ''' Fills m_ModifierGroups for this concept sorted by ModifierGroupName, following the same
       ''' reset-then-query pattern as the other loaders.
       ''' </summary>
       Public Sub LoadModifierGroups(Optional ByVal LoadAssociatedObjects As Boolean = False)
           If m_ModifierGroups Is Nothing Then
               m_ModifierGroups = New NamedTimestampedObjectList(Of ModifierGroup)
           Else
               m_ModifierGroups.Clear()
           End If
           If Me.ID <> System.Guid.Empty Then
               Dim SelectQuery As String = String.Empty
               Dim o As New ModifierGroup
               Dim q As QueryBuilder = o.QueryBuilder
               Dim pConceptID As SqlClient.SqlParameter = Nothing
               q.AppendWhere(q.GetQualifiedColumn("ConceptId") & " = @ConceptID")
               q.AppendOrderBy("ModifierGroupName")
               pConceptID = New SqlClient.SqlParameter("@ConceptID", Me.ID)
               SelectQuery = q.GetSelectQuery()
               Using dt As DataTable = Me.Connection.ExecuteDataTable(SelectQuery, pConceptID)
                   For Each dr As DataRow In dt.Rows
                       Dim g As New ModifierGroup
                       g.Fill(dr)
                       If LoadAssociatedObjects Then g.LoadAssociatedObjects()
                       m_ModifierGroups.Add(g)
                   Next
               End Using
           End If
       End Sub

       ''' <summary>
       ''' Fills m_Coupons sorted by CreatedDate, so coupons come back in creation order rather than
       ''' by name. The list is a CouponList.
       ''' </summary>
       Public Sub LoadCoupons(Optional ByVal LoadAssociatedObjects As Boolean = False)
           If m_Coupons Is Nothing Then
               m_Coupons = New CouponList(Of Coupon)
           Else
               m_Coupons.Clear()
           End If
           If Me.ID <> System.Guid.Empty Then
               Dim SelectQuery As String = String.Empty
               Dim o As New Coupon
               Dim q As QueryBuilder = o.QueryBuilder
               Dim pConceptID As SqlClient.SqlParameter = Nothing
               q.AppendWhere(q.GetQualifiedColumn("ConceptId") & " = @ConceptID")
               ' Coupons are the one list here ordered by a date column, so two coupons created at
               ' the same time may come back in either order.
               q.AppendOrderBy("CreatedDate")
               pConceptID = New SqlClient.SqlParameter("@ConceptID", Me.ID)
               SelectQuery = q.GetSelectQuery()
               Using dt As DataTable = Me.Connection.ExecuteDataTable(SelectQuery, pConceptID)
                   For Each dr As DataRow In dt.Rows
                       Dim c As New Coupon
                       c.Fill(dr)
                       If LoadAssociatedObjects Then c.LoadAssociatedObjects()
                       m_Coupons.Add(c)
                   Next
               End Using
           End If
       End Sub

       ''' <summary>
       ''' Fills m_Menus for this concept sorted by MenuName, following the same reset-then-query
       ''' pattern.
       ''' </summary>
       Public Sub LoadMenus(Optional ByVal LoadAssociatedObjects As Boolean = False)
           If m_Menus Is Nothing Then
               m_Menus = New NamedTimestampedObjectList(Of Menu)
           Else
               m_Menus.Clear()
           End If
           If Me.ID <> System.Guid.Empty Then
               Dim SelectQuery As String = String.Empty
               Dim o As New Menu
               Dim q As QueryBuilder = o.QueryBuilder
               Dim pConceptID As SqlClient.SqlParameter = Nothing
               q.AppendWhere(q.GetQualifiedColumn("ConceptId") & " = @ConceptID")
               q.AppendOrderBy("MenuName")
               pConceptID = New SqlClient.SqlParameter("@ConceptID", Me.ID)
               SelectQuery = q.GetSelectQuery()
               Using dt As DataTable = Me.Connection.ExecuteDataTable(SelectQuery, pConceptID)
                   For Each dr As DataRow In dt.Rows
                       Dim b As New Menu
                       b.Fill(dr)
                       If LoadAssociatedObjects Then b.LoadAssociatedObjects()
                       m_Menus.Add(b)
                   Next
               End Using
           End If
       End Sub

       ''' <summary>
       ''' Fills m_Screens sorted by ScreenNumber into a NumberedObjectList, the only loader here
       ''' that uses that list type.
       ''' </summary>
       Public Sub LoadScreens(Optional ByVal LoadAssociatedObjects As Boolean = False)
           If m_Screens Is Nothing Then
               m_Screens = New NumberedObjectList(Of Screen)
           Else
               m_Screens.Clear()
           End If
           If Me.ID <> System.Guid.Empty Then
               Dim SelectQuery As String = String.Empty
               Dim o As New Screen
               Dim q As QueryBuilder = o.QueryBuilder
               Dim pConceptID As SqlClient.SqlParameter = Nothing
               q.AppendWhere(q.GetQualifiedColumn("ConceptId") & " = @ConceptID")
               ' Sorting by ScreenNumber makes the order in which screens are added follow their
               ' stored numbers, e.g. screens numbered 3, 1, 2 are added as 1, 2, 3.
               q.AppendOrderBy("ScreenNumber")
               pConceptID = New SqlClient.SqlParameter("@ConceptID", Me.ID)
               SelectQuery = q.GetSelectQuery()
               Using dt As DataTable = Me.Connection.ExecuteDataTable(SelectQuery, pConceptID)
                   For Each dr As DataRow In dt.Rows
                       Dim b As New Screen
                       b.Fill(dr)
                       If LoadAssociatedObjects Then b.LoadAssociatedObjects()
                       m_Screens.Add(b)
                   Next
               End Using
           End If
       End Sub

	#End Region

End Class
