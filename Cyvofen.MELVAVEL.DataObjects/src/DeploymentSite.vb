' Represents one row of MELVAVEL.Deployments.Sites, which links a deployment to a site and holds
' the package XML, the deployment date, an integer status and the status text the client returns.
' Rows are keyed on DeploymentId plus SiteId, and both key columns are skipped on writes. The
' parent ID is a plain Guid marked as the list's parent ID. The site is stored as an object, and
' SiteID is read through it. The object counts as new until it has a DeploymentID, and it keeps
' its own shared QueryBuilder, built the same way as Deployment's.
Imports System

Imports TorreTo.Data
Imports TorreTo.Data.Connectivity
Imports System.ComponentModel
Imports System.Text

Public Class DeploymentSite
	Inherits DataObject

	''' <summary>
	''' Marked with DataObjectListParentId as the field that ties this row to its owning Deployment.
	''' </summary>
	Private m_DeploymentID As Guid = Guid.Empty
	<Browsable(True)> _
	<Description("ID of the deployment that owns this record")> _
	<Category("Default")> _
	<DataObjectListParentId()> _
	Public Property DeploymentID() As Guid
		Get
			Return m_DeploymentID
		End Get
		Set(ByVal Value As Guid)
			m_DeploymentID = Value
		End Set
	End Property


	Public Property SiteID() As Guid
		Get
			' Reading SiteID goes through the Site getter, so it can trigger a load of the site.
			If (Me.Site Is Nothing) Then
				Return Guid.Empty
			End If
			Return Me.Site.ID
		End Get
		Set(ByVal Value As Guid)
			' A different ID replaces the site with a new unloaded Site, while the same ID keeps
			' the current instance.
			If ((Me.Site Is Nothing) OrElse (Me.Site.ID <> Value)) Then
				Me.Site = New Site()
				Me.Site.ID = Value
			End If
		End Set
	End Property
	Private m_Site As Site = Nothing
	<Description("Site that this package is intended for")> _
	<Browsable(True)> _
	<Category("Default")> _
	Public Property Site() As Site
		Get
			' Loads once, and only for a non-empty ID, so a stub with Guid.Empty is returned
			' unloaded.
			If (m_Site Is Nothing = False) AndAlso (m_Site.IsLoaded = False) AndAlso (m_Site.ID <> Guid.Empty) Then
				m_Site.Load(False)
			End If
			Return m_Site
		End Get
		Set(ByVal Value As Site)
			m_Site = Value
		End Set
	End Property

	''' <summary>
	''' Stored as a raw integer; no meaning is given to the values here.
	''' </summary>
	Private m_Status As Integer = 0
	Public Property DeploymentStatus() As Integer
		Get
			Return m_Status
		End Get
		Set(ByVal Value As Integer)
			m_Status = Value
		End Set
	End Property

	Private m_DeploymentDate As Date = Nothing
	Public Property DeploymentDate() As Date
		Get
			Return m_DeploymentDate
		End Get
		Set(ByVal Value As Date)
			m_DeploymentDate = Value
		End Set
	End Property

	Private m_DeploymentPackage As String = String.Empty
	<Description("Package in XML format that is downloaded to the client")> _
	<Browsable(True)> _
	<Category("Default")> _
	Protected Property DeploymentPackage() As String
		Get
			Return m_DeploymentPackage
		End Get
		Set(ByVal Value As String)
			m_DeploymentPackage = Value
		End Set
	End Property

	Private m_DeploymentStatusInfo As String = String.Empty
	<Browsable(True)> _
	<Description("Information returned by the client about the status of the deployment")> _
	<Category("Default")> _
	Protected Property DeploymentStatusInfo() As String
		Get
			Return m_DeploymentStatusInfo
		End Get
		Set(ByVal Value As String)
			m_DeploymentStatusInfo = Value
		End Set
	End Property

	Protected Overrides ReadOnly Property IsNew() As Boolean
		Get
			' Only DeploymentID decides this: a row with a SiteID but no DeploymentID still counts
			' as new.
			If (DeploymentID = Guid.Empty) Then
				Return True
			Else
				Return False
			End If
		End Get
	End Property

	Public Sub New()
		MyBase.New()
	End Sub

	''' <summary>
	''' This constructor leaves DeploymentID empty, so the object counts as new until a DeploymentID
	''' is assigned.
	''' </summary>
	Public Sub New(ByVal TargetSiteID As Guid, ByVal TargetDeploymentDate As Date, ByVal DeploymentStatus As Integer)
		SiteID = TargetSiteID
		DeploymentDate = TargetDeploymentDate
		Me.DeploymentStatus = DeploymentStatus
	End Sub

	''' <summary>
	''' A separate shared field from Deployment's, so each class caches its own builder.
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
			.Table = "MELVAVEL.Deployments.Sites"
			' DeploymentId and SiteId together form the primary key, and both are kept out of
			' written columns.
			.Schema.Rows.Add("DeploymentId", "DeploymentID", ColumnFlags.ReadOnly Or ColumnFlags.IgnoreOnWrite Or ColumnFlags.PrimaryKey)
			.Schema.Rows.Add("SiteId", "SiteID", ColumnFlags.ReadOnly Or ColumnFlags.IgnoreOnWrite Or ColumnFlags.PrimaryKey)

			.Schema.Rows.Add("DeploymentPackage", "DeploymentPackage")
			.Schema.Rows.Add("DeploymentDate", "DeploymentDate")
			.Schema.Rows.Add("DeploymentStatus", "DeploymentStatus")
			.Schema.Rows.Add("DeploymentStatusInfo", "DeploymentStatusInfo")
		End With

		Return Builder
	End Function

	Public Overrides Function DumpObject(Optional ByVal Indent As Integer = 0) As String
		Dim ReturnValue As New Text.StringBuilder
		Dim Pad As String = String.Empty
		If (Indent > 0) Then
			Pad = Pad.PadLeft(Indent)
		End If

		' Here the base dump comes first, the reverse of Deployment.DumpObject.
		ReturnValue.Append(MyBase.DumpObject(Indent))
		ReturnValue.AppendLine(Pad & "Deployment ID: " & DeploymentID.ToString())
		ReturnValue.AppendLine(Pad & "Deployment Site ID: " & SiteID.ToString())
		ReturnValue.AppendLine(Pad & "DeploymentPackage: " & DeploymentPackage)
		ReturnValue.AppendLine(Pad & "DeploymentDate: " & DeploymentDate.ToString())
		ReturnValue.AppendLine(Pad & "DeploymentStatus: " & DeploymentStatus.ToString())
		ReturnValue.AppendLine(Pad & "DeploymentStatusInfo: " & DeploymentStatusInfo)

		Return ReturnValue.ToString()
	End Function
End Class
