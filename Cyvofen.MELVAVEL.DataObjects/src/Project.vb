' Maps a row of MELVAVEL.Projects and manages its links to sites and to five kinds of deployable
' content. Sites are the base group's collection and are linked through [MELVAVEL.Projects.Sites].
' Items, buttons, menus, screens and coupons all share [MELVAVEL.Projects.Items], whose ObjectId
' is told apart only by joining each kind's own table. Each Load method empties or creates its
' list, joins the kind's query to the link table filtered by @ProjectId and fills one object per
' row. Each Save method deletes the project's links of that kind and reinserts one per list member
' in one ExecuteTransaction call.
Imports System.ComponentModel
Imports System.Text
Imports System.Data.Common
Imports TorreTo.Data
Imports TorreTo.Data.Connectivity
Imports System.Data.SqlClient

''' <summary>
''' Project hierarchically contains a collection of Sites.
''' </summary>
''' <remarks>A Project is a specific deployable image of the system.
''' </remarks>
Public Class Project
	Inherits Group(Of Site)

	''' <summary>
	''' Each list stays Nothing until its property is read or its Load method runs. The Save methods
	''' skip a Nothing list, so a collection never touched leaves its database links as they are. A
	''' list that is loaded but empty deletes all links of its kind when saved.
	''' </summary>
	Private m_Items As ItemList(Of Item) = Nothing
	Private m_Buttons As NamedTimestampedObjectList(Of Button) = Nothing
	Private m_Menus As NamedTimestampedObjectList(Of Menu) = Nothing
	Private m_Screens As NumberedObjectList(Of Screen) = Nothing
	Private m_Coupons As NamedTimestampedObjectList(Of Coupon) = Nothing

	''' <summary>
	''' Shadows the base property under a project-specific name. It returns the same base Objects
	''' list that LoadSites fills and SaveSites writes.
	''' </summary>
	<Description("Collection of sites that belong to the project")> _
	<Browsable(True)> _
	<Category("Default")> _
	Public Shadows ReadOnly Property Sites As TorreTo.Data.DataObjectList(Of Site)
		Get
			Return Me.Objects
		End Get
	End Property

	<Category("Default")> _
	<Description("Collection of Items in this Project")> _
	<Browsable(True)> _
	Public ReadOnly Property Items As ItemList(Of Item)
		Get
			' The first read queries the database through LoadItems. Later reads return the cached
			' list until LoadItems is called again or OnDeleted resets the field.
			If m_Items Is Nothing Then LoadItems()
			Return m_Items
		End Get
	End Property

	<Category("Default")> _
	<Description("Collection of Buttons in this Project")> _
	<Browsable(True)> _
	Public ReadOnly Property Buttons As NamedTimestampedObjectList(Of Button)
		Get
			' Loads on first read like Items. The property hands out the field itself, so edits
			' callers make to the returned list are what SaveButtons later writes.
			If m_Buttons Is Nothing Then LoadButtons()
			Return m_Buttons
		End Get
	End Property

	<Category("Default")> _
	<Description("Collection of Menus in this Project")> _
	 <Browsable(True)> _
	 Public ReadOnly Property Menus As NamedTimestampedObjectList(Of Menu)
		 Get
			 If m_Menus Is Nothing Then LoadMenus()
			 Return m_Menus
		 End Get
	 End Property

	<Category("Default")> _
	<Description("Collection of Screens in this Project")> _
	 <Browsable(True)> _
	 Public ReadOnly Property Screens As NumberedObjectList(Of Screen)
		 Get
			 If m_Screens Is Nothing Then LoadScreens()
			 Return m_Screens
		 End Get
	 End Property

	<Category("Default")> _
	<Description("Collection of Coupons in this Project")> _
	 <Browsable(True)> _
	 Public ReadOnly Property Coupons As NamedTimestampedObjectList(Of Coupon)
		 Get
			 ' Coupons load only here or by an explicit LoadCoupons call, because
			 ' LoadAssociatedObjects does not reload them.
			 If m_Coupons Is Nothing Then LoadCoupons()
			 Return m_Coupons
		 End Get
	 End Property

	 ''' <summary>
	 ''' Returns the last modified date of the project or any of its collections.
	 ''' </summary>
	 Public ReadOnly Property LastModified As DateTime
		 Get
			 ' Runs the GetLastModified query on every read. Nothing is cached, so each read costs
			 ' a database round trip.
			 Return GetLastModified()
		 End Get
	 End Property

	Public Sub New()
		MyBase.New()
	End Sub

	''' <summary>
	''' Used to create a Project Object using a UniqueID.
	''' </summary>
	''' <param name="UniqueID">System ID of the new project.</param>
	Public Sub New(ByVal UniqueID As System.Guid)
		MyBase.New(UniqueID)
	End Sub

	Public Sub New(ByVal ProjectName As String)
		MyBase.new(ProjectName)
	End Sub

	Public Sub New(ByVal SourceObject As Project)
		' No base constructor is named, so the parameterless base constructor runs first and Copy
		' then takes state from SourceObject. CopyAll defaults to True, so the source's sites are
		' associated too.
		Copy(SourceObject)
	End Sub

	Friend Sub New(ByVal ThisConceptID As System.Guid, ByVal SourceObject As Project)
		Me.Copy(SourceObject)
		' ConceptID is set after Copy so the passed value is the one that remains, whatever Copy
		' assigned.
		Me.ConceptID = ThisConceptID
	End Sub

	Friend Sub New(ByVal ThisConceptID As System.Guid, ByVal ProjectName As String)
		Me.New(ProjectName)
		' Chains to the name constructor, then sets ConceptID on top of it.
		Me.ConceptID = ThisConceptID
	End Sub

	''' <summary>
	''' Copies the source objects attributes and associates its child objects with this project.
	''' </summary>
	''' <param name="CopyAll">True to also copy the Sites.</param>
	''' <remarks>The copy method does not duplicate the entire source objects
	''' hierarchy, but instead simply associates this project with each of 
	''' the SourceObjects children.
	''' </remarks>
	Public Shadows Sub Copy(ByVal SourceObject As Project, Optional ByVal CopyAll As Boolean = True)
		' The base copy is called before the null check below, so it receives a Nothing source as
		' well. The check only guards the site association.
		MyBase.Copy(SourceObject, CopyAll)

		If SourceObject IsNot Nothing Then

			' Only sites are associated here. Items, buttons, menus, screens and coupons need
			' their own Copy method calls.
			If CopyAll Then CopyAssociatedObjects(SourceObject)

		End If
	End Sub

	Public Sub CopyAssociatedObjects(ByVal SourceObject As Project)
		If SourceObject IsNot Nothing Then
			CopySites(SourceObject)
		End If
	End Sub

	Public Sub CopySites(ByVal SourceObject As Project)
		If SourceObject IsNot Nothing Then
			' Clear(True) empties this project's list first, so the result mirrors the source's
			' sites rather than merging with them.
			Me.Sites.Clear(True)
			With SourceObject
				Me.Sites.AddRange(.Sites)
			End With
		End If
	End Sub

	Public Sub CopyItems(ByVal SourceObject As Project)
		If SourceObject IsNot Nothing Then
			' Reading Me.Items and .Items can trigger LoadItems on either project. On a project
			' with a non-empty ID, the list is therefore first loaded from the database and then
			' cleared.
			Me.Items.Clear(True)
			With SourceObject
				Me.Items.AddRange(.Items)
			End With
		End If
	End Sub

	Public Sub CopyButtons(ByVal SourceObject As Project)
		If SourceObject IsNot Nothing Then
			Me.Buttons.Clear(True)
			With SourceObject
				Me.Buttons.AddRange(.Buttons)
			End With
		End If
	End Sub

	Public Sub CopyMenus(ByVal SourceObject As Project)
		If SourceObject IsNot Nothing Then
			Me.Menus.Clear(True)
			With SourceObject
				Me.Menus.AddRange(.Menus)
			End With
		End If
	End Sub

	Public Sub CopyScreens(ByVal SourceObject As Project)
		If SourceObject IsNot Nothing Then
			Me.Screens.Clear(True)
			With SourceObject
				Me.Screens.AddRange(.Screens)
			End With
		End If
	End Sub

	Public Sub CopyCoupons(ByVal SourceObject As Project)
		If SourceObject IsNot Nothing Then
			Me.Coupons.Clear(True)
			With SourceObject
				Me.Coupons.AddRange(.Coupons)
			End With
		End If
	End Sub

	''' <summary>
	''' Shared, so one builder is built by the first Project that asks and is then reused by every
	''' instance.
	''' </summary>
	Private Shared m_QueryBuilder As TorreTo.Data.QueryBuilder = Nothing

	Protected Overrides ReadOnly Property BaseQueryBuilder() As TorreTo.Data.QueryBuilder
		Get
			If m_QueryBuilder Is Nothing Then m_QueryBuilder = CreatePrivateQueryBuilder()
			Return m_QueryBuilder
		End Get
	End Property

	Private Function CreatePrivateQueryBuilder() As QueryBuilder
		' Starts from the base builder and adds the projects table and three column mappings.
		' ProjectId maps to ID with ColumnFlags.Everything, while name and description take the
		' default flags.
		Dim qb As New TorreTo.Data.QueryBuilder(MyBase.BaseQueryBuilder)
		With qb
			.Table = "MELVAVEL.Projects"

			.Schema.Rows.Add("ProjectId", "ID", ColumnFlags.Everything)
			.Schema.Rows.Add("ProjectName", "Name")
			.Schema.Rows.Add("ProjectDescription", "Description")

		End With
		Return qb
	End Function

	''' <summary>
	''' Called after the object (and objects within a collection) 
	''' have been initially filled with data and before control returns 
	''' to the caller.
	''' </summary>
	Public Overrides Sub LoadAssociatedObjects()
		' The base work runs first. Then Items, Buttons, Menus and Screens are each reloaded from
		' the database even if already loaded, while Coupons stays lazy until its first read.
		MyBase.LoadAssociatedObjects()

		LoadItems()
		LoadButtons()
		LoadMenus()
		LoadScreens()
	End Sub

	Protected Overrides Sub LoadObjectCollection()
		' The base class reaches site loading through this override, so LoadSites is where site
		' rows are read.
		LoadSites()
	End Sub

	''' <summary>
	''' Clears and reloads the sites collection from the datasource.
	''' </summary>
	Public Sub LoadSites()
		' The existing list is reused when there is one, so references handed out earlier see the
		' reloaded content.
		If Me.m_Objects Is Nothing Then
			Me.m_Objects = New TorreTo.Data.DataObjectList(Of Site)()
		Else
			Me.m_Objects.Clear(True)
		End If

		' A project whose ID is Guid.Empty has no stored links, so the list is left empty and no
		' query runs.
		If Me.ID <> Guid.Empty Then
			Dim SelectQuery As String = String.Empty
			Dim SiteObject As New Site
			' The site's query builder supplies the select list and table. This method adds the
			' link-table join and the project filter to it.
			Dim qb As QueryBuilder = SiteObject.QueryBuilder
			Dim projectParam As SqlParameter = Nothing
			Dim sb As New StringBuilder

			' Sites use their own link table, [MELVAVEL.Projects.Sites], unlike the other content
			' kinds.
			sb.Append("INNER JOIN [MELVAVEL.Projects.Sites] ON [MELVAVEL.Projects.Sites].SiteId = ")
			' GetQualifiedColumn qualifies the site key by its own table, so the join compares the
			' link row's SiteId with the site table's key without ambiguity between the two
			' tables.
			sb.Append(qb.GetQualifiedColumn("SiteId"))
			qb.AppendJoin(sb.ToString)

			qb.AppendWhere("[MELVAVEL.Projects.Sites].ProjectId = @ProjectId")
			' The project ID is passed as a parameter rather than concatenated into the SQL text.
			projectParam = New SqlParameter("@ProjectId", Me.ID)

			SelectQuery = qb.GetSelectQuery()
			' Using disposes the DataTable after the loop. Each row becomes a new Site filled from
			' that row, so an empty result leaves the list empty.
			Using resultTable As DataTable = Connection.ExecuteDataTable(SelectQuery, New DbParameter() {projectParam})
				For Each row As DataRow In resultTable.Rows
					Dim ThisSite As New Site
					ThisSite.Fill(row)
					Me.m_Objects.Add(ThisSite)
				Next
			End Using

		End If
	End Sub

	''' <summary>
	''' Populates the collection with data.
	''' </summary>
	Public Sub LoadItems()
		If m_Items Is Nothing Then
			m_Items = New ItemList(Of Item)
		Else
			m_Items.Clear(True)
		End If

		If Me.ID <> Guid.Empty Then
			Dim SelectQuery As String = String.Empty
			Dim ObjectToLoad As New Item
			Dim qb As QueryBuilder = ObjectToLoad.QueryBuilder
			Dim projectParam As SqlParameter = Nothing
			Dim sb As New StringBuilder

			' Items are linked through the shared [MELVAVEL.Projects.Items] table on ObjectId, not
			' through a table of their own.
			sb.Append("INNER JOIN [MELVAVEL.Projects.Items] ON [MELVAVEL.Projects.Items].ObjectId = ")
			' ItemId is compared with ObjectId, so only link rows pointing at an item match, even
			' though the table also holds the other kinds' links.
			sb.Append(qb.GetQualifiedColumn("ItemId"))
			qb.AppendJoin(sb.ToString)

			qb.AppendWhere("[MELVAVEL.Projects.Items].ProjectId = @ProjectId")
			projectParam = New SqlParameter("@ProjectId", Me.ID)

			SelectQuery = qb.GetSelectQuery()
			Using resultTable As DataTable = Connection.ExecuteDataTable(SelectQuery, New DbParameter() {projectParam})
				For Each row As DataRow In resultTable.Rows
					Dim ThisObject As New Item
					ThisObject.Fill(row)
					m_Items.Add(ThisObject)
				Next
			End Using
		End If
	End Sub

	Public Sub LoadButtons()
		If m_Buttons Is Nothing Then
			m_Buttons = New NamedTimestampedObjectList(Of Button)
		Else
			m_Buttons.Clear(True)
		End If

		If Me.ID <> Guid.Empty Then
			Dim SelectQuery As String = String.Empty
			Dim ObjectToLoad As New Button
			Dim qb As QueryBuilder = ObjectToLoad.QueryBuilder
			Dim projectParam As SqlParameter = Nothing
			Dim sb As New StringBuilder

			' Buttons read the shared link table too. Joining on ButtonId keeps only link rows
			' whose ObjectId is a button.
			sb.Append("INNER JOIN [MELVAVEL.Projects.Items] ON [MELVAVEL.Projects.Items].ObjectId = ")
			sb.Append(qb.GetQualifiedColumn("ButtonId"))
			qb.AppendJoin(sb.ToString)

			qb.AppendWhere("[MELVAVEL.Projects.Items].ProjectId = @ProjectId")
			projectParam = New SqlParameter("@ProjectId", Me.ID)

			SelectQuery = qb.GetSelectQuery()
			Using resultTable As DataTable = Connection.ExecuteDataTable(SelectQuery, New DbParameter() {projectParam})
				For Each row As DataRow In resultTable.Rows
					Dim ThisObject As New Button
					ThisObject.Fill(row)
					m_Buttons.Add(ThisObject)
				Next
			End Using
		End If
	End Sub

	Public Sub LoadMenus()
		If m_Menus Is Nothing Then
			m_Menus = New NamedTimestampedObjectList(Of Menu)
		Else
			m_Menus.Clear(True)
		End If

		If Me.ID <> Guid.Empty Then
			Dim SelectQuery As String = String.Empty
			Dim ObjectToLoad As New Menu
			Dim qb As QueryBuilder = ObjectToLoad.QueryBuilder
			Dim projectParam As SqlParameter = Nothing
			Dim sb As New StringBuilder

			sb.Append("INNER JOIN [MELVAVEL.Projects.Items] ON [MELVAVEL.Projects.Items].ObjectId = ")
			sb.Append(qb.GetQualifiedColumn("MenuId"))
			qb.AppendJoin(sb.ToString)

			qb.AppendWhere("[MELVAVEL.Projects.Items].ProjectId = @ProjectId")
			projectParam = New SqlParameter("@ProjectId", Me.ID)

			SelectQuery = qb.GetSelectQuery()
			Using resultTable As DataTable = Connection.ExecuteDataTable(SelectQuery, New DbParameter() {projectParam})
				For Each row As DataRow In resultTable.Rows
					Dim ThisObject As New Menu
					ThisObject.Fill(row)
					m_Menus.Add(ThisObject)
				Next
			End Using
		End If
	End Sub

	Public Sub LoadScreens()
		If m_Screens Is Nothing Then
			' Screens use a NumberedObjectList, unlike the name-and-timestamp lists of buttons,
			' menus and coupons. The load steps are otherwise the same.
			m_Screens = New NumberedObjectList(Of Screen)
		Else
			m_Screens.Clear(True)
		End If

		If Me.ID <> Guid.Empty Then
			Dim SelectQuery As String = String.Empty
			Dim ObjectToLoad As New Screen
			Dim qb As QueryBuilder = ObjectToLoad.QueryBuilder
			Dim projectParam As SqlParameter = Nothing
			Dim sb As New StringBuilder

			sb.Append("INNER JOIN [MELVAVEL.Projects.Items] ON [MELVAVEL.Projects.Items].ObjectId = ")
			sb.Append(qb.GetQualifiedColumn("ScreenId"))
			qb.AppendJoin(sb.ToString)

			qb.AppendWhere("[MELVAVEL.Projects.Items].ProjectId = @ProjectId")
			projectParam = New SqlParameter("@ProjectId", Me.ID)

			SelectQuery = qb.GetSelectQuery()
			Using resultTable As DataTable = Connection.ExecuteDataTable(SelectQuery, New DbParameter() {projectParam})
				For Each row As DataRow In resultTable.Rows
					Dim ThisObject As New Screen
					ThisObject.Fill(row)
					m_Screens.Add(ThisObject)
				Next
			End Using
		End If
	End Sub

	Public Sub LoadCoupons()
		If m_Coupons Is Nothing Then
			m_Coupons = New NamedTimestampedObjectList(Of Coupon)
		Else
			m_Coupons.Clear(True)
		End If

		If Me.ID <> Guid.Empty Then
			Dim SelectQuery As String = String.Empty
			Dim ObjectToLoad As New Coupon
			Dim qb As QueryBuilder = ObjectToLoad.QueryBuilder
			Dim projectParam As SqlParameter = Nothing
			Dim sb As New StringBuilder

			sb.Append("INNER JOIN [MELVAVEL.Projects.Items] ON [MELVAVEL.Projects.Items].ObjectId = ")
			sb.Append(qb.GetQualifiedColumn("CouponId"))
			qb.AppendJoin(sb.ToString)

			qb.AppendWhere("[MELVAVEL.Projects.Items].ProjectId = @ProjectId")
			projectParam = New SqlParameter("@ProjectId", Me.ID)

			SelectQuery = qb.GetSelectQuery()
			Using resultTable As DataTable = Connection.ExecuteDataTable(SelectQuery, New DbParameter() {projectParam})
				For Each row As DataRow In resultTable.Rows
					Dim ThisObject As New Coupon
					ThisObject.Fill(row)
					m_Coupons.Add(ThisObject)
				Next
			End Using
		End If
	End Sub

	''' <summary>
	''' Returns the greatest modified date for the item in the project
	''' </summary>
	Private Function GetLastModified() As DateTime
		Dim sb As StringBuilder = New StringBuilder()

		sb.AppendLine("SELECT ")
		' ISNULL falls back to the project's own ModifiedDate only when no linked content exists.
		' When any does, the content maximum is returned even if the project row's date is later.
		sb.AppendLine(vbTab & "ISNULL(MAX(DeployableItems.ModifiedDate), MAX([MELVAVEL.Projects].ModifiedDate)) AS LastModified ")
		sb.AppendLine("FROM")
		sb.AppendLine("(")
		' All five content kinds share the [MELVAVEL.Projects.Items] link table. Each branch joins
		' its own type table, so a link row is only counted under the kind its ObjectId
		' belongs to.
		sb.AppendLine(vbTab & "SELECT Max(ModifiedDate) AS ModifiedDate, ProjectId FROM [MELVAVEL.Items] INNER JOIN [MELVAVEL.Projects.Items] ON [MELVAVEL.Items].ItemId = [MELVAVEL.Projects.Items].ObjectId GROUP BY ProjectId")
		sb.AppendLine(vbTab & "UNION ALL")
		sb.AppendLine(vbTab & "SELECT Max(ModifiedDate) AS ModifiedDate, ProjectId FROM [MELVAVEL.Buttons] INNER JOIN [MELVAVEL.Projects.Items] ON [MELVAVEL.Buttons].ButtonId = [MELVAVEL.Projects.Items].ObjectId GROUP BY ProjectId")
		sb.AppendLine(vbTab & "UNION ALL")
		sb.AppendLine(vbTab & "SELECT Max(ModifiedDate) AS ModifiedDate, ProjectId FROM [MELVAVEL.Coupons] INNER JOIN [MELVAVEL.Projects.Items] ON [MELVAVEL.Coupons].CouponId = [MELVAVEL.Projects.Items].ObjectId GROUP BY ProjectId")
		sb.AppendLine(vbTab & "UNION ALL")
		sb.AppendLine(vbTab & "SELECT Max(ModifiedDate) AS ModifiedDate, ProjectId FROM [MELVAVEL.Screens] INNER JOIN [MELVAVEL.Projects.Items] ON [MELVAVEL.Screens].ScreenId = [MELVAVEL.Projects.Items].ObjectId GROUP BY ProjectId")
		sb.AppendLine(vbTab & "UNION ALL")
		sb.AppendLine(vbTab & "SELECT Max(ModifiedDate) AS ModifiedDate, ProjectId FROM [MELVAVEL.Menus] INNER JOIN [MELVAVEL.Projects.Items] ON [MELVAVEL.Menus].MenuId = [MELVAVEL.Projects.Items].ObjectId GROUP BY ProjectId")
		' Every branch groups by ProjectId across all projects, and the outer WHERE then keeps
		' only this project.
		sb.AppendLine(") AS DeployableItems")
		' The right outer join keeps the project row when it has no linked content. In that case
		' the DeployableItems columns are NULL, and MAX over them gives NULL.
		sb.AppendLine("RIGHT OUTER JOIN [MELVAVEL.Projects] ON [MELVAVEL.Projects].ProjectId = DeployableItems.ProjectId")
		sb.AppendLine("WHERE [MELVAVEL.Projects].ProjectId = @ProjectId")
		' Grouping by the project key yields one row, so ExecuteScalar reads a single value.
		' Example: item links peaking at time T1 and menu links peaking at a later T2 give T2.
		' With no links at all, the result is the project's own date.
		sb.AppendLine("GROUP BY [MELVAVEL.Projects].ProjectId, [MELVAVEL.Projects].ProjectName")

		' CDate converts the scalar to a DateTime. The query runs on every call, with this
		' project's ID as @ProjectId.
		Return CDate(Connection.ExecuteScalar(sb.ToString, New DbParameter() {New SqlParameter("@ProjectId", Me.ID)}))
	End Function

	Protected Overrides Sub SaveObjectCollection()
		' Site links are written through this override when the base class saves its collection.
		SaveSites()
	End Sub

	Public Sub SaveSites()
		If m_Objects IsNot Nothing Then
			Dim deleteQueryList As New List(Of String)
			Dim deleteParamList As New List(Of SqlParameter)
			Dim newkeyParam As String = String.Empty
			Dim newKeyParamListIndex As Integer = 0

			' All existing site links for this project are deleted first, so the inserts below
			' rebuild the set exactly from m_Objects. An empty list leaves the project with no
			' site links.
			deleteQueryList.Add("DELETE FROM [MELVAVEL.Projects.Sites] WHERE ProjectId = @ProjectId")
			deleteParamList.Add(New SqlParameter("@ProjectId", Me.ID))

			For Each ThisSite As Site In m_Objects
				' Each site gets its own parameter: @Site0, @Site1 and so on. Example: two sites
				' give three statements (one delete and two inserts), with parameters @ProjectId,
				' @Site0 and @Site1 in one shared array. The list is not checked for duplicates,
				' so a site present twice yields two inserts.
				newkeyParam = "@Site" & newKeyParamListIndex.ToString
				deleteQueryList.Add("INSERT INTO [MELVAVEL.Projects.Sites] (ProjectId, SiteId) VALUES (@ProjectId, " & newkeyParam & ")")
				deleteParamList.Add(New SqlParameter(newkeyParam, ThisSite.ID))
				newKeyParamListIndex += 1
			Next

			' The delete and all the inserts go to ExecuteTransaction in one call, and every
			' statement draws on the same parameter array.
			Connection.ExecuteTransaction(deleteQueryList, deleteParamList.ToArray)
		End If
	End Sub

	Public Overrides Sub SaveAssociatedObjects()
		MyBase.SaveAssociatedObjects()

		' Each kind is saved in its own ExecuteTransaction call. Every delete is limited by its
		' join to one kind, so the order of these calls does not affect the other kinds' links.
		SaveItems()
		SaveMenus()
		SaveButtons()
		SaveScreens()
		SaveCoupons()
	End Sub

	Public Sub SaveItems()
		If m_Items IsNot Nothing Then
			Dim deleteQueryList As New List(Of String)
			Dim deleteParamList As New List(Of SqlParameter)
			Dim newkeyParam As String = String.Empty
			Dim newKeyParamListIndex As Integer = 0

			Dim SQL As New StringBuilder
			' This deletes only link rows whose ObjectId is an Item. Buttons, menus, screens
			' and coupons share [MELVAVEL.Projects.Items], so a delete without this join would
			' remove their links too.
			SQL.Append("DELETE FROM [MELVAVEL.Projects.Items] WHERE ProjectId = @ProjectId AND ObjectId IN ")
			SQL.Append("( SELECT ObjectId FROM [MELVAVEL.Projects.Items] ")
			SQL.Append("  INNER JOIN [MELVAVEL.Items] i on i.ItemId = ObjectId")
			SQL.Append("  WHERE ProjectId = @ProjectId )")
			deleteQueryList.Add(SQL.ToString)
			deleteParamList.Add(New SqlParameter("@ProjectId", Me.ID))

			For Each obj As Item In m_Items
				' Parameter names restart at @Object0 in each Save method, since each method sends
				' its own statement and parameter lists.
				newkeyParam = "@Object" & newKeyParamListIndex.ToString
				deleteQueryList.Add("INSERT INTO [MELVAVEL.Projects.Items] (ProjectId, ObjectId) VALUES (@ProjectId, " & newkeyParam & ")")
				deleteParamList.Add(New SqlParameter(newkeyParam, obj.ID))
				newKeyParamListIndex += 1
			Next

			Connection.ExecuteTransaction(deleteQueryList, deleteParamList.ToArray)
		End If
	End Sub

	Public Sub SaveMenus()
		If m_Menus IsNot Nothing Then
			Dim deleteQueryList As New List(Of String)
			Dim deleteParamList As New List(Of SqlParameter)
			Dim newkeyParam As String = String.Empty
			Dim newKeyParamListIndex As Integer = 0

			Dim SQL As New StringBuilder
			' This works like SaveItems. The join on [MELVAVEL.Menus] limits the delete to menu
			' links in the shared table.
			SQL.Append("DELETE FROM [MELVAVEL.Projects.Items] WHERE ProjectId = @ProjectId AND ObjectId IN ")
			SQL.Append("( SELECT ObjectId FROM [MELVAVEL.Projects.Items] ")
			SQL.Append("  INNER JOIN [MELVAVEL.Menus] m on m.MenuId = ObjectId")
			SQL.Append("  WHERE ProjectId = @ProjectId )")
			deleteQueryList.Add(SQL.ToString)
			deleteParamList.Add(New SqlParameter("@ProjectId", Me.ID))

			For Each obj As Menu In m_Menus
				newkeyParam = "@Object" & newKeyParamListIndex.ToString
				deleteQueryList.Add("INSERT INTO [MELVAVEL.Projects.Items] (ProjectId, ObjectId) VALUES (@ProjectId, " & newkeyParam & ")")
				deleteParamList.Add(New SqlParameter(newkeyParam, obj.ID))
				newKeyParamListIndex += 1
			Next

			Connection.ExecuteTransaction(deleteQueryList, deleteParamList.ToArray)
		End If
	End Sub

	Public Sub SaveButtons()
		If m_Buttons IsNot Nothing Then
			Dim deleteQueryList As New List(Of String)
			Dim deleteParamList As New List(Of SqlParameter)
			Dim newkeyParam As String = String.Empty
			Dim newKeyParamListIndex As Integer = 0

			Dim SQL As New StringBuilder
			' This works like SaveItems. The join on [MELVAVEL.Buttons] limits the delete to button
			' links in the shared table.
			SQL.Append("DELETE FROM [MELVAVEL.Projects.Items] WHERE ProjectId = @ProjectId AND ObjectId IN ")
			SQL.Append("( SELECT ObjectId FROM [MELVAVEL.Projects.Items] ")
			SQL.Append("  INNER JOIN [MELVAVEL.Buttons] b on b.ButtonId = ObjectId")
			SQL.Append("  WHERE ProjectId = @ProjectId )")
			deleteQueryList.Add(SQL.ToString)
			deleteParamList.Add(New SqlParameter("@ProjectId", Me.ID))

			For Each obj As Button In m_Buttons
				newkeyParam = "@Object" & newKeyParamListIndex.ToString
				deleteQueryList.Add("INSERT INTO [MELVAVEL.Projects.Items] (ProjectId, ObjectId) VALUES (@ProjectId, " & newkeyParam & ")")
				deleteParamList.Add(New SqlParameter(newkeyParam, obj.ID))
				newKeyParamListIndex += 1
			Next

			Connection.ExecuteTransaction(deleteQueryList, deleteParamList.ToArray)
		End If
	End Sub

	Public Sub SaveScreens()
		If m_Screens IsNot Nothing Then
			Dim deleteQueryList As New List(Of String)
			Dim deleteParamList As New List(Of SqlParameter)
			Dim newkeyParam As String = String.Empty
			Dim newKeyParamListIndex As Integer = 0

			Dim SQL As New StringBuilder
			' This works like SaveItems. The join on [MELVAVEL.Screens] limits the delete to screen
			' links in the shared table.
			SQL.Append("DELETE FROM [MELVAVEL.Projects.Items] WHERE ProjectId = @ProjectId AND ObjectId IN ")
			SQL.Append("( SELECT ObjectId FROM [MELVAVEL.Projects.Items] ")
			SQL.Append("  INNER JOIN [MELVAVEL.Screens] s on s.ScreenId = ObjectId")
			SQL.Append("  WHERE ProjectId = @ProjectId )")
			deleteQueryList.Add(SQL.ToString)
			deleteParamList.Add(New SqlParameter("@ProjectId", Me.ID))

			For Each obj As Screen In m_Screens
				newkeyParam = "@Object" & newKeyParamListIndex.ToString
				deleteQueryList.Add("INSERT INTO [MELVAVEL.Projects.Items] (ProjectId, ObjectId) VALUES (@ProjectId, " & newkeyParam & ")")
				deleteParamList.Add(New SqlParameter(newkeyParam, obj.ID))
				newKeyParamListIndex += 1
			Next

			Connection.ExecuteTransaction(deleteQueryList, deleteParamList.ToArray)
		End If
	End Sub

	Public Sub SaveCoupons()
		If m_Coupons IsNot Nothing Then
			Dim deleteQueryList As New List(Of String)
			Dim deleteParamList As New List(Of SqlParameter)
			Dim newkeyParam As String = String.Empty
			Dim newKeyParamListIndex As Integer = 0

			Dim SQL As New StringBuilder
			' This works like SaveItems. The join on [MELVAVEL.Coupons] limits the delete to coupon
			' links in the shared table.
			SQL.Append("DELETE FROM [MELVAVEL.Projects.Items] WHERE ProjectId = @ProjectId AND ObjectId IN ")
			SQL.Append("( SELECT ObjectId FROM [MELVAVEL.Projects.Items] ")
			SQL.Append("  INNER JOIN [MELVAVEL.Coupons] cp on cp.CouponId = ObjectId")
			SQL.Append("  WHERE ProjectId = @ProjectId )")
			deleteQueryList.Add(SQL.ToString)
			deleteParamList.Add(New SqlParameter("@ProjectId", Me.ID))

			For Each obj As Coupon In m_Coupons
				newkeyParam = "@Object" & newKeyParamListIndex.ToString
				deleteQueryList.Add("INSERT INTO [MELVAVEL.Projects.Items] (ProjectId, ObjectId) VALUES (@ProjectId, " & newkeyParam & ")")
				deleteParamList.Add(New SqlParameter(newkeyParam, obj.ID))
				newKeyParamListIndex += 1
			Next

			Connection.ExecuteTransaction(deleteQueryList, deleteParamList.ToArray)
		End If
	End Sub

	''' <summary>
	''' Called to get the DataQueryInfo from this object to the datasource.
	''' </summary>
	''' <param name="ParameterSuffix">A string to append to the parameter name in case of a name conflict</param>
	''' <returns>A DataQueryInfo object</returns>
	''' <remarks>Returns the appropriate
	''' delete query for this object.</remarks>
	Public Overrides Function GetDeleteQueryInfo(Optional ByVal ParameterSuffix As String = "") As TorreTo.Data.QueryInfo
		'
		'	Call the base class implementation.
		'
		Dim queryInfo As TorreTo.Data.QueryInfo = MyBase.GetDeleteQueryInfo(ParameterSuffix)
		'
		'	Delete children
		'
		Dim CollectionQueryInfo As New TorreTo.Data.QueryInfo()

		' This delete on the shared link table has no join, so it removes the project's links of
		' all five content kinds at once. ParameterSuffix is appended to @ProjectId so that
		' batches for several objects can use distinct names; this method adds no parameter
		' itself.
		CollectionQueryInfo.Queries.Add("DELETE FROM [MELVAVEL.Projects.Sites] WHERE ProjectId = @ProjectId" & ParameterSuffix)
		CollectionQueryInfo.Queries.Add("DELETE FROM [MELVAVEL.Projects.Items] WHERE ProjectId = @ProjectId" & ParameterSuffix)

		' The link deletes are placed first and the base query info is appended after them, so
		' link rows are removed before the statements the base supplies.
		CollectionQueryInfo.Append(queryInfo)
		Return CollectionQueryInfo

	End Function

	Public Overrides Sub OnDeleted()
		MyBase.OnDeleted()
		'Clear the collections
		Me.m_Items = Nothing
		Me.m_Buttons = Nothing
		Me.m_Objects = Nothing
		Me.m_Screens = Nothing
		Me.m_Menus = Nothing
		Me.m_Coupons = Nothing
	End Sub

	Public Overrides Function DumpObject(Optional ByVal Indent As Integer = 0) As String
		Dim retval As New StringBuilder
		Dim IndentString As String = String.Empty

		If Indent > 0 Then IndentString = IndentString.PadLeft(Indent)

		retval.Append(MyBase.DumpObject(Indent))
		' Reading each content property loads any collection not yet loaded, so a dump can issue
		' up to five queries beyond whatever the base dump does.
		retval.Append(Me.Items.Dump("Items:", Indent))
		retval.Append(Me.Buttons.Dump("Buttons:", Indent))
		retval.Append(Me.Menus.Dump("Menus:", Indent))
		retval.Append(Me.Screens.Dump("Screens:", Indent))
		retval.Append(Me.Coupons.Dump("Coupons:", Indent))

		Return retval.ToString
	End Function

End Class
