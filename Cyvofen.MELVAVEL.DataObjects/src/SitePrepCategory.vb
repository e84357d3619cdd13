' Maps a site's preparation category, with number, name, description and owning SiteID, onto the
' PrepCategories table. Direct loading is not supported, and the column mapping is built once and
' shared by all instances. It also offers two display strings that join number and name in
' opposite orders.
Option Explicit On
Option Strict On

Imports System.ComponentModel
Imports TorreTo.Data

''' <summary>
''' A preparation category belongs to a site through SiteID and is stored in
''' MELVAVEL.Sites.PrepCategories.
''' </summary>
Public Class SitePrepCategory
	Inherits NumberedObject

	'=================================================================================
	'	Private members
	'=================================================================================
	Private m_SiteID As Guid = Guid.Empty
	Private m_Site As Site = Nothing

	<Browsable(True), Category("Default"), Description("Site Id"), DataObjectListParentId()>
	Public Property SiteID() As Guid
		Get
			Return Me.m_SiteID
		End Get
		Set(ByVal value As Guid)
			Me.m_SiteID = value
		End Set
	End Property

	Public ReadOnly Property Site() As Site
		Get
			Return Me.m_Site
		End Get
	End Property

	''' <summary>
	''' Number first, so Number 3 and Name "Grill" give "3 - Grill"; NameNumber below gives "Grill -
	''' 3".
	''' </summary>
	Public ReadOnly Property NumberName As String
		Get
			Return String.Format("{0} - {1}", Number, Name)
		End Get
	End Property

	Public ReadOnly Property NameNumber As String
		Get
			Return String.Format("{0} - {1}", Name, Number)
		End Get
	End Property

	Public Sub New()
	End Sub

	Public Sub New(ByVal id As Guid)
		Me.ID = id
	End Sub


	''' <summary>
	''' Debug.Assert only fires in debug builds; since nothing is assigned to the result, the
	''' function returns False in every build.
	''' </summary>
	Public Overrides Function Load(Optional ByVal LoadAll As Boolean = False) As Boolean
		Debug.Assert(False, "SitePrepCategory is not currently an object that can be loaded directly")
	End Function
	''' <summary>
	''' Shared cache, filled on first access to BaseQueryBuilder and then reused by every instance.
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
		' Builds on the base class builder, so the base mappings come first and the rows below are
		' added to them.
		Dim ClassBuilder As New QueryBuilder(MyBase.BaseQueryBuilder)

		With ClassBuilder
               .Table = "MELVAVEL.Sites.PrepCategories"

               .Schema.Rows.Add("SitePrepCategoryId", "ID", ColumnFlags.PrimaryKey Or ColumnFlags.AutoGenerate)
               .Schema.Rows.Add("SiteId", "SiteId", ColumnFlags.PrimaryKey Or ColumnFlags.AutoGenerate)
               .Schema.Rows.Add("SitePrepCategoryId", "PrepCategoryId", ColumnFlags.PrimaryKey Or ColumnFlags.AutoGenerate)
               .Schema.Rows.Add("SitePrepCategoryNumber", "Number")
               .Schema.Rows.Add("SitePrepCategoryName", "Name")
               .Schema.Rows.Add("SitePrepCategoryDescription", "Description")
           End With

		Return ClassBuilder
	End Function

End Class
