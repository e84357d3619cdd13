' Maps a discount level, which has a name, a description, a discount number and the ID of its
' owning discount tier, onto one row of the DiscountLevels table. Column mappings are built once
' into a query builder shared by every instance, layered on the builder the base class supplies.
' Copy and the copy constructor bring over the discount number on top of whatever the base copy
' handles, and DumpObject appends the tier ID and number to the base text dump.
Option Explicit On
Option Strict On

Imports System.ComponentModel
Imports System.Data.SqlClient

Imports System.Text
Imports TorreTo.Data

''' <summary>
''' A discount level belongs to one discount tier through DiscountTierID. It is stored in the
''' MELVAVEL.DiscountTiers.DiscountLevels table.
''' </summary>
Public Class DiscountLevel
	Inherits NamedTimestampedObject

	Private m_DiscountNumber As Integer = 0
	Private m_DiscountTierID As Guid = Guid.Empty

	<Browsable(True), Category("Default"), Description("Discount Number")>
	Public Property DiscountNumber() As Integer
		Get
			Return m_DiscountNumber
		End Get
		Set(ByVal value As Integer)
			m_DiscountNumber = value
		End Set
	End Property

	''' <summary>
	''' DataObjectListParentId marks this as the owning-tier key, the same attribute the other data
	''' objects place on their parent-ID property.
	''' </summary>
	<Browsable(True), Category("Default"), Description("ID of the Discount Tier that owns this price"), DataObjectListParentId()>
	Public Property DiscountTierID() As Guid
		Get
			Return m_DiscountTierID
		End Get
		Set(ByVal value As Guid)
			m_DiscountTierID = value
		End Set
	End Property

	Public Sub New()
	End Sub

	Public Sub New(ByVal UniqueID As Guid)
		MyBase.New(UniqueID)
	End Sub

	Public Sub New(ByVal DiscountName As String)
		MyBase.New(DiscountName)
	End Sub

	Public Sub New(ByVal DiscountName As String, ByVal NewDiscountNumber As Integer)
		MyBase.New(DiscountName)
		DiscountNumber = NewDiscountNumber
	End Sub

	''' <summary>
	''' Goes through Copy with CopyAll True, so a copied level gets the base fields plus
	''' DiscountNumber.
	''' </summary>
	Public Sub New(ByVal SourceLevel As DiscountLevel)
		Copy(SourceLevel, True)
	End Sub

	''' <summary>
	''' Passes False as the third argument to the three-argument overload; with a Nothing source
	''' that call still runs, but the DiscountNumber step is skipped.
	''' </summary>
	Public Overloads Sub Copy(ByVal SourceLevel As DiscountLevel, Optional ByVal CopyAll As Boolean = True)
		Copy(SourceLevel, CopyAll, False)
		If SourceLevel IsNot Nothing Then
			DiscountNumber = SourceLevel.DiscountNumber
		End If
	End Sub

	''' <summary>
	''' Shared, so the first instance to read BaseQueryBuilder builds the mapping and every later
	''' instance reuses it.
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
			.Table = "MELVAVEL.DiscountTiers.DiscountLevels"

			.Schema.Rows.Add("DiscountLevelId", "ID", ColumnFlags.PrimaryKey Or ColumnFlags.AutoGenerate)
			.Schema.Rows.Add("DiscountTierId", "DiscountTierID")
			.Schema.Rows.Add("DiscountLevelName", "Name")
			.Schema.Rows.Add("DiscountLevelDescription", "Description")
			.Schema.Rows.Add("DiscountLevelNumber", "DiscountNumber")
		End With

		Return ClassBuilder
	End Function

	Public Overrides Function DumpObject(Optional ByVal Indent As Integer = 0) As String
		Dim dump As New StringBuilder
		Dim IndentString As String = String.Empty

		If Indent > 0 Then
			' Padding an empty string yields Indent spaces, so Indent 4 prefixes both lines with
			' four spaces; zero or negative leaves no prefix.
			IndentString = IndentString.PadLeft(Indent)
		End If

		dump.Append(MyBase.DumpObject(Indent))
		dump.AppendLine(IndentString & "DiscountTierID: " & DiscountTierID.ToString())
		dump.AppendLine(IndentString & "Discount Number: " & DiscountNumber.ToString())

		Return dump.ToString()
	End Function

End Class
