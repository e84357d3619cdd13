' Maps a workstation (name, description, host name and deploy settings) onto the Workstations
' table, and manages three related sets of rows: its site link, its application links and its
' network cards. Applications and Nics load lazily on first property access, or together through
' LoadAssociatedObjects, and both loads return nothing until the workstation has a non-empty ID.
' On save, the site link, the application links and the cards are written in that order, each only
' if the matching field was set or loaded. Delete clears all three related tables ahead of the
' base delete queries, and OnDeleted drops the cached lists so the next access reloads them.
Option Explicit On
Option Strict On

Imports System.ComponentModel
Imports System.Text
Imports System.Data.SqlClient
Imports TorreTo.Data
Imports TorreTo.Data.Common

''' <summary>
''' A workstation is stored in MELVAVEL.Workstations. Its site link, applications and network cards
''' live in MELVAVEL.Sites.Workstations, MELVAVEL.Workstations.Applications and MELVAVEL.WorkstationNics.
''' </summary>
Public Class Workstation
	Inherits NamedTimestampedObject
	'=================================================================================
	' private members
	'=================================================================================
	Private m_SiteID As Guid = Guid.Empty
	''' <summary>
	''' Stays Nothing until Applications, LoadAssociatedObjects or a copy first touches it;
	''' SaveApplications treats Nothing as not loaded and writes no links.
	''' </summary>
	Private m_Applications As NamedTimestampedObjectList(Of Application) = Nothing
	Private m_HostName As String = String.Empty
	Private m_DeployPOSiMenuChangesToRemoteUNCPath As Boolean
	Private m_DeployPOSiMenuChangesUNCPath As String = String.Empty
	Private m_DeployUserName As String = String.Empty
	Private m_DeployPassword As String = String.Empty
	Private m_Nics As UniqueObjectList(Of Nic)

	<Browsable(True), Category("Default"), Description("ID of the site"), DataObjectListParentId()>
	Public Property SiteID() As Guid
		Get
			Return Me.m_SiteID
		End Get
		Set(ByVal value As Guid)
			Me.m_SiteID = value
		End Set
	End Property

	''' <summary>
	''' The first read runs LoadApplications, which queries the database when ID is set; later reads
	''' return the same list without querying again.
	''' </summary>
	<Browsable(True), Category("Default"), Description("Collection of Application objects")>
	Public ReadOnly Property Applications() As NamedTimestampedObjectList(Of Application)
		Get
			If Me.m_Applications Is Nothing Then
				LoadApplications()
			End If

			Return Me.m_Applications
		End Get
	End Property

	<Browsable(True), Category("Default"), Description("HostName")>
	Public Property HostName() As String
		Get
			Return Me.m_HostName
		End Get
		Set(ByVal value As String)
			Me.m_HostName = value
		End Set
	End Property

	<Browsable(True), Category("Default"), Description("DeployPOSiMenuChangesToRemoteUNCPath")>
	Public Property DeployPOSiMenuChangesToRemoteUNCPath() As Boolean
		Get
			Return Me.m_DeployPOSiMenuChangesToRemoteUNCPath
		End Get
		Set(ByVal value As Boolean)
			Me.m_DeployPOSiMenuChangesToRemoteUNCPath = value
		End Set
	End Property
	<Browsable(True), Category("Default"), Description("DeployPOSiMenuChangesUNCPath")>
	Public Property DeployPOSiMenuChangesUNCPath() As String
		Get
			Return Me.m_DeployPOSiMenuChangesUNCPath
		End Get
		Set(ByVal value As String)
			Me.m_DeployPOSiMenuChangesUNCPath = value
		End Set
	End Property
	<Browsable(True), Category("Default"), Description("DeployUserName")>
	Public Property DeployUserName() As String
		Get
			Return Me.m_DeployUserName
		End Get
		Set(ByVal value As String)
			Me.m_DeployUserName = value
		End Set
	End Property

	<Browsable(True), Category("Default"), Description("DeployPassword")>
	Public Property DeployPassword() As String
		Get
			Return Me.m_DeployPassword
		End Get
		Set(ByVal value As String)
			Me.m_DeployPassword = value
		End Set
	End Property

	<Browsable(True), Category("Default"), Description("Collection of Nic objects")>
	Public ReadOnly Property Nics() As UniqueObjectList(Of Nic)
		Get
			If Me.m_Nics Is Nothing Then
				LoadNics()
			End If

			Return Me.m_Nics
		End Get
	End Property

	Public Sub New()
	End Sub

	Public Sub New(ByVal Name As String)
		MyBase.New(Name)
	End Sub

	Public Sub New(ByVal WorkstationID As Guid)
		MyBase.New(WorkstationID)
	End Sub

	Public Sub New(ByVal SourceWorkstation As Workstation)
		' Passes True for both CopyAll and SuppressCopyOf, so the source's applications are copied
		' as well.
		Copy(SourceWorkstation, True, True)
	End Sub

	Friend Sub New(ByVal ThisSiteID As Guid, ByVal SourceWorkstation As Workstation)
		Copy(SourceWorkstation, True, True)
		' SiteID is set after Copy, so the given site wins over any value the copy brought.
		Me.SiteID = ThisSiteID
	End Sub

	Friend Sub New(ByVal ThisSiteID As Guid, ByVal Name As String)
		MyBase.New(Name)
		Me.SiteID = ThisSiteID
	End Sub

	Public Overloads Sub Copy(ByVal SourceObject As Workstation, Optional ByVal CopyAll As Boolean = True, Optional ByVal SuppressCopyOf As Boolean = False)
		MyBase.Copy(SourceObject, CopyAll, SuppressCopyOf)

		If SourceObject IsNot Nothing Then

		End If

		' CopyAll is checked here, and CopyAssociatedObjects then ignores a Nothing source.
		If CopyAll Then
			CopyAssociatedObjects(SourceObject)
		End If

	End Sub

	Public Overloads Sub CopyAssociatedObjects(ByVal SourceObject As Workstation)
		If SourceObject IsNot Nothing Then
			CopyWorkstationApplications(SourceObject)
		End If
	End Sub


	Public Sub CopyWorkstationApplications(ByVal SourceObject As Workstation)
		If SourceObject IsNot Nothing Then
			With SourceObject
				' Reading Applications may first load this workstation's saved links, which are
				' then cleared; the source's Applications property may likewise load from the
				' database before its entries are added here.
				Applications.Clear(True)

				For Each Application As Application In .Applications
					Applications.Add(Application)
				Next
			End With
		End If
	End Sub

	Public Function CreateApplication(ByVal Name As String) As Application
		' The new Application gets this workstation's ID and the given name, but it is not added
		' to Applications.
		Return New Application(ID, Name)
	End Function

	''' <summary>
	''' Shared cache, built on first access to BaseQueryBuilder and reused by every instance.
	''' </summary>
	Private Shared m_QueryBuilder As QueryBuilder = Nothing

	Protected Overrides ReadOnly Property BaseQueryBuilder() As QueryBuilder
		Get
			If m_QueryBuilder Is Nothing Then
				m_QueryBuilder = CreatePrivateQueryBuilder()
			End If

			Return m_QueryBuilder
		End Get
	End Property

	Private Function CreatePrivateQueryBuilder() As QueryBuilder
		Dim ClassBuilder As New QueryBuilder(MyBase.BaseQueryBuilder)

		With ClassBuilder
			.Table = "MELVAVEL.Workstations"

			.Schema.Rows.Add("WorkstationID", "ID", ColumnFlags.PrimaryKey Or ColumnFlags.AutoGenerate)
			.Schema.Rows.Add("WorkstationName", "Name")
			.Schema.Rows.Add("WorkstationDescription", "Description")
               .Schema.Rows.Add("HostName", "HostName")
               .Schema.Rows.Add("DeployPOSiMenuChangesToRemoteUNCPath", "DeployPOSiMenuChangesToRemoteUNCPath")
               .Schema.Rows.Add("DeployPOSiMenuChangesUNCPath", "DeployPOSiMenuChangesUNCPath")
               .Schema.Rows.Add("DeployUserName", "DeployUserName")
               .Schema.Rows.Add("DeployPassword", "DeployPassword")
               ' SiteID is read from the joined link table below; a workstation with no link row
               ' reads Guid.Empty, which SaveSite treats as no site. This row is ReadOnly, and the
               ' next row marks SiteID as a foreign object key.
               .Schema.Rows.Add("IsNull(f.SiteId, '" & Guid.Empty.ToString & "') AS 'SiteID'", "SiteID", ColumnFlags.ReadOnly)
               .Schema.Rows.Add("SiteID", "SiteID", ColumnFlags.IsForeignObjectKey)

               ' Adds to any join the base builder already has: a left outer join that keeps
               ' workstations with no site row, matched on the main table's aliased WorkstationId.
               Dim JoinClause As New StringBuilder(ClassBuilder.SelectJoin)

               With JoinClause
                   .Append(" LEFT OUTER JOIN [MELVAVEL.Sites.Workstations] f ON f.WorkstationId = ")
                   .Append(ClassBuilder.GetAliasedColumn("WorkstationId"))
               End With

               ClassBuilder.SelectJoin = JoinClause.ToString
		End With

		Return ClassBuilder
	End Function

	Public Overrides Sub LoadAssociatedObjects()
		' The base class loads first, then applications and network cards are reloaded, replacing
		' any lists already cached.
		MyBase.LoadAssociatedObjects()

		LoadApplications()
		LoadNics()
	End Sub

	Private Sub LoadApplications()
		' The list is created or emptied before the ID check, so an unsaved workstation ends up
		' with an empty list instead of Nothing.
		If Me.m_Applications Is Nothing Then
			Me.m_Applications = New NamedTimestampedObjectList(Of Application)
		Else
			Me.m_Applications.Clear(True)
		End If

		If Me.ID <> Guid.Empty Then
			' lookup Applications
			Dim Query As String = String.Empty
			' A fresh Application supplies a query builder with its own columns; the join and
			' where clause are added to that builder for this one query.
			Dim QueryBuilder As QueryBuilder = New Application().QueryBuilder
			Dim Parameter As SqlParameter = Nothing
			Dim SqlBuilder As StringBuilder = New StringBuilder

               SqlBuilder.Append("INNER JOIN [MELVAVEL.Workstations.Applications] ON [MELVAVEL.Workstations.Applications].ApplicationId = ")
               SqlBuilder.Append(QueryBuilder.GetQualifiedColumn("ApplicationId"))

               QueryBuilder.AppendJoin(SqlBuilder.ToString)
			QueryBuilder.AppendWhere("[MELVAVEL.Workstations.Applications].WorkstationId = @WorkstationID")
			Parameter = New SqlParameter("@WorkstationID", Me.ID)
			Query = QueryBuilder.GetSelectQuery()

			' Each returned row fills a new Application, so list order follows the row order the
			' query returns.
			Using Records As DataTable = Me.Connection.ExecuteDataTable(Query, Parameter)
				For Each Rec As DataRow In Records.Rows
					Dim application As New Application()

					application.Fill(Rec)
					Me.m_Applications.Add(application)
				Next
			End Using
		End If
	End Sub

	Private Sub LoadNics()
		' Same create-or-clear step as LoadApplications, so an unsaved workstation gets an empty
		' card list.
		If Me.m_Nics Is Nothing Then
			Me.m_Nics = New UniqueObjectList(Of Nic)
		Else
			Me.m_Nics.Clear(True)
		End If

		If Me.ID <> Guid.Empty Then
			' lookup Nics
			Dim Query As String = String.Empty
			Dim QueryBuilder As QueryBuilder = New Nic().QueryBuilder
			Dim Parameter As SqlParameter = Nothing
			Dim SqlBuilder As StringBuilder = New StringBuilder

			' Network cards carry their own WorkstationId column, so a where clause on it is
			' enough and no join is needed.
			QueryBuilder.AppendWhere(QueryBuilder.GetQualifiedColumn("WorkstationId") & " = @WorkstationID")
			Parameter = New SqlParameter("@WorkstationID", Me.ID)
			Query = QueryBuilder.GetSelectQuery()

			Using Records As DataTable = Me.Connection.ExecuteDataTable(Query, Parameter)
				For Each Rec As DataRow In Records.Rows
					Dim nic As New Nic()

					nic.Fill(Rec)
					Me.m_Nics.Add(nic)
				Next
			End Using
		End If
	End Sub

	Public Overrides Sub SaveAssociatedObjects()
		' The base save runs first, then the site link, then the application links, then the
		' cards.
		MyBase.SaveAssociatedObjects()

		SaveSite()
		SaveApplications()
		SaveNics()
	End Sub

	Public Sub SaveApplications()

		' Nothing means the applications were never loaded or copied, so the existing link rows
		' are left alone.
		If Me.m_Applications IsNot Nothing Then
			If Me.ID <> Guid.Empty Then
				Dim Queries As List(Of String) = New List(Of String)
				Dim Parameters As List(Of SqlParameter) = New List(Of SqlParameter)
				Dim ParameterName As String = String.Empty
				Dim ParameterCount As Integer = 0

				' All links for this workstation are deleted and rewritten from the list in one
				' transaction; an empty list leaves no links.
				Queries.Add("DELETE FROM [MELVAVEL.Workstations.Applications] WHERE WorkstationId = @WorkstationId")
				Parameters.Add(New SqlParameter("@WorkstationId", Me.ID))

				For Each application As Application In Me.m_Applications
					' Each application gets its own parameter name, e.g. two applications give
					' @Application0 and @Application1, three queries and three parameters, all
					' sharing @WorkstationId.
					ParameterName = "@Application" & ParameterCount.ToString

					Queries.Add("INSERT INTO [MELVAVEL.Workstations.Applications] (WorkstationId, ApplicationId) VALUES (@WorkstationId, " & ParameterName & ")")
					Parameters.Add(New SqlParameter(ParameterName, application.ID))

					ParameterCount += 1
				Next

				Me.Connection.ExecuteTransaction(Queries, Parameters.ToArray())
			End If
		End If
	End Sub
	Public Sub SaveNics()
		If Me.m_Nics IsNot Nothing Then
			For Each Nic As Nic In Me.m_Nics
				' Each card is given the current ID before its own Save, so cards added to an
				' unsaved workstation are linked once it has an ID.
				Nic.WorkstationID = Me.ID
				Nic.Save()
			Next
		End If
	End Sub

	Public Sub SaveSite()
		' Guid.Empty means no site, so no link row is written or removed.
		If Me.m_SiteID <> Guid.Empty Then
			' Save
			Dim Queries As List(Of String) = New List(Of String)
			Dim Parameters As List(Of SqlParameter) = New List(Of SqlParameter)
			Dim SqlBuilder As StringBuilder = New StringBuilder

			' first, delete any existing relationship between the Site and Workstation
			SqlBuilder.Append("DELETE FROM [MELVAVEL.Sites.Workstations] WHERE SiteId = ")
			' Only the row for this exact site and workstation pair is deleted, then reinserted,
			' so saving again never duplicates it; rows pairing this workstation with another site
			' are not touched.
			SqlBuilder.Append("@SiteId and WorkstationId = @WorkstationId")

			Queries.Add(SqlBuilder.ToString)
			Parameters.Add(New SqlParameter("@SiteId", Me.m_SiteID))
			Parameters.Add(New SqlParameter("@WorkstationId", Me.ID))

			' insert the site workstation mapping data
			Queries.Add("INSERT INTO [MELVAVEL.Sites.Workstations] (SiteId, WorkstationId) VALUES (@SiteId, @WorkstationId)")

			' execute
			Me.Connection.ExecuteTransaction(Queries, Parameters.ToArray())
		End If
	End Sub

	Public Overrides Function GetDeleteQueryInfo(Optional ByVal ParameterSuffix As String = "") As QueryInfo
		Dim infoBase As QueryInfo = MyBase.GetDeleteQueryInfo(ParameterSuffix)
		Dim info As New QueryInfo

		' The suffix goes onto the parameter name, e.g. suffix "2" gives @WorkstationId2; the
		' three link-table deletes are listed ahead of the base queries.
		info.Queries.Add("DELETE FROM [MELVAVEL.Sites.Workstations] WHERE WorkstationId = @WorkstationId" & ParameterSuffix)
		info.Queries.Add("DELETE FROM [MELVAVEL.Workstations.Applications] WHERE WorkstationId = @WorkstationId" & ParameterSuffix)
		info.Queries.Add("DELETE FROM [MELVAVEL.WorkstationNics] WHERE WorkstationId = @WorkstationId" & ParameterSuffix)

		' Appending infoBase after the link-table deletes keeps the related rows' deletes ahead of
		' every base delete query.
		info.Append(infoBase)

		Return info
	End Function

	Public Overrides Sub OnDeleted()
		MyBase.OnDeleted()

		' Resetting to Nothing makes the next property read reload from the database instead of
		' returning stale entries.
		Me.m_Applications = Nothing
		Me.m_Nics = Nothing
	End Sub

	Public Overrides Function DumpObject(Optional ByVal Indent As Integer = 0) As String
		Dim Output As New StringBuilder
		Dim indentString As String = String.Empty

		If Indent > 0 Then
			indentString = indentString.PadLeft(Indent)
		End If

		' Only the base dump is returned; no workstation fields are added to it.
		Output.Append(MyBase.DumpObject(Indent))

		Return Output.ToString()
	End Function

End Class
