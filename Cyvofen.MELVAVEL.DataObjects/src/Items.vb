' Defines the data objects for item overrides and item tagging, each mapping one database table
' through a query builder derived from its base class. The discount, tax and prep-time override
' classes hang off an item ID; the prep-time override also hangs off a site ID. Tags follow a
' parent-child chain: a tag type lazily loads its tags, copies them deeply, saves them through
' their list, and deletes them before its own row. A separate link object writes item-to-tag pairs
' with hand-built SQL run in a transaction. Every class with a query builder builds it on first
' use and keeps it in a shared field.
Option Explicit On

Imports TorreTo.Data

''' <summary>
''' Holds one override flag for one item and one numbered discount. The number goes to the base
''' constructor, and the schema maps the DiscountNumber column to the inherited Number property.
''' </summary>
Public Class ItemDiscountOverride
	Inherits SettingObject
#Region "Member Variables"
	Private m_OverrideDiscount As Boolean = False
	Private m_ItemID As System.Guid = Guid.Empty
#End Region
#Region "Public Properties"
<System.ComponentModel.Description("Item Discount Override flag")> _
<System.ComponentModel.Browsable(True)> _
<System.ComponentModel.Category("Default")> _
Public Property OverrideDiscount() As Boolean
 Get
   Return m_OverrideDiscount
 End Get
 Set(ByVal Value As Boolean)
   m_OverrideDiscount = Value
 End Set
End Property
''' <summary>
''' Marked as the list parent ID, so this is the field that ties the override to its owning item.
''' </summary>
<DataObjectListParentId()> _
<System.ComponentModel.Description("ID of the Item this override Discount setting applies to")> _
<System.ComponentModel.Browsable(True)> _
<System.ComponentModel.Category("Default")> _
Public Property ItemID() As System.Guid
 Get
   Return m_ItemID
 End Get
 Set(ByVal Value As System.Guid)
   m_ItemID = Value
 End Set
End Property
#End Region
#Region "Constructors"
	Public Sub New()
		MyBase.New
	End Sub
	''' <summary>
	''' Passes the discount number to the base. The flag stays False and the item ID stays
	''' Guid.Empty until they are set.
	''' </summary>
	Public Sub New(ByVal DiscountNumber As Integer)
		MyBase.New(DiscountNumber)
	End Sub
	Public Sub New(ByVal DiscountNumber As Integer, ByVal DiscountOverrideSetting As Boolean)
		MyBase.New(DiscountNumber)
		OverrideDiscount = DiscountOverrideSetting
	End Sub
	''' <summary>
	''' The base constructor runs first, then the item and flag are assigned, so the base cannot
	''' overwrite them.
	''' </summary>
	Public Sub New(ByVal ParentItemID As System.Guid, ByVal DiscountNumber As Integer, ByVal DiscountOverrideSetting As Boolean)
		MyBase.New(DiscountNumber)
		ItemID = ParentItemID
		OverrideDiscount = DiscountOverrideSetting
	End Sub
	''' <summary>
	''' Copy constructor. It starts from the default base state and then takes every value from the
	''' source through Copy with CopyAll left at True.
	''' </summary>
	Public Sub New(ByVal SourceItemDiscount As ItemDiscountOverride)
	 MyBase.New()
	 Copy(SourceItemDiscount)
	End Sub
#End Region
#Region "Copy Method"
 ''' <summary>
 ''' The base Copy runs even when the source is Nothing; only the two fields declared here are
 ''' skipped in that case and keep their current values.
 ''' </summary>
 Public Overloads Sub Copy(ByVal SourceItemDiscount As ItemDiscountOverride, Optional ByVal CopyAll As Boolean = True)
  MyBase.Copy(SourceItemDiscount, CopyAll)
  If SourceItemDiscount IsNot Nothing Then
   With SourceItemDiscount
	ItemID = .ItemID
	OverrideDiscount = .OverrideDiscount
   End With
  End If
 End Sub
#End Region
#Region "Query Builder"
''' <summary>
''' Shared, so one builder serves every instance of this class. Each class in this file declares its
''' own shared field, so the tables do not collide.
''' </summary>
Shared Private m_QueryBuilder As QueryBuilder = Nothing
 Protected Overrides ReadOnly Property BaseQueryBuilder() As QueryBuilder
  Get
   ' Built on the first read and reused after that. Schema changes made in
   ' CreatePrivateQueryBuilder take effect only for a newly loaded type.
   If m_QueryBuilder Is Nothing Then
	m_QueryBuilder = CreatePrivateQueryBuilder()
   End If
   Return m_QueryBuilder
  End Get
 End Property
 Private Function CreatePrivateQueryBuilder() As QueryBuilder
  ' Starts from the parent's builder and adds this table and its columns, so columns defined by
  ' the base still apply.
  Dim ReturnObject As New QueryBuilder(MyBase.BaseQueryBuilder)
  With ReturnObject
	.Table = "MELVAVEL.Items.Overrides.Discounts"
	' The key column gets ColumnFlags.Everything; the other two columns use the default flags.
	' Each row pairs a database column with a property name.
	.Schema.Rows.Add("ItemId", "ItemID", ColumnFlags.Everything)
	.Schema.Rows.Add("DiscountNumber", "Number")
	.Schema.Rows.Add("ItemOverrideDiscount", "OverrideDiscount")
  End With
  Return ReturnObject
 End Function
#End Region
#Region "Dump Object"
	Public Overrides Function DumpObject(Optional ByVal Indent As Integer = 0) As String
		Dim IndentString As String
		Dim ReturnString As New System.Text.StringBuilder

		IndentString = String.Empty
		' A zero or negative Indent leaves the prefix empty. Indent 4 pads the empty string to
		' four spaces, so each line starts with "    ".
		If Indent > 0 Then
			IndentString = IndentString.PadLeft(Indent)
		End If
		' The base dump comes first, so the item fields appear after the inherited ones at the
		' same indent.
		ReturnString.Append(MyBase.DumpObject(Indent))
		ReturnString.AppendLine(IndentString & "ItemID: " & ItemID.ToString)
		ReturnString.AppendLine(IndentString & "Override Discount: " & OverrideDiscount.ToString)
		Return ReturnString.ToString
	End Function
#End Region
End Class

''' <summary>
''' A typed list of items. Its filter methods return new ItemList instances, so callers keep access
''' to GetItemsByPriceType.
''' </summary>
Public Class ItemList(Of T As Item)
 Inherits NumberedObjectList(Of T)

 ''' <summary>
 ''' Builds a new list from the matching items and leaves this list unchanged. If nothing matches,
 ''' the result is an empty list, never Nothing.
 ''' </summary>
 Public Function GetItemsByPriceType(ByVal PricingType As Item.PriceTypes) As ItemList(Of T)
  Dim ReturnObjects As New ItemList(Of T)
  For Each ThisItem As Item In Me
   If ThisItem.PriceType = PricingType Then
    ReturnObjects.Add(ThisItem)
   End If
  Next
  Return ReturnObjects
 End Function

 Public Overloads Function GetActive() As ItemList(Of T)
  Dim ReturnObjects As New ItemList(Of T)
  ' Re-wraps the base result in an ItemList(Of T) so that filters can be chained, for example
  ' GetActive().GetItemsByPriceType(...).
  ReturnObjects.AddRange(MyBase.GetActive())
  Return ReturnObjects
 End Function
 Public Overloads Function GetDisabled() As ItemList(Of T)
  Dim ReturnObjects As New ItemList(Of T)
  ReturnObjects.AddRange(MyBase.GetDisabled())
  Return ReturnObjects
 End Function
 Public Overloads Function GetModifiedSince(ByVal TargetDate As Date) As ItemList(Of T)
  Dim ReturnObjects As New ItemList(Of T)
  ReturnObjects.AddRange(MyBase.GetModifiedSince(TargetDate))
  Return ReturnObjects
 End Function

End Class

''' <summary>
''' A per-item, per-site preparation time. Unlike the other overrides, it has no number and derives
''' from TimestampedObject rather than SettingObject.
''' </summary>
Public Class ItemPrepTimeOverride
 Inherits TimestampedObject
	#Region "Member Variables"
 ''' <summary>
 ''' Defaults to 0 minutes; the setter accepts any integer.
 ''' </summary>
 Private m_PrepMinutes As Integer = 0
 Private m_ItemID As System.Guid = Guid.Empty
 Private m_SiteId As System.Guid = Guid.Empty
	#End Region
	#Region "Public Properties"
 <System.ComponentModel.Description("Prep Minutes")> _
 <System.ComponentModel.Browsable(True)> _
 <System.ComponentModel.Category("Default")> _
Public Property PrepMinutes() As Integer
  Get
   Return m_PrepMinutes
  End Get
  Set(ByVal Value As Integer)
   m_PrepMinutes = Value
  End Set
 End Property
<System.ComponentModel.Browsable(True)> _
<System.ComponentModel.Category("Default")> _
<System.ComponentModel.Description("ID of the Item this Prep Time Override setting applies to")> _
<DataObjectListParentId()> _
Public Property ItemID() As System.Guid
  Get
   Return m_ItemID
  End Get
  Set(ByVal Value As System.Guid)
   m_ItemID = Value
  End Set
 End Property
''' <summary>
''' A second list parent ID, so the same override can be found under either its item or its site.
''' </summary>
<System.ComponentModel.Category("Default")> _
<System.ComponentModel.Browsable(True)> _
<System.ComponentModel.Description("Id of Site override Prep Time")> _
<DataObjectListParentId()> _
Public Property SiteId() As System.Guid
  Get
   Return m_SiteId
  End Get
  Set(ByVal Value As System.Guid)
   m_SiteId = Value
  End Set
 End Property
 #End Region
#Region "Constructors"
	Public Sub New()
		MyBase.New
	End Sub

	''' <summary>
	''' Copy constructor; it uses Copy with CopyAll left at True.
	''' </summary>
	Public Sub New(ByVal SourceItemPrepTimeOverride As ItemPrepTimeOverride)
		MyBase.New
		Copy(SourceItemPrepTimeOverride)
	End Sub
#End Region
 #Region "Copy Method"
 Public Overloads Sub Copy(ByVal SourceItemPrepTimeOverride As ItemPrepTimeOverride, Optional ByVal CopyAll As Boolean = True)
		' The cast to DataObject picks the base Copy overload that takes a DataObject. If the
		' source is Nothing, only the base sees it and the three fields below keep their values.
		MyBase.Copy(CType(SourceItemPrepTimeOverride, DataObject), CopyAll)
	  If SourceItemPrepTimeOverride IsNot Nothing Then
	   With SourceItemPrepTimeOverride
	    ItemID = .ItemID
	    SiteId = .SiteId
			PrepMinutes = .PrepMinutes
	   End With
	  End If
	 End Sub
#End Region
#Region "Query Builder"
Shared Private m_QueryBuilder As QueryBuilder = Nothing
 Protected Overrides ReadOnly Property BaseQueryBuilder() As QueryBuilder
  Get
   If m_QueryBuilder Is Nothing Then
	m_QueryBuilder = CreatePrivateQueryBuilder()
   End If
   Return m_QueryBuilder
  End Get
 End Property
 Private Function CreatePrivateQueryBuilder() As QueryBuilder
  Dim ReturnObject As New QueryBuilder(MyBase.BaseQueryBuilder)
  With ReturnObject
	.Table = "MELVAVEL.Items.Overrides.PrepTimes"
	' Both ItemId and SiteId carry ColumnFlags.Everything, so a row is identified by the pair, not
	' by the item alone.
	.Schema.Rows.Add("ItemId", "ItemID", ColumnFlags.Everything)
	.Schema.Rows.Add("SiteId", "SiteId", ColumnFlags.Everything)
	.Schema.Rows.Add("ItemPrepMinutes", "PrepMinutes")
  End With
  Return ReturnObject
 End Function
#End Region
End Class

''' <summary>
''' Same shape as the discount override, but for a numbered tax: the number goes to the base and
''' maps to the TaxNumber column.
''' </summary>
Public Class ItemTaxOverride
	Inherits SettingObject
	#Region "Member Variables"
	Private m_OverrideTax As Boolean = False
	Private m_ItemID As System.Guid = Guid.Empty
	#End Region
	#Region "Public Properties"
	<System.ComponentModel.Description("Item Override Tax flag")> _
<System.ComponentModel.Category("Default")> _
<System.ComponentModel.Browsable(True)> _
Public Property OverrideTax() As Boolean
  Get
   Return m_OverrideTax
  End Get
  Set(ByVal Value As Boolean)
   m_OverrideTax = Value
  End Set
 End Property
 <DataObjectListParentId()> _
<System.ComponentModel.Browsable(True)> _
<System.ComponentModel.Category("Default")> _
<System.ComponentModel.Description("ID of the Item this override tax setting applies to")> _
Public Property ItemID() As System.Guid
  Get
   Return m_ItemID
  End Get
  Set(ByVal Value As System.Guid)
   m_ItemID = Value
  End Set
 End Property
 #End Region
 #Region "Constructors"
	Public Sub New()
		MyBase.New
	End Sub

	Public Sub New(ByVal TaxNumber As Integer)
		MyBase.New(TaxNumber)
	End Sub

	Public Sub New(ByVal TaxNumber As Integer, ByVal TaxOverrideSetting As Boolean)
		MyBase.New(TaxNumber)
		OverrideTax = TaxOverrideSetting
	End Sub

	''' <summary>
	''' The base is built with the tax number before the item and flag are assigned.
	''' </summary>
	Public Sub New(ByVal ParentItemID As System.Guid, ByVal TaxNumber As Integer, ByVal TaxOverrideSetting As Boolean)
		MyBase.New(TaxNumber)
		ItemID = ParentItemID
		OverrideTax = TaxOverrideSetting
	End Sub

	Public Sub New(ByVal SourceItemTax As ItemTaxOverride)
		MyBase.New()
		Copy(SourceItemTax)
	End Sub
#End Region
 #Region "Copy Method"
 ''' <summary>
 ''' The base copy runs first. The item ID and flag are copied only when a source exists.
 ''' </summary>
 Public Overloads Sub Copy(ByVal SourceItemTax As ItemTaxOverride, Optional ByVal CopyAll As Boolean = True)
		MyBase.Copy(SourceItemTax, CopyAll)
	  If SourceItemTax IsNot Nothing Then
	   With SourceItemTax
			ItemID = .ItemID
			OverrideTax = .OverrideTax
	   End With
	  End If
	 End Sub
#End Region
		#Region "Query Builder"
Shared Private m_QueryBuilder As QueryBuilder = Nothing
 Protected Overrides ReadOnly Property BaseQueryBuilder() As QueryBuilder
  Get
   If m_QueryBuilder Is Nothing Then
	m_QueryBuilder = CreatePrivateQueryBuilder()
   End If
   Return m_QueryBuilder
  End Get
 End Property
 Private Function CreatePrivateQueryBuilder() As QueryBuilder
  Dim ReturnObject As New QueryBuilder(MyBase.BaseQueryBuilder)
  With ReturnObject
	.Table = "MELVAVEL.Items.Overrides.Taxes"
	.Schema.Rows.Add("ItemId", "ItemID", ColumnFlags.Everything)
	.Schema.Rows.Add("TaxNumber", "Number")
	.Schema.Rows.Add("ItemOverrideTax", "OverrideTax")
  End With
  Return ReturnObject
 End Function
#End Region
#Region "Dump Object"
	''' <summary>
	''' Same indent rule as the discount dump: Indent 3 gives a three-space prefix, and a value of 0
	''' or below gives none.
	''' </summary>
	Public Overrides Function DumpObject(Optional ByVal Indent As Integer = 0) As String
		Dim IndentString As String
		Dim ReturnString As New System.Text.StringBuilder

		IndentString = String.Empty
		If Indent > 0 Then
			IndentString = IndentString.PadLeft(Indent)
		End If
		ReturnString.Append(MyBase.DumpObject(Indent))
		ReturnString.AppendLine(IndentString & "ItemID: " & ItemID.ToString)
		ReturnString.AppendLine(IndentString & "Override Tax: " & OverrideTax.ToString)
		Return ReturnString.ToString
	End Function
	#End Region
End Class

''' <summary>
''' A numbered tag owned by an ItemTagType through ItemTagTypeID.
''' </summary>
Public Class ItemTag
	Inherits Tag
#Region "Member Variables"
	Private m_ItemTagTypeID As System.Guid = Guid.Empty
#End Region
#Region "Public Properties"
<DataObjectListParentId()> _
<System.ComponentModel.Description("ID of the Item Tag Type that owns this item tag")> _
<System.ComponentModel.Browsable(True)> _
<System.ComponentModel.Category("Default")> _
Public Property ItemTagTypeID() As System.Guid
  Get
   Return m_ItemTagTypeID
  End Get
  Set(ByVal Value As System.Guid)
   m_ItemTagTypeID = Value
  End Set
 End Property
 Public ReadOnly Property NumberName() As String
  Get
       ' Number 12 with Name "Soup" gives "12 - Soup"; NameNumber below gives "Soup - 12".
       Return String.Format("{0} - {1}", Number, Name)
  End Get
 End Property
 Public ReadOnly Property NameNumber() As String
  Get
       Return String.Format("{0} - {1}", Name, Number)
  End Get
 End Property
#End Region
#Region "Constructors"
 Public Sub New()
  MyBase.New()
 End Sub
 Public Sub New(ByVal TagID As System.Guid)
  MyBase.New(TagID)
 End Sub
 Public Sub New(ByVal TagName As String)
  MyBase.New(TagName)
 End Sub
 Public Sub New(ByVal TagName As String, ByVal TagNumber As Integer)
  MyBase.New(TagName, TagNumber)
 End Sub
 ''' <summary>
 ''' Friend, so only this assembly can bind a tag to its type at construction.
 ''' ItemTagType.CreateItemTag uses it.
 ''' </summary>
 Friend Sub New(ByVal MyItemTagTypeID As System.Guid, ByVal TagName As String, ByVal TagNumber As Integer)
  MyBase.New(TagName, TagNumber)
  ItemTagTypeID = MyItemTagTypeID
 End Sub
 ''' <summary>
 ''' The copy keeps the source's ItemTagTypeID as well as the tag fields.
 ''' </summary>
 Public Sub New(ByVal SourceObject As ItemTag)
  MyBase.New()
  Copy(SourceObject)
 End Sub
 #End Region
 #Region "Copy Method"
 Public Overloads Sub Copy(ByVal SourceObject As ItemTag, Optional ByVal CopyAll As Boolean = True)
		' Goes to Tag.Copy, which also copies Number. ItemTagTypeID is set only when the source
		' exists.
		MyBase.Copy(SourceObject, CopyAll)
	  If SourceObject IsNot Nothing Then
	   ItemTagTypeID = SourceObject.ItemTagTypeID
	  End If
	 End Sub
#End Region
#Region "Query Builder"
Shared Private m_QueryBuilder As QueryBuilder = Nothing
 Protected Overrides ReadOnly Property BaseQueryBuilder() As QueryBuilder
  Get
   If m_QueryBuilder Is Nothing Then
	m_QueryBuilder = CreatePrivateQueryBuilder()
   End If
   Return m_QueryBuilder
  End Get
 End Property
 Private Function CreatePrivateQueryBuilder() As QueryBuilder
  Dim ReturnObject As New QueryBuilder(MyBase.BaseQueryBuilder)
  With ReturnObject
	.Table = "MELVAVEL.ItemTags"
	' The tag's own ID is the flagged key. ItemTagTypeID is the column LoadItemTags in ItemTagType
	' filters on.
	.Schema.Rows.Add("ItemTagID", "ID", ColumnFlags.Everything)
	.Schema.Rows.Add("ItemTagTypeID", "ItemTagTypeID")
	.Schema.Rows.Add("ItemTagName", "Name")
	.Schema.Rows.Add("ItemTagDescription", "Description")
	.Schema.Rows.Add("ItemTagNumber", "Number")
  End With
  Return ReturnObject
 End Function
#End Region
End Class


''' <summary>
''' One row linking an item to a tag. It overrides Save and Delete with direct SQL instead of the
''' query-builder path.
''' </summary>
Public Class ItemTagItem
	Inherits DataObject
#Region "Member Variables"
	Private m_ItemID As System.Guid = Guid.Empty
	Private m_ItemTagID As System.Guid = Guid.Empty
#End Region
#Region "Public Properties"
<System.ComponentModel.Description("ID of the Item")> _
<System.ComponentModel.Browsable(True)> _
<System.ComponentModel.Category("Default")> _
<DataObjectListParentId()> _
Public Property ItemID() As System.Guid
  Get
   Return m_ItemID
  End Get
  Set(ByVal Value As System.Guid)
   m_ItemID = Value
  End Set
 End Property
 <System.ComponentModel.Description("ID of the Item Tag")> _
 <DataObjectListParentId()> _
<System.ComponentModel.Browsable(True)> _
<System.ComponentModel.Category("Default")> _
Public Property ItemTagID() As System.Guid
  Get
   Return m_ItemTagID
  End Get
  Set(ByVal Value As System.Guid)
   m_ItemTagID = Value
  End Set
 End Property
 #End Region
 #Region "Constructors"
	''' <summary>
	''' Both IDs start at Guid.Empty; the caller must set them before Save or Delete, because the
	''' SQL uses them as given.
	''' </summary>
	Public Sub New()

	End Sub
#End Region
#Region "Query Builder"
Shared Private m_QueryBuilder As QueryBuilder = Nothing
 Protected Overrides ReadOnly Property BaseQueryBuilder() As QueryBuilder
  Get
   If m_QueryBuilder Is Nothing Then
	m_QueryBuilder = CreatePrivateQueryBuilder()
   End If
   Return m_QueryBuilder
  End Get
 End Property
 Private Function CreatePrivateQueryBuilder() As QueryBuilder
  Dim ReturnObject As New QueryBuilder(MyBase.BaseQueryBuilder)
  With ReturnObject
	' No column here is flagged, unlike the other classes; both IDs together identify a row.
	.Table = "MELVAVEL.ItemTag.Items"
	.Schema.Rows.Add("ItemTagID", "ItemTagID")
	.Schema.Rows.Add("ItemID", "ItemID")
  End With
  Return ReturnObject
 End Function
#End Region
''' <summary>
''' Deletes any existing row for the pair and then inserts it, so repeated saves leave exactly one
''' row for that pair instead of duplicates.
''' </summary>
Public Overloads Overrides Function Save(Optional ByVal SaveAll As Boolean = True) As Boolean
   Dim SQLQueries As New List(Of String)
   Dim SqlParams As New List(Of SqlClient.SqlParameter)

   ' Both statements share this one parameter array, so the parameter names must match in the
   ' DELETE and the INSERT.
   SqlParams.Add(New SqlClient.SqlParameter("@ItemTagId", ItemTagID))
   SqlParams.Add(New SqlClient.SqlParameter("@ItemId", ItemID))

   Dim ReturnValue As New Boolean

   Dim sb As Text.StringBuilder
   'Remove existing mapping
   sb = New Text.StringBuilder
   sb.AppendLine("DELETE")
   sb.AppendLine("FROM")
   sb.AppendLine("[MELVAVEL.ItemTag.Items]")
   sb.AppendLine("WHERE")
   sb.AppendLine("[ItemTagId] = @ItemTagId")
   sb.AppendLine("AND")
   sb.AppendLine("[ItemId] = @ItemId")
   SQLQueries.Add(sb.ToString)

   'Create new mapping
   sb = New Text.StringBuilder
   sb.AppendLine("INSERT")
   sb.AppendLine("INTO")
   sb.AppendLine("[MELVAVEL.ItemTag.Items]")
   sb.AppendLine("(")
   sb.AppendLine("[ItemTagId]")
   sb.AppendLine(",[ItemId]")
   sb.AppendLine(")")
   sb.AppendLine("VALUES")
   sb.AppendLine("(")
   sb.AppendLine("@ItemTagId")
   sb.AppendLine(",@ItemId")
   sb.AppendLine(")")
   SQLQueries.Add(sb.ToString)

   ' Both statements run in one transaction, so the old row is never gone while the new one is
   ' missing.
   Connection.ExecuteTransaction(SQLQueries, SqlParams.ToArray)
   ' Set True only after ExecuteTransaction returns; the method has no path that returns False.
   ReturnValue = True

   Return ReturnValue
  End Function
 ''' <summary>
 ''' Removes only the row for this exact item and tag pair; other links for the same item or tag are
 ''' untouched.
 ''' </summary>
 Public Overloads Overrides Function Delete(Optional ByVal DeleteAll As Boolean = True) As Boolean

   Dim ReturnValue As Boolean
   Dim SQLQueries As New List(Of String)
   Dim SqlParams As New List(Of SqlClient.SqlParameter)

   SqlParams.Add(New SqlClient.SqlParameter("@ItemTagId", ItemTagID))
   SqlParams.Add(New SqlClient.SqlParameter("@ItemId", ItemID))

   Dim sb As Text.StringBuilder

   'Remove existing mapping
   sb = New Text.StringBuilder
   sb.AppendLine("DELETE")
   sb.AppendLine("FROM")
   sb.AppendLine("[MELVAVEL.ItemTag.Items]")
   sb.AppendLine("WHERE")
   sb.AppendLine("[ItemTagId] = @ItemTagId")
   sb.AppendLine("AND")
   sb.AppendLine("[ItemId] = @ItemId")
   SQLQueries.Add(sb.ToString)

   ' Runs as a one-statement transaction with the same two parameters as Save.
   Connection.ExecuteTransaction(SQLQueries, SqlParams.ToArray)
   ReturnValue = True

   Return ReturnValue
 End Function

End Class

''' <summary>
''' A tag type that belongs to a concept and owns a list of ItemTags. The list is loaded only when
''' first read, copied deeply, saved through the list, and deleted ahead of the type itself.
''' </summary>
Public Class ItemTagType
 Inherits Tag
 #Region "Member Variables"
 Private m_ConceptID As System.Guid = Guid.Empty
 ''' <summary>
 ''' Nothing means not yet loaded. The ItemTags getter and SaveItemTags both test for Nothing.
 ''' </summary>
 Private m_ItemTags As NamedTimestampedObjectList(Of ItemTag) = Nothing
 #End Region
 #Region "Public Properties"
 Public Property ConceptID() As System.Guid
  Get
   Return m_ConceptID
  End Get
  Set(ByVal Value As System.Guid)
   m_ConceptID = Value
  End Set
 End Property
 Public ReadOnly Property ItemTags() As NamedTimestampedObjectList(Of ItemTag)
  Get
   ' The first read queries the database. Later reads return the cached list, even if rows changed
   ' in the database since then.
   If m_ItemTags Is Nothing Then
    LoadItemTags()
   End If
   Return m_ItemTags
  End Get
 End Property
 Public ReadOnly Property NumberName() As String
  Get
       Return String.Format("{0} - {1}", Number, Name)
  End Get
 End Property
 Public ReadOnly Property NameNumber() As String
  Get
       Return String.Format("{0} - {1}", Name, Number)
  End Get
 End Property
 #End Region
 #Region "Constructors"
 Public Sub New()
  MyBase.New()
 End Sub
 Public Sub New(ByVal TagID As System.Guid)
  MyBase.New(TagID)
 End Sub
 Public Sub New(ByVal Name As String)
  MyBase.New(Name)
 End Sub
 Public Sub New(ByVal Name As String, ByVal Number As Integer)
  MyBase.New(Name, Number)
 End Sub
 Public Sub New(ByVal SourceItemTagType As ItemTagType)
  MyBase.New()
  Copy(SourceItemTagType)
 End Sub
 ''' <summary>
 ''' Copy runs before ConceptID is set, because Copy would otherwise replace the given concept with
 ''' the source's.
 ''' </summary>
 Friend Sub New(ByVal ThisConceptID As System.Guid, ByVal SourceItemTagType As ItemTagType)
  MyBase.New()
  Copy(SourceItemTagType)
  ConceptID = ThisConceptID
 End Sub
 ''' <summary>
 ''' The base sets Name and Number, and then the type is attached to the concept.
 ''' </summary>
 Friend Sub New(ByVal ThisConceptID As System.Guid, ByVal Name As String, ByVal Number As Integer)
  MyBase.New(Name, Number)

  ConceptID = ThisConceptID
 End Sub
 #End Region
 #Region "Copy Methods"
 ''' <summary>
 ''' Tags are copied only when CopyAll is True; with False, this object's existing tag list is left
 ''' as it was.
 ''' </summary>
 Public Overloads Sub Copy(ByVal SourceObject As ItemTagType, Optional ByVal CopyAll As Boolean = True)
  MyBase.Copy(SourceObject, CopyAll)
  If SourceObject IsNot Nothing Then
   ConceptID = SourceObject.ConceptID
   If CopyAll Then
    CopyAssociatedObjects(SourceObject)
   End If
  End If
 End Sub

 Public Sub CopyAssociatedObjects(ByVal SourceObject As ItemTagType)
  If SourceObject IsNot Nothing Then
   CopyItemTags(SourceObject)
  End If
 End Sub
 Public Sub CopyItemTags(ByVal SourceObject As ItemTagType)
  If SourceObject IsNot Nothing Then
   With SourceObject
    ' Reading ItemTags here loads this object's list first if needed, then clears it, so the
    ' copies replace the contents instead of being appended.
    ItemTags.Clear(True)
    ' Reading the source's ItemTags loads them from the database if they are not yet loaded. Each
    ' tag is added as a new ItemTag, so the two lists share no objects.
    For Each ThisObject As ItemTag In .ItemTags
     ItemTags.Add(New ItemTag(ThisObject))
    Next
   End With
  End If
 End Sub
 Public Function CreateItemTag(ByVal Name As String, ByVal Number As Integer) As ItemTag
  ' The new tag carries this type's ID but is not added to ItemTags; the caller must add it for
  ' SaveItemTags to save it.
  Return New ItemTag(ID, Name, Number)
 End Function
 #End Region
 #Region "Query Builder"
Shared Private m_QueryBuilder As QueryBuilder = Nothing
 Protected Overrides ReadOnly Property BaseQueryBuilder() As QueryBuilder
  Get
   If m_QueryBuilder Is Nothing Then
	m_QueryBuilder = CreatePrivateQueryBuilder()
   End If
   Return m_QueryBuilder
  End Get
 End Property
 Private Function CreatePrivateQueryBuilder() As QueryBuilder
  Dim ReturnObject As New QueryBuilder(MyBase.BaseQueryBuilder)
  With ReturnObject
	.Table = "MELVAVEL.ItemTagTypes"
	' The type's ID maps to ItemTagTypeID. LoadItemTags uses the same name as the foreign key on
	' the tags table.
	.Schema.Rows.Add("ItemTagTypeID", "ID", ColumnFlags.Everything)
	.Schema.Rows.Add("ConceptId", "ConceptID")
	.Schema.Rows.Add("ItemTagTypeName", "Name")
	.Schema.Rows.Add("ItemTagTypeDescription", "Description")
	.Schema.Rows.Add("ItemTagTypeNumber", "Number")
  End With
  Return ReturnObject
 End Function
	#End Region
 #Region "Load Methods"
 Public Overrides Sub LoadAssociatedObjects()
		MyBase.LoadAssociatedObjects()
		LoadItemTags()
	End Sub
	''' <summary>
	''' Creates the list on the first call and clears it on later calls, so a reload never leaves
	''' old tags mixed with new ones.
	''' </summary>
	Public Sub LoadItemTags()
		If m_ItemTags Is Nothing Then
			m_ItemTags = New NamedTimestampedObjectList(Of ItemTag)
		Else
			m_ItemTags.Clear(True)
		End If
		' An object whose ID is still Guid.Empty queries nothing and keeps an empty list.
		If ID <> Guid.Empty Then
			Dim SqlParam As System.Data.SqlClient.SqlParameter = Nothing
			Dim Query As TorreTo.Data.QueryBuilder
			Dim QueryString As String = String.Empty
			' A throwaway ItemTag provides the tags table's query, which is filtered to this type
			' and ordered by tag number.
			With New ItemTag
				Query = .QueryBuilder
				Query.AppendWhere(Query.GetQualifiedColumn("ItemTagTypeID") & " = @ItemTagTypeID")
				Query.AppendOrderBy("ItemTagNumber")

				SqlParam = New System.Data.SqlClient.SqlParameter("@ItemTagTypeID", ID)
				QueryString = Query.GetSelectQuery
			End With
			Using Results As Data.DataTable = Connection.ExecuteDataTable(QueryString, SqlParam)
				For Each Row As DataRow In Results.Rows
					Dim NewItemTag As New ItemTag
					' Each row fills a fresh ItemTag, so the list order follows the ItemTagNumber
					' ordering of the query.
					NewItemTag.Fill(Row)
                       m_ItemTags.Add(NewItemTag)
                   Next
               End Using
           End If
       End Sub
#End Region
#Region "Save Methods"
       Public Overrides Sub SaveAssociatedObjects()
           MyBase.SaveAssociatedObjects()
           SaveItemTags()
       End Sub
       Public Sub SaveItemTags()
           ' Tags are saved only if the list was loaded or copied; a type whose tags were never
           ' read skips the save and the load a read would cause.
           If m_ItemTags IsNot Nothing Then
               ' This type's ID is passed to the list's Save.
               m_ItemTags.Save(ID)
           End If
       End Sub
#End Region
#Region "Delete Methods"
 Public Overrides Function GetDeleteQueryInfo(Optional ByVal ParameterSuffix As String = "") As QueryInfo
     Dim ReturnObject As QueryInfo = MyBase.GetDeleteQueryInfo(ParameterSuffix)

     'Delete any Item Tags using this tag type
     Dim SubQueryInfo As New QueryInfo
     ' The tag rows go into the first query info, and the base queries are appended after them.
     ' This way the tags are deleted before the type's own row.
     SubQueryInfo.Queries.Add("DELETE FROM [MELVAVEL.ItemTags] " & _
		"WHERE ItemTagTypeId = @ItemTagTypeId" & ParameterSuffix)
     SubQueryInfo.Append(ReturnObject)
     Return SubQueryInfo
    End Function
 Public Overrides Sub OnDeleted()
		MyBase.OnDeleted()
		' Drops the cached list, so a later read of ItemTags runs LoadItemTags again instead of
		' returning deleted tags.
		m_ItemTags = Nothing
	End Sub
	#End Region
 End Class

''' <summary>
''' The base for ItemTag and ItemTagType: a named, timestamped object with an integer Number that
''' defaults to 0.
''' </summary>
Public Class Tag
	Inherits NamedTimestampedObject

#Region "Member Variables"
  Private m_Number As Integer = 0
#End Region
#Region "Public Properties"
   <System.ComponentModel.Description("Number")> _
  <System.ComponentModel.Browsable(True)> _
  <System.ComponentModel.Category("Default")> _
		Public Property Number() As Integer
   Get
    Return m_Number
   End Get
   Set(ByVal Value As Integer)
    m_Number = Value
   End Set
  End Property
#End Region
#Region "Constructors"
	Public Sub New()
   MyBase.New()
  End Sub
  Public Sub New(ByVal TagID As System.Guid)
  MyBase.New(TagID)
 End Sub
 Public Sub New(ByVal TagName As String)
  MyBase.New(TagName)
 End Sub
 Public Sub New(ByVal TagName As String, ByVal TagNumber As Integer)
  ' The name goes to the base and Number is set after it.
  MyBase.New(TagName)
  Number = TagNumber
 End Sub
 #End Region
#Region "Copy Methods"
 Public Overloads Sub Copy(ByVal SourceObject As Tag, Optional ByVal CopyAll As Boolean = True)
  ' Calls the base's three-argument Copy with False, then copies Number only when the source
  ' exists; with no source, Number keeps its value.
  Copy(SourceObject, CopyAll, False)
  If SourceObject IsNot Nothing Then
   Number = SourceObject.Number
  End If
 End Sub
 #End Region
End Class
