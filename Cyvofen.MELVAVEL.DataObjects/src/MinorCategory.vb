' Represents one minor category stored in the MELVAVEL.MinorCategories table and linked to its
' owning major category through MajorCategoryID. Its table layout comes from a query builder that
' every instance shares and that is built once, on first use, on top of the base Category builder.
' SetPriceTierGroup checks a tier mapping, selects this category's items that are not yet in the
' target price tier group, and moves and saves each of them in turn. Copy and DumpObject run the
' base Category logic first and then add the parent ID.
#Region " Imports "
Imports System.ComponentModel
Imports TorreTo.Data
#End Region
#Region " Class Documentation "
''' <summary>
''' Concept Minor Category object
''' </summary>
#End Region
#Region " Class Code "
Public Class MinorCategory
    Inherits Category
    ''' <summary>
    ''' MajorCategory.CreateDefaults reads this value and creates minors numbered 1 through 10 with
    ''' empty names.
    ''' </summary>
    Public Const MinorCategoryCount As Integer = 10
#Region " Class Data "
    ''' <summary>
    ''' This is the parent link, and it stays Guid.Empty until a constructor, Copy or a database
    ''' fill sets it. MajorCategory.LoadMinorCategories selects children by matching this column.
    ''' </summary>
    Private m_MajorCategoryID As Guid = Guid.Empty
#End Region
#Region " Constructors "
    Public Sub New()
      ' Nothing specific
        End Sub
    Public Sub New(ByVal CategoryID As Guid)
      MyBase.New(CategoryID)
    End Sub
    Public Sub New(ByVal CategoryName As String)
      MyBase.New(CategoryName)
    End Sub
    Public Sub New(ByVal CategoryName As String, ByVal CategoryNumber As Int32, ByVal RangeStart As Int32, ByVal RangeEnd As Int32)
      MyBase.New(CategoryName, CategoryNumber, RangeStart, RangeEnd)
    End Sub
#End Region
#Region " Friend Constructors "
    ''' <summary>
    '''  Create a new minor category
    ''' </summary>
    Friend Sub New(ByVal MyMajorCategoryID As Guid, ByVal CategoryName As String, ByVal CategoryNumber As Int32)
            ' MajorCategory.CreateDefaults uses this constructor, passing the major's ID, an empty
            ' name and the loop counter as the number.
            MyBase.New(CategoryName, CategoryNumber)

      ' Set this object's parent
            MajorCategoryID = MyMajorCategoryID
        End Sub
    Public Sub New(ByVal SourceObject As MinorCategory)
      ' MajorCategory.CopyMinorCategories deep-copies each child through this constructor, so Copy
      ' runs with CopyAll set to True.
      Copy(SourceObject)
        End Sub
    Friend Sub New(ByVal MyMajorCategoryID As Guid, ByVal CategoryName As String, ByVal CategoryNumber As Int32, ByVal RangeStart As Int32, ByVal RangeEnd As Int32)
      MyBase.New(CategoryName, CategoryNumber, RangeStart, RangeEnd)
      MajorCategoryID = MyMajorCategoryID
    End Sub
#End Region
#Region " Public Methods "
    Public Overloads Sub Copy(ByVal SourceObject As MinorCategory, Optional ByVal CopyAll As Boolean = True)

      ' Copy local fields and call the parent class copy method
      MyBase.Copy(SourceObject, CopyAll)

      ' Continue only if an object was passed
      If SourceObject IsNot Nothing Then
        m_MajorCategoryID = SourceObject.MajorCategoryID
            End If
        End Sub

    Public Sub SetPriceTierGroup(ByVal newPriceTierGroup As PriceTierGroup, ByVal priceTierMappings As Dictionary(Of PriceTier, PriceTier))

      ' An unsaved category skips both the mapping checks and the item update.
      If Not Me.IsNew Then

        ' Every key must be a tier of the target group, and a Nothing key throws before anything
        ' is changed.
        For Each tier As PriceTier In priceTierMappings.Keys()
          If tier Is Nothing OrElse tier.PriceTierGroupId <> newPriceTierGroup.ID Then Throw New InvalidExpressionException("You must map the valus of the priceTierMappings from the target price tier group")
        Next

        ' The mapping count must equal the target group's tier count; a group with 4 tiers needs
        ' exactly 4 mapping entries.
        If priceTierMappings.Count <> newPriceTierGroup.PriceTiers.Count Then Throw New InvalidExpressionException("Target price tier group and mappings length do not match")

        ' Get all items to change price tier group
        Dim query As QueryBuilder = New Item().QueryBuilder

        With query
                    ' The filter selects items in this minor category whose PriceTierGroupId
                    ' differs from the target, so items already in the group are not loaded or
                    ' saved again.
                    .AppendWhere(.GetQualifiedColumn("MinorCategoryId") & " = @MinorCategory")
                    .AppendWhere(.GetQualifiedColumn("PriceTierGroupId") & " <> @PriceTierGroupId")
                End With

        ' Get all the items
        Dim sql As String = query.GetSelectQuery()

        ' Execute query
        Using DT As DataTable = Connection.ExecuteDataTable(sql, New SqlClient.SqlParameter("@MinorCategory", Me.ID), New SqlClient.SqlParameter("@PriceTierGroupId", newPriceTierGroup.ID))

                    If DT IsNot Nothing AndAlso DT.Rows.Count > 0 Then
                        For Each row As DataRow In DT.Rows
                            ' The ItemId column is read as text and parsed into a Guid to build
                            ' each item.
                            Dim itemId As Guid = New Guid(row("ItemId").ToString())
                            ' Get Item Object
                            Using currentItem As Item = New Item(itemId)
                                ' Each item is filled from its row, moved to the new group, saved,
                                ' and then has its prices saved, one item at a time. If a later
                                ' item fails, the items before it have already been written.
                                currentItem.Fill(row)
                                currentItem.SetPriceTierGroup(newPriceTierGroup, priceTierMappings)
                                currentItem.Save()
                                currentItem.SavePrices()
                            End Using
                        Next
                    End If
                End Using
      End If
    End Sub

#End Region
#Region " Query Builder "
    Private Shared m_QueryBuilder As QueryBuilder = Nothing

    Protected Overrides ReadOnly Property BaseQueryBuilder() As QueryBuilder
      Get
        ' The builder is created on first access and then reused by every MinorCategory instance.
        If m_QueryBuilder Is Nothing Then
                    m_QueryBuilder = CreatePrivateQueryBuilder()
        End If
        Return m_QueryBuilder
      End Get
    End Property

        Private Function CreatePrivateQueryBuilder() As QueryBuilder

            ' Create the Query Builder
            Dim NewQueryBuilder As New QueryBuilder(MyBase.BaseQueryBuilder)

            ' Get the Private Schema Set
            With NewQueryBuilder
                ' Add schema and specify table and fields
                .Table = "MELVAVEL.MinorCategories"
                ' Only the ID column carries the Where, Insert and Update flags. The other rows
                ' only pair a database column with a property name.
                .Schema.Rows.Add("MinorCategoryID", "ID", ColumnFlags.Where Or ColumnFlags.Insert Or ColumnFlags.Update)
                .Schema.Rows.Add("MajorCategoryID", "MajorCategoryID")
                .Schema.Rows.Add("MinorCategoryName", "Name")
                .Schema.Rows.Add("MinorCategoryDescription", "Description")
                .Schema.Rows.Add("MinorCategoryNumber", "Number")
                .Schema.Rows.Add("MinorCategoryInventoryStart", "InventoryStart")
                .Schema.Rows.Add("MinorCategoryInventoryEnd", "InventoryEnd")
            End With
            Return NewQueryBuilder

        End Function
#End Region
#Region " Properties "
    <Browsable(True), Description("ID of the Major Category that owns this Minor Category"), Category("Default"), DataObjectListParentId()> _
  Public Property [MajorCategoryID]() As Guid
      Get
        Return m_MajorCategoryID
      End Get
      Set(value As Guid)
        m_MajorCategoryID = value
      End Set
    End Property

#End Region
#Region " Debug Support "
    ''' <summary>
    ''' The base dump comes first, followed by one line with the parent ID, indented by Indent
    ''' spaces.
    ''' </summary>
    Public Overrides Function DumpObject(Optional ByVal Indent As Integer = 0) As String

      Dim Builder As New Text.StringBuilder,
          IndentString As String = String.Empty

      ' Setup the indent
      If Indent > 0 Then IndentString = IndentString.PadLeft(Indent)

      ' Append the object being dumped
      Builder.Append(MyBase.DumpObject(Indent))

      ' Add info for this class (Use IndentString to align output)
      Builder.AppendLine(IndentString & "Major Category ID: " & MajorCategoryID.ToString)

      Return (Builder.ToString)
    End Function
#End Region
  End Class
#End Region
