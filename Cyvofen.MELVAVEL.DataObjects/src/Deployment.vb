' Represents one deployment row of the MELVAVEL.Deployments table, with a scheduled date, a linked
' project and a list of DeploymentSite child rows. One shared QueryBuilder, built from the base
' builder on first use, maps table columns to the properties. LoadAssociatedObjects loads the
' project and then rebuilds the site list by selecting the child rows whose DeploymentId matches
' this ID. GetDeleteQueryInfo puts the child-row delete ahead of the base class's delete queries.
' DumpObject prints this class's fields before the base output.
Imports System
Imports System.Data

Imports TorreTo.Data
Imports TorreTo.Data.Connectivity
Imports System.ComponentModel
Imports System.Text

Public Class Deployment
	Inherits Group(Of DeploymentSite)

	' Property wrappers exposing the data to the UI
	<Browsable(True)> _
	<Description("Wrapper for the internal object collection")> _
	<Category("Default")> _
	Public ReadOnly Property DeploymentSites() As DataObjectList(Of DeploymentSite)
		Get
			' Exposes the base class's object list under a browsable name; it has the same
			' contents that LoadDeploymentSites fills.
			Return Me.Objects
		End Get
	End Property

	Private m_ScheduledDate As Date = Nothing
	<Browsable(True)> _
	<Description("Date that the deployment is scheduled to happen")> _
	<Category("Default")> _
	Public Property ScheduledDate() As Date
		Get
			Return m_ScheduledDate
		End Get
		Set(ByVal Value As Date)
			m_ScheduledDate = Value
		End Set
	End Property

	''' <summary>
	''' Only the ID is set here; the Project getter loads the rest on first access.
	''' </summary>
	Private m_Project As Project = Nothing
	<Browsable(True)> _
	<Description("Property that allows access to the ID of the internal Project associated with this object")> _
	<Category("Default")> _
	Public Property ProjectId() As Guid
		Get
			If m_Project Is Nothing Then
				Return Guid.Empty
			End If

			Return m_Project.ID
		End Get
		Set(ByVal Value As Guid)
			' A new unloaded Project is made only when the ID changes, so assigning the same ID
			' keeps an already loaded instance.
			If (m_Project Is Nothing) OrElse (m_Project.Id <> Value) Then
				m_Project = New Project
				m_Project.ID = Value
			End If
		End Set
	End Property

	<Browsable(True)> _
	<Description("Description")> _
	<Category("Default")> _
	Public ReadOnly Property Project() As Project
		Get
			' Loads at most once, and never for an empty ID: with no ProjectId set this returns
			' Nothing, and with ProjectId set to Guid.Empty it returns an unloaded stub.
			If (m_Project Is Nothing = False) AndAlso (m_Project.IsLoaded = False) AndAlso (m_Project.ID <> Guid.Empty) Then
				m_Project.Load(False)
			End If
			Return m_Project
		End Get
	End Property

	Public Sub New()
		MyBase.New()
	End Sub

	Public Sub New(ByVal UniqueID As Guid)
		MyBase.New(UniqueID)
	End Sub

	Public Sub New(ByVal DeploymentName As String)
		MyBase.New(DeploymentName)
	End Sub

	''' <summary>
	''' Shared by all Deployment instances and built on the first access to BaseQueryBuilder.
	''' </summary>
	Private Shared m_QueryBuilder As QueryBuilder = Nothing
	Protected Overrides ReadOnly Property BaseQueryBuilder() As QueryBuilder
		Get
			If (m_QueryBuilder Is Nothing) Then
				m_QueryBuilder = CreatePrivateQueryBuilder()
			End If

			Return m_QueryBuilder
		End Get
	End Property
	Private Function CreatePrivateQueryBuilder() As QueryBuilder
		Dim Builder As New QueryBuilder(MyBase.BaseQueryBuilder)
		With Builder
			.Table = "MELVAVEL.Deployments"
			' The key column is read-only and skipped on writes, so saves never send DeploymentId.
			.Schema.Rows.Add("DeploymentId", "ID", ColumnFlags.ReadOnly Or ColumnFlags.IgnoreOnWrite Or ColumnFlags.PrimaryKey)
			.Schema.Rows.Add("DeploymentName", "Name")

			.Schema.Rows.Add("ProjectId", "ProjectId")
			.Schema.Rows.Add("DeploymentScheduledDate", "ScheduledDate")
		End With
		Return Builder
	End Function

	Public Overrides Sub LoadAssociatedObjects()
		MyBase.LoadAssociatedObjects()

		' This loads the project even if it is already loaded, unlike the Project getter.
		If (m_Project Is Nothing = False) Then
			m_Project.Load(False)
		End If

		LoadObjectCollection()
	End Sub

	Protected Overrides Sub LoadObjectCollection()
		LoadDeploymentSites()
	End Sub
	Public Sub LoadDeploymentSites()
		' An existing list is cleared in place rather than replaced, so callers holding
		' DeploymentSites see the reloaded rows.
		If (m_Objects Is Nothing) Then
			m_Objects = New DataObjectList(Of DeploymentSite)
		Else
			m_Objects.Clear(True)
		End If

		' An unsaved deployment with an empty ID gets an empty list and sends no query.
		If (ID = Guid.Empty = False) Then
			Dim Query As String = String.Empty
			Dim Target As New DeploymentSite
			Dim Param As Data.SqlClient.SqlParameter = Nothing
			' A new DeploymentSite supplies the child table's query builder, and the WHERE clause
			' limits it to this deployment's rows.
			With Target.QueryBuilder
				Param = Nothing

				Dim WhereText As String = .GetQualifiedColumn("DeploymentId") & " = @DeploymentID"
				.AppendWhere(WhereText)
				Param = New Data.SqlClient.SqlParameter("@DeploymentID", ID)

				Query = .GetSelectQuery()
			End With

			' Create a copy of the results
			Using ResultTable As DataTable = Connection.ExecuteDataTable(Query, Param)
				' Each result row becomes a separately filled DeploymentSite.
				For Each DataRow As DataRow In ResultTable.Rows
					Dim NewDeploymentSite As New DeploymentSite
					NewDeploymentSite.Fill(DataRow)
					m_Objects.Add(NewDeploymentSite)
				Next
			End Using
		End If
	End Sub

	Public Sub SaveDeploymentSites()
		MyBase.SaveObjectCollection()
	End Sub

	Public Overrides Sub SaveAssociatedObjects()
		MyBase.SaveAssociatedObjects()
	End Sub

	Public Overrides Function GetDeleteQueryInfo(Optional ByVal ParameterSuffix As String = "") As TorreTo.Data.QueryInfo
		' Get the base object's query info
		Dim NewQueryInfo As QueryInfo = MyBase.GetDeleteQueryInfo(ParameterSuffix)

		' Create a new query collection object for this object
		Dim QueryCollection As New QueryInfo
		' The child-row delete is the first query, before the base queries. The suffix is added to
		' the parameter name, so "_2" gives @DeploymentId_2, and the same suffix goes to the base
		' call.
		QueryCollection.Queries.Add("DELETE FROM [MELVAVEL.Deployments.Sites] WHERE DeploymentId = @DeploymentId" & ParameterSuffix)

		' Append the base object's information to the end of the collection
		QueryCollection.Append(NewQueryInfo)

		' Return the results
		Return QueryCollection
	End Function
	Public Overrides Function DumpObject(Optional ByVal Indent As Integer = 0) As String
		Dim ReturnValue As New Text.StringBuilder
		Dim Pad As String = String.Empty
		' An Indent of 3 gives a three-space pad, and zero or a negative value gives no pad.
		If (Indent > 0) Then
			Pad = Pad.PadLeft(Indent)
		End If

		ReturnValue.AppendLine(Pad & "Project ID: " & ProjectId.ToString())
		ReturnValue.AppendLine(Pad & "ScheduledDate: " & ScheduledDate.ToString())
		ReturnValue.Append(MyBase.DumpObject(Indent))

		Return ReturnValue.ToString()
	End Function
End Class
