' Holds one link between a site and a prep sequence: the sequence ID, its order number within the
' site, a disabled flag, and a name plus two in-memory status flags. Only SiteId, PrepSequenceId,
' PrepSequenceNumber and Disabled are mapped to columns of the PrepSequences table, and the first
' three together form the key. Load asserts rather than reading the database, so instances come
' from the constructors, which set the fields directly, or from Copy. The column mapping is built
' once into a builder shared by all instances.
Option Explicit On
Option Strict On

Imports System.ComponentModel
Imports System.Data.SqlClient

Imports TorreTo.Data
Imports TorreTo.Data.Query

''' <summary>
''' One row per site and prep sequence, stored in MELVAVEL.Sites.PrepSequences. SiteId,
''' PrepSequenceId and PrepSequenceNumber are all mapped as key columns.
''' </summary>
Public Class SitePrepSequence

	Inherits DataObject

	'=================================================================================
	' private members
	'=================================================================================
	Private m_SiteID As Guid = Guid.Empty
	Private m_PrepSequenceId As Guid = Guid.Empty
       ''' <summary>
       ''' PrepSequenceName, IsInsert and IsDirty have no column in the mapping, so they are never
       ''' read from or written to the table and only hold values set in memory.
       ''' </summary>
       Private m_PrepSequenceName As String
	Private m_PrepSequenceNumber As Integer
	Private m_Disabled As Boolean
	Private m_IsInsert As Boolean
	Private m_IsDirty As Boolean

	<DataObjectListParentId(), Category("Default"), Browsable(True), Description("SiteId")>
	Public Property SiteID() As Guid
		Get
			Return m_SiteID
		End Get
		Set(ByVal value As Guid)
			m_SiteID = value
		End Set
	End Property

	<Browsable(True), Category("Default"), Description("ID of PrepSequenceId")>
	Public Property PrepSequenceId() As Guid
		Get
			Return m_PrepSequenceId
		End Get
		Set(ByVal value As Guid)
			m_PrepSequenceId = value
		End Set
	End Property

	<Browsable(True), Category("Default"), Description("m_PrepSequenceName ")>
       Public Property PrepSequenceName() As String
           Get
               Return m_PrepSequenceName
           End Get
           Set(ByVal Value As String)
               m_PrepSequenceName = Value
           End Set
       End Property

	<Browsable(True), Category("Default"), Description("PrepSequence Order")>
	Public Property PrepSequenceNumber() As Integer
		Get
			Return m_PrepSequenceNumber
		End Get
		Set(ByVal value As Integer)
			m_PrepSequenceNumber = value
		End Set
	End Property

	<Browsable(True), Category("Default"), Description("Disabled Status")>
	Public Property Disabled() As Boolean
		Get
			Return m_Disabled
		End Get
		Set(ByVal value As Boolean)
			m_Disabled = value
		End Set
	End Property

	<Browsable(True), Category("Default"), Description("m_IsFromConcept Status")>
	Public Property IsInsert() As Boolean
		Get
			Return m_IsInsert
		End Get
		Set(ByVal value As Boolean)
			m_IsInsert = value
		End Set
	End Property

	<Browsable(True), Category("Default"), Description("m_IsDirty Status")>
	Public Property IsDirty() As Boolean
		Get
			Return m_IsDirty
		End Get
		Set(ByVal value As Boolean)
			m_IsDirty = value
		End Set
	End Property



	Public Sub New()
	End Sub
	''' <summary>
	''' Each constructor writes the backing fields directly; any field it does not take keeps its
	''' default: Guid.Empty, 0 or False.
	''' </summary>
	Public Sub New(ByVal pSiteId As Guid)
		m_SiteID = pSiteId
	End Sub
	Public Sub New(ByVal pSiteId As Guid, ByVal pSequenceId As Guid)
		m_SiteID = pSiteId
		m_PrepSequenceId = pSequenceId
	End Sub
	Public Sub New(ByVal pSiteId As Guid, ByVal pSequenceId As Guid, ByVal pSequenceNumber As Integer)
		m_SiteID = pSiteId
		m_PrepSequenceId = pSequenceId
		m_PrepSequenceNumber = pSequenceNumber

	End Sub

	Public Sub New(ByVal pSiteId As Guid, ByVal pSequenceId As Guid, ByVal pSequenceNumber As Integer, ByVal pDisabled As Boolean)
		m_SiteID = pSiteId
		m_PrepSequenceId = pSequenceId
		m_PrepSequenceNumber = pSequenceNumber
		m_Disabled = pDisabled

	End Sub

	''' <summary>
	''' Uses Copy with its default CopyAll True, so the associated-object step runs too.
	''' </summary>
	Public Sub New(ByVal SourceSitePrepSequence As SitePrepSequence)
		Copy(SourceSitePrepSequence)
	End Sub

	''' <summary>
	''' After the DataObject copy, only PrepSequenceId is assigned here; SiteID, the number, the
	''' name and the flags are not set by this method.
	''' </summary>
	Overloads Sub Copy(ByVal SourcePrepSequence As SitePrepSequence, Optional ByVal CopyAll As Boolean = True)
		MyBase.Copy(SourcePrepSequence, CopyAll)

		If SourcePrepSequence IsNot Nothing Then
			Me.PrepSequenceId = SourcePrepSequence.PrepSequenceId

			' The associated-object step needs both a non-Nothing source and CopyAll True; it then
			' passes the source on to CopySitePrepSequence.
			If CopyAll Then
				CopyAssociatedObjects(SourcePrepSequence)
			End If
		End If
	End Sub

	Overloads Sub CopyAssociatedObjects(ByVal SourcePrepSequence As SitePrepSequence)
		If SourcePrepSequence IsNot Nothing Then
			CopySitePrepSequence(SourcePrepSequence)
		End If
	End Sub
	Sub CopySitePrepSequence(ByVal SourcePrepSequence As SitePrepSequence)

	End Sub

	Sub LoadPrepSequence()
	End Sub

	''' <summary>
	''' Debug.Assert only fires in debug builds; the function assigns no result, so it returns
	''' False.
	''' </summary>
	Overrides Function Load(Optional ByVal LoadAll As Boolean = False) As Boolean
		Debug.Assert(False, "SitePrepSequence is not currently an object that can be loaded directly")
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
			.Table = "MELVAVEL.Sites.PrepSequences"

			' All three of these columns carry the key flags, so one site can hold the same
			' sequence ID more than once as long as the numbers differ.
			.Schema.Rows.Add("SiteId", "SiteId", ColumnFlags.PrimaryKey Or ColumnFlags.AutoGenerate)
			.Schema.Rows.Add("PrepSequenceId", "PrepSequenceId", ColumnFlags.PrimaryKey Or ColumnFlags.AutoGenerate)
			.Schema.Rows.Add("PrepSequenceNumber", "PrepSequenceNumber", ColumnFlags.PrimaryKey Or ColumnFlags.AutoGenerate)
			' Disabled is the only non-key column written for this object.
			.Schema.Rows.Add("Disabled", "Disabled")
		End With

		Return ClassBuilder
	End Function

End Class
